Partial Public Module GenerujDokumenty
    ''' <summary>
    ''' Posts the trade/warehouse document TrN_TrNID to the general ledger through the accounting
    ''' service, with the posting scheme, document type and posting date. A result of 0 counts as
    ''' failure. Sesja.Save is not called.
    ''' </summary>
    Public Function ksieguj_HA_do_KH(ByVal _TypDok As Integer, ByVal _DataKs As Date, ByVal _TrN_TrNID As Integer, ByVal _SKN_SKNID As Integer, ByVal _Funkcja_Wolajaca As String, ByVal _KEY As String) As String
        Dim _Odp_Logowanie As String = Logowanie_Do_Optimy(_Funkcja_Wolajaca, _KEY)
        If _Odp_Logowanie = _Odp_OK Then
            Try
                Dim serwisKsiegowy As CDNKH.ISerwisKsiegowy = Sesja.CreateObject("CDN.SerwisKsiegowy")
                ' Identifies the document by collection name, key column and ID. The first four
                ' arguments are the same fixed values in both ledger postings here.
                Dim wynik As Integer = serwisKsiegowy.KsiegujDokument(0, 2, 0, Nothing, "CDN.DokumentyHaMag", "TrN_TrNID", _TrN_TrNID, _TypDok, _SKN_SKNID, _DataKs)

                CObj(serwisKsiegowy).Operati()
                ' Logs out before testing wynik, which is already held in a local variable.
                Wylogowanie_Z_Optimy()
                If wynik = 0 Then
                    Return Return_Blad("Błąd księgowania dokumentu!")
                Else
                    Return Return_OK()
                End If
            Catch ex As Exception
                Wylogowanie_Z_Optimy()
                Return Return_Blad(ex.Message)
            End Try
        Else
            Return _Odp_Logowanie
        End If
    End Function
    ''' <summary>
    ''' Creates a new VAT register entry and has KsiegujFS_ID fill it from document TrN_TrNID in the
    ''' named register. The session is saved only when that returns True.
    ''' </summary>
    Public Function dok_do_VAT(ByVal _TrN_TrNID As Integer, ByVal _Rejestr As String, ByVal _Funkcja_Wolajaca As String, ByVal _KEY As String) As String
        Dim _Odp_Logowanie As String = Logowanie_Do_Optimy(_Funkcja_Wolajaca, _KEY)
        If _Odp_Logowanie = _Odp_OK Then
            Try
                Dim _rejestryVAT As CDNRVAT.RejestryVAT = Sesja.CreateObject("CDN.RejestryVat")
                Dim _VAT As CDNRVAT.VATClass = _rejestryVAT.AddNew()
                Dim _Odp_Ksieguj = _VAT.KsiegujFS_ID(_TrN_TrNID, _Rejestr)
                If _Odp_Ksieguj Then
                    Sesja.Save()
                Else
                    Wylogowanie_Z_Optimy()
                    Return Return_Blad("Błąd księgowania dokumentu.")
                End If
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
    ''' Uses the same ledger posting as ksieguj_HA_do_KH, but for the CDN.RejestryVAT record
    ''' VaN_VaNId. _rejestr_Z_S fills the slot that ksieguj_HA_do_KH uses for the document type.
    ''' </summary>
    Public Function ksieguj_VAT_do_KH(ByVal _rejestr_Z_S As Integer, ByVal _DataKs As Date, ByVal _VaN_VaNId As Integer, ByVal _SKN_SKNID As Integer, ByVal _Funkcja_Wolajaca As String, ByVal _KEY As String) As String
        Dim _Odp_Logowanie As String = Logowanie_Do_Optimy(_Funkcja_Wolajaca, _KEY)
        If _Odp_Logowanie = _Odp_OK Then
            Try
                Dim serwisKsiegowy As CDNKH.ISerwisKsiegowy = Sesja.CreateObject("CDN.SerwisKsiegowy")
                '                rejestr SP/SZ, data, nr dokumentu, typ dokumentu, skrot kontekstu
                Dim wynik As Integer = serwisKsiegowy.KsiegujDokument(0, 2, 0, Nothing, "CDN.RejestryVAT", "VaN_VaNId", _VaN_VaNId, _rejestr_Z_S, _SKN_SKNID, _DataKs)
                Wylogowanie_Z_Optimy()
                If wynik = 0 Then
                    Return Return_Blad("Błąd księgowania dokumentu!")
                Else
                    Return Return_OK()
                End If
            Catch ex As Exception
                Wylogowanie_Z_Optimy()
                Return Return_Blad(ex.Message)
            End Try
        Else
            Return _Odp_Logowanie
        End If
    End Function

    ''' <summary>
    ''' Posts the document of the given type and ID through the KPiR service. A result of 0 means
    ''' failure, and the session is not saved.
    ''' </summary>
    Public Function ksieguj_do_KPiR(ByVal _TypDok As Integer, ByVal _dokID As Integer, ByVal _Funkcja_Wolajaca As String, ByVal _KEY As String) As String
        Dim _Odp_Logowanie As String = Logowanie_Do_Optimy(_Funkcja_Wolajaca, _KEY)
        If _Odp_Logowanie = _Odp_OK Then
            Try
                Dim serwisKPR As CDNKPRR.ISerwisKPR = Sesja.CreateObject("CDN.SerwisKPR")
                Dim wynik As Integer = serwisKPR.KsiegujDokument(_TypDok, _dokID)
                Wylogowanie_Z_Optimy()
                If wynik = 0 Then
                    Return Return_Blad("Błąd księgowania dokumentu!")
                Else
                    Return Return_OK()
                End If
            Catch ex As Exception
                Wylogowanie_Z_Optimy()
                Return Return_Blad(ex.Message)
            End Try
        Else
            Return _Odp_Logowanie
        End If
    End Function

End Module
