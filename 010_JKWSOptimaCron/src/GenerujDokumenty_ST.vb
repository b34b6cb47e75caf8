Imports CDNSrtb

Partial Public Module GenerujDokumenty
    ''' <summary>
    ''' Generates depreciation write-offs for asset _SrTID from the given start period and length up
    ''' to the target year and month, then saves. The second argument is fixed at 1.
    ''' </summary>
    Public Function srodek_trwaly_generuj_am(ByVal _SrTID As Integer, ByVal _poczOORok As Integer, ByVal _poczOOMiesiac As Integer, ByVal _dlugoscOO As Integer, ByVal _rokAM As Integer, ByVal _miesiacAM As Integer, ByVal _Funkcja_Wolajaca As String, ByVal _KEY As String) As String
        Dim _Odp_Logowanie As String = Logowanie_Do_Optimy(_Funkcja_Wolajaca, _KEY)
        If _Odp_Logowanie = _Odp_OK Then
            Try
                Dim serwisAMST As CDNSrtb.SerwisAmortyzacji = Sesja.CreateObject("CDN.SerwisAmortyzacji")
                serwisAMST.GenerujAm(_SrTID, 1, _poczOORok, _poczOOMiesiac, _dlugoscOO, _rokAM, _miesiacAM)
                Sesja.Save()
                Wylogowanie_Z_Optimy()
                Return Return_OK()
            Catch ex As Exception
                Wylogowanie_Z_Optimy()
                Return Return_Blad(ex.Message)
            End Try
        Else
            Return _Odp_Logowanie
        End If
    End Function
    ''' <summary>
    ''' Posts fixed-asset document _SrH_SrHID to KPiR through a late-bound call with type 3, then
    ''' saves.
    ''' </summary>
    Public Function srodek_trwaly_ksieguj_am_KPiR(ByVal _SrH_SrHID As Integer, ByVal _Funkcja_Wolajaca As String, ByVal _KEY As String) As String
        Dim _Odp_Logowanie As String = Logowanie_Do_Optimy(_Funkcja_Wolajaca, _KEY)
        If _Odp_Logowanie = _Odp_OK Then
            Try
                Dim serwisAMST As CDNSrtb.DokumentyST = Sesja.CreateObject("CDNSrtb.DokumentyST")
                CObj(serwisAMST).KsiegujDokument(3, _SrH_SrHID) 'AMnm (najpierw trzeba było zaksięgować dokument mag i użyć jego ID)
                Sesja.Save()
                Wylogowanie_Z_Optimy()
                Return Return_OK()
            Catch ex As Exception
                Wylogowanie_Z_Optimy()
                Return Return_Blad(ex.Message)
            End Try
        Else
            Return _Odp_Logowanie
        End If
    End Function
End Module
