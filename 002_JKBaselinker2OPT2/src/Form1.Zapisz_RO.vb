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
    ''' Saves one order as an RO document. eee holds the order's field names and eee1 the values at
    ''' the same positions, so each value is read as eee1(eee.IndexOf(name)). eee1(0) is order_id
    ''' and eee1(9) is a Unix timestamp used for dates. The document is saved only when the header
    ''' and items were built without an exception. After saving, the order status changes unless
    ''' status_id_NEW is "BRAK".
    ''' </summary>
    Private Sub zapisz_RO(eee As ArrayList, eee1 As ArrayList, status_id_NEW As Object)
        Sesja = OPT_Login.CreateSession
        Dim DokumentyHA As DokumentyHaMag
        Dim DokumentHA As DokumentHaMag
        Dim ElementHa As ElementHaMagClass = New ElementHaMagClass
        Dim _Dodaj_Pozycje As Boolean = False
        Form_Status_Dodaj_Opis("Dodaję dokument RO " & vbCrLf & "       (order_id: " & eee1(0) & " external_order_id: " & eee1(1) &
                               " order_source: " & eee1(2) & " email: " & eee1(10) & ") ...", False, "", False, False)

        DokumentyHA = Sesja.CreateObject("CDN.DokumentyHaMag")
        DokumentHA = DokumentyHA.AddNew

        DokumentHA.Rodzaj = _dokumentHA_Rodzaj
        DokumentHA.TypDokumentu = _dokumentHA_TypDokumentu

        Dim _Numerator As NumeratorClass = DokumentHA.Numerator

        Dim DefinicjaDoc As DefinicjaDokumentu = New DefinicjaDokumentu
        DefinicjaDoc = Sesja.CreateObject("CDN.DefinicjeDokumentow").item("DDf_Symbol='" & _dokumentHA_Symbol_dokumentu & "'")
        _Numerator.DefinicjaDokumentu = DefinicjaDoc

        Dim _Daty_z_BL = JK_Rejestry.Rejestr_Odczytaj("Daty dokumentów pobierać z Baselinkera", False).ToString.Trim.ToUpper = "TAK"

        Try
            If eee1(eee.IndexOf("want_invoice")) = "1" Then
                Dim _Invoices_ID As ArrayList = JK_BaselinkerAPI.JK_BaselinkerAPI_getInvoices(Nothing, eee1(0), Nothing, Nothing)
                ' Each entry of the invoice reply is read as (?, key, value). Entry 0 holds the
                ' status, entry 5 is expected to be invoices__number, and entries 10 and 11 hold
                ' dates. A count of 1 means the status entry is the only one, so no invoice exists
                ' and the order timestamp is used.
                If _Invoices_ID(0)(2) = "SUCCESS" Then
                    'Mam poprawny Schemat Numeru i Numer
                    If _Invoices_ID.Count > 1 Then
                        If _Invoices_ID(5)(1) = "invoices__number" Then
                            Dim _Numer_faktury As String = _Invoices_ID(5)(2)
                            Dim s As String = JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o numerze wystawionej w BL faktury", False).ToString.Trim.ToUpper, _Numer_faktury, False)
                            Form_Status_Dodaj_Opis(s, False, "", False, False)
                            If _Z_oryginalnym_Numerem = True Then
                                ' Both the invoice number and the document definition's numbering
                                ' pattern are split on "/". "@brak" segments are dropped from the
                                ' pattern. The invoice segment at the position of @numer or
                                ' @numerS becomes NumerNr. For example, "15/03" against a pattern
                                ' whose first segment is @numer gives NumerNr 15.
                                Dim _ssss() As String = _Numer_faktury.Split("/")
                                Dim nnn = DefinicjaDoc.Numeracja.Split("/")
                                nnn = nnn.Except({"@brak"}).ToArray
                                ' When the segment counts differ, the number from the Optima
                                ' definition is kept and the order id is stored as NumerObcy
                                ' instead. When the invoice number is copied, NumerObcy is left
                                ' unset.
                                If _ssss.Length = nnn.Length Then
                                    If nnn(0) = "@numerS" OrElse nnn(0) = "@numer" Then
                                        _Numerator.NumerNr = _ssss(0)
                                    ElseIf nnn(1) = "@numerS" OrElse nnn(1) = "@numer" Then
                                        _Numerator.NumerNr = _ssss(1)
                                    ElseIf nnn(2) = "@numerS" OrElse nnn(2) = "@numer" Then
                                        _Numerator.NumerNr = _ssss(2)
                                    ElseIf nnn(3) = "@numerS" OrElse nnn(3) = "@numer" Then
                                        _Numerator.NumerNr = _ssss(3)
                                    Else
                                        _Numerator.NumerNr = _ssss(4)
                                    End If
                                Else
                                    Form_Status_Dodaj_Opis("#CZłe dopasowanie formtów numerów z BaseLinker-a i Optimy! Użyję domyślnej numeracji z Optimy.", False, "", False, False)
                                    DokumentHA.NumerObcy = eee1(0)
                                End If
                            Else
                                DokumentHA.NumerObcy = eee1(0)
                            End If

                            If _Daty_z_BL = True Then
                                ' The sale date comes from entry 11; the document and issue dates
                                ' both come from entry 10.
                                DokumentHA.DataSprzedazy = JK_UnixToDateTime(_Invoices_ID(11)(2))
                                DokumentHA.DataDok = JK_UnixToDateTime(_Invoices_ID(10)(2))
                                DokumentHA.DataWys = JK_UnixToDateTime(_Invoices_ID(10)(2))

                            Else
                                DokumentHA.DataSprzedazy = Now
                                DokumentHA.DataDok = Now
                                DokumentHA.DataWys = Now
                            End If


                        Else
                            If _Daty_z_BL = True Then
                                DokumentHA.DataSprzedazy = JK_UnixToDateTime(eee1(9))
                                DokumentHA.DataDok = JK_UnixToDateTime(eee1(9))
                                DokumentHA.DataWys = JK_UnixToDateTime(eee1(9))
                            Else
                                DokumentHA.DataSprzedazy = Now
                                DokumentHA.DataDok = Now
                                DokumentHA.DataWys = Now

                            End If

                        End If
                    Else
                        If _Daty_z_BL = True Then
                            DokumentHA.DataSprzedazy = JK_UnixToDateTime(eee1(9))
                            DokumentHA.DataDok = JK_UnixToDateTime(eee1(9))
                            DokumentHA.DataWys = JK_UnixToDateTime(eee1(9))
                        Else
                            DokumentHA.DataSprzedazy = Now
                            DokumentHA.DataDok = Now
                            DokumentHA.DataWys = Now
                        End If
                    End If
                Else
                    If _Daty_z_BL = True Then
                        DokumentHA.DataSprzedazy = JK_UnixToDateTime(eee1(9))
                        DokumentHA.DataDok = JK_UnixToDateTime(eee1(9))
                        DokumentHA.DataWys = JK_UnixToDateTime(eee1(9))
                    Else
                        DokumentHA.DataSprzedazy = Now
                        DokumentHA.DataDok = Now
                        DokumentHA.DataWys = Now
                    End If

                End If
            Else
                If _Daty_z_BL = True Then
                    DokumentHA.DataSprzedazy = JK_UnixToDateTime(eee1(9))
                    DokumentHA.DataDok = JK_UnixToDateTime(eee1(9))
                    DokumentHA.DataWys = JK_UnixToDateTime(eee1(9))
                Else
                    DokumentHA.DataSprzedazy = Now
                    DokumentHA.DataDok = Now
                    DokumentHA.DataWys = Now
                End If
            End If
        Catch ex As Exception
            oo()
        End Try

        DokumentHA.Bufor = _RO_do_bufora
        DokumentHA.TypNB = 2

        DokumentHA.MagazynZrodlowy = Sesja.CreateObject("CDN.Magazyny").item("Mag_Symbol='" & JK_Rejestry.Rejestr_Odczytaj("Symbol magazynu dla dokumentów RO", False).ToString.Trim.ToUpper & "'")

        TSL_Status.Text = "Importowanie RO (order_id:" & eee1(0) & ")..."
        Dim eee2 As String = ""

        Dim _Kraj_NIP As String

        Try
            If _Zawsze_zakładaj_kontrahenta Then
                ' The customer-creation routine returns the document, and that return value
                ' replaces DokumentHA from here on.
                DokumentHA = BL_Kontrahent.Zakladaj_Kontrahenta(eee, eee1, DokumentHA, OPT_Login, Sesja, eee2)
            Else
                ' A default customer is used, and the buyer and recipient name and address fields
                ' are still filled from the order below. A payer is set only when its setting is
                ' non-empty and not "BRAK".
                DokumentHA.Podmiot = Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_Kod = '" & JK_Rejestry.Rejestr_Odczytaj("Domyślny Kontrahent dla sprzedaży", False).ToString.Trim.ToUpper & "'")
                If JK_Rejestry.Rejestr_Odczytaj("Domyślny Płatnik dla sprzedaży", False).ToString.Trim.ToUpper <> "" And JK_Rejestry.Rejestr_Odczytaj("Domyślny Płatnik dla sprzedaży", False).ToString.Trim.ToUpper <> "BRAK" Then
                    DokumentHA.Platnik = Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_Kod = '" & JK_Rejestry.Rejestr_Odczytaj("Domyślny Płatnik dla sprzedaży", False).ToString.Trim.ToUpper & "'")
                End If

                If eee1(eee.IndexOf("want_invoice")) = "1" Then
                    DokumentHA.PodNazwa1 = eee1(eee.IndexOf("invoice_fullname"))
                    DokumentHA.PodNazwa2 = eee1(eee.IndexOf("invoice_company"))
                    DokumentHA.PodNipE = eee1(eee.IndexOf("invoice_nip"))

                    DokumentHA.PodAdres.Ulica = eee1(eee.IndexOf("invoice_address"))

                    DokumentHA.PodAdres.Miasto = eee1(eee.IndexOf("invoice_city"))
                    DokumentHA.PodAdres.KodPocztowyZKreska = eee1(eee.IndexOf("invoice_postcode"))
                    DokumentHA.PodAdres.Kraj = eee1(eee.IndexOf("invoice_country"))
                    ' The NIP country is filled only when it is still blank; it is derived from
                    ' the invoice country.
                    If DokumentHA.PodNipKraj.Trim = "" Then DokumentHA.PodNipKraj = JK_Oddaj_Kraj_UE_ISO(eee1(eee.IndexOf("invoice_country")))

                    DokumentHA.OdbNazwa1 = eee1(eee.IndexOf("delivery_fullname"))
                    DokumentHA.OdbNazwa2 = eee1(eee.IndexOf("delivery_company"))

                    DokumentHA.OdbAdres.Ulica = eee1(eee.IndexOf("delivery_address"))
                    DokumentHA.OdbAdres.Miasto = eee1(eee.IndexOf("delivery_city"))
                    DokumentHA.OdbAdres.KodPocztowyZKreska = eee1(eee.IndexOf("delivery_postcode"))
                    DokumentHA.OdbAdres.Kraj = eee1(eee.IndexOf("delivery_country"))
                    If DokumentHA.OdbNipKraj.Trim = "" Then DokumentHA.OdbNipKraj = JK_Oddaj_Kraj_UE_ISO(eee1(eee.IndexOf("delivery_country")))

                    DokumentHA.OdbTelefon = eee1(eee.IndexOf("phone"))
                    DokumentHA.OdbEmail = eee1(eee.IndexOf("email"))

                    DokumentHA.PodatekVat = 1
                    DokumentHA.Finalny = 0

                    Dim s As String = JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu oznaczający czy kupujący chce fakturę", False).ToString.Trim.ToUpper, "Tak", False)
                    Form_Status_Dodaj_Opis(s, False, "", False, False)

                Else
                    ' Without an invoice request, the buyer fields are copied from the delivery
                    ' data.
                    DokumentHA.PodNazwa1 = eee1(eee.IndexOf("delivery_fullname"))
                    DokumentHA.PodNazwa2 = eee1(eee.IndexOf("delivery_company"))

                    DokumentHA.PodAdres.Ulica = eee1(eee.IndexOf("delivery_address"))

                    DokumentHA.PodAdres.Miasto = eee1(eee.IndexOf("delivery_city"))
                    DokumentHA.PodAdres.KodPocztowyZKreska = eee1(eee.IndexOf("delivery_postcode"))
                    DokumentHA.PodAdres.Kraj = eee1(eee.IndexOf("delivery_country"))
                    If DokumentHA.PodNipKraj.Trim = "" Then DokumentHA.PodNipKraj = JK_Oddaj_Kraj_UE_ISO(eee1(eee.IndexOf("delivery_country")))

                    DokumentHA.OdbNazwa1 = eee1(eee.IndexOf("delivery_fullname"))
                    DokumentHA.OdbNazwa2 = eee1(eee.IndexOf("delivery_company"))

                    DokumentHA.OdbAdres.Ulica = eee1(eee.IndexOf("delivery_address"))
                    DokumentHA.OdbAdres.Miasto = eee1(eee.IndexOf("delivery_city"))
                    DokumentHA.OdbAdres.KodPocztowyZKreska = eee1(eee.IndexOf("delivery_postcode"))
                    DokumentHA.OdbAdres.Kraj = eee1(eee.IndexOf("delivery_country"))
                    If DokumentHA.OdbNipKraj.Trim = "" Then DokumentHA.OdbNipKraj = JK_Oddaj_Kraj_UE_ISO(eee1(eee.IndexOf("delivery_country")))

                    DokumentHA.OdbTelefon = eee1(eee.IndexOf("phone"))
                    DokumentHA.OdbEmail = eee1(eee.IndexOf("email"))

                    Dim s As String = JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu oznaczający czy kupujący chce fakturę", False).ToString.Trim.ToUpper, "Nie", False)
                    Form_Status_Dodaj_Opis(s, False, "", False, False)
                End If
            End If


            'Dane Waluty BL - na podstawie kodu danych waluty BL do waluty w Optimie
            If eee1(eee.IndexOf("currency")).ToString.Trim <> "" And eee1(eee.IndexOf("currency")).ToString.Trim.ToUpper <> "PLN" Then
                ' An empty currency or PLN leaves the document's default currency. Apostrophes are
                ' doubled because the code is embedded in a quoted filter.
                Dim _Waluta_HA As Waluta = Sesja.CreateObject("CDN.Waluty").Item("WNa_Symbol='" & eee1(eee.IndexOf("currency")).ToString.Trim.ToUpper.Replace("'", "''") & "'")
                DokumentHA.Waluta = _Waluta_HA
            End If

            '--------------------------------------------------------------
            '              Ustalanie pozycji VAT w RO
            '--------------------------------------------------------------
            '--------------------------------------------------------------
            _Kraj_NIP = JK_OSS_oddaj_Kraj_ISO(DokumentHA.PodNipE, DokumentHA.OdbAdres.Kraj)
            '- - - - - - - - - - - 
            If DokumentHA.OdbAdres.Kraj.Trim.ToUpper <> "POLSKA" AndAlso DokumentHA.OdbAdres.Kraj.Trim.ToUpper <> "PL" AndAlso DokumentHA.PodNipE.Trim <> "" AndAlso _Kraj_NIP <> "" Then
                DokumentHA.Export = 3
                'Klient z UE z kodem VAT
                '- - - - - - - - - - - 
            ElseIf DokumentHA.OdbAdres.Kraj.Trim.ToUpper <> "POLSKA" AndAlso DokumentHA.OdbAdres.Kraj.Trim.ToUpper <> "PL" AndAlso DokumentHA.PodNipE.Trim <> "" AndAlso _Kraj_NIP = "" Then
                DokumentHA.Export = 6
                'Klient spoaza UE z podanym NIP-em i brak OSS
                '- - - - - - - - - - - 
            ElseIf DokumentHA.OdbAdres.Kraj.Trim.ToUpper <> "POLSKA" AndAlso DokumentHA.OdbAdres.Kraj.Trim.ToUpper <> "PL" AndAlso DokumentHA.PodNipE.Trim = "" AndAlso _Kraj_NIP <> "" Then
                DokumentHA.Export = 10
                DokumentHA.RozliczamPodatekWOSS = IIf(_RozliczamPodatekWOSS = True, 1, 0)
                '- - - - - - - - - - - 
            ElseIf DokumentHA.OdbAdres.Kraj.Trim.ToUpper = "POLSKA" Or DokumentHA.OdbAdres.Kraj.Trim.ToUpper = "PL" Then
                DokumentHA.Export = 0
                'Klienci z Polski (Domyślnie)
                '- - - - - - - - - - - 
            End If
            '--------------------------------------------------------------

            Dim s1 As String = JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o ID formularza płatności", False).ToString.Trim.ToUpper, eee1(eee.IndexOf("external_order_id")), False)
            Form_Status_Dodaj_Opis(s1, False, "", False, False)
            Dim s2 As String = JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o statusie płatności", False).ToString.Trim.ToUpper, eee1(eee.IndexOf("payment_done")), False)
            Form_Status_Dodaj_Opis(s2, False, "", False, False)
            Dim s3 As String = JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z ID kupującego", False).ToString.Trim.ToUpper, "brak", False)
            Form_Status_Dodaj_Opis(s3, False, "", False, False)
            Dim s3a As String = JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z Nikiem kupującego", False).ToString.Trim.ToUpper, eee1(eee.IndexOf("user_login")), False)
            Form_Status_Dodaj_Opis(s3a, False, "", False, False)

            Dim s3b As String = JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o sposobie dostawy", False).ToString.Trim.ToUpper, eee1(eee.IndexOf("delivery_method")), False)
            Form_Status_Dodaj_Opis(s3b, False, "", False, False)

            Dim s3c As String = JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o formie płatności Allegro", False).ToString.Trim.ToUpper, eee1(eee.IndexOf("payment_method")), False)
            Form_Status_Dodaj_Opis(s3c, False, "", False, False)

            Dim s5 As String = ""
            ' The seller ID is looked up by order_source_id in the in-memory mapping. If none is
            ' found, a modal prompt stops the import until it is answered. On OK, the answer is
            ' added to the list and appended to the registry as "source^value". On cancel, the
            ' source id itself is used and nothing is stored, so the next order from this source
            ' prompts again.
            For Each elemList As Object In ID_SP_mapowanie
                If elemList(0) = eee1(eee.IndexOf("order_source_id")) Then
                    s5 = elemList(1)
                    Exit For
                End If
            Next
            If s5.Trim = "" Then
                Dim f1 As JK_Form_Wprowadz
                f1 = New JK_Form_Wprowadz
                f1.TopMost = True
                f1.Label.Text = "Podaj ID sprzedawcy Allegro" & vbCrLf & "dla ID z Baselinkera " & eee1(eee.IndexOf("order_source_id"))
                f1.Width = f1.Label.Width + 50
                f1.Height = f1.Height + 25
                f1.Refresh()
                If f1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    JK_Rejestry.Rejestr_Zapisz("Mapowanie ID konta Baselinkera do ID konta Allegro",
                                               JK_LastChar(JK_Rejestry.Rejestr_Odczytaj("Mapowanie ID konta Baselinkera do ID konta Allegro", False).ToString.Trim, ";") & eee1(eee.IndexOf("order_source_id")) & "^" & f1.TextBox.Text.Trim, False)
                    ID_SP_mapowanie.Add({eee1(eee.IndexOf("order_source_id")), f1.TextBox.Text.Trim})
                    s5 = f1.TextBox.Text.Trim
                Else
                    s5 = eee1(eee.IndexOf("order_source_id"))
                End If
            End If
            Dim s4 As String = JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z ID sprzedającego", False).ToString.Trim.ToUpper, s5, False)
            Form_Status_Dodaj_Opis(s4, False, "", False, False)

            Dim s6 As String = ""
            ' Same lookup and prompt as above, for the seller NIK. It is also keyed by
            ' order_source_id, and cancel falls back to order_source_id in the same way.
            For Each elemList As Object In NIK_SP_mapowanie
                If elemList(0) = eee1(eee.IndexOf("order_source_id")) Then
                    s6 = elemList(1)
                    Exit For
                End If
            Next
            If s6.Trim = "" Then
                Dim f2 As JK_Form_Wprowadz
                f2 = New JK_Form_Wprowadz
                f2.TopMost = True
                f2.Label.Text = "Podaj NIK sprzedawcy Allegro" & vbCrLf & "dla ID z Baselinkera " & eee1(eee.IndexOf("order_source_id")) & " z Allegro " & s5
                f2.Width = f2.Label.Width + 50
                f2.Height = f2.Height + 25
                f2.Refresh()
                If f2.ShowDialog = Windows.Forms.DialogResult.OK Then
                    JK_Rejestry.Rejestr_Zapisz("Mapowanie NIK Allegro do ID konta Allegro",
                                               JK_LastChar(JK_Rejestry.Rejestr_Odczytaj("Mapowanie NIK Allegro do ID konta Allegro", False).ToString.Trim, ";") & eee1(eee.IndexOf("order_source_id")) & "^" & f2.TextBox.Text.Trim, False)
                    NIK_SP_mapowanie.Add({eee1(eee.IndexOf("order_source_id")), f2.TextBox.Text.Trim})
                    s6 = f2.TextBox.Text.Trim
                Else
                    s6 = eee1(eee.IndexOf("order_source_id"))
                End If
            End If
            Dim s7 As String = JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z Nikiem sprzedającego", False).ToString.Trim.ToUpper, s6, False)
            Form_Status_Dodaj_Opis(s7, False, "", False, False)

            Dim s8 As String = JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o wybranym paczkomacie InPost", False).ToString.Trim.ToUpper, eee1(eee.IndexOf("delivery_point_name")), False)
            Form_Status_Dodaj_Opis(s8, False, "", False, False)

            '--------------------------------------------------------------------------------
            Try
                ' order_id is converted to Integer here, so a non-numeric or too large value
                ' throws. That exception is caught below as a PayU error.
                Dim keyForOrder As Integer = eee1(eee.IndexOf("order_id"))
                Dim p As Object = JK_BaselinkerAPI.JK_BaselinkerAPI_getOrderPaymentsHistory(keyForOrder, False)
                ' The payment history is skipped when it is empty or exactly equals the
                ' empty-payments reply. Only the first payments__external_payment_id is used, and
                ' it is stored only when the payment method is PAYU; otherwise 0 is stored.
                If p.ToString.Trim <> "" And p <> "{""status"":""SUCCESS"",""payments"":[]}" Then
                    Dim pr As Object = JK_BaselinkerAPI.dekoduj_dane(p)
                    For Each ress As Object In pr
                        If ress(1) = "payments__external_payment_id" Then
                            Dim s9 As String = JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją o płatności (ID PayU)", False).ToString.Trim.ToUpper, IIf(eee1(eee.IndexOf("payment_method")).ToString.Trim.ToUpper = "PAYU", ress(2), 0), False)
                            Form_Status_Dodaj_Opis(s9, False, "", False, False)
                            Exit For
                        End If
                    Next
                End If
            Catch ex As Exception
                _Bledy_Obsluga_Komunikatow_Catch("#CBłąd związany z PAYU: ", ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)
            End Try


            ' A payment method listed in pom_FPL counts as cash. This sets the cash attribute and
            ' overrides any mapping below with "gotówka".
            Dim _1 As Boolean = pom_FPL.IndexOf(eee1(eee.IndexOf("payment_method"))) > -1
            Dim s10 As String = JK_OPT_Dodaj_Atrybut_Dokumentu(DokumentHA, JK_Rejestry.Rejestr_Odczytaj("Kod atrybutu z informacją czy forma płatności to gotówka", False).ToString.Trim.ToUpper, IIf(_1, "Gotówka", "Nie Gotówka"), False)
            Form_Status_Dodaj_Opis(s10, False, "", False, False)

            Try
                ' The "TAK" setting forces "gotówka" on every RO. Otherwise the mapping string
                ' "blMethod^optimaName;..." is scanned in full, so the last matching entry wins.
                ' With no match the form is "przelew".
                If JK_Rejestry.Rejestr_Odczytaj("Wszystkie RO z płatnością gotówka", False).ToString.Trim.ToUpper = "TAK" Then
                    'Tak ustawiam Formę Płatności dla Gotówki
                    DokumentHA.FormaPlatnosci = Sesja.CreateObject("CDN.FormyPlatnosci").Item("FPl_Nazwa = 'gotówka'")
                Else
                    'Tak ustawiam Formę Płatności dla Przelewu
                    Dim pom_FP As String = "przelew"
                    Dim S As String = JK_Rejestry.Rejestr_Odczytaj("Mapowanie form płatności Baslinkera do  form płatności w Optimie", False).ToString
                    Dim Sp() As String = S.Split(";")
                    For Each elem As String In Sp
                        If eee1(eee.IndexOf("payment_method")) = elem.Split("^")(0) Then
                            pom_FP = elem.Split("^")(1)
                        End If
                    Next
                    DokumentHA.FormaPlatnosci = Sesja.CreateObject("CDN.FormyPlatnosci").Item("FPl_Nazwa = '" & IIf(_1 = True, "gotówka", pom_FP) & "'")
                End If
            Catch ex As Exception
                _Bledy_Obsluga_Komunikatow_Catch("Map fpl w ro:", ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)

            End Try

            DokumentHA.Uwagi = eee1(eee.IndexOf("user_comments"))

            ' This flag is set to True only here. An exception anywhere above it in this block
            ' leaves it False, so the document is never saved.
            _Dodaj_Pozycje = True

            Dodaj_Pozycje(eee, eee1, _Dodaj_Pozycje, ElementHa, DokumentHA, DokumentyHA)

            ' The decimal point is swapped for a comma, so "12.99" becomes "12,99".
            Dodaj_Dostawe(eee1(eee.IndexOf("delivery_price")).ToString.Replace(".", ","), eee1(eee.IndexOf("delivery_method")).ToString.Trim, ElementHa, DokumentHA, DokumentyHA)
        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd!: ", ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)
        End Try

        If _Dodaj_Pozycje = True Then
            ' Nothing is saved when the licence limit is already exceeded.
            If JK_Komunikacja._Czy_Wersja_Ograniczona_Przekroczona(True, Nothing) = False Then
                Form_Status_Dodaj_Opis("             Zapisuję dokument RO...", False, "", False, False)
                Form_StatusTree_Opis_AddNew(JK_TreeView._TN_Status.Normalny, "             Zapisuję dokument RO...", JK_TreeView._TN_Poziom.Top_of_Top, -1, _TN_Image.Informacja, False, _Tlo.Bialy)
                Sesja.Save()
                Form_Status_Dodaj_Opis("#Z             Zapisano dokument RO.", False, "", False, False)
                JK_Komunikacja_Zapisz_Zmiany_Licencja_Ile_Pozycji_DEMO(1, 1)

                ' Conversions apply only to document type 308. Without an invoice request, the
                ' receipt checkbox gives a receipt. With an invoice request, the invoice checkbox
                ' gives an invoice. A dispatch note is made only without an invoice request and
                ' when neither of the other checkboxes is ticked.
                If eee1(eee.IndexOf("want_invoice")) = "1" = False And CheckBox_RO_do_PA.Checked = True And DokumentHA.TypDokumentu = 308 Then
                    Przeksztalc_do_HA(DokumentHA, DokumentyHA, Przeksztalc_do_HA_Enum.Paragon)
                End If
                If eee1(eee.IndexOf("want_invoice")) = "1" = True And CheckBox_RO_do_FA.Checked = True And DokumentHA.TypDokumentu = 308 Then
                    Przeksztalc_do_HA(DokumentHA, DokumentyHA, Przeksztalc_do_HA_Enum.Faktura)
                End If
                'WZ
                If eee1(eee.IndexOf("want_invoice")) = "1" = False And CheckBox_RO_do_PA.Checked = False And CheckBox_RO_do_FA.Checked = False And CheckBox_RO_do_WZ.Checked = True And DokumentHA.TypDokumentu = 308 Then
                    Przeksztalc_do_HA(DokumentHA, DokumentyHA, Przeksztalc_do_HA_Enum.WZ)
                End If
                'Oznaczam ostatnie przeliczone do strony JK_Baselinker2OPT2_LastID
                '-----------------------------------------------------------------------------------------
                Dim _Order_ID As Long = CLng(Val(CStr(eee1(eee.IndexOf("order_id")))))
                If Tabela_WykonajPolecenie("update JK_Baselinker2OPT2 set JK_Baselinker2OPT2_LastID = " & _Order_ID & " where JK_Baselinker2OPT2_Dokument = 'RO'", False, 0) = 0 Then
                    Tabela_WykonajPolecenie("insert into JK_Baselinker2OPT2 (JK_Baselinker2OPT2_Dokument, JK_Baselinker2OPT2_LastID) VALUES('RO'," & _Order_ID & ")", False, 0)
                End If
                '-----------------------------------------------------------------------------------------

                'Zmiana statusów z biblioteki
                If status_id_NEW.ToString.Trim.ToUpper <> "BRAK" Then JK_BaselinkerAPI.JK_BaselinkerAPI_setOrderStatus(eee1(0), status_id_NEW)

                Form_Status_Dodaj_Opis("             Dodano dokument: " & DokumentHA.NumerPelny, False, "", False, False)


            End If
        End If
    End Sub

#End Region

End Class
