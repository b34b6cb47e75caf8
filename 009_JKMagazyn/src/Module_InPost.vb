' Decides whether the current document goes to an InPost parcel locker and, if so, creates the
' parcel through the Paczkomaty API; otherwise it hands over to JK_Plik_GLS. The locker
' description and payment form come either from document attributes or from the recipient address
' extra field. Recipient data is taken from the document, while the account, printer, label and
' test-mode settings are read by name through Rejestr_Odczytaj. After the size dialog, the account
' matching the seller ID is chosen, and JK_Paczkomaty_Procesuj_Paczke_Do_Paczkomatu receives
' everything. GenerujDokumenty.Czy_InPost carries the decision out of this module.
Imports JK_Bibliotekax_4
Imports JK_InPost_Paczkomaty.Module_JK_PaczkomatyAPI

Module Module_InPost
    ''' <summary>
    ''' No code in this module assigns it; it is only passed as the size argument when the parcel is
    ''' processed.
    ''' </summary>
    Public _Paczka_Gabaryt As Global.JK_InPost_Paczkomaty.Module_JK_PaczkomatyAPI.Paczka_Gabaryt

    Public Sub JK_InPost()
        ' Reset on every call so the previous document's result cannot carry over.
        GenerujDokumenty.Czy_InPost = False

        Dim _Opis_Paczkomatu As String = ""

        Dim Pob_Platnosc As String = ""

        If _Czytaj_z_atrybutow_Allegro = True Then
            Dim Doc As CDNHlmn.DokumentHaMag = GenerujDokumenty.InPost_Dokument_RO
            ' The attribute code is read from settings, upper-cased, and has its quotes doubled
            ' before it is used in the filter.
            Dim Atr As CDNTwrb1.DokAtrybut = Doc.Atrybuty("DAt_Kod = '" & Replace(JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o wybranym paczkomacie InPost", False).ToString.ToUpper.Trim, "'", "''") & "'")

            ' Only the comparison is upper-cased; _Opis_Paczkomatu keeps the attribute value as entered.
            If Mid(Atr.Wartosc.ToUpper, 1, Len("PACZKOMAT")) = "PACZKOMAT" Then
                _Opis_Paczkomatu = Atr.Wartosc
                GenerujDokumenty.Czy_InPost = True
            End If

            Atr = Doc.Atrybuty("DAt_Kod = '" & Replace(JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o formularzu płatności", False).ToString.ToUpper.Trim, "'", "''") & "'")

            ' Passed unchanged as the payment argument of the processing call; it stays empty in
            ' the address-field branch.
            Pob_Platnosc = Atr.Wartosc
        Else

            _Opis_Paczkomatu = GenerujDokumenty.InPost_Dokument_RO.PodAdres.Dodatkowe

            ' Unlike the attribute branch, this test is case-sensitive. Both "InPost => Paczkomat
            ' ..." and "Paczkomat ..." descriptions count.
            If Mid(_Opis_Paczkomatu, 1, Len("InPost => Paczkomat")) = "InPost => Paczkomat" Then
                GenerujDokumenty.Czy_InPost = True
            ElseIf Mid(_Opis_Paczkomatu, 1, Len("Paczkomat")) = "Paczkomat" Then
                GenerujDokumenty.Czy_InPost = True

            End If

        End If


        If GenerujDokumenty.Czy_InPost = True Then
            ' When the document is InPost but this setting is not TAK, nothing is done at all and
            ' GLS is not tried.
            If JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Czy używamy InPost <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK" Then
                Form_Status_Dodaj_Opis("Przygotowuję paczkę InPost...", False)

                Try


                    Dim Doc As CDNHlmn.DokumentHaMag = GenerujDokumenty.InPost_Dokument_RO

                    Dim dane As New JK_PaczkomatyAPI_AdresOdbiorcy
                    dane._adres_email_odbiorcy = Doc.OdbEmail.ToString.Trim
                    dane._identyfikator_budynku_odbiorcy = Doc.OdbAdres.NrDomu
                    ' The name is split at the first space, so "Jan Kowalski" gives Jan and
                    ' Kowalski. A name without a space makes Mid get length -1 and throw, which
                    ' ends in the error message below.
                    dane._imię_odbiorcy = Mid(Doc.OdbNazwa1.Trim, 1, InStr(Doc.OdbNazwa1.Trim, " ") - 1).Trim
                    dane._indentyfikator_lokalu_odbiorcy = Doc.OdbAdres.NrLokalu
                    dane._kod_pocztowy_odbiorcy = Doc.OdbAdres.KodPocztowyZKreska
                    dane._miasto_odbiorcy = Doc.OdbAdres.Miasto
                    dane._nawza_firmy_odbiorcy = ""
                    dane._nazwa_ulicy_odbiorcy = Doc.OdbAdres.Ulica
                    dane._nazwisko_odbiorcy = Mid(Doc.OdbNazwa1.Trim, InStr(Doc.OdbNazwa1.Trim, " ") + 1).Trim
                    dane._województwo_odbiorcy = Doc.OdbAdres.Wojewodztwo
                    dane._numer_telefonu_odbiorcy = JK_Paczkomaty_Formatuj_Telefon(Doc.OdbTelefon.ToString.Trim)

                    ' These credentials can be replaced below by the account chosen from the
                    ' per-seller list.
                    _User = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("1 konto - Login InPost", False).ToString.Trim
                    _Pass = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("1 konto - Hasło InPost", False).ToString.Trim
                    _Url = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Adres API InPost", False).ToString.Trim
                    _Urls = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Adres API InPost (https)", False).ToString.Trim

                    Dim pPacz As Boolean = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Czy wysyłka przez Paczkomat <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"

                    Dim pPpunkt As String = ""

                    ' BRAK means no default locker code, leaving pPpunkt empty.
                    If JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Kod Paczkomatu", False).ToString.Trim.ToUpper <> "BRAK" Then
                        pPpunkt = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Kod Paczkomatu", False).ToString.Trim.ToUpper
                    End If

                    Dim pPpunktWysylki As String = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Kod punktu wysylki", False).ToString.Trim

                    Dim pFormatStrony_Etykieta As String = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Etykieta Format Strony <A4 / A6P>", False).ToString.Trim.ToUpper
                    Dim _Etykieta_Format_Strony As Eytkieta_Format_Strony
                    Dim _Eytkieta_Format_Pliku As Eytkieta_Format_Pliku

                    ' Any value other than A4 selects A6P, and likewise any file format other than
                    ' PDF selects EPL2.
                    If pFormatStrony_Etykieta = "A4" Then
                        _Etykieta_Format_Strony = Eytkieta_Format_Strony.A4
                    Else
                        _Etykieta_Format_Strony = Eytkieta_Format_Strony.A6P
                    End If

                    Dim pFormatPliku_Etykieta As String = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Etykieta Format Pliku <PDF / Epl2>", False).ToString.Trim.ToUpper


                    If pFormatPliku_Etykieta = "PDF" Then
                        _Eytkieta_Format_Pliku = Eytkieta_Format_Pliku.PDF
                    Else
                        _Eytkieta_Format_Pliku = Eytkieta_Format_Pliku.EPL2
                    End If

                    Dim kierunek_eksportu As String = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Scieżka do folderu wydruków", False).ToString.Trim.ToUpper

                    Dim myForm As New Paczka_Gabaryt
                    ' The dialog is modal and owned by the main form, so the code waits here until
                    ' the user closes it.
                    myForm.ShowDialog(My.Forms.JK_Magazyn)

                    Dim BRAK_IDsprzedajacego As Boolean = False

                    Dim _UserInPostAllegro As String = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Login:hasło:IDsprzedającego; dla InPost (BRAK = dane z 1 konto)", False).ToString.Trim

                    ' Despite its name, BRAK_IDsprzedajacego becomes True whenever credentials
                    ' were chosen, either from the first account here or from a matched list
                    ' entry.
                    If _UserInPostAllegro.ToUpper = "BRAK" Then
                        _Pass = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("1 konto - Hasło InPost", False).ToString.Trim
                        _User = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("1 konto - Login InPost", False).ToString.Trim
                        _UserAllegro = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("1 konto - Identyfikator Allegro dla InPost", False).ToString.Trim

                        BRAK_IDsprzedajacego = True

                    Else


                        Dim Doc2 As CDNHlmn.DokumentHaMag = GenerujDokumenty.InPost_Dokument_RO
                        Dim Atr As CDNTwrb1.DokAtrybut = Doc2.Atrybuty("DAt_Kod = '" & Replace(JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z ID sprzedającego", False).ToString.ToUpper.Trim, "'", "''") & "'")
                        Dim ID_sprzedawcy As String = Atr.Wartosc

                        ' Entries look like login:password:sellerID separated by semicolons, and
                        ' the first entry whose third field exactly equals the attribute value
                        ' wins. An entry with fewer than three fields, such as the empty one after
                        ' a trailing semicolon, throws before later entries are checked.
                        Dim ListaKont() As String = _UserInPostAllegro.Split(";"c)

                        For Each _Pozycja As String In ListaKont

                            Dim _Konto() As String = _Pozycja.Split(":"c)


                            If _Konto(2) = ID_sprzedawcy Then
                                _Pass = _Konto(1)
                                _User = _Konto(0)
                                _UserAllegro = _Konto(2)

                                BRAK_IDsprzedajacego = True
                                Exit For
                            End If

                        Next

                    End If

                    If BRAK_IDsprzedajacego = True Then
                        ' The word Paczkomat is removed, so "Paczkomat ABC123" leaves ABC123 as
                        ' the locker code.
                        Dim _Kod_Paczkomatu As String = _Opis_Paczkomatu.Trim.Replace("Paczkomat", "").Trim

                        ' Test mode switches both API addresses to the sandbox and overrides the
                        ' locker code with a fixed one.
                        If JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Wersja testowa InPost <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK" Then
                            _Url = "http://sandbox-api.paczkomaty.pl"
                            _Urls = "https://sandbox-api.paczkomaty.pl/"

                            _Kod_Paczkomatu = "KRA010"

                        End If


                        Dim DukowanaDrukarka As String = ""

                        DukowanaDrukarka = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Drukarka dla etykiet InPost", False).ToString.Trim.ToUpper

                        ' PDF labels use a separate printer setting that replaces the one read
                        ' just above.
                        If _Eytkieta_Format_Pliku = Eytkieta_Format_Pliku.PDF Then
                            DukowanaDrukarka = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Drukarka dla etykiet InPost PDF", False).ToString.Trim.ToUpper
                        End If

                        Dim PrintAdvicelabel As Boolean = IIf(JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Czy generować tylko paczkę InPost <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK", True, False)
                        Dim pOrderCourier As Boolean = IIf(JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Czy zamawiać kuriera InPost <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK", True, False)

                        JK_Paczkomaty_Procesuj_Paczke_Do_Paczkomatu(PrintAdvicelabel, pPacz,
                                                                    pOrderCourier,
                                                                    pPpunkt, pPpunktWysylki, "uwagi:",
                                                                    Year(Doc.DataDok).ToString & Month(Doc.DataDok).ToString & Format(Doc.NumerNr, "00000"),
                                                                    dane, _Kod_Paczkomatu, _Paczka_Gabaryt, _Etykieta_Format_Strony, _Eytkieta_Format_Pliku,
                                                                    JK_Bibliotekax_4.Module_JK_Funkcje.JK_LastChar(kierunek_eksportu, "\"),
                                                                    DukowanaDrukarka, Pob_Platnosc)

                        ' The status window is closed by clicking its button only when no error
                        ' flag was raised and the keep-open setting is not TAK.
                        If GenerujDokumenty.GenerujDokumenty_BLAD = False Then
                            If JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Pozostawiaj okno statusu zawsze otwarte <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK" Then
                            Else
                                Form_Status_Formatka.Button_Zamknij.PerformClick()

                            End If

                        End If
                        Form_Status_Dodaj_Opis("Przygotowano paczkę InPost.", False)

                    Else
                        ' Reached when no list entry's seller ID matched, so no parcel is sent.
                        Form_Status_Dodaj_Opis("#CBłąd - nie dopasowano ID sprzedawcy!", False)

                    End If
                Catch ex As Exception
                    Form_Status_Dodaj_Opis("#CBłąd przygotowania paczki InPost, " & ex.Message, False)


                End Try


            End If


        Else
            ' Every document not recognised as a locker shipment is offered to the GLS export,
            ' which applies its own delivery-method test.
            JK_Plik_GLS()

        End If
    End Sub

End Module
