Partial Public Module GenerujDokumenty
    ''' <summary>
    ''' Creates a declaration of the given type and version for a period packed as YYYYMM, lets
    ''' Optima compute it, saves it and returns {"DkN_DkNID":id}.
    ''' </summary>
    Function generuj_deklaracje(ByVal _DkN_TypDeklar As Integer, ByVal _DkN_Wersja As Integer, ByVal _DkN_RokMiesiac As Integer, ByVal _Funkcja_Wolajaca As String, ByVal _KEY As String) As String
        Dim _Odp_Logowanie As String = Logowanie_Do_Optimy(_Funkcja_Wolajaca, _KEY)
        If _Odp_Logowanie = _Odp_OK Then
            Try
                Dim deklaracjeKlas As CDNDeklaracje.Deklaracje = Sesja.CreateObject("CDNDeklaracje.Deklaracje")
                Dim deklaracja As CDNDeklaracje.IDeklaracja2 = deklaracjeKlas.AddNew
                deklaracja.TypDeklar = _DkN_TypDeklar ' 1
                deklaracja.Wersja = _DkN_Wersja ' 3
                ' Integer division drops the last two digits: 202405 \ 100 = 2024.
                deklaracja.Rok = _DkN_RokMiesiac \ 100  '2018 \ 100 = 20
                ' 202405 * 0.01 = 2024.05. Subtracting CInt, which is 2024, leaves 0.05. Rounding
                ' to two places removes floating-point noise, and multiplying by 100 gives month
                ' 5.
                deklaracja.Miesiac = Math.Round((_DkN_RokMiesiac * 0.01) - CInt(_DkN_RokMiesiac * 0.01), 2) * 100 '2018 / 100 - 20 * 100 = 18
                ' Policz runs before Save so that the computed values are stored with the new
                ' declaration.
                deklaracja.Policz()
                Sesja.Save()
                Wylogowanie_Z_Optimy()
                Return Return_OK_Tekst("{""DkN_DkNID"":" & deklaracja.ID & "}")
            Catch ex As Exception
                Wylogowanie_Z_Optimy()
                Return Return_Blad(ex.Message)
            End Try
        Else
            Return _Odp_Logowanie
        End If
    End Function
    ''' <summary>
    ''' Works like generuj_deklaracje, but attaches the employee found by PRA_PraId before
    ''' computing.
    ''' </summary>
    Function generuj_deklaracje_per_pracownik(ByVal _DkN_TypDeklar As Integer, ByVal _DkN_Wersja As Integer, ByVal _DkN_RokMiesiac As Integer, ByVal _DkN_PraID As Integer, ByVal _Funkcja_Wolajaca As String, ByVal _KEY As String) As String
        Dim _Odp_Logowanie As String = Logowanie_Do_Optimy(_Funkcja_Wolajaca, _KEY)
        If _Odp_Logowanie = _Odp_OK Then
            Try
                Dim deklaracjeKlas As CDNDeklaracje.Deklaracje = Sesja.CreateObject("CDNDeklaracje.Deklaracje")
                Dim deklaracja As CDNDeklaracje.IDeklaracja2 = deklaracjeKlas.AddNew
                deklaracja.TypDeklar = _DkN_TypDeklar ' 1
                deklaracja.Wersja = _DkN_Wersja ' 3
                deklaracja.Rok = _DkN_RokMiesiac \ 100 ' = 20
                deklaracja.Miesiac = Math.Round((_DkN_RokMiesiac * 0.01) - CInt(_DkN_RokMiesiac * 0.01), 2) * 100 '= 18
                deklaracja.Pracownik = Sesja.CreateObject("CDN.Pracownicy").item("PRA_PraId=" & _DkN_PraID)
                deklaracja.Policz()
                Sesja.Save()
                Wylogowanie_Z_Optimy()
                Return Return_OK_Tekst("{""DkN_DkNID"":" & deklaracja.ID & "}")
            Catch ex As Exception
                Wylogowanie_Z_Optimy()
                Return Return_Blad(ex.Message)
            End Try
        Else
            Return _Odp_Logowanie
        End If
    End Function
End Module
