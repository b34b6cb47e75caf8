' Builds one sales document of kind RO in a newly created session from an order passed as parallel
' lists of field names and values, then saves it. Header work comes first: number and dates
' (optionally from the invoice returned by JK_BaselinkerAPI), warehouse, buyer and recipient,
' currency, the Export mode and many attributes whose codes are read through JK_Rejestry.
' Dodaj_Pozycje and Dodaj_Dostawe then add the lines using the same session objects. After
' Sesja.Save, the document may be converted through Przeksztalc_do_HA depending on the form's
' check boxes. The last saved order id is then written to the JK_Baselinker2OPT2 table and the
' order status is updated. Form fields and lists are shared across calls, chiefly Sesja,
' ID_SP_mapowanie, NIK_SP_mapowanie and pom_FPL, and the seller mappings grow as the user answers
' prompts.
Imports CDNHlmn
Imports CDNBase
Imports CDNHeal
Imports System.Web.Script.Serialization
Imports System.Runtime.InteropServices
Imports CDNTwrb1
Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Imports OP_KASBOLib
Imports CDNRVAT
Imports System.Net.Json


Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

#Region "Zapis RO"
    ''' <summary>
    ''' Saves one order as an RO document. Pola_Zamowienia holds the order's field names and
    ''' Wartosci_Zamowienia the values at the same positions, so each value is read as
    ''' Wartosci_Zamowienia(Pola_Zamowienia.IndexOf(name)). Wartosci_Zamowienia(0) is order_id and
    ''' Wartosci_Zamowienia(9) is a Unix timestamp used for dates. The document is saved only when
    ''' the header and items were built without an exception. After saving, the order status changes
    ''' unless status_id_NEW is "BRAK".
    ''' </summary>
    Private Sub zapisz_RO(Pola_Zamowienia As ArrayList, Wartosci_Zamowienia As ArrayList, status_id_NEW As Object)
        ' Each call opens its own session. Every lookup and the new document below belong to it,
        ' and nothing is persisted until Sesja.Save near the end.
        Sesja = OPT_Login.CreateSession
        Dim DokumentyHA As DokumentyHaMag
        Dim DokumentHA As DokumentHaMag
        ' One element object is created here and handed to both Dodaj_Pozycje and Dodaj_Dostawe.
        Dim ElementHa As ElementHaMagClass = New ElementHaMagClass
        Dim _Czy_Zapisac_Sesje As Boolean = False
        ' Indices 0, 1, 2 and 10 are read by position, unlike most fields below, which go through
        ' Pola_Zamowienia.IndexOf.
        Form_Status_Dodaj_Opis("Dodaję dokument RO " & vbCrLf & "       (order_id: " & Wartosci_Zamowienia(0) & " external_order_id: " & Wartosci_Zamowienia(1) &
                               " order_source: " & Wartosci_Zamowienia(2) & " email: " & Wartosci_Zamowienia(10) & ") ...", False, "", False, False)

        DokumentyHA = Sesja.CreateObject("CDN.DokumentyHaMag")
        ' AddNew only adds the document to the session's collection. If the method exits before
        ' Save, the document is never written.
        DokumentHA = DokumentyHA.AddNew

        ' TypDokumentu comes from a form field. Later it is compared with 308 to decide whether
        ' any conversion runs.
        DokumentHA.Rodzaj = _dokumentHA_Rodzaj
        DokumentHA.TypDokumentu = _dokumentHA_TypDokumentu

        ' The numerator is taken from the new document, and the definition found by symbol is
        ' assigned to it. Numbers then follow that definition's numbering scheme.
        Dim _Numerator As NumeratorClass = DokumentHA.Numerator

        Dim DefinicjaDoc As DefinicjaDokumentu = New DefinicjaDokumentu
        ' The definition is found with a filter string built from _dokumentHA_Symbol_dokumentu.
        ' The object created on the line above is replaced at once.
        DefinicjaDoc = Sesja.CreateObject("CDN.DefinicjeDokumentow").item("DDf_Symbol='" & _dokumentHA_Symbol_dokumentu & "'")
        _Numerator.DefinicjaDokumentu = DefinicjaDoc

        ' Only the registry text "TAK" (any case, trimmed) makes dates come from the order data.
        ' Any other value means dates are set to Now.
        Dim _Daty_z_BL = JK_Rejestry.Rejestr_Odczytaj("Daty dokumentów pobierać z Baselinkera", False).ToString.Trim.ToUpper = "TAK"

        Try
            ' The invoice path runs only when want_invoice is exactly "1". Otherwise the API is
            ' never called and dates fall to the last Else.
            If Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("want_invoice")) = "1" Then
                ' The result is a list of rows indexed by position. Row 0, column 2 carries the
                ' status, so only a "SUCCESS" answer is examined further.
                Dim _Invoices_ID As ArrayList = JK_BaselinkerAPI.JK_BaselinkerAPI_getInvoices(Nothing, Wartosci_Zamowienia(0), Nothing, Nothing)
                If _Invoices_ID(0)(2) = "SUCCESS" Then
                    'Mam poprawny Schemat Numeru i Numer
                    If _Invoices_ID.Count > 1 Then
                        ' Row 5 is expected to hold the key "invoices__number" in column 1 and the
                        ' number in column 2. If the key differs, the invoice number is ignored
                        ' and order dates are used.
                        If _Invoices_ID(5)(1) = "invoices__number" Then
                            Dim _Numer_faktury As String = _Invoices_ID(5)(2)
                            ' The invoice number is stored in the document attribute whose code is
                            ' read from the registry. The helper's returned text is shown in the
                            ' status log.
                            Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o numerze wystawionej w BL faktury", False).ToString.Trim.ToUpper, _Numer_faktury, False), False, "", False, False)
                            If _Z_oryginalnym_Numerem = True Then
                                ' Both the invoice number and the definition's numbering pattern
                                ' are split on "/". Only when the segment counts match is the
                                ' numeric part copied into NumerNr.
                                Dim _Segmenty_Numeru() As String = _Numer_faktury.Split("/")
                                Dim _Segmenty_Numeracji = DefinicjaDoc.Numeracja.Split("/")
                                ' Except drops every "@brak" segment, and as a set operation it
                                ' also collapses duplicate segments, which changes the count
                                ' compared below. Example: pattern "@brak/@numer/X/Y" becomes
                                ' {"@numer","X","Y"}. An invoice "15/X/Y" has 3 segments too, so
                                ' NumerNr becomes "15".
                                _Segmenty_Numeracji = _Segmenty_Numeracji.Except({"@brak"}).ToArray
                                If _Segmenty_Numeru.Length = _Segmenty_Numeracji.Length Then
                                    ' Positions 0 to 3 are tested in order for "@numerS" or
                                    ' "@numer", and position 4 is used otherwise. If the pattern
                                    ' has fewer segments than an index reached here, the index
                                    ' error is caught below and the order is skipped.
                                    If _Segmenty_Numeracji(0) = "@numerS" OrElse _Segmenty_Numeracji(0) = "@numer" Then
                                        _Numerator.NumerNr = _Segmenty_Numeru(0)
                                    ElseIf _Segmenty_Numeracji(1) = "@numerS" OrElse _Segmenty_Numeracji(1) = "@numer" Then
                                        _Numerator.NumerNr = _Segmenty_Numeru(1)
                                    ElseIf _Segmenty_Numeracji(2) = "@numerS" OrElse _Segmenty_Numeracji(2) = "@numer" Then
                                        _Numerator.NumerNr = _Segmenty_Numeru(2)
                                    ElseIf _Segmenty_Numeracji(3) = "@numerS" OrElse _Segmenty_Numeracji(3) = "@numer" Then
                                        _Numerator.NumerNr = _Segmenty_Numeru(3)
                                    Else
                                        _Numerator.NumerNr = _Segmenty_Numeru(4)
                                    End If
                                Else
                                    ' On a segment-count mismatch the series number from the
                                    ' definition stays in force. The order id is kept as the
                                    ' external number instead.
                                    Form_Status_Dodaj_Opis("#CZłe dopasowanie formtów numerów z BaseLinker-a i Optimy! Użyję domyślnej numeracji z Optimy.", False, "", False, False)
                                    DokumentHA.NumerObcy = Wartosci_Zamowienia(0)
                                End If
                            Else
                                ' Without the _Z_oryginalnym_Numerem flag the invoice number is
                                ' not reused. Only the order id is stored as the external number.
                                DokumentHA.NumerObcy = Wartosci_Zamowienia(0)
                            End If

                            If _Daty_z_BL = True Then
                                ' Rows 11 and 10 of the invoice result hold Unix timestamps in
                                ' column 2. Row 11 sets the sale date, and row 10 sets both the
                                ' document and issue dates.
                                DokumentHA.DataSprzedazy = JK_UnixToDateTime(_Invoices_ID(11)(2))
                                DokumentHA.DataDok = JK_UnixToDateTime(_Invoices_ID(10)(2))
                                DokumentHA.DataWys = JK_UnixToDateTime(_Invoices_ID(10)(2))

                            Else
                                DokumentHA.DataSprzedazy = Now
                                DokumentHA.DataDok = Now
                                DokumentHA.DataWys = Now
                            End If


                        Else
                            ' The invoice row was not at the expected position, so all three dates
                            ' use the order's timestamp at index 9, or Now.
                            If _Daty_z_BL = True Then
                                DokumentHA.DataSprzedazy = JK_UnixToDateTime(Wartosci_Zamowienia(9))
                                DokumentHA.DataDok = JK_UnixToDateTime(Wartosci_Zamowienia(9))
                                DokumentHA.DataWys = JK_UnixToDateTime(Wartosci_Zamowienia(9))
                            Else
                                DokumentHA.DataSprzedazy = Now
                                DokumentHA.DataDok = Now
                                DokumentHA.DataWys = Now

                            End If

                        End If
                    Else
                        ' Reached when the successful answer carries no invoice rows, so the same
                        ' order-date fallback applies.
                        If _Daty_z_BL = True Then
                            DokumentHA.DataSprzedazy = JK_UnixToDateTime(Wartosci_Zamowienia(9))
                            DokumentHA.DataDok = JK_UnixToDateTime(Wartosci_Zamowienia(9))
                            DokumentHA.DataWys = JK_UnixToDateTime(Wartosci_Zamowienia(9))
                        Else
                            DokumentHA.DataSprzedazy = Now
                            DokumentHA.DataDok = Now
                            DokumentHA.DataWys = Now
                        End If
                    End If
                Else
                    ' Reached when the invoice query did not return "SUCCESS". The order timestamp
                    ' or Now is used.
                    If _Daty_z_BL = True Then
                        DokumentHA.DataSprzedazy = JK_UnixToDateTime(Wartosci_Zamowienia(9))
                        DokumentHA.DataDok = JK_UnixToDateTime(Wartosci_Zamowienia(9))
                        DokumentHA.DataWys = JK_UnixToDateTime(Wartosci_Zamowienia(9))
                    Else
                        DokumentHA.DataSprzedazy = Now
                        DokumentHA.DataDok = Now
                        DokumentHA.DataWys = Now
                    End If

                End If
            Else
                ' Orders without want_invoice "1" get their dates here, without any API call.
                If _Daty_z_BL = True Then
                    DokumentHA.DataSprzedazy = JK_UnixToDateTime(Wartosci_Zamowienia(9))
                    DokumentHA.DataDok = JK_UnixToDateTime(Wartosci_Zamowienia(9))
                    DokumentHA.DataWys = JK_UnixToDateTime(Wartosci_Zamowienia(9))
                Else
                    DokumentHA.DataSprzedazy = Now
                    DokumentHA.DataDok = Now
                    DokumentHA.DataWys = Now
                End If
            End If
        Catch ex As Exception
            ' A header (number, dates) that could not be built is reported; the order is not saved.
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd!: ", ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)
            Exit Sub
        End Try

        ' The buffer flag comes from the form field _RO_do_bufora, while TypNB is always set to 2.
        DokumentHA.Bufor = _RO_do_bufora
        DokumentHA.TypNB = 2

        ' The warehouse symbol from the registry is trimmed and upper-cased before being placed in
        ' the filter.
        DokumentHA.MagazynZrodlowy = Sesja.CreateObject("CDN.Magazyny").item("Mag_Symbol='" & JK_Rejestry.Rejestr_Odczytaj("Symbol magazynu dla dokumentów RO", False).ToString.Trim.ToUpper & "'")

        TSL_Status.Text = "Importowanie RO (order_id:" & Wartosci_Zamowienia(0) & ")..."
        Dim _Kraj_OSS_ISO As String = ""

        Dim _Kraj_NIP As String

        Try
            ' When the flag is set, BL_Kontrahent builds or matches the contractor from the order
            ' fields and returns the document to keep working on. Otherwise the default contractor
            ' from the registry is used, and name and address data are copied from the order.
            If _Zawsze_zakładaj_kontrahenta Then
                DokumentHA = BL_Kontrahent.Zakladaj_Kontrahenta(Pola_Zamowienia, Wartosci_Zamowienia, DokumentHA, OPT_Login, Sesja, _Kraj_OSS_ISO)
            Else
                DokumentHA.Podmiot = Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_Kod = '" & JK_Rejestry.Rejestr_Odczytaj("Domyślny Kontrahent dla sprzedaży", False).ToString.Trim.ToUpper & "'")
                ' The payer is set only when the registry value is neither empty nor "BRAK". With
                ' And, both comparisons are evaluated, so the registry is read twice here and once
                ' more for the lookup.
                If JK_Rejestry.Rejestr_Odczytaj("Domyślny Płatnik dla sprzedaży", False).ToString.Trim.ToUpper <> "" And JK_Rejestry.Rejestr_Odczytaj("Domyślny Płatnik dla sprzedaży", False).ToString.Trim.ToUpper <> "BRAK" Then
                    DokumentHA.Platnik = Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_Kod = '" & JK_Rejestry.Rejestr_Odczytaj("Domyślny Płatnik dla sprzedaży", False).ToString.Trim.ToUpper & "'")
                End If

                ' When an invoice is wanted, buyer data comes from the invoice_* fields and
                ' recipient data from delivery_*. Without an invoice, both buyer and recipient are
                ' filled from delivery_* in the Else branch.
                If Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("want_invoice")) = "1" Then
                    DokumentHA.PodNazwa1 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_fullname"))
                    DokumentHA.PodNazwa2 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_company"))
                    DokumentHA.PodNipE = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_nip"))

                    DokumentHA.PodAdres.Ulica = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_address"))

                    DokumentHA.PodAdres.Miasto = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_city"))
                    DokumentHA.PodAdres.KodPocztowyZKreska = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_postcode"))
                    DokumentHA.PodAdres.Kraj = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_country"))
                    ' The tax-id country is filled only when it is still blank. It is derived from
                    ' the country text through JK_Oddaj_Kraj_UE_ISO.
                    If DokumentHA.PodNipKraj.Trim = "" Then DokumentHA.PodNipKraj = JK_Oddaj_Kraj_UE_ISO(Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("invoice_country")))

                    DokumentHA.OdbNazwa1 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_fullname"))
                    DokumentHA.OdbNazwa2 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_company"))

                    DokumentHA.OdbAdres.Ulica = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_address"))
                    DokumentHA.OdbAdres.Miasto = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_city"))
                    DokumentHA.OdbAdres.KodPocztowyZKreska = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_postcode"))
                    DokumentHA.OdbAdres.Kraj = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_country"))
                    If DokumentHA.OdbNipKraj.Trim = "" Then DokumentHA.OdbNipKraj = JK_Oddaj_Kraj_UE_ISO(Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_country")))

                    DokumentHA.OdbTelefon = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("phone"))
                    DokumentHA.OdbEmail = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("email"))

                    ' These two values are set only in the invoice branch. Documents without an
                    ' invoice keep whatever the new document started with.
                    DokumentHA.PodatekVat = 1
                    DokumentHA.Finalny = 0

                    ' The "wants invoice" attribute gets "Tak" here and "Nie" in the Else branch.
                    Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu oznaczający czy kupujący chce fakturę", False).ToString.Trim.ToUpper, "Tak", False), False, "", False, False)

                Else
                    DokumentHA.PodNazwa1 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_fullname"))
                    DokumentHA.PodNazwa2 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_company"))

                    DokumentHA.PodAdres.Ulica = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_address"))

                    DokumentHA.PodAdres.Miasto = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_city"))
                    DokumentHA.PodAdres.KodPocztowyZKreska = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_postcode"))
                    DokumentHA.PodAdres.Kraj = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_country"))
                    If DokumentHA.PodNipKraj.Trim = "" Then DokumentHA.PodNipKraj = JK_Oddaj_Kraj_UE_ISO(Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_country")))

                    DokumentHA.OdbNazwa1 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_fullname"))
                    DokumentHA.OdbNazwa2 = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_company"))

                    DokumentHA.OdbAdres.Ulica = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_address"))
                    DokumentHA.OdbAdres.Miasto = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_city"))
                    DokumentHA.OdbAdres.KodPocztowyZKreska = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_postcode"))
                    DokumentHA.OdbAdres.Kraj = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_country"))
                    If DokumentHA.OdbNipKraj.Trim = "" Then DokumentHA.OdbNipKraj = JK_Oddaj_Kraj_UE_ISO(Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_country")))

                    DokumentHA.OdbTelefon = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("phone"))
                    DokumentHA.OdbEmail = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("email"))

                    Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu oznaczający czy kupujący chce fakturę", False).ToString.Trim.ToUpper, "Nie", False), False, "", False, False)
                End If
            End If


            'Dane Waluty BL - na podstawie kodu danych waluty BL do waluty w Optimie
            If Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("currency")).ToString.Trim <> "" And Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("currency")).ToString.Trim.ToUpper <> "PLN" Then
                ' The currency changes only when the order currency is non-empty and not "PLN".
                ' The symbol is upper-cased, and single quotes are doubled so it fits inside the
                ' quoted filter.
                Dim _Waluta_HA As Waluta = Sesja.CreateObject("CDN.Waluty").Item("WNa_Symbol='" & Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("currency")).ToString.Trim.ToUpper.Replace("'", "''") & "'")
                DokumentHA.Waluta = _Waluta_HA
            End If

            '--------------------------------------------------------------
            '              Ustalanie pozycji VAT w RO
            '--------------------------------------------------------------
            '--------------------------------------------------------------
            _Kraj_NIP = JK_OSS_oddaj_Kraj_ISO(DokumentHA.PodNipE, DokumentHA.OdbAdres.Kraj)
            '- - - - - - - - - - - 
            If DokumentHA.OdbAdres.Kraj.Trim.ToUpper <> "POLSKA" AndAlso DokumentHA.OdbAdres.Kraj.Trim.ToUpper <> "PL" AndAlso DokumentHA.PodNipE.Trim <> "" AndAlso _Kraj_NIP <> "" Then
                ' Four cases depend on the recipient country, the tax id and _Kraj_NIP. A foreign
                ' country with a tax id gives 3 when _Kraj_NIP is set and 6 when it is empty. A
                ' foreign country with no tax id but _Kraj_NIP set gives 10. "POLSKA" or "PL"
                ' gives 0. The match is exact after trim and upper-case, so "Poland" counts as
                ' foreign. A foreign recipient with neither a tax id nor _Kraj_NIP matches no
                ' case, and Export is left unchanged.
                DokumentHA.Export = 3
                'Klient z UE z kodem VAT
                '- - - - - - - - - - - 
            ElseIf DokumentHA.OdbAdres.Kraj.Trim.ToUpper <> "POLSKA" AndAlso DokumentHA.OdbAdres.Kraj.Trim.ToUpper <> "PL" AndAlso DokumentHA.PodNipE.Trim <> "" AndAlso _Kraj_NIP = "" Then
                DokumentHA.Export = 6
                'Klient spoaza UE z podanym NIP-em i brak OSS
                '- - - - - - - - - - - 
            ElseIf DokumentHA.OdbAdres.Kraj.Trim.ToUpper <> "POLSKA" AndAlso DokumentHA.OdbAdres.Kraj.Trim.ToUpper <> "PL" AndAlso DokumentHA.PodNipE.Trim = "" AndAlso _Kraj_NIP <> "" Then
                DokumentHA.Export = 10
                ' IIf turns the form-level flag into 1 or 0 for the document property.
                DokumentHA.RozliczamPodatekWOSS = IIf(_RozliczamPodatekWOSS = True, 1, 0)
                '- - - - - - - - - - - 
            ElseIf DokumentHA.OdbAdres.Kraj.Trim.ToUpper = "POLSKA" Or DokumentHA.OdbAdres.Kraj.Trim.ToUpper = "PL" Then
                DokumentHA.Export = 0
                'Klienci z Polski (Domyślnie)
                '- - - - - - - - - - - 
            End If
            '--------------------------------------------------------------

            Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o ID formularza płatności", False).ToString.Trim.ToUpper, Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("external_order_id")), False), False, "", False, False)
            Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o statusie płatności", False).ToString.Trim.ToUpper, Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("payment_done")), False), False, "", False, False)
            ' The buyer-id attribute always receives the literal "brak".
            Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z ID kupującego", False).ToString.Trim.ToUpper, "brak", False), False, "", False, False)
            Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z Nikiem kupującego", False).ToString.Trim.ToUpper, Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("user_login")), False), False, "", False, False)

            Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o sposobie dostawy", False).ToString.Trim.ToUpper, Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_method")), False), False, "", False, False)

            Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o formie płatności Allegro", False).ToString.Trim.ToUpper, Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("payment_method")), False), False, "", False, False)

            Dim _ID_Sprzedawcy_Allegro As String = ""
            ' ID_SP_mapowanie holds pairs of (order_source_id, seller id), and the first matching
            ' pair wins.
            For Each elemList As Object In ID_SP_mapowanie
                If elemList(0) = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("order_source_id")) Then
                    _ID_Sprzedawcy_Allegro = elemList(1)
                    Exit For
                End If
            Next
            ' With no mapping, the user is prompted. On OK, the pair is appended as "source^value"
            ' to the stored registry string and to the in-memory list, so later orders in the same
            ' run are not asked again. On Cancel, the source id itself is used and nothing is
            ' stored, so the next order from that source asks again.
            If _ID_Sprzedawcy_Allegro.Trim = "" Then
                Dim Wprowadz_ID As JK_Form_Wprowadz
                Wprowadz_ID = New JK_Form_Wprowadz
                Wprowadz_ID.TopMost = True
                Wprowadz_ID.Label.Text = "Podaj ID sprzedawcy Allegro" & vbCrLf & "dla ID z Baselinkera " & Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("order_source_id"))
                ' The dialog width follows the label text, so long prompts are not clipped.
                Wprowadz_ID.Width = Wprowadz_ID.Label.Width + 50
                Wprowadz_ID.Height = Wprowadz_ID.Height + 25
                Wprowadz_ID.Refresh()
                If Wprowadz_ID.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' The new pair is joined to the existing registry text through JK_LastChar
                    ' with ";" as the separator argument, and then written back.
                    JK_Rejestry.Rejestr_Zapisz("Mapowanie ID konta Baselinkera do ID konta Allegro",
                                               JK_LastChar(JK_Rejestry.Rejestr_Odczytaj("Mapowanie ID konta Baselinkera do ID konta Allegro", False).ToString.Trim, ";") & Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("order_source_id")) & "^" & Wprowadz_ID.TextBox.Text.Trim, False)
                    ID_SP_mapowanie.Add({Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("order_source_id")), Wprowadz_ID.TextBox.Text.Trim})
                    _ID_Sprzedawcy_Allegro = Wprowadz_ID.TextBox.Text.Trim
                Else
                    _ID_Sprzedawcy_Allegro = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("order_source_id"))
                End If
            End If
            Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z ID sprzedającego", False).ToString.Trim.ToUpper, _ID_Sprzedawcy_Allegro, False), False, "", False, False)

            Dim _NIK_Sprzedawcy_Allegro As String = ""
            ' The nickname mapping works the same way. It is also keyed by order_source_id and
            ' held in a separate list and registry entry.
            For Each elemList As Object In NIK_SP_mapowanie
                If elemList(0) = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("order_source_id")) Then
                    _NIK_Sprzedawcy_Allegro = elemList(1)
                    Exit For
                End If
            Next
            If _NIK_Sprzedawcy_Allegro.Trim = "" Then
                Dim Wprowadz_NIK As JK_Form_Wprowadz
                Wprowadz_NIK = New JK_Form_Wprowadz
                Wprowadz_NIK.TopMost = True
                Wprowadz_NIK.Label.Text = "Podaj NIK sprzedawcy Allegro" & vbCrLf & "dla ID z Baselinkera " & Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("order_source_id")) & " z Allegro " & _ID_Sprzedawcy_Allegro
                Wprowadz_NIK.Width = Wprowadz_NIK.Label.Width + 50
                Wprowadz_NIK.Height = Wprowadz_NIK.Height + 25
                Wprowadz_NIK.Refresh()
                ' As with the seller id, only an OK answer is saved. Cancel falls back to the
                ' source id for this order alone.
                If Wprowadz_NIK.ShowDialog = Windows.Forms.DialogResult.OK Then
                    JK_Rejestry.Rejestr_Zapisz("Mapowanie NIK Allegro do ID konta Allegro",
                                               JK_LastChar(JK_Rejestry.Rejestr_Odczytaj("Mapowanie NIK Allegro do ID konta Allegro", False).ToString.Trim, ";") & Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("order_source_id")) & "^" & Wprowadz_NIK.TextBox.Text.Trim, False)
                    NIK_SP_mapowanie.Add({Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("order_source_id")), Wprowadz_NIK.TextBox.Text.Trim})
                    _NIK_Sprzedawcy_Allegro = Wprowadz_NIK.TextBox.Text.Trim
                Else
                    _NIK_Sprzedawcy_Allegro = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("order_source_id"))
                End If
            End If
            Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z Nikiem sprzedającego", False).ToString.Trim.ToUpper, _NIK_Sprzedawcy_Allegro, False), False, "", False, False)

            ' The pickup-point name from delivery_point_name is copied unchanged into its
            ' attribute.
            Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o wybranym paczkomacie InPost", False).ToString.Trim.ToUpper, Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_point_name")), False), False, "", False, False)

            '--------------------------------------------------------------------------------
            Try
                ' order_id is converted to Integer for the payment-history call. A value that does
                ' not convert throws into the inner catch, and the document continues without this
                ' attribute.
                Dim keyForOrder As Integer = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("order_id"))
                Dim Historia_Platnosci As Object = JK_BaselinkerAPI.JK_BaselinkerAPI_getOrderPaymentsHistory(keyForOrder, False)
                ' An empty answer and the exact literal of an empty payments list are both
                ' skipped. Any other text, including an empty list formatted differently, is
                ' decoded.
                If Historia_Platnosci.ToString.Trim <> "" And Historia_Platnosci <> "{""status"":""SUCCESS"",""payments"":[]}" Then
                    Dim Dane_Platnosci As Object = JK_BaselinkerAPI.dekoduj_dane(Historia_Platnosci)
                    ' Decoded rows carry the key in column 1 and the value in column 2. The first
                    ' "payments__external_payment_id" row ends the loop.
                    For Each Pozycja_Platnosci As Object In Dane_Platnosci
                        If Pozycja_Platnosci(1) = "payments__external_payment_id" Then
                            ' The external payment id is stored only when payment_method matches
                            ' the single literal tested in the IIf. For every other method the
                            ' attribute gets 0.
                            Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o płatności (ID PayU)", False).ToString.Trim.ToUpper, IIf(Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("payment_method")).ToString.Trim.ToUpper = "PAYU", Pozycja_Platnosci(2), 0), False), False, "", False, False)
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                ' Failures reading payment history are only reported here. The document keeps
                ' being built.
                _Bledy_Obsluga_Komunikatow_Catch("#CBłąd związany z PAYU: ", ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)
            End Try


            ' The payment counts as cash when its method text appears exactly, as a whole element,
            ' in the pom_FPL list.
            Dim _Platnosc_Gotowka As Boolean = pom_FPL.IndexOf(Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("payment_method"))) > -1
            Form_Status_Dodaj_Opis(JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją czy forma płatności to gotówka", False).ToString.Trim.ToUpper, IIf(_Platnosc_Gotowka, "Gotówka", "Nie Gotówka"), False), False, "", False, False)

            Try
                ' When the registry says every RO is cash, the "gotówka" form is used regardless
                ' of the order. Otherwise the mapping string "method^form;method^form" is scanned
                ' with "przelew" as the default, and the last matching pair wins because the loop
                ' does not stop. Example: with the mapping "card^karta;x^y", the method "card"
                ' gives "karta". If "card" is also in pom_FPL, the cash form is chosen instead.
                If JK_Rejestry.Rejestr_Odczytaj("Wszystkie RO z płatnością gotówka", False).ToString.Trim.ToUpper = "TAK" Then
                    'Tak ustawiam Formę Płatności dla Gotówki
                    DokumentHA.FormaPlatnosci = Sesja.CreateObject("CDN.FormyPlatnosci").Item("FPl_Nazwa = 'gotówka'")
                Else
                    'Tak ustawiam Formę Płatności dla Przelewu
                    Dim pom_FP As String = "przelew"
                    Dim Sp() As String = JK_Rejestry.Rejestr_Odczytaj("Mapowanie form płatności Baslinkera do  form płatności w Optimie", False).ToString.Split(";")
                    For Each elem As String In Sp
                        If Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("payment_method")) = elem.Split("^")(0) Then
                            pom_FP = elem.Split("^")(1)
                        End If
                    Next
                    DokumentHA.FormaPlatnosci = Sesja.CreateObject("CDN.FormyPlatnosci").Item("FPl_Nazwa = '" & IIf(_Platnosc_Gotowka = True, "gotówka", pom_FP) & "'")
                End If
            Catch ex As Exception
                ' A failed lookup or a malformed mapping pair is reported. The document then
                ' continues with the payment form it already had.
                _Bledy_Obsluga_Komunikatow_Catch("Map fpl w ro:", ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)

            End Try

            DokumentHA.Uwagi = Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("user_comments"))

            ' The flag is raised once the header and attributes are complete. It is then passed
            ' into Dodaj_Pozycje along with the shared element, document and collection.
            _Czy_Zapisac_Sesje = True

            Dodaj_Pozycje(Pola_Zamowienia, Wartosci_Zamowienia, _Czy_Zapisac_Sesje, ElementHa, DokumentHA, DokumentyHA)

            ' The delivery price's decimal point becomes a comma before being passed on. For
            ' example, "12.50" is sent as "12,50".
            Dodaj_Dostawe(Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_price")).ToString.Replace(".", ","), Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("delivery_method")).ToString.Trim, ElementHa, DokumentHA, DokumentyHA)
        Catch ex As Exception
            ' Any exception from the contractor step through the delivery line is reported here.
            ' Whether the session is saved then depends only on the flag's value at that moment.
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd!: ", ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)
        End Try

        If _Czy_Zapisac_Sesje = True Then
            ' Saving also requires the limited-version check to return False. Otherwise the built
            ' document is dropped without an error.
            If JK_Komunikacja._Czy_Wersja_Ograniczona_Przekroczona(True, Nothing) = False Then
                Form_Status_Dodaj_Opis("             Zapisuję dokument RO...", False, "", False, False)
                Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Normalny, "             Zapisuję dokument RO...", JK_TreeView._TN_Poziom.Top_of_Top, -1, _TN_Image.Informacja, False, _Tlo.Bialy)
                Sesja.Save()
                Form_Status_Dodaj_Opis("#Z             Zapisano dokument RO.", False, "", False, False)
                ' Each saved document is counted through the licence routine with the arguments
                ' (1, 1).
                JK_Komunikacja_Zapisz_Zmiany_Licencja_Ile_Pozycji_DEMO(1, 1)

                ' The comparison parses as (want_invoice = "1") = False. Every conversion also
                ' requires TypDokumentu 308. A receipt is made when no invoice is wanted and the
                ' PA box is checked.
                If Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("want_invoice")) = "1" = False And CheckBox_RO_do_PA.Checked = True And DokumentHA.TypDokumentu = 308 Then
                    Przeksztalc_do_HA(DokumentHA, DokumentyHA, Przeksztalc_do_HA_Enum.Paragon)
                End If
                ' An invoice conversion runs only when an invoice is wanted and the FA box is
                ' checked.
                If Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("want_invoice")) = "1" = True And CheckBox_RO_do_FA.Checked = True And DokumentHA.TypDokumentu = 308 Then
                    Przeksztalc_do_HA(DokumentHA, DokumentyHA, Przeksztalc_do_HA_Enum.Faktura)
                End If
                'WZ
                If Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("want_invoice")) = "1" = False And CheckBox_RO_do_PA.Checked = False And CheckBox_RO_do_FA.Checked = False And CheckBox_RO_do_WZ.Checked = True And DokumentHA.TypDokumentu = 308 Then
                    ' The WZ conversion runs only with no invoice wanted and both PA and FA
                    ' unchecked, so it never follows one of the other two conversions.
                    Przeksztalc_do_HA(DokumentHA, DokumentyHA, Przeksztalc_do_HA_Enum.WZ)
                End If
                'Oznaczam ostatnie przeliczone do strony JK_Baselinker2OPT2_LastID
                '-----------------------------------------------------------------------------------------
                Dim _Order_ID As Long = CLng(Val(CStr(Wartosci_Zamowienia(Pola_Zamowienia.IndexOf("order_id")))))
                ' The stored id is overwritten unconditionally with this order's id, whether it is
                ' higher or lower than before. When the update call returns 0, a row for 'RO' is
                ' inserted instead.
                If Tabela_WykonajPolecenie("update JK_Baselinker2OPT2 set JK_Baselinker2OPT2_LastID = " & _Order_ID & " where JK_Baselinker2OPT2_Dokument = 'RO'", False, 0) = 0 Then
                    Tabela_WykonajPolecenie("insert into JK_Baselinker2OPT2 (JK_Baselinker2OPT2_Dokument, JK_Baselinker2OPT2_LastID) VALUES('RO'," & _Order_ID & ")", False, 0)
                End If
                '-----------------------------------------------------------------------------------------

                'Zmiana statusów z biblioteki
                If status_id_NEW.ToString.Trim.ToUpper <> "BRAK" Then JK_BaselinkerAPI.JK_BaselinkerAPI_setOrderStatus(Wartosci_Zamowienia(0), status_id_NEW)

                ' The full number is read and reported after Save and any conversion have run.
                Form_Status_Dodaj_Opis("             Dodano dokument: " & DokumentHA.NumerPelny, False, "", False, False)


            End If
        End If
    End Sub

#End Region

End Class
