' Imports Baselinker invoices into the Optima VAT sales register. The invoices arrive as a flat
' stream of rows, and in each row index 1 holds a field name and index 2 its value.
' Importuj_Zapisz_FA_do_rVAT reads its settings through JK_Rejestry and fetches invoices newer
' than the stored LastID and the configured start date. It then walks the rows in order: an
' invoices__invoice_id row saves the invoice built so far and opens a new record, and the rows
' after it fill that record's header, counterparty, payment, currency, correction and item fields.
' The code therefore depends on stream order: the currency comes before the exchange rate, each
' item's name before its prices, and its prices before its quantity.
Imports JK_Bibliotekax_4

Partial Public Class Form1
    Inherits Form_Pusta


    ''' <summary>
    ''' Pobiera faktury z Baselinkera i zapisuje je do rejestru VAT.
    ''' </summary>
    Public Sub Importuj_Zapisz_FA_do_rVAT()
        ' The form stays disabled for the whole import and is re-enabled only by the last line of
        ' the method.
        Enabled = False

        Call Module_Form_Status.Form_Status_Dodaj_Opis("Rozpoczynam import faktur do rejestru VAT...")

        TSL_Status.Text = "Rozpoczynam import faktur do rejestru VAT..."

        Call Module_Form_Status.Form_Status_Dodaj_Opis("Pobieram dokumenty z Baselinkera od dnia " & CStr(JK_Rejestry.Rejestr_Odczytaj("Importuj dokumenty od daty (yyyy-mm-dd)")).Trim & "...")

        ' The flag is True only when the setting reads NETTO in any letter case. Any other value,
        ' including an empty one, makes items be priced from gross amounts at the quantity row.
        Dim Licz_Dokumenty_Od_netto_czy_brutto_pozycji As Boolean = CStr(JK_Rejestry.Rejestr_Odczytaj("Licz dokumenty od <netto/brutto>")).Trim.ToUpper = "netto".ToUpper
        ' The table keeps one resume marker per document kind, and 'FS' is the row for these
        ' invoices.
        Dim Tabela As DataTable = Module_JK_Tabele.Tabela_Select("*", "JK_Baselinker2OPT2", "JK_Baselinker2OPT2_Dokument = 'FS'")
        Dim last As String = Nothing

        If Tabela.Rows.Count > 0 Then
            ' The stored ID plus one is passed as the starting invoice ID. For example, a stored
            ' 1500 makes the fetch begin at 1501. With no stored row, last stays Nothing and only
            ' the date limits the fetch.
            last = Tabela.Rows(0)("JK_Baselinker2OPT2_LastID") + 1
        End If

        ' The setting must parse with CDate. The call is outside the inner Try, so a value that
        ' fails to parse ends the method here.
        Dim date_from As Long = Module_JK_Funkcje.JK_DateTime_to_UnixTimestamp(CDate(CStr(JK_Rejestry.Rejestr_Odczytaj("Importuj dokumenty od daty (yyyy-mm-dd)")).Trim))

        ' The result is indexed as rows of name/value pairs, and the first row carries the call's
        ' status.
        Dim data_from_BL = JK_BaselinkerAPI.JK_BaselinkerAPI_getInvoices(Nothing, Nothing, date_from, last)

        If data_from_BL(0)(2) = "SUCCESS" Then
            ' The count is the number of returned rows, including the status row, not the number
            ' of invoices.
            Call Module_Form_Status.Form_Status_Dodaj_Opis("Pobrano " & data_from_BL.count & " dokumentów z Baselinkera.")

            ' Active Optima payment form names, sorted by name. They fill the mapping dialog used
            ' for unmapped Baselinker payment methods.
            Dim FP_Ta = Module_JK_Tabele.Tabela_Select("FPl_Nazwa", "cdn.FormyPlatnosci", "FPl_NieAktywny = 0", "FPl_Nazwa")
            Dim Pytaj_o_mapowanie_FP As Boolean = CStr(JK_Rejestry.Rejestr_Odczytaj("Czy pytać o mapowanie form płatności dla FA <Tak/Nie>")).Trim.ToUpper = "TAK"

            ' If the Optima login fails, nothing is imported and only the closing status lines are
            ' shown.
            If JK_Module_Optima.JK_CDN_Logowanie_OPT("KB;HA", Nothing, OPT_Application, OPT_Login, False, Nothing, False) Then
                ' Holds the field and value of the row being processed, so the outer Catch can
                ' report which row failed.
                Dim _Dane_Linii_Numer As String = ""
                Try
                    Sesja = OPT_Login.CreateSession

                    ' Becomes True at the first invoice_id row and is never reset. From then on,
                    ' each new invoice_id row saves the previous record first.
                    Dim Nowa_Pozycja_VAT As Boolean = False
                    ' These objects are created without a session, so the code after the loop and
                    ' any item row have an object to touch even when no invoice_id row has arrived
                    ' yet.
                    Dim vat As CDNRVAT.VATClass = New CDNRVAT.VATClass
                    Dim pozycja As CDNRVAT.VATElement = New CDNRVAT.VATElementClass

                    Dim year As Double
                    Dim month As Double

                    ' Holds the Baselinker ID of the invoice currently being built. It is written
                    ' to the table only after that invoice is saved.
                    Dim last_ID As Long = 0

                    Dim _Waluta_Nazwa As String = ""    '2024.08.22 zmieniłem z Waluta_Nazwa na _Waluta_Nazwa (żeby było zgodne z nazwami pól BL)
                    Dim Ilosc As Double
                    Dim cena_brutto As Double
                    Dim cena_netto As Double
                    Dim _NIP As String = ""

                    For Each Wiersz As Object In data_from_BL

                        ' The limit is checked before every row, and once it is exceeded the loop
                        ' ends. The save after the loop checks it again, so the pending invoice is
                        ' not written either.
                        If JK_Komunikacja._Czy_Wersja_Ograniczona_Przekroczona(True, Nothing) Then Exit For

                        Dim Nazwa_Kolumny As Object = Wiersz(1)
                        Dim Wartosc As Object = Wiersz(2)
                        _Dane_Linii_Numer = Wiersz(1) & " => " & Wiersz(2)

                        Select Case Wiersz(1)

                            ' An invoice_id row marks the boundary between invoices, so everything
                            ' read since the previous invoice_id row belongs to the record saved
                            ' here.
                            Case "invoices__invoice_id"
                                'nowa faktura - najpierw zapisuję poprzednią
                                If Nowa_Pozycja_VAT = True Then
                                    If Not JK_Komunikacja._Czy_Wersja_Ograniczona_Przekroczona(True, Nothing) Then
                                        ' The country code, NIP country and NIP are applied only
                                        ' now, at save time. The NIP comes from its own row, and
                                        ' the country can arrive after the NIP. Ustaw_OSS is
                                        ' called after these fields are set.
                                        vat.KodKrajuOSS = JK_NIP.JK_Oddaj_Kraj_ISO(vat.PodAdres.Kraj.Trim.ToUpper)
                                        vat.KntNumerNIP.NIPKraj = vat.KodKrajuOSS
                                        vat.NipE = _NIP

                                        Call Ustaw_OSS(vat)

                                        ' With the OSS-only checkbox ticked, only a record whose
                                        ' Export equals 10 after Ustaw_OSS is written. Skipped
                                        ' invoices do not advance LastID.
                                        If (Not CheckBox_Importuj_Tylko_OSS.Checked) Or (CheckBox_Importuj_Tylko_OSS.Checked And vat.Export = 10) Then
                                            Call Dodaj_KNT_FS(vat)

                                            Sesja.Save()

                                            _NIP = ""

                                            Call JK_Komunikacja.JK_Komunikacja_Zapisz_Zmiany_Licencja_Ile_Pozycji_DEMO(1, 1)
                                            ' The marker becomes the ID of the invoice just saved.
                                            ' When the update returns 0, the 'FS' row is inserted
                                            ' instead, so the first run creates it.
                                            If Module_JK_Tabele.Tabela_WykonajPolecenie("update JK_Baselinker2OPT2 set JK_Baselinker2OPT2_LastID = " & last_ID & " where JK_Baselinker2OPT2_Dokument = 'FS'") = 0 Then
                                                Module_JK_Tabele.Tabela_WykonajPolecenie("insert into JK_Baselinker2OPT2 (JK_Baselinker2OPT2_Dokument, JK_Baselinker2OPT2_LastID) " & "VALUES('FS'," & last_ID & ")")
                                            End If

                                            Call Module_Form_Status.Form_Status_Dodaj_Opis("#ZDodano zapis VAT.")
                                        Else
                                            Call Module_Form_Status.Form_Status_Dodaj_Opis("#SPominięto dokument: " & vat.NumerPelny & " ponieważ NIE jest OSS.")
                                        End If
                                    End If
                                End If

                                ' This is assigned after the save above, so the LastID written
                                ' there is still the previous invoice's ID.
                                last_ID = Wiersz(2)

                                ' Each invoice gets a fresh session and a new register record from
                                ' it. That session's Save is called when the next invoice_id row
                                ' or the end of the loop arrives.
                                Sesja = OPT_Login.CreateSession
                                vat = Sesja.CreateObject("CDN.RejestryVat").AddNew

                                ' The record starts with the contractor coded !NIEOKREŚLONY! as
                                ' its party. The collected name, address and NIP fields are handed
                                ' to Dodaj_KNT_FS at save time.
                                Dim Podmiot_Nieokreslony As CDNHeal.Kontrahent = Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_Kod='!NIEOKREŚLONY!'")
                                vat.Podmiot = Podmiot_Nieokreslony
                                '2024.05.30 wstawiam Płatnika
                                If JK_Rejestry.Rejestr_Odczytaj("Domyślny Płatnik dla sprzedaży").ToString.Trim.ToUpper <> "" And JK_Rejestry.Rejestr_Odczytaj("Domyślny Płatnik dla sprzedaży").ToString.Trim.ToUpper <> "BRAK" Then
                                    vat.Platnik = Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_Kod = " & "'" & JK_Rejestry.Rejestr_Odczytaj("Domyślny Płatnik dla sprzedaży").ToString.Trim.ToUpper.Replace("'", "''") & "'")
                                End If
                                vat.Typ = 2
                                vat.Rejestr = CStr(JK_Rejestry.Rejestr_Odczytaj("Podrejestr VAT z Optimy (FS/PA)")).Trim
                                Call Module_Form_Status.Form_Status_Dodaj_Opis("Dodaje zapis VAT ...")

                                ' These per-invoice values are cleared so that a foreign currency
                                ' or quantity from the previous invoice does not carry over.
                                _Waluta_Nazwa = ""
                                Ilosc = 0.0
                                cena_netto = 0.0
                                Nowa_Pozycja_VAT = True

                            Case "invoices__order_id"
                                '2025.02.27 - stała kategoria 1 dla nagłówka
                                Dim Stala_Kategoria_Nagłówka As Integer = CStr(JK_Rejestry.Rejestr_Odczytaj("Stała kategoria 1 dla nagłówka (ID kategorii) (0 - nie używaj kategorii)")).Trim
                                If Stala_Kategoria_Nagłówka > 0 Then
                                    vat.Kategoria = Sesja.CreateObject("CDN.Kategorie").Item(" Kat_KatID = " & CStr(Stala_Kategoria_Nagłówka))
                                End If

                                ' The category description keeps the Baselinker order ID, which
                                ' ties the register record back to its order.
                                vat.KategoriaOpis = "Zamowienie ID: " & Wiersz(2)

                                Dim Zamowienie_ID As String = CStr(Wiersz(2))
                                Dim get_orders_response As Object = JK_BaselinkerAPI.JK_BaselinkerAPI_getOrders(Zamowienie_ID, Nothing, Nothing, True, Nothing, Nothing)
                                If Mid(CStr(get_orders_response), 1, Len("{""status"":""SUCCESS""")) = "{""status"":""SUCCESS""" Then
                                    JK_Bibliotekax_4.Module_JK_Funkcje.oo()
                                End If

                                Try
                                    ' CInt throws on a non-numeric order ID. The inner Catch only
                                    ' logs that error, and the invoice keeps being built.
                                    Dim get_order_payments_history_response As Object = JK_BaselinkerAPI.JK_BaselinkerAPI_getOrderPaymentsHistory(CInt(Zamowienie_ID), True)
                                    ' An empty response and the exact SUCCESS reply with an empty
                                    ' payments list are both skipped without decoding.
                                    If get_order_payments_history_response.ToString.Trim <> "" And get_order_payments_history_response <> "{""status"":""SUCCESS"",""payments"":[]}" Then
                                        Dim Dane_Zamówienia As Object = JK_BaselinkerAPI.dekoduj_dane(get_order_payments_history_response)

                                        ' The decoded history uses the same name/value row shape.
                                        ' Only the first payments__external_payment_id row is
                                        ' looked at, and the loop stops there.
                                        For Each Pozycja_Platnosci As Object In Dane_Zamówienia
                                            If Pozycja_Platnosci(1) = "payments__external_payment_id" Then
                                                Dim Id_Platnosci As Object = Pozycja_Platnosci(2)
                                                If Id_Platnosci.ToString.Trim <> "" Then
                                                    JK_Bibliotekax_4.Module_JK_Funkcje.oo()
                                                End If
                                                Exit For
                                            End If
                                        Next
                                    End If
                                Catch ex As Exception
                                    Call JK_Module1._Bledy_Obsluga_Komunikatow_Catch("#CBłąd związany z payments__external_payment_id: ", ex, JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
                                End Try

                            Case "invoices__type"
                                'Wartość może być jedną z poniższych:
                                '0 - standardowa faktura
                                '1 - proforma
                                '2 - faktura zaliczkowa
                                '3 - faktura końcowa
                                '4 - faktura zbiorcza

                            Case "invoices__number"

                                ' The Baselinker invoice number becomes the document number of the
                                ' register record.
                                vat.Dokument = CStr(Wiersz(2))

                                Call Module_Form_Status.Form_Status_Dodaj_Opis("     dokument: " & Wiersz(2))
                                TSL_Status.Text = "dokument: " & Wiersz(2)
                            Case "invoices__year"

                                year = Wiersz(2)
                            Case "invoices__month"

                                month = Wiersz(2)
                            Case "invoices__date_add"
                                ' The add timestamp supplies both the record date and the issue
                                ' date. The sale date comes from its own row.
                                vat.DataZap = Module_JK_Funkcje.JK_UnixTimestamp_to_DateTime(Wiersz(2))
                                vat.DataWys = Module_JK_Funkcje.JK_UnixTimestamp_to_DateTime(Wiersz(2))

                            Case "invoices__date_sell"

                                vat.DataOpe = Module_JK_Funkcje.JK_UnixTimestamp_to_DateTime(Wiersz(2))

                            Case "invoices__date_pay_to"
                                vat.Termin = Module_JK_Funkcje.JK_UnixTimestamp_to_DateTime(Wiersz(2))
                            Case "invoices__currency"
                                ' An empty or PLN currency leaves the record in its default
                                ' currency and _Waluta_Nazwa empty. The later exchange rate and
                                ' exchange date rows are then ignored.
                                If Wiersz(2).ToString.Trim.ToUpper <> "" And Wiersz(2).ToString.Trim.ToUpper <> "PLN" Then
                                    Call Module_Form_Status.Form_Status_Dodaj_Opis("     waluta (invoices__currency): " & Wiersz(2))
                                    '2024.08.22 - Zakładam na naglówkach i pozycjach taką samą walutę
                                    _Waluta_Nazwa = Wiersz(2)
                                    ' The currency is looked up by symbol with quotes doubled. The
                                    ' same currency is then set for both the document and the VAT
                                    ' amounts.
                                    Dim Waluta As CDNHeal.Waluta = Sesja.CreateObject("CDN.Waluty").Item("WNa_Symbol='" & _Waluta_Nazwa.Replace("'", "''") & "'")
                                    vat.Waluta = Waluta

                                    vat.WalutaDoVAT = Waluta
                                    vat.PrzeliczPoZmianieWaluty("Waluta")

                                End If
                            ' Cases with no body consume these fields so they don't reach Case
                            ' Else, and their values are not used.
                            Case "invoices__total_price_brutto"
                            Case "invoices__total_price_netto"
                            Case "invoices__invoice_fullname"
                                If Wiersz(2).ToString.Trim <> "" Then
                                    Call Module_Form_Status.Form_Status_Dodaj_Opis("     nazwa kontrahenta (invoices__invoice_fullname): " & Wiersz(2))
                                    ' The name is cut into three 50-character parts. For example,
                                    ' a 120-character name fills Nazwa1 with characters 1–50,
                                    ' Nazwa2 with 51–100 and Nazwa3 with 101–120. Anything past
                                    ' 150 characters is dropped, and Mid returns an empty string
                                    ' for a part that starts past the end.
                                    vat.Nazwa1 = Mid(Wiersz(2) & "", 1, 50)
                                    vat.Nazwa2 = Mid(Wiersz(2) & "", 1 + 50, 50)
                                    vat.Nazwa3 = Mid(Wiersz(2) & "", 1 + 50 + 50, 50)
                                End If

                            Case "invoices__invoice_company"
                                ' The company name uses the same split. If both names are present,
                                ' whichever row comes later overwrites the other.
                                If Wiersz(2).ToString.Trim <> "" Then
                                    Call Module_Form_Status.Form_Status_Dodaj_Opis("     nazwa kontrahenta (invoices__invoice_company): " & Wiersz(2))
                                    vat.Nazwa1 = Mid(Wiersz(2) & "", 1, 50)
                                    vat.Nazwa2 = Mid(Wiersz(2) & "", 1 + 50, 50)
                                    vat.Nazwa3 = Mid(Wiersz(2) & "", 1 + 50 + 50, 50)
                                End If

                            Case "invoices__invoice_nip"
                                Call Module_Form_Status.Form_Status_Dodaj_Opis("     NIP (invoices__invoice_nip): " & Wiersz(2))

                                ' Only stored here. It is written to the record as NipE at save
                                ' time and cleared after a successful save.
                                _NIP = Wiersz(2)

                            Case "invoices__invoice_address"
                                Call Module_Form_Status.Form_Status_Dodaj_Opis("     adres (invoices__invoice_address): " & Wiersz(2))

                                vat.PodAdres.Ulica = Wiersz(2)
                            Case "invoices__invoice_city"
                                Call Module_Form_Status.Form_Status_Dodaj_Opis("     miasto (invoices__invoice_city): " & Wiersz(2))
                                vat.PodAdres.Miasto = Wiersz(2)
                            Case "invoices__invoice_postcode"
                                Call Module_Form_Status.Form_Status_Dodaj_Opis("     kod p. (invoices__invoice_postcode): " & Wiersz(2))
                                ' The postcode field takes the value with its dash, as sent.
                                vat.PodAdres.KodPocztowyZKreska = Wiersz(2)
                            Case "invoices__invoice_country"
                                Call Module_Form_Status.Form_Status_Dodaj_Opis("     kraj (invoices__invoice_country): " & Wiersz(2))
                                ' The country text is converted to an ISO code at save time and
                                ' drives the OSS decision.
                                vat.PodAdres.Kraj = Wiersz(2)
                            Case "invoices__invoice_country_code"
                            Case "invoices__seller"
                            Case "invoices__payment"
                                ' The raw, untrimmed value is kept for the dialog label and any
                                ' new mapping entry.
                                Dim Platnosc_BL As String = CStr(Wiersz(2))
                                Call Module_Form_Status.Form_Status_Dodaj_Opis("     forma płat. (invoices__payment): " & Wiersz(2))

                                Try
                                    If Wiersz(2).ToString.Trim <> "" Then
                                        ' When this setting reads TAK, every invoice gets the cash
                                        ' form and the mapping below is not consulted.
                                        If CStr(JK_Rejestry.Rejestr_Odczytaj("Wszystkie FA z płatnością gotówka")).Trim.ToUpper = "TAK" Then
                                            vat.FormaPlatnosci = Sesja.CreateObject("CDN.FormyPlatnosci").Item("FPl_Nazwa = 'gotówka'")
                                        Else
                                            Dim default_Forma_Platnosci As String = "przelew"

                                            '2024.08.14 Usunąłem przykład, bo to zależy od klienta - co to może być
                                            Dim FPL_Mapowanie() As String = CStr(JK_Rejestry.Rejestr_Odczytaj("Mapowanie form płatności Baslinkera do  form płatności w Optimie")).Split(";")
                                            Dim Odczytano_pasujaca_FP As Boolean = False
                                            For Each Pozycja_Mapowania As String In FPL_Mapowanie
                                                '2025.02.26 Dodaje Upper bo powinny być porównywane nazwy pisane w uzgodnionym formacie!
                                                If Wiersz(2).ToString.Trim.ToUpper = Pozycja_Mapowania.Split("^")(0).Trim.ToUpper Then
                                                    default_Forma_Platnosci = Pozycja_Mapowania.Split("^")(1)
                                                    Odczytano_pasujaca_FP = True
                                                End If
                                            Next

                                            ' The dialog appears only when asking is enabled and
                                            ' no entry matched. Otherwise an unmatched method
                                            ' keeps the przelew default.
                                            If Pytaj_o_mapowanie_FP Then
                                                If Odczytano_pasujaca_FP = False Then
                                                    Dim Okno_mapowania As New JK_Form_Wprowadz_Lista
                                                    Okno_mapowania.ComboBox1.DataSource = FP_Ta
                                                    Okno_mapowania.ComboBox1.DisplayMember = "FPl_Nazwa"
                                                    Okno_mapowania.Label.Text = "Wybierz formę płatności w Optimie dla: " & Platnosc_BL
                                                    ' On OK, the choice is appended to the stored
                                                    ' mapping as "name^form;". Later invoices with the
                                                    ' same payment method then match without asking
                                                    ' again. Cancel falls back to przelew.
                                                    If Okno_mapowania.ShowDialog(Me) = DialogResult.OK Then
                                                        'aktualizacja rejestru
                                                        Call JK_Rejestry.Rejestr_Zapisz("Mapowanie form płatności Baslinkera do  form płatności w Optimie", Module_JK_Funkcje.JK_LastChar(CStr(JK_Rejestry.Rejestr_Odczytaj("Mapowanie form płatności Baslinkera do  form płatności w Optimie")), ";") & Platnosc_BL & "^" & Okno_mapowania.ComboBox1.Text & ";", False)

                                                        default_Forma_Platnosci = Okno_mapowania.ComboBox1.Text
                                                    Else
                                                        default_Forma_Platnosci = "przelew"
                                                    End If
                                                End If
                                            End If

                                            ' pom_FPL is not declared in this method. The
                                            ' "^"-separated cash list from the registry is added
                                            ' to it on each payment row.
                                            pom_FPL.AddRange(CStr(JK_Rejestry.Rejestr_Odczytaj("Formy płatności Baslinkera w RO jako gotówka")).Split("^"))
                                            ' When the raw Baselinker value appears in that list,
                                            ' the cash form is used regardless of the mapping.
                                            Dim xPayment As Boolean = pom_FPL.IndexOf(Wiersz(2)) > -1

                                            If default_Forma_Platnosci.Trim = "" Then
                                                default_Forma_Platnosci = "przelew"
                                            End If

                                            ' The form is fetched by name. Cash takes priority,
                                            ' and otherwise the mapped name is used with its
                                            ' quotes doubled.
                                            vat.FormaPlatnosci = Sesja.CreateObject("CDN.FormyPlatnosci").Item("FPl_Nazwa = '" & IIf(xPayment, "gotówka", default_Forma_Platnosci.Replace("'", "''")) & "'")

                                        End If
                                    Else
                                        ' An empty payment value always gives przelew.
                                        vat.FormaPlatnosci = Sesja.CreateObject("CDN.FormyPlatnosci").Item("FPl_Nazwa = 'przelew'")
                                    End If
                                Catch ex As Exception
                                    ' A failure here is only logged, so the record can be saved
                                    ' with its payment form unset.
                                    Call JK_Module1._Bledy_Obsluga_Komunikatow_Catch("#CBłąd (invoices__payment): ", ex, JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
                                End Try
                                JK_Bibliotekax_4.Module_JK_Funkcje.oo()
                            Case "invoices__correcting_to_invoice_id"

                                ' A value of 0 means the invoice is not a correction. Any other
                                ' value is the Baselinker ID of the corrected invoice.
                                If Wiersz(2) <> 0 Then
                                    Call Module_Form_Status.Form_Status_Dodaj_Opis("     korekta (invoices__correcting_to_invoice_id): " & Wiersz(2))
                                    vat.Korekta = 1 'Prawda
                                    vat.KorektaDo = "Korekta do faktury o ID: " & Wiersz(2)
                                    ' The corrected invoice is requested by passing its ID in the
                                    ' same position as the starting ID at the top of the method.
                                    ' KorektaDo still holds the ID text, not a document number.
                                    Dim numer_dokumentu As Object = JK_BaselinkerAPI.JK_BaselinkerAPI_getInvoices(Nothing, Nothing, Nothing, Wiersz(2))

                                    If numer_dokumentu(0)(2) = "SUCCESS" Then
                                        JK_Bibliotekax_4.Module_JK_Funkcje.oo()

                                        vat.KorektaDo = "Korekta do faktury o ID: " & Wiersz(2)

                                    End If

                                End If

                            Case "invoices__correcting_reason"
                            ' The items flag is compared as text, and only the exact word FALSE,
                            ' in any case, counts as false.
                            Case "invoices__correcting_items"
                                '2025.12.21
                                If Wiersz(2).ToString.ToUpper <> "FALSE" Then
                                    JK_Bibliotekax_4.Module_JK_Funkcje.oo()
                                End If
                            Case "invoices__correcting_data"
                            Case "invoices__exchange_currency"
                                Exit Select

                            Case "invoices__exchange_rate"
                                '2024.11.05
                                If _Waluta_Nazwa <> "" And _Waluta_Nazwa.Trim.ToUpper <> "PLN" Then
                                    Call Module_Form_Status.Form_Status_Dodaj_Opis("     kurs wal (invoices__exchange_rate): " & Wiersz(2))
                                    If CStr(Wiersz(2)).Trim <> "" Then
                                        ' The dot is replaced by a comma before CDbl, which parses
                                        ' according to the current culture. Under a comma-decimal
                                        ' culture, "4.3215" becomes "4,3215" and then 4.3215. The
                                        ' same rate is set for the document and the VAT amounts.
                                        vat.KursL = CDbl(CStr(Wiersz(2)).Trim.Replace(".", ","))
                                        vat.KursLDoVAT = CDbl(CStr(Wiersz(2)).Trim.Replace(".", ","))
                                    Else
                                        Call Module_Form_Status.Form_Status_Dodaj_Opis("#P     kurs wal (invoices__exchange_rate): BRAK wartości!")
                                    End If

                                End If
                                Exit Select

                            Case "invoices__exchange_date"

                                If _Waluta_Nazwa <> "" And _Waluta_Nazwa.Trim.ToUpper <> "PLN" Then
                                    Call Module_Form_Status.Form_Status_Dodaj_Opis("     data kursu (invoices__exchange_date): " & Wiersz(2))
                                    If CStr(Wiersz(2)).Trim <> "" Then
                                        ' The exchange date value is assigned as received, for
                                        ' both the document and the VAT side.
                                        vat.DataKur = Wiersz(2)
                                        vat.DataKurDoVAT = Wiersz(2)
                                    Else
                                        Call Module_Form_Status.Form_Status_Dodaj_Opis("#P     data kursu (invoices__exchange_date): BRAK wartości!")
                                    End If
                                End If
                                Exit Select

                            Case "invoices__exchange_info"

                            Case "invoices__items__name"
                                ' Each item starts with its name row. The price, tax rate and
                                ' quantity rows after it write to this element until the next name
                                ' row.
                                pozycja = vat.Elementy.AddNew

                                Dim Stala_Kategoria_pozycji As Integer = CStr(JK_Rejestry.Rejestr_Odczytaj("Stała kategoria 1 dla pozycji (ID kategorii) (0 - nie używaj kategorii)")).Trim

                                If Stala_Kategoria_pozycji > 0 Then
                                    pozycja.Kategoria = Sesja.CreateObject("CDN.Kategorie").Item(" Kat_KatID = " & CStr(Stala_Kategoria_pozycji))
                                End If

                                Dim Stala_Kategoria2_pozycji As Integer = CStr(JK_Rejestry.Rejestr_Odczytaj("Stała kategoria 2 dla pozycji (ID kategorii) (0 - nie używaj kategorii)")).Trim

                                If Stala_Kategoria2_pozycji > 0 Then
                                    pozycja.Kategoria2 = Sesja.CreateObject("CDN.Kategorie").Item(" Kat_KatID = " & CStr(Stala_Kategoria2_pozycji))
                                End If

                                pozycja.KatOpis = Wiersz(2)
                                ' An item counts as a service when its name starts with the
                                ' configured fragment, ignoring case. For example, fragment "Usł"
                                ' and name "Usługa transportowa" give prefix "Usł", so the item
                                ' becomes a service. If the fragment is empty, both sides are
                                ' empty and every item becomes a service.
                                If Mid(CStr(Wiersz(2)), 1, Len(CStr(JK_Rejestry.Rejestr_Odczytaj("Fragment nazwy po której rozpoznaje usługi (FS/PA)")).Trim)).ToUpper = CStr(JK_Rejestry.Rejestr_Odczytaj("Fragment nazwy po której rozpoznaje usługi (FS/PA)")).Trim.ToUpper Then
                                    '4 - Usługa
                                    pozycja.RodzajZakupu = 4
                                End If

                            Case "invoices__items__sku"

                            Case "invoices__items__ean"

                            Case "invoices__items__price_brutto"
                                JK_Bibliotekax_4.Module_JK_Funkcje.oo()

                                ' The gross price is only held here. It takes effect at the
                                ' quantity row, and only when amounts are computed from gross.
                                cena_brutto = Wiersz(2)

                            Case "invoices__items__price_netto"

                                ' The net price is only held here and used at the quantity row
                                ' when amounts are computed from net.
                                cena_netto = Wiersz(2)

                            Case "invoices__items__tax_rate"
                                '"Wartość dla VAT zwolnionego podajemy jako -1"
                                pozycja.Stawka = Wiersz(2)

                            Case "invoices__items__quantity"
                                ' Amounts are written when the quantity arrives, so the item's net
                                ' or gross price must come before it in the stream. Example: 3 ×
                                ' 19.99 gives 59.97, rounded to 2 places with halves away from
                                ' zero. The system (PLN) amounts are the document's amounts at the
                                ' record's rates (1 for PLN; the invoice's exchange rate, which
                                ' comes before the items, for another currency).
                                Ilosc = Wiersz(2)

                                ' With a foreign currency, each amount is multiplied by the rate
                                ' read earlier. For example, 59.97 at rate 4.3215 gives
                                ' 259.160355, which rounds to 259.16. Only the net or the gross
                                ' side is written, depending on the setting read at the top.
                                If Licz_Dokumenty_Od_netto_czy_brutto_pozycji Then
                                    pozycja.Netto = Math.Round(cena_netto * Ilosc, 2, MidpointRounding.AwayFromZero)
                                    pozycja.NettoSys = Math.Round(pozycja.Netto * vat.KursL, 2, MidpointRounding.AwayFromZero)
                                    pozycja.NettoSysDoVAT = Math.Round(pozycja.Netto * vat.KursLDoVAT, 2, MidpointRounding.AwayFromZero)
                                Else
                                    pozycja.Brutto = Math.Round(cena_brutto * Ilosc, 2, MidpointRounding.AwayFromZero)
                                    pozycja.BruttoSys = Math.Round(pozycja.Brutto * vat.KursL, 2, MidpointRounding.AwayFromZero)
                                    pozycja.BruttoSysDoVAT = Math.Round(pozycja.Brutto * vat.KursLDoVAT, 2, MidpointRounding.AwayFromZero)
                                End If


                            Case "invoices__postfix"

                            Case "invoices__additional_info"
                                JK_Bibliotekax_4.Module_JK_Funkcje.oo()

                            Case "invoices__external_invoice_number"
                                JK_Bibliotekax_4.Module_JK_Funkcje.oo()

                            ' These fields are recognised and deliberately left unused.
                            Case "invoices__external_id",
                                "invoices__series_id",
                                "invoices__sub_id",
                                "status"

                            Case Else
                                ' Unknown fields are read into locals and are otherwise ignored,
                                ' so new Baselinker fields do not stop the import.
                                Dim pole As Object = Wiersz(1)
                                Dim pole_wartosc As Object = Wiersz(2)
                                JK_Bibliotekax_4.Module_JK_Funkcje.oo()
                        End Select

                    Next

                    'zapis ostatniej faktury
                    vat.KodKrajuOSS = JK_NIP.JK_Oddaj_Kraj_ISO(vat.PodAdres.Kraj.Trim.ToUpper)
                    ' The last invoice has no following invoice_id row, so it is finished here
                    ' with the same steps used at that row. These country and NIP lines also run
                    ' when no invoice was read, on the unattached record created before the loop.
                    vat.KntNumerNIP.NIPKraj = vat.KodKrajuOSS
                    vat.NipE = _NIP
                    Call Ustaw_OSS(vat)

                    ' This is skipped when no invoice_id row arrived, so an empty stream saves
                    ' nothing.
                    If Nowa_Pozycja_VAT = True Then
                        If Not JK_Komunikacja._Czy_Wersja_Ograniczona_Przekroczona(True, Nothing) Then
                            If (Not CheckBox_Importuj_Tylko_OSS.Checked) Or (CheckBox_Importuj_Tylko_OSS.Checked And vat.Export = 10) Then
                                Call Dodaj_KNT_FS(vat)

                                Sesja.Save()

                                _NIP = ""

                                Call JK_Komunikacja.JK_Komunikacja_Zapisz_Zmiany_Licencja_Ile_Pozycji_DEMO(1, 1)

                                ' As in the loop, the stored marker is moved to this last saved
                                ' invoice, so the next run starts after it.
                                If Module_JK_Tabele.Tabela_WykonajPolecenie("update JK_Baselinker2OPT2 set JK_Baselinker2OPT2_LastID = " & last_ID & " where JK_Baselinker2OPT2_Dokument = 'FS'") = 0 Then
                                    Module_JK_Tabele.Tabela_WykonajPolecenie("insert into JK_Baselinker2OPT2 (JK_Baselinker2OPT2_Dokument, JK_Baselinker2OPT2_LastID) VALUES('FS'," & last_ID & ")")
                                End If

                                Call Module_Form_Status.Form_Status_Dodaj_Opis("#ZDodano zapis VAT.")
                            Else
                                Call Module_Form_Status.Form_Status_Dodaj_Opis("#SPominięto dokument: " & vat.NumerPelny & " ponieważ NIE jest OSS.")
                            End If
                        End If
                    End If

                Catch ex As Exception
                    ' Any exception that no inner handler catches ends the remaining rows.
                    ' Invoices already saved, and their LastID, stay written, so a rerun continues
                    ' after the last saved one.
                    Call JK_Module1._Bledy_Obsluga_Komunikatow_Catch("#CBłąd: ( " & _Dane_Linii_Numer & " ) ", ex, JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
                Finally
                    ' The Optima logout runs whether the loop finished or threw.
                    Call JK_Module_Optima.Wylogowanie(Nothing, False)
                End Try
            End If


        Else
            ' This runs when the first row's value is not SUCCESS, which covers both no data and a
            ' failed call.
            Call Module_Form_Status.Form_Status_Dodaj_Opis("#CBrak danych do pobrania lub błąd pobieania z Baselinkera.")
        End If

        Call Module_Form_Status.Form_Status_Dodaj_Opis("Koniec importu faktur do rejestru VAT.")
        TSL_Status.Text = "Koniec importu faktur do rejestru VAT."
        ' The form is re-enabled after every path that reaches the end of the method.
        Enabled = True

    End Sub

End Class
