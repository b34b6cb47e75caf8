Partial Public Module GenerujDokumenty
    ''' <summary>
    ''' Logs in, fills the header with defaults and then JSON overrides, adds the item rows, saves,
    ''' logs out and returns {"TrN_TrNID":id}. Any exception logs out and returns an error reply
    ''' instead.
    ''' </summary>
    Public Function dodaj_dokumentHA(ByVal _JSON_Nag As String, ByVal _JSON_Elem As String, ByVal _Funkcja_Wolajaca As String, ByVal _KEY As String) As String
        _writeFileLOG(_Funkcja_Wolajaca & " (_JSON_Nag = " & _JSON_Nag & ") (_JSON_Elem = " & _JSON_Elem & ")")
        Dim _Odp_Logowanie As String = Logowanie_Do_Optimy(_Funkcja_Wolajaca, _KEY)
        If _Odp_Logowanie = _Odp_OK Then
            Try
                Dim _DokHA As CDNHlmn.DokumentyHaMag = Sesja.CreateObject("CDN.DokumentyHaMag")

                Dim _Nag As CDNHlmn.DokumentHaMag = _DokHA.AddNew()

                ' Only keys at the top level of a JSON object can match the cases below, since
                ' dekoduj_dane prefixes nested keys. An error string returned here cannot be
                ' assigned to ArrayList, so it ends in the Catch.
                Dim _pom_JSON_Nag As ArrayList = dekoduj_dane(_JSON_Nag)

                ''''''''''''''''Oddaj nagłówek'''''''''''''''''

                _Nag.Rodzaj = 302000
                ' These defaults are replaced only where the JSON carries a non-blank value for
                ' the same field.
                _Nag.TypDokumentu = 302
                _Nag.DataDok = Now
                _Nag.PodID = 1 'Numer firmy w Optimie

                ' Both sides are trimmed and upper-cased, so trn_bufor matches TrN_Bufor. Blank
                ' values and unknown keys are skipped.
                For Each el In _pom_JSON_Nag
                    Select Case el(1).ToString.Trim.ToUpper

                        Case "TrN_Rodzaj".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _Nag.Rodzaj = el(2).ToString.Trim
                        Case "TrN_TypDokumentu".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _Nag.TypDokumentu = el(2).ToString.Trim
                        Case "TrN_Bufor".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _Nag.Bufor = el(2).ToString.Trim
                        Case "TrN_DataDok".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _Nag.DataDok = el(2).ToString.Trim
                        Case "TrN_DataOpe".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _Nag.DataSprzedazy = el(2).ToString.Trim
                        Case "TrN_TypNB".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _Nag.TypNB = el(2).ToString.Trim
                        Case "TrN_FPlId".Trim.ToUpper
                            ' The payment form and both contractors are fetched by numeric ID.
                            ' Long.Parse throws on non-numeric text, which ends in the Catch.
                            If el(2).ToString.Trim <> "" Then _Nag.FormaPlatnosci = Sesja.CreateObject("CDN.FormyPlatnosci").Item("FPl_FPlId=" & Long.Parse(el(2).ToString.Trim))
                        Case "TrN_Termin".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _Nag.Termin = el(2).ToString.Trim
                        Case "TrN_PodID".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _Nag.Podmiot = Sesja.CreateObject("CDN.Kontrahenci").Item("KnT_KnTID=" & Long.Parse(el(2).ToString.Trim))
                        Case "TrN_OdbID".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _Nag.Odbiorca = Sesja.CreateObject("CDN.Kontrahenci").Item("KnT_KnTID=" & Long.Parse(el(2).ToString.Trim))
                        Case "TrN_MagZrdId".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _Nag.MagazynZrodlowyID = el(2).ToString.Trim
                        Case "TrN_Waluta".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _Nag.WalutaSymbol = el(2).ToString.Trim
                    End Select
                Next
                ''''''''''''''''Oddaj elementy'''''''''''''''''
                Dim _pom_JSON_Elem As ArrayList = dekoduj_dane(_JSON_Elem)

                Dim _Elem As Object = _Nag.Elementy
                Dim _ElDokHa As CDNHlmn.ElementHaMag = Nothing

                ' Each field goes to the element most recently created by TrE_TwrKod, so an item's
                ' code must precede its other fields. A field before any code finds _ElDokHa still
                ' Nothing and throws.
                For Each el In _pom_JSON_Elem
                    Select Case el(1).ToString.Trim.ToUpper

                        Case "TrE_TwrKod".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then
                                _ElDokHa = _Elem.AddNew 'Dodanie nowego elementu na dokumencie

                                _ElDokHa.TowarKod = el(2).ToString.Trim 'Artykuł
                            End If

                        Case "TrE_IloscJM".Trim.ToUpper
                            ' Dots become commas, so 2.5 is passed as 2,5 for conversion under a
                            ' comma-decimal culture.
                            If el(2).ToString.Trim <> "" Then _ElDokHa.IloscJM = el(2).ToString.Trim.Replace(".", ",")
                        Case "TrE_Jm".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _ElDokHa.JM = el(2).ToString.Trim
                        Case "TrE_Cena0WD".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _ElDokHa.Cena0WD = el(2).ToString.Trim.Replace(".", ",")
                        Case "TrE_Rabat".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _ElDokHa.Rabat = el(2).ToString.Trim.Replace(".", ",")

                        Case "TrE_TwrNazwa".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _ElDokHa.TowarNazwa = el(2).ToString.Trim
                        Case "TrE_TwrOpis".Trim.ToUpper
                            If el(2).ToString.Trim <> "" Then _ElDokHa.TowarOpis = el(2).ToString.Trim
                    End Select
                Next

                ' Nothing is saved before this call, so an exception above returns an error
                ' without calling Save.
                Sesja.Save() 'zapisanie zmian w dokumencie
                Wylogowanie_Z_Optimy()
                Return Return_OK_Tekst("{""TrN_TrNID"":" & _Nag.ID & "}")
            Catch ex As Exception
                Wylogowanie_Z_Optimy()
                Return Return_Blad(ex.Message)
            End Try
        Else
            Return _Odp_Logowanie
        End If
    End Function
End Module
