' Handlers on the main form import Baselinker receipts into an Optima VAT register, load and
' display the Baselinker order-status and storage lists, and re-run the RO import on a timer. The
' receipt import reads a flat list of name/value pairs in order. Each invoice id starts a new
' register entry, and the entry already being filled is saved before the new one begins. The
' handlers share the form's Sesja and OPT_Login objects, the _Lista_Statusow and _Lista_Magazynow
' lists, Timer_Odswiez_RO and _Czas_Sek_Do.
Imports System.Threading
Imports CDNRVAT
Imports CDNHeal

Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' Builds VAT register entries field by field as they stream past and saves each one when the
    ''' next invoice begins or the loop ends, logging progress to the status window.
    ''' </summary>
    Private Sub Button_PA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_PA.Click

        JK_Bibliotekax_4.Form_Status_Dodaj_Opis("Rozpoczynam import paragonów do rejestru VAT...", False, "", False, False)

        JK_Bibliotekax_4.Form_Status_Dodaj_Opis("Pobieram dokumenty z Baselinkera...", False, "", False, False)

        ' Each element is indexed: Item(1) holds the field name and Item(2) its value; the value
        ' of the first element tells whether the download succeeded.
        Dim Dokumenty As Object = JK_BaselinkerAPI.JK_BaselinkerAPI_getNewReceipts()

        If CBool(Dokumenty(0)(2) = "SUCCESS") Then

            JK_Bibliotekax_4.Form_Status_Dodaj_Opis("Pobrano dokumenty z Baselinkera.", False, "", False, False)

            ' The Try starts only after a successful login, so the Finally logout runs only for a
            ' session that was opened.
            If JK_Bibliotekax_4.JK_Module_Optima.JK_CDN_Logowanie_OPT("KB;HA", Nothing, OPT_Application, OPT_Login, False, Nothing, False) Then
                Try

                ' Nowa_Pozycja_VAT is True while a register entry is filled but not yet saved.
                Dim Nowa_Pozycja_VAT As Boolean = False
                Dim VATClass As New VATClass
                Dim Wiersz As VATElement = New VATElement
                Dim Ilosc As Double
                Dim Waluta As String = ""
                Dim Rok As Double
                Dim _Miesiac As Double
                Dim Wartosc As Double
                Dim Typ_Faktury As Object

                ' Fields are applied to whatever entry and row are current, so the stream must
                ' give invoice_id before its fields, currency before exchange_rate, and each
                ' item's name before its price, tax rate and quantity.
                For Each Item As Object In Dokumenty

                    Dim Name As Object = Item(1)
                    Dim Content As Object = Item(2)

                    Select Case Item(1)
                        Case "invoices__invoice_id"

                            ' The pending entry is saved only if the limit check passes; otherwise
                            ' the loop stops and that entry stays unsaved.
                            If Nowa_Pozycja_VAT = True Then
                                If JK_Bibliotekax_4.JK_Komunikacja._Czy_Wersja_Ograniczona_Przekroczona(True, Nothing) Then Exit For
                                Sesja.Save()
                                JK_Bibliotekax_4.Form_Status_Dodaj_Opis("#ZDodano zapis VAT.", False, "", False, False)
                            End If

                            ' Each invoice gets a fresh session, and only that session's Save
                            ' writes the entry.
                            Sesja = OPT_Login.CreateSession

                            VATClass = Sesja.CreateObject("CDN.RejestryVat").AddNew

                            Dim _knt As Kontrahent
                            ' Every entry is booked to the contractor with code !NIEOKREŚLONY!
                            ' rather than to the buyer named on the invoice.
                            _knt = Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_Kod='!NIEOKREŚLONY!'")
                            VATClass.Podmiot = _knt


                            VATClass.Typ = 2
                            VATClass.Rejestr = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Podrejestr VAT z Optimy (FS/PA)", False).ToString.Trim

                            JK_Bibliotekax_4.Form_Status_Dodaj_Opis("Dodaje zapis VAT ...", False, "", False, False)

                            ' Reset here so a foreign currency from the previous invoice cannot
                            ' cause its exchange rate to be applied to this one.
                            Waluta = ""

                            Nowa_Pozycja_VAT = True

                        Case "invoices__order_id"

                            VATClass.KategoriaOpis = "Zamowienie ID: " & Item(2)


                        Case "invoices__type"

                            Typ_Faktury = 0

                        Case "invoices__number"

                            VATClass.Dokument = Item(2)
                            JK_Bibliotekax_4.Form_Status_Dodaj_Opis("     dokument: " & Item(2), False, "", False, False)

                        Case "invoices__year"

                            Rok = Item(2)

                        Case "invoices__month"

                            _Miesiac = Item(2)

                        Case "invoices__date_add"

                            VATClass.DataZap = JK_Bibliotekax_4.Module_JK_Funkcje.JK_UnixTimestamp_to_DateTime(Item(2))
                            VATClass.DataWys = JK_Bibliotekax_4.Module_JK_Funkcje.JK_UnixTimestamp_to_DateTime(Item(2))

                        Case "invoices__date_sell"

                            VATClass.DataOpe = JK_Bibliotekax_4.Module_JK_Funkcje.JK_UnixTimestamp_to_DateTime(Item(2))

                        Case "invoices__date_pay_to"

                            VATClass.Termin = JK_Bibliotekax_4.Module_JK_Funkcje.JK_UnixTimestamp_to_DateTime(Item(2))

                        Case "invoices__currency"

                            If Item(2) <> "PLN" Then
                                Waluta = Item(2)
                            End If

                        Case "invoices__total_price_brutto"

                        Case "invoices__total_price_netto"

                        Case "invoices__invoice_fullname"

                        ' The buyer's company, tax number and address fields are skipped: each
                        ' jump lands on the label at the end of this group, so none of their
                        ' values is used.
                        Case "invoices__invoice_company" : GoTo Dalej_04

                        Case "invoices__invoice_nip" : GoTo Dalej_04

                        Case "invoices__invoice_address" : GoTo Dalej_04

                        Case "invoices__invoice_city" : GoTo Dalej_04

                        Case "invoices__invoice_postcode" : GoTo Dalej_04

                        Case "invoices__invoice_country" : GoTo Dalej_04
Dalej_04:

                        Case "invoices__invoice_country_code"

                        Case "invoices__seller"

                        Case "invoices__payment"

                            ' Single quotes are doubled for the filter, e.g. a payment named
                            ' O'Neil becomes FPl_Nazwa='O''Neil'.
                            VATClass.FormaPlatnosci = Sesja.CreateObject("CDN.FormyPlatnosci").Item("FPl_Nazwa='" & Replace(CStr(Item(2)), "'", "''") & "'")

                        Case "invoices__correcting_to_invoice_id"

                            ' Any nonzero id of a corrected invoice marks this entry as a
                            ' correction.
                            If Item(2) <> 0 Then
                                VATClass.Korekta = 1
                            End If

                        Case "invoices__correcting_reason"

                        Case "invoices__correcting_items"

                        Case "invoices__correcting_data"

                        Case "invoices__exchange_currency"

                        Case "invoices__exchange_rate"

                            ' The rate is set only after a non-PLN currency has been seen for this
                            ' invoice, so PLN invoices keep their default rate.
                            If Waluta <> "" And Waluta.Trim.ToUpper <> "PLN" Then
                                VATClass.KursL = Item(2)
                                VATClass.KursLDoVAT = Item(2)
                            End If

                        Case "invoices__exchange_date" : GoTo Dalej_02

                        Case "invoices__exchange_info" : GoTo Dalej_02
Dalej_02:

                        Case "invoices__items__name"

                            ' Each item name opens a new register row, and the tax rate and
                            ' amounts that follow are written to that row.
                            Wiersz = VATClass.Elementy.AddNew()

                            Wiersz.KatOpis = Item(2)

                            ' Case-insensitive prefix match against the registry setting, e.g.
                            ' with fragment SERV, an item named Service fee gets RodzajZakupu = 4.
                            If Mid(Item(2), 1, Len(JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Fragment nazwy po której rozpoznaje usługi (FS/PA)", False).ToString.Trim)).ToUpper = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Fragment nazwy po której rozpoznaje usługi (FS/PA)", False).ToString.Trim.ToUpper Then
                                Wiersz.RodzajZakupu = 4
                            End If

                        Case "invoices__items__sku" : GoTo Dalej_03

                        Case "invoices__items__ean" : GoTo Dalej_03
Dalej_03:

                        Case "invoices__items__price_brutto" : GoTo Dalej_01
Dalej_01:

                        Case "invoices__items__price_netto"

                            ' The net unit price is held until the quantity arrives, because the
                            ' row's amount is computed there.
                            Wartosc = Item(2)

                        Case "invoices__items__tax_rate"

                            Wiersz.Stawka = Item(2)

                        Case "invoices__items__quantity"

                            Ilosc = Item(2)

                            ' The same rounded total goes to all three net fields, e.g. 19.99 × 3
                            ' = 59.97; 0.125 × 1 gives 0.13 because midpoints round away from
                            ' zero.
                            Wiersz.Netto = Math.Round(Wartosc * Ilosc, 2, MidpointRounding.AwayFromZero)
                            Wiersz.NettoSys = Math.Round(Wartosc * Ilosc, 2, MidpointRounding.AwayFromZero)
                            Wiersz.NettoSysDoVAT = Math.Round(Wartosc * Ilosc, 2, MidpointRounding.AwayFromZero)

                        Case Else

                    End Select

                Next

                ' The last invoice has no following invoice_id to trigger its save, so it is saved
                ' here.
                If Nowa_Pozycja_VAT = True Then

                    If JK_Bibliotekax_4.JK_Komunikacja._Czy_Wersja_Ograniczona_Przekroczona(True, Nothing) = False Then

                        Sesja.Save()
                        JK_Bibliotekax_4.Form_Status_Dodaj_Opis("#ZDodano zapis VAT.", False, "", False, False)

                        ' Recorded once per run, after the final save, with the arguments (1, 1).
                        JK_Bibliotekax_4.JK_Komunikacja.JK_Komunikacja_Zapisz_Zmiany_Licencja_Ile_Pozycji_DEMO(1, 1)

                    End If

                End If

                Finally
                ' Logout runs even if building or saving an entry throws.
                JK_Bibliotekax_4.JK_Module_Optima.Wylogowanie(Nothing, False)
                End Try


            End If

        Else

            ' Reached when the first element's value is not SUCCESS; Optima is not touched.
            JK_Bibliotekax_4.Form_Status_Dodaj_Opis("#CBrak danych do pobrania lub błąd pobieania z Baselinkera.", False, "", False, False)

        End If

        JK_Bibliotekax_4.Form_Status_Dodaj_Opis("Koniec importu paragonów do rejestru VAT...", False, "", False, False)


    End Sub

    Private Sub Button_PA_SET_Click(sender As Object, e As EventArgs) Handles Button_PA_SET.Click

        ' Sends fixed arguments to the receipt-setting call; the result is stored in p.
        Dim p As Object = JK_BaselinkerAPI.JK_BaselinkerAPI_setOrderReceipt(1, "PA/123/2016", 1234)

    End Sub

    Private Sub Button_Statusy_Click(sender As Object, e As EventArgs) Handles Button_Statusy.Click


        ' Reloads the list from Baselinker on every click, so the dialog shows the current
        ' statuses.
        Wczytaj_Statusy()

        Dim Info As String
        ' The header and each id => name line are joined into one text for JK_Komunikat.
        Info = "|Lista statusów:||id => nazwa|"

        For Each Item As Object In _Lista_Statusow

            Info = Info & vbNewLine & Item(0) & " => " & Item(1)

        Next

        JK_Bibliotekax_4.JK_Komunikat(JK_Bibliotekax_4.JK_Funkcje_Graficzne._Tlo.Niebieski, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Ikona.ICO_Informacja, "", Info, "", JK_Bibliotekax_4.JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Bibliotekax_4.JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, False, -1, DialogResult.OK, 60, "", JK_Bibliotekax_4.JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)

    End Sub

    Private Sub Button_Magazyny_Click(sender As Object, e As EventArgs) Handles Button_Magazyny.Click

        Wczytaj_Magazyny()

        Dim Info As String
        Info = "|Lista magazynów:||id => nazwa|"

        For Each Item As Object In _Lista_Magazynow

            Info = Info & vbNewLine & Item(0) & " => " & Item(1)

        Next

        JK_Bibliotekax_4.JK_Komunikat(JK_Bibliotekax_4.JK_Funkcje_Graficzne._Tlo.Niebieski, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Ikona.ICO_Informacja, "", Info, "", JK_Bibliotekax_4.JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Bibliotekax_4.JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, False, -1, DialogResult.OK, 60, "", JK_Bibliotekax_4.JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Nothing)

    End Sub

    Private Sub Button_Kategorie_Click(sender As Object, e As EventArgs) Handles Button_Kategorie.Click


    End Sub

    Private Sub Wczytaj_Statusy()

        _Lista_Statusow.Clear()

        Dim Odpowiedz As Object = JK_BaselinkerAPI.JK_BaselinkerAPI_getOrderStatusList

        ' The response is parsed only when it starts with the exact success-and-statuses prefix;
        ' otherwise the list stays empty after the Clear.
        If Mid(Odpowiedz, 1, "{""status"":""SUCCESS"",""statuses"":[".Length) = "{""status"":""SUCCESS"",""statuses"":[" Then

            ' String replacements flatten the JSON, e.g.
            ' {"status":"SUCCESS","statuses":[{"id":1,"name":"New"},{"id":2,"name":"Sent"}]}
            ' becomes 1,New^2,Sent, with ^ between entries and a comma between id and name.
            Odpowiedz = Odpowiedz.ToString().Replace("{""status"":""SUCCESS"",""statuses"":[", "{").Replace("]", "").Replace(""":", """,").Replace("},{", "^").Replace("{", "").Replace("}", "").Replace("""id"",", "").Replace("""name"",", "").Replace("""", "")

            Dim Wpisy() As String = Odpowiedz.ToString.Split("^")

            Dim Pola() As String

            For Each Item As String In Wpisy

                ' Pola(0) is the id and Pola(1) the name; a name that itself contains a comma
                ' keeps only the part before it.
                Pola = Item.Split(",")

                _Lista_Statusow.Add(New String() {Pola(0), JK_Bibliotekax_4.JK_Konwertuj_znaki_UTF8_to_Win(Pola(1))})

            Next

        End If

    End Sub

    Private Sub Wczytaj_Magazyny()

        _Lista_Magazynow.Clear()

        Dim Odpowiedz As Object = JK_BaselinkerAPI.JK_BaselinkerAPI_getStoragesList

        ' Only the status part of the prefix is checked here; the storages prefix is removed by
        ' the replacement on the next line.
        If Mid(Odpowiedz, 1, "{""status"":""SUCCESS""".Length) = "{""status"":""SUCCESS""" Then

            ' Same flattening as for statuses, with the storage_id key removed instead of id,
            ' leaving id,name pairs separated by ^.
            Odpowiedz = Odpowiedz.ToString().Replace("{""status"":""SUCCESS"",""storages"":[", "{").Replace("]", "").Replace(""":", """,").Replace("},{", "^").Replace("{", "").Replace("}", "").Replace("""storage_id"",", "").Replace("""name"",", "").Replace("""", "")

            Dim Wpisy() As String = Odpowiedz.ToString.Split("^")

            Dim Pola() As String

            For Each Item As String In Wpisy

                Pola = Item.Split(",")

                _Lista_Magazynow.Add(New String() {Pola(0), JK_Bibliotekax_4.JK_Konwertuj_znaki_UTF8_to_Win(Pola(1))})

            Next

        End If

    End Sub

    Private Sub Timer_Click_RO_Tick(sender As Object, e As EventArgs)

        ' The timer is stopped while the import runs, so a slow import cannot trigger another tick
        ' in the middle of it.
        Timer_Odswiez_RO.Enabled = False

        Button_RO.PerformClick()

        ' Restarts only if the registry setting reads TAK after trimming and upper-casing, so Tak
        ' or tak also enable it.
        Timer_Odswiez_RO.Enabled = ((JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Automatycznie importuj RO <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"))

        ' The interval setting is in minutes and is stored as seconds, e.g. 15 becomes 900.
        _Czas_Sek_Do = JK_Bibliotekax_4.JK_Rejestry.Rejestr_Odczytaj("Importuj RO automatycznie co ilość minut", False).ToString.Trim * 60

    End Sub

End Class
