Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Web.Script.Serialization
Imports JK_Bibliotekax_4

''' <summary>
''' Program 002 od startu (domyślna instancja Form1 przez Ustal_Connection 005) przy zastępczym SQL
''' Server, zastępniku ERP i zastępniku API Baselinkera (stubs/Baselinker, uruchamiany przez test
''' na wolnym porcie z własnym plikiem danych): zamówienia, płatności, faktury i paragony w pliku,
''' towary, kontrahenci, formy płatności i definicja RO w bazie firmy.
''' </summary>
Public Class Form1_Tests
    Implements IDisposable

    ''' <summary>
    ''' Company database name passed to every Sql, Wiersze, Ustawienia and Dziennik call, so all
    ''' seeding, assertions and program settings in this class go to the same database.
    ''' </summary>
    Private Const _Firma As String = "CDN_Firma_Baselinker"
    ''' <summary>
    ''' Equals the "token" value inside _Dane; the bad-token test swaps only the setting, and the
    ''' mismatch shows up as ERROR_BAD_TOKEN in the status log.
    ''' </summary>
    Private Const _Token As String = "TOKEN-TESTU"
    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so each test gets its own data file,
    ''' named with the first 8 hex digits of a fresh GUID. Tests running at the same time therefore
    ''' do not share API state.
    ''' </summary>
    Private ReadOnly _Plik As String = Path.Combine(Path.GetTempPath, "baselinker_" & Guid.NewGuid.ToString("N").Substring(0, 8) & ".json")
    Private ReadOnly _Serwer As Process
    Private ReadOnly _Port As Integer

    ''' <summary>
    ''' Reads the non-public static My.Forms collection of the program's assembly through
    ''' reflection. Uruchom sets its Form1 property to Nothing and then reads it again, so each
    ''' start builds a fresh default instance.
    ''' </summary>
    Private Shared ReadOnly _Formy As Object = GetType(Global.JK_Baselinker2OPT2.Form1).Assembly.GetType("JK_Baselinker2OPT2.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)

    ''' <summary>
    ''' Zamówienia w statusie 1001 (do pobrania): 5001 (e-mail klienta z bazy, EAN towaru KUBEK, PayU z
    ''' płatnością PAYU-777, kurier), 5002 (faktura na firmę z NIP-em, towar o kodzie równym EAN-owi,
    ''' przelew, paczkomat), 5003 (EAN, którego nie ma w bazie); 5004 w innym statusie. Faktury: 7001
    ''' krajowa, 7002 dla klienta z Niemiec bez NIP-u (OSS), 7003 korekta 7001. Paragon 1 bez numeru.
    ''' </summary>
    Private Const _Dane As String = "{""token"": ""TOKEN-TESTU"", " &
        """statuses"": [{""id"": 1001, ""name"": ""Nowe zamówienia""}, {""id"": 1002, ""name"": ""Do wysłania""}, {""id"": 1003, ""name"": ""Zaimportowane""}], " &
        """storages"": [{""storage_id"": ""bl_1"", ""name"": ""Magazyn główny""}], " &
        """orders"": [" &
        "{""order_id"": 5001, ""order_source"": ""allegro"", ""order_source_id"": 10, ""order_status_id"": 1001, ""confirmed"": true, ""date_add"": 1735725600, ""email"": ""jan.kowalski@example.com"", ""user_login"": ""jank"", ""phone"": ""600100200"", " &
        """currency"": ""PLN"", ""payment_method"": ""PayU"", ""delivery_method"": ""Kurier"", ""delivery_price"": 12.5, ""delivery_fullname"": ""Jan Kowalski"", ""delivery_address"": ""Polna 1"", ""delivery_city"": ""Kraków"", ""delivery_postcode"": ""30-001"", ""delivery_country"": ""Polska"", ""want_invoice"": ""0"", " &
        """products"": [{""name"": ""Kubek"", ""sku"": ""KUBEK"", ""ean"": ""5901234123457"", ""price_brutto"": 24.99, ""tax_rate"": 23, ""quantity"": 2}]}, " &
        "{""order_id"": 5002, ""order_source"": ""shop"", ""order_source_id"": 0, ""order_status_id"": 1001, ""confirmed"": true, ""date_add"": 1735812000, ""email"": ""biuro@firma.example"", ""user_login"": ""firma"", ""user_comments"": ""Proszę o fakturę"", " &
        """currency"": ""PLN"", ""payment_method"": ""Przelew"", ""delivery_method"": ""Paczkomat"", ""delivery_price"": 9.99, ""delivery_point_name"": ""KRA01M"", ""delivery_fullname"": ""Anna Nowak"", ""delivery_company"": ""Firma Sp. z o.o."", ""delivery_address"": ""Długa 5"", ""delivery_city"": ""Warszawa"", ""delivery_postcode"": ""00-001"", ""delivery_country"": ""Polska"", " &
        """invoice_fullname"": ""Anna Nowak"", ""invoice_company"": ""Firma Sp. z o.o."", ""invoice_nip"": ""525-000-00-00"", ""invoice_address"": ""Długa 5"", ""invoice_city"": ""Warszawa"", ""invoice_postcode"": ""00-001"", ""invoice_country"": ""Polska"", ""want_invoice"": ""1"", " &
        """products"": [{""name"": ""Talerz"", ""sku"": ""TALERZ"", ""ean"": ""5901234123464"", ""price_brutto"": 30, ""tax_rate"": 23, ""quantity"": 1}]}, " &
        "{""order_id"": 5003, ""order_source_id"": 10, ""order_status_id"": 1001, ""confirmed"": true, ""date_add"": 1735900000, ""email"": ""x@example.com"", ""payment_method"": ""PayU"", ""delivery_country"": ""Polska"", ""want_invoice"": ""0"", " &
        """products"": [{""name"": ""Nieznany"", ""ean"": ""5909999999999"", ""price_brutto"": 5, ""tax_rate"": 23, ""quantity"": 1}]}, " &
        "{""order_id"": 5004, ""order_source_id"": 10, ""order_status_id"": 1002, ""confirmed"": true, ""date_add"": 1735900000, ""email"": ""y@example.com"", ""payment_method"": ""PayU"", ""delivery_country"": ""Polska"", ""want_invoice"": ""0"", " &
        """products"": [{""name"": ""Kubek"", ""ean"": ""5901234123457"", ""price_brutto"": 24.99, ""tax_rate"": 23, ""quantity"": 1}]}], " &
        """payments"": [{""order_id"": 5001, ""paid_before"": 0, ""paid_after"": 62.48, ""total_price"": 62.48, ""currency"": ""PLN"", ""external_payment_id"": ""PAYU-777"", ""date"": 1735725700}], " &
        """invoices"": [" &
        "{""invoice_id"": 7001, ""order_id"": 5002, ""number"": ""FV/1/01/2025"", ""month"": 1, ""year"": 2025, ""date_add"": 1735812500, ""date_sell"": 1735812000, ""date_pay_to"": 1736417300, ""currency"": ""PLN"", ""payment"": ""Przelew"", " &
        """invoice_company"": ""Firma Sp. z o.o."", ""invoice_nip"": ""5250000000"", ""invoice_address"": ""Długa 5"", ""invoice_postcode"": ""00-001"", ""invoice_city"": ""Warszawa"", ""invoice_country"": ""Polska"", " &
        """items"": [{""name"": ""Talerz"", ""price_brutto"": 30, ""price_netto"": 24.39, ""tax_rate"": 23, ""quantity"": 2}, {""name"": ""Przesyłka: kurier"", ""price_brutto"": 9.99, ""price_netto"": 8.12, ""tax_rate"": 23, ""quantity"": 1}]}, " &
        "{""invoice_id"": 7002, ""order_id"": 5001, ""number"": ""FV/2/01/2025"", ""month"": 1, ""year"": 2025, ""date_add"": 1735900000, ""date_sell"": 1735900000, ""date_pay_to"": 1735900000, ""currency"": ""PLN"", ""payment"": ""PayU"", " &
        """invoice_fullname"": ""Hans Müller"", ""invoice_nip"": """", ""invoice_address"": ""Hauptstraße 1"", ""invoice_postcode"": ""10115"", ""invoice_city"": ""Berlin"", ""invoice_country"": ""Niemcy"", " &
        """items"": [{""name"": ""Kubek"", ""price_brutto"": 24.99, ""price_netto"": 21, ""tax_rate"": 19, ""quantity"": 1}]}, " &
        "{""invoice_id"": 7003, ""order_id"": 5002, ""number"": ""FK/1/01/2025"", ""month"": 1, ""year"": 2025, ""date_add"": 1736000000, ""date_sell"": 1736000000, ""date_pay_to"": 1736000000, ""currency"": ""PLN"", ""payment"": ""Przelew"", " &
        """invoice_company"": ""Firma Sp. z o.o."", ""invoice_nip"": ""5250000000"", ""invoice_country"": ""Polska"", ""correcting_to_invoice_id"": 7001, " &
        """items"": [{""name"": ""Talerz"", ""price_brutto"": -30, ""price_netto"": -24.39, ""tax_rate"": 23, ""quantity"": 1}]}], " &
        """receipts"": [{""invoice_id"": 1, ""order_id"": 5001, ""number"": ""PAR/1/01/2025"", ""date_add"": 1735725800, ""date_sell"": 1735725600, ""currency"": ""PLN"", ""payment"": ""gotówka"", ""receipt_nr"": """", " &
        """items"": [{""name"": ""Kubek"", ""price_netto"": 20.32, ""tax_rate"": 23, ""quantity"": 2}]}]}"

    ''' <summary>
    ''' Runs once per test. It picks a free loopback port, writes the initial JSON data, starts
    ''' Baselinker.exe under mono with the port and file path as arguments, and then waits until the
    ''' port accepts connections.
    ''' </summary>
    Public Sub New()
        ' Port 0 lets the operating system choose an unused port, which is then read back from
        ' LocalEndpoint.
        Dim _Wolny As New Sockets.TcpListener(IPAddress.Loopback, 0)
        _Wolny.Start()
        _Port = CType(_Wolny.LocalEndpoint, IPEndPoint).Port
        ' The listener is stopped at once so the child process can bind the same port number.
        _Wolny.Stop()
        File.WriteAllText(_Plik, _Dane)
        ' Both the executable path and the data file path are wrapped in quotes because either may
        ' contain spaces. The executable is looked up in the test output folder.
        _Serwer = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Baselinker.exe") & """ " & _Port & " """ & _Plik & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Standard output is redirected, so it is read asynchronously and discarded; otherwise a
        ' full pipe could stall the child process.
        _Serwer.BeginOutputReadLine()
        ' Tries to connect at most 100 times with 100 ms pauses, about 10 seconds in all. If the
        ' port never opens, the constructor still returns, and the first API call made by a test
        ' fails instead.
        For i As Integer = 1 To 100
            Try
                ' The Using block is empty on purpose: opening and closing one connection is
                ' enough to prove the server is listening.
                Using _Proba As New Sockets.TcpClient("127.0.0.1", _Port)
                End Using
                Exit For
            Catch ex As Exception
                ' A refused connection throws, so the loop sleeps and retries.
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Called by xUnit after each test. The process is killed only if it is still running, and the
    ''' test waits for it to exit before the data file is deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _Serwer.HasExited Then _Serwer.Kill()
        _Serwer.WaitForExit()
        File.Delete(_Plik)
    End Sub

    ''' <summary>
    ''' Ustawienia programu (adres i token zastępnika API, statusy 1001 -> 1003, mapowania kont,
    ''' dostaw i płatności), dane ERP, potem start domyślnej instancji Form1; z licencją (numer 99,
    ''' RO i FS) ustawioną tu przed pokazaniem okna, bez niej jako DEMO.
    ''' </summary>
    Private Function Uruchom(Optional _Licencja As Boolean = True, Optional _Dodatkowe As Dictionary(Of String, String) = Nothing) As Global.JK_Baselinker2OPT2.Form1
        ' Values here are read by the program under these exact key texts, so a key changed on
        ' either side silently falls back to the program's default. Mapping values use "^" between
        ' source and target and ";" between pairs. For example, "10^111;0^222;" turns order 5001's
        ' order_source_id 10 into the ALLEGRO_ID_SPRZED value 111.
        Dim _Ustawienia As New Dictionary(Of String, String) From {{"Adres API Baselinkera", "http://127.0.0.1:" & _Port & "/"}, {"Token z programu Baselinker", _Token},
            {"Pobieraj do RO z ID statusu (statusy rozdzielane przecinkami)(BRAK - pomijaj status)", "1001"}, {"Zmieniaj status pobranych RO na ID statusu (BRAK - pomijaj zmianę)", "1003"},
            {"Importuj dokumenty od daty (yyyy-mm-dd)", "2024-12-01"}, {"Mapowanie ID konta Baselinkera do ID konta Allegro", "10^111;0^222;"}, {"Mapowanie NIK Allegro do ID konta Allegro", "10^SPRZEDAWCA;0^SKLEP;"},
            {"Mapowanie dostawy Baselinkera do usługi w Optimie", "Kurier^KURIER;Paczkomat^PACZKOMAT;"}, {"Wszystkie RO z płatnością gotówka", "Nie"}, {"Wszystkie FA z płatnością gotówka", "Nie"},
            {"Czy pytać o mapowanie form płatności dla FA <Tak/Nie>", "Nie"}, {"Zawsze zakładaj kontrahenta <Tak/Nie>", "Tak"}, {"Odszukuj kontrahentów po < eMail / NIP-ie >", "eMail"},
            {"Automatycznie importuj RO <Tak/Nie>", "Nie"}, {"Licencja DEMO - zapisane pozycje", "0"}, {"Czy pobierać Kod dostawy z Baselinkera <Tak/Nie>", "Tak"},
            {"Pytać o kod towaru jak nie znalazłem EAN-u <Tak/Nie>", "Nie"}, {"Formy płatności Baslinkera w RO jako gotówka", ""}, {"Czy importować dokumenty z ORYGINALNYM numerem", "Nie"},
            {"Importuj RO automatycznie co ilość minut", "30"}}
        ' Entries from _Dodatkowe overwrite a default with the same key or add a new key, such as
        ' the OSS-free NIP option. A Nothing argument behaves like an empty dictionary.
        For Each _Para In If(_Dodatkowe, New Dictionary(Of String, String))
            _Ustawienia(_Para.Key) = _Para.Value
        Next
        ' Hands the merged settings, under section "Firma_Baselinker", to the helper before the
        ' form starts, so the form's start-up code reads them.
        Ustawienia(_Firma, "Firma_Baselinker", _Ustawienia)
        ' The data file is rewritten here because an earlier start in the same test may already
        ' have changed order statuses or receipt numbers through the API.
        File.WriteAllText(_Plik, _Dane)
        ' Empties every table the tests read and seeds a small fixed set. Payment forms get ids 1
        ' gotówka, 2 przelew and 3 przelew PayU. Contractor 1 has empty NIP and e-mail, contractor
        ' 2 has order 5001's e-mail, and contractor 3 has 5002's NIP without dashes. Goods 1
        ' carries 5001's EAN, goods 2 has 5002's EAN as its code, and goods 3 and 4 match the
        ' delivery mapping.
        Sql(_Firma, "DELETE FROM CDN.Towary; DELETE FROM CDN.Kontrahenci; DELETE FROM CDN.Magazyny; DELETE FROM CDN.FormyPlatnosci; DELETE FROM CDN.DokDefinicje; DELETE FROM CDN.Firma; " &
            "DELETE FROM CDN.TraNag; DELETE FROM CDN.TraElem; DELETE FROM CDN.DokAtrybuty; DELETE FROM CDN.VatNag; DELETE FROM CDN.VatTab; " &
            "INSERT INTO CDN.Magazyny (Mag_MagId, Mag_Symbol) VALUES (1, 'MAGAZYN'); INSERT INTO CDN.DokDefinicje (DDf_Symbol, DDf_Numeracja) VALUES ('RO_BA', '@symbol/@numer/@brak/@rok'); " &
            "INSERT INTO CDN.FormyPlatnosci (FPl_FPlId, FPl_Nazwa) VALUES (1, 'gotówka'), (2, 'przelew'), (3, 'przelew PayU'); INSERT INTO CDN.Firma (Fir_Numer, Fir_Wartosc) VALUES (2177, '0'); " &
            "INSERT INTO CDN.Kontrahenci (Knt_KntId, Knt_Kod, Knt_Nip, Knt_Email) VALUES (1, '!NIEOKREŚLONY!', '', ''), (2, 'KLNT000007', '', 'jan.kowalski@example.com'), (3, 'FIRMA', '5250000000', 'ksiegowosc@firma.example'); " &
            "INSERT INTO CDN.Towary (Twr_TwrId, Twr_Kod, Twr_Nazwa, Twr_EAN) VALUES (1, 'KUBEK', 'Kubek', '5901234123457'), (2, '5901234123464', 'Talerz', ''), (3, 'KURIER', 'Przesyłka kurierska', ''), (4, 'PACZKOMAT', 'Paczkomat', '')")
        ' Nowy start programu: nowa domyślna instancja formy, z katalogu programu.
        _Formy.GetType.GetProperty("Form1").SetValue(_Formy, Nothing)
        ' Relative paths used by the program then resolve against the test output folder rather
        ' than the test runner's working folder.
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        ' Reading the property after it was cleared constructs the new Form1.
        Dim _Forma As Global.JK_Baselinker2OPT2.Form1 = _Formy.GetType.GetProperty("Form1").GetValue(_Formy)
        ' Version number 99 leaves Button_RO and Button_FS enabled in the start-up test; the DEMO
        ' state with number 0 disables Button_RO and CheckBox_Auto_RO.
        Module_JK_Licencja._Czy_Wersja_Demo = Not _Licencja
        Module_JK_Licencja._Licencja_WersjaNr = If(_Licencja, 99, 0)
        ' Show runs the form's load code. DoEvents then processes queued window messages before
        ' the test continues, so start-up work such as reading statuses and warehouses has
        ' finished when assertions run.
        _Forma.Show()
        Application.DoEvents()
        ' Runs after start-up, so the table created at start exists but is empty, and each test
        ' sees only the last-ID rows and status messages caused by its own actions.
        Sql(_Firma, "DELETE FROM dbo.JK_Baselinker2OPT2; DELETE FROM JK_STAT")
        Return _Forma
    End Function

    Private Shared Function Status() As String()
        ' Messages come back in insertion order (by STAT_ID) and trimmed, so tests can look for
        ' substrings without trailing padding.
        Return Wiersze(_Firma, "SELECT STAT_Komunikat FROM JK_STAT ORDER BY STAT_ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString.Trim).ToArray
    End Function

    Private Shared Function Kolumna(_Zapytanie As String) As String()
        ' Each row becomes one string with its values joined by "|". The invariant culture keeps
        ' decimal points, giving 24.99 rather than a comma under Polish settings, and a NULL turns
        ' into nothing, as in "RO_BA/1/2025||KLNT000007".
        Return Wiersze(_Firma, _Zapytanie).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)))).ToArray
    End Function

    ''' <summary>Zapis zamówienia / paragonu w pliku zastępnika API.</summary>
    Private Function W_Pliku(_Lista As String, _Pole_ID As String, _ID As Integer) As Dictionary(Of String, Object)
        ' Reads the whole file as the server left it after the program's API calls.
        ' JavaScriptSerializer maps objects to Dictionary and arrays to ArrayList.
        Dim _Json As Dictionary(Of String, Object) = New JavaScriptSerializer().Deserialize(Of Dictionary(Of String, Object))(File.ReadAllText(_Plik))
        ' First throws if no entry has the id. CInt accepts the id whether the serializer produced
        ' an Integer or a Decimal.
        Return CType(_Json(_Lista), ArrayList).Cast(Of Dictionary(Of String, Object)).First(Function(o) CInt(o(_Pole_ID)) = _ID)
    End Function

    ''' <summary>Sesja ERP (zastępnika), w której program budował ostatni dokument, i jej obiekty.</summary>
    Private Shared Function Sesja_Formy(_Forma As Global.JK_Baselinker2OPT2.Form1) As Object
        ' Reads the private Sesja field of the form, meaning the ERP session held after the last
        ' document was built.
        Return GetType(Global.JK_Baselinker2OPT2.Form1).GetField("Sesja", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(_Forma)
    End Function

    Private Shared Function Obiekty_Sesji(_Sesja As Object) As IEnumerable(Of Object)
        ' The private Obiekty collection lists every object the session handled, so tests can pick
        ' the single document or VAT record it built.
        Return CType(_Sesja.GetType.GetField("Obiekty", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(_Sesja), IEnumerable).Cast(Of Object)
    End Function

    ''' <summary>Sesja, która odczytała obiekt (Nothing dla obiektu nowego, nieodczytanego).</summary>
    Private Shared Function Sesja_Obiektu(_Obiekt As Object) As Object
        ' Compared with Assert.Same against the form's session, this shows whether a linked
        ' object, such as a newly created contractor, was loaded in the document's own session.
        Return GetType(Optima_Obiekt).GetField("Sesja", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(_Obiekt)
    End Function

    ''' <summary>
    ''' Button.PerformClick raises Click only when the button can be selected, that is visible and
    ''' enabled. Hidden or disabled buttons such as Button_FS, Button_PA and Button1 are therefore
    ''' clicked by invoking the protected OnClick directly, followed by DoEvents.
    ''' </summary>
    Private Shared Sub Kliknij_Ukryty(_Przycisk As Button)
        GetType(Button).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(_Przycisk, {EventArgs.Empty})
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub Start_rejestruje_ustawienia_zaklada_tabele_i_czyta_statusy_oraz_magazyny_z_API()
        ' Using with two resources disposes the form first and the dialog handler last, so dialogs
        ' raised while the form closes are still handled.
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom()
            ' Both registry values are written during start-up, because Uruchom did not supply
            ' them.
            Assert.Equal("RO_BA", JK_Rejestry.Rejestr_Odczytaj("Symbol dokumentu RO"))
            Assert.Equal("Twr_EAN", JK_Rejestry.Rejestr_Odczytaj("Łączenie towarów Optima <=> Baselinker - w Optime użyj: "))
            Assert.Equal("0", Wiersze(_Firma, "SELECT COUNT(*) FROM dbo.JK_Baselinker2OPT2").Rows(0)(0).ToString)
            Dim _Modul As Type = _Forma.GetType.Assembly.GetType("JK_Baselinker2OPT2.Module_Funkcje")
            ' Each public list field holds String arrays of id and name, formatted here as
            ' "id=name".
            Dim _Lista = Function(_Pole As String) CType(_Modul.GetField(_Pole).GetValue(Nothing), ArrayList).Cast(Of String()).Select(Function(s) s(0) & "=" & s(1)).ToArray
            Assert.Equal({"1001=Nowe zamówienia", "1002=Do wysłania", "1003=Zaimportowane"}, _Lista("_Lista_Statusow"))
            Assert.Equal({"bl_1=Magazyn główny"}, _Lista("_Lista_Magazynow"))
            ' Z licencją numer 99 oba importy są dostępne.
            Assert.True(Kontrolka(Of Button)(_Forma, "Button_RO").Enabled)
            Assert.True(Kontrolka(Of Button)(_Forma, "Button_FS").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Import_zamowien_tworzy_RO_z_pozycjami_dostawa_kontrahentem_platnoscia_i_atrybutami_a_status_wraca_do_API()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom()
            ' PerformClick works here because, with a license, Button_RO is visible and enabled.
            Kontrolka(Of Button)(_Forma, "Button_RO").PerformClick()
            Application.DoEvents()
            ' 5001 i 5002 zapisane, 5003 (EAN bez towaru) zgłoszone i pominięte, 5004 w innym statusie.
            ' Numer obcy (id zamówienia) tylko przy fakturze z Baselinkera.
            Assert.Equal({"308|RO_BA/1/2025||KLNT000007|przelew PayU", "308|RO_BA/2/2025|5002|KLNT000008|przelew"},
                         Kolumna("SELECT n.TrN_TypDokumentu, n.TrN_NumerPelny, n.TrN_NumerObcy, k.Knt_Kod, f.FPl_Nazwa FROM CDN.TraNag n JOIN CDN.Kontrahenci k ON k.Knt_KntId = n.TrN_PodID JOIN CDN.FormyPlatnosci f ON f.FPl_FPlId = n.TrN_FPlId ORDER BY n.TrN_TrNID"))
            ' Order 5001 yields two KUBEK at 24.99 plus one KURIER line at the delivery_price of
            ' 12.50. Order 5002's product is found by its code, equal to its EAN, because the
            ' goods' EAN field is empty. The PACZKOMAT line costs 9.99.
            Assert.Equal({"RO_BA/1/2025|KUBEK|2|24.99", "RO_BA/1/2025|KURIER|1|12.50", "RO_BA/2/2025|5901234123464|1|30.00", "RO_BA/2/2025|PACZKOMAT|1|9.99"},
                         Kolumna("SELECT n.TrN_NumerPelny, e.TrE_TwrKod, e.TrE_IloscJM, e.TrE_Cena0WD FROM CDN.TraElem e JOIN CDN.TraNag n ON n.TrN_TrNID = e.TrE_TrNId ORDER BY e.TrE_TrEID"))
            ' Kontrahent 5001 odszukany po e-mailu, dla 5002 (i 5003, zanim zabrakło towaru) założony z
            ' kolejnym numerem, w osobnej sesji.
            Assert.Equal({"KLNT000008|525-000-00-00|biuro@firma.example", "KLNT000009||x@example.com"}, Kolumna("SELECT Knt_Kod, Knt_Nip, Knt_Email FROM CDN.Kontrahenci WHERE Knt_KntId > 3 ORDER BY Knt_KntId"))
            ' Attribute rows are loaded once and checked with Contains, so their order does not
            ' matter.
            Dim _Atrybuty = Kolumna("SELECT n.TrN_NumerPelny, a.DAt_Kod, a.DAt_WartoscTxt FROM CDN.DokAtrybuty a JOIN CDN.TraNag n ON n.TrN_TrNID = a.DAt_TrNID")
            ' PAYU-777 comes from the payments list, matched to order 5001 by order_id.
            Assert.Contains("RO_BA/1/2025|BL_IDPAYU|PAYU-777", _Atrybuty)
            Assert.Contains("RO_BA/1/2025|BL_DOSTAWA|Kurier", _Atrybuty)
            Assert.Contains("RO_BA/1/2025|ALLEGRO_ID_SPRZED|111", _Atrybuty)
            Assert.Contains("RO_BA/2/2025|BL_FAKTURA|Tak", _Atrybuty)
            ' The invoice number is taken from invoice 7001, whose order_id is 5002.
            Assert.Contains("RO_BA/2/2025|BL_NRFAKTURY|FV/1/01/2025", _Atrybuty)
            Assert.Contains("RO_BA/2/2025|BL_PACZKOMAT|KRA01M", _Atrybuty)
            ' Order 5003's EAN matches no goods code or EAN, and asking for a code is switched
            ' off, so only a status message records it.
            Assert.Contains(Status(), Function(s) s.Contains("Nie znalazłem kodu dla towaru: Nieznany"))
            ' Reads the statuses back from the server's file. The saved orders 5001 and 5002 moved
            ' to 1003, the skipped 5003 stays at 1001, and 5004 was never fetched because of its
            ' status 1002.
            Assert.Equal({1003, 1003, 1001, 1002}, {5001, 5002, 5003, 5004}.Select(Function(i) CInt(W_Pliku("orders", "order_id", i)("order_status_id"))).ToArray)
            ' One row per document kind, holding the highest saved order id.
            Assert.Equal({"RO|5002"}, Kolumna("SELECT JK_Baselinker2OPT2_Dokument, JK_Baselinker2OPT2_LastID FROM dbo.JK_Baselinker2OPT2"))
            ' Założony kontrahent (ostatni dokument: 5003) dany dokumentowi z sesji dokumentu.
            Dim _Sesja As Object = Sesja_Formy(_Forma)
            ' Single also proves the session holds exactly one commercial document, the one built
            ' for 5003.
            Assert.Same(_Sesja, Sesja_Obiektu(Obiekty_Sesji(_Sesja).OfType(Of CDNHlmn.DokumentHaMag).Single.Podmiot))

            ' Drugi import: nic nowego (zamówienia są już w innym statusie).
            Kontrolka(Of Button)(_Forma, "Button_RO").PerformClick()
            Application.DoEvents()
            ' Still two headers after the second click, so already imported orders are not
            ' duplicated.
            Assert.Equal(2, Kolumna("SELECT TrN_TrNID FROM CDN.TraNag").Length)
        End Using
    End Sub

    <Fact>
    Public Sub RO_przeksztalcone_do_PA_bez_faktury_do_FA_z_faktura_a_potem_do_WZ()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom()
            For Each _Pole In {"CheckBox_RO_do_PA", "CheckBox_RO_do_FA", "CheckBox_RO_do_WZ"}
                Kontrolka(Of CheckBox)(_Forma, _Pole).Checked = True
            Next
            Kontrolka(Of Button)(_Forma, "Button_RO").PerformClick()
            Application.DoEvents()
            ' RO (bez faktury) -> PA -> WZ; RO (z fakturą) -> FA -> WZ.
            Assert.Equal({"308", "305", "306", "308", "302", "306"}, Kolumna("SELECT TrN_TypDokumentu FROM CDN.TraNag ORDER BY TrN_TrNID"))
            Dim _ID = Kolumna("SELECT TrN_TrNID FROM CDN.TraNag ORDER BY TrN_TrNID")
            ' Only the last four AgregujDokumenty2 log entries are compared, which is why the log
            ' is read twice to get its length. Each entry carries the source id and the new
            ' document's type and id, so each WZ must come from the PA or FA just created.
            Assert.Equal({"308; " & _ID(0) & "; 0; 305; " & _ID(1), "308; " & _ID(1) & "; 0; 306; " & _ID(2), "308; " & _ID(3) & "; 0; 302; " & _ID(4), "308; " & _ID(4) & "; 0; 306; " & _ID(5)},
                         Dziennik(_Firma, "SerwisHaMag.AgregujDokumenty2").Skip(Dziennik(_Firma, "SerwisHaMag.AgregujDokumenty2").Length - 4))
            ' The WZ built from 5001's chain keeps both lines, the goods and the delivery service.
            Assert.Equal({"KUBEK|2", "KURIER|1"}, Kolumna("SELECT TrE_TwrKod, CAST(TrE_IloscJM AS INT) FROM CDN.TraElem WHERE TrE_TrNId = " & _ID(2) & " ORDER BY TrE_Lp"))
        End Using
    End Sub

    ''' <summary>Kontrahent stały (bez zakładania) z danymi nabywcy z zamówienia; szukanie po NIP-ie.</summary>
    <Fact>
    Public Sub Kontrahent_domyslny_z_danymi_z_zamowienia_albo_odszukany_po_NIP()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(_Dodatkowe:=New Dictionary(Of String, String) From {{"Zawsze zakładaj kontrahenta <Tak/Nie>", "Nie"}})
            Kontrolka(Of Button)(_Forma, "Button_RO").PerformClick()
            Application.DoEvents()
            ' With creation switched off, both orders point at contractor 1, while the buyer name
            ' and delivery address are copied from the order onto the header.
            Assert.Equal({"1|Jan Kowalski|Polna 1|Kraków|0", "1|Anna Nowak|Długa 5|Warszawa|0"}, Kolumna("SELECT TrN_PodID, TrN_PodNazwa1, TrN_OdbUlica, TrN_OdbMiasto, TrN_Export FROM CDN.TraNag ORDER BY TrN_TrNID"))
            ' Still only the three seeded contractors.
            Assert.Equal(3, Kolumna("SELECT Knt_KntId FROM CDN.Kontrahenci").Length)
        End Using
        ' A second Uruchom in the same test resets the file and database and starts a new form.
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(_Dodatkowe:=New Dictionary(Of String, String) From {{"Odszukuj kontrahentów po < eMail / NIP-ie >", "NIP-ie"}})
            ' The radio button follows the NIP setting at start.
            Assert.True(Kontrolka(Of RadioButton)(_Forma, "RB_NIP").Checked)
            Kontrolka(Of Button)(_Forma, "Button_RO").PerformClick()
            Application.DoEvents()
            ' Order 5002 sends "525-000-00-00" and contractor 3 stores "5250000000", so this match
            ' shows the lookup succeeds despite the dashes. The foreign number 5002 is set because
            ' that order has an invoice.
            Assert.Equal("3", Kolumna("SELECT TrN_PodID FROM CDN.TraNag WHERE TrN_NumerObcy = '5002'").Single)
        End Using
    End Sub

    ''' <summary>
    ''' Klient bez NIP-u (5001) przy szukaniu po NIP-ie, albo bez e-maila przy szukaniu po e-mailu,
    ''' dostaje nowego kontrahenta, a nie pierwszego z pustym NIP-em / e-mailem (!NIEOKREŚLONY!).
    ''' </summary>
    <Theory>
    <InlineData("NIP-ie")>
    <InlineData("eMail")>
    Public Sub Klient_bez_NIP_u_albo_e_maila_dostaje_nowego_kontrahenta(_Szukaj_Po As String)
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(_Dodatkowe:=New Dictionary(Of String, String) From {{"Odszukuj kontrahentów po < eMail / NIP-ie >", _Szukaj_Po}})
            ' Written after Uruchom, because Uruchom restores the original file. Only order 5001's
            ' e-mail is emptied.
            File.WriteAllText(_Plik, _Dane.Replace("""email"": ""jan.kowalski@example.com""", """email"": """""))
            Kontrolka(Of Button)(_Forma, "Button_RO").PerformClick()
            Application.DoEvents()
            ' The next free code after the seeded KLNT000007 is KLNT000008. Only the first header,
            ' order 5001, is checked.
            Assert.Equal("KLNT000008||Jan Kowalski", Kolumna("SELECT k.Knt_Kod, k.Knt_Nip, k.Knt_Nazwa1 FROM CDN.TraNag n JOIN CDN.Kontrahenci k ON k.Knt_KntId = n.TrN_PodID ORDER BY n.TrN_TrNID")(0))
        End Using
    End Sub

    ''' <summary>
    ''' Domyślnie ("Pobieraj tylko adres odbiorcy założonego kontrahenta" = Tak) adresy RO bierze ERP
    ''' z kontrahenta: klient 5001 z Niemiec bez NIP-u - OSS (10), założony klient 5002 z Polski - 0.
    ''' </summary>
    <Fact>
    Public Sub Adres_RO_z_kontrahenta_a_klient_z_Niemiec_bez_NIP_to_OSS()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom()
            ' Contractor 2 is the one 5001 finds by e-mail, so its address, now set to a German
            ' one, should appear on the RO.
            Sql(_Firma, "UPDATE CDN.Kontrahenci SET Knt_Ulica = 'Hauptstraße 1', Knt_KodPocztowy = '10115', Knt_Miasto = 'Berlin', Knt_Kraj = 'Niemcy' WHERE Knt_KntId = 2")
            Kontrolka(Of Button)(_Forma, "Button_RO").PerformClick()
            Application.DoEvents()
            Assert.Equal({"10|Hauptstraße 1|10115|Berlin|Niemcy|Hauptstraße 1|Berlin|Niemcy", "0|Długa 5|00-001|Warszawa|Polska|Długa 5|Warszawa|Polska"},
                         Kolumna("SELECT TrN_Export, TrN_OdbUlica, TrN_OdbKodPocztowy, TrN_OdbMiasto, TrN_OdbKraj, TrN_PodUlica, TrN_PodMiasto, TrN_PodKraj FROM CDN.TraNag ORDER BY TrN_TrNID"))
        End Using
    End Sub

    <Fact>
    Public Sub Staly_kod_dostawy_to_osobna_pozycja_za_towarami()
        ' With this setting off, each order gets a fixed DOSTAWA line after its goods lines
        ' instead of the mapped KURIER or PACZKOMAT.
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(_Dodatkowe:=New Dictionary(Of String, String) From {{"Czy pobierać Kod dostawy z Baselinkera <Tak/Nie>", "Nie"}})
            Kontrolka(Of Button)(_Forma, "Button_RO").PerformClick()
            Application.DoEvents()
            Assert.Equal({"KUBEK|2", "DOSTAWA|1", "5901234123464|1", "DOSTAWA|1"}, Kolumna("SELECT TrE_TwrKod, CAST(TrE_IloscJM AS INT) FROM CDN.TraElem WHERE TrE_TrNId IN (SELECT TrN_TrNID FROM CDN.TraNag) ORDER BY TrE_TrEID"))
        End Using
    End Sub

    ''' <summary>Towar bez EAN-u w bazie: z pytaniem o kod zamówienie przechodzi z kodem podanym przez użytkownika.</summary>
    <Fact>
    Public Sub Brak_towaru_po_EAN_i_kodzie_kod_podany_w_oknie()
        ' Wpisz gives the input dialog the answer "KUBEK" when the program asks for a code for
        ' order 5003's unknown EAN.
        Using _Okna As New Okna_Dialogowe With {.Wpisz = "KUBEK"}, _Forma = Uruchom(_Dodatkowe:=New Dictionary(Of String, String) From {{"Pytać o kod towaru jak nie znalazłem EAN-u <Tak/Nie>", "Tak"}})
            Kontrolka(Of Button)(_Forma, "Button_RO").PerformClick()
            Application.DoEvents()
            ' The e-mail filter selects 5003's document: one KUBEK at that order's price of 5.
            Assert.Equal({"KUBEK|1|5"}, Kolumna("SELECT TrE_TwrKod, CAST(TrE_IloscJM AS INT), CAST(TrE_Cena0WD AS INT) FROM CDN.TraElem e JOIN CDN.TraNag n ON n.TrN_TrNID = e.TrE_TrNId JOIN CDN.Kontrahenci k ON k.Knt_KntId = n.TrN_PodID WHERE k.Knt_Email = 'x@example.com'"))
            ' The entry for JK_Form_Wprowadz shows the code prompt was really shown.
            Assert.Contains("JK_Form_Wprowadz | Wprowadź | ", _Okna.Komunikaty)
        End Using
    End Sub

    ''' <summary>Forma płatności RO: wszystkie gotówka, albo z mapowania / listy form gotówkowych / przelew.</summary>
    <Theory>
    <InlineData("Tak", "", "1|1")>
    <InlineData("Nie", "PayU", "1|2")>
    <InlineData("Nie", "blik", "3|2")>
    Public Sub Forma_platnosci_RO_wg_ustawien(_Wszystkie_Gotowka As String, _Gotowkowe As String, _Formy As String)
        ' The parameter _Formy hides the shared field of the same name inside this method, which
        ' does not affect Uruchom. Expected ids by case: all cash gives 1|1. PayU listed as cash
        ' makes 5001 cash (1) and 5002 przelew (2). With only "blik" listed, 5001 gets przelew
        ' PayU (3).
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(_Dodatkowe:=New Dictionary(Of String, String) From {{"Wszystkie RO z płatnością gotówka", _Wszystkie_Gotowka}, {"Formy płatności Baslinkera w RO jako gotówka", _Gotowkowe}})
            Kontrolka(Of Button)(_Forma, "Button_RO").PerformClick()
            Application.DoEvents()
            Assert.Equal(_Formy, String.Join("|", Kolumna("SELECT TrN_FPlId FROM CDN.TraNag ORDER BY TrN_TrNID")))
        End Using
    End Sub

    ''' <summary>Bez filtra statusu (BRAK) import wznawia się od zapamiętanego ostatniego ID.</summary>
    <Fact>
    Public Sub Bez_statusu_import_od_ostatniego_ID_i_zapamietuje_nowe()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(_Dodatkowe:=New Dictionary(Of String, String) From {{"Pobieraj do RO z ID statusu (statusy rozdzielane przecinkami)(BRAK - pomijaj status)", "BRAK"}})
            ' Inserted after Uruchom, because Uruchom clears this table.
            Sql(_Firma, "INSERT INTO dbo.JK_Baselinker2OPT2 (JK_Baselinker2OPT2_Dokument, JK_Baselinker2OPT2_LastID) VALUES ('RO', 5001)")
            Kontrolka(Of Button)(_Forma, "Button_RO").PerformClick()
            Application.DoEvents()
            ' Without a status filter, orders above 5001 are fetched: 5002 is saved with its
            ' foreign number, 5003 fails on its EAN, and 5004 is saved without a foreign number
            ' because it has no invoice.
            Assert.Equal({"5002", ""}, Kolumna("SELECT TrN_NumerObcy FROM CDN.TraNag ORDER BY TrN_TrNID"))
            ' The last ID moves to 5004, the highest order fetched.
            Assert.Equal({"RO|5004"}, Kolumna("SELECT JK_Baselinker2OPT2_Dokument, JK_Baselinker2OPT2_LastID FROM dbo.JK_Baselinker2OPT2"))
            Kontrolka(Of Button)(_Forma, "Button_RO").PerformClick()
            Application.DoEvents()
            ' A second click finds nothing above 5004.
            Assert.Equal(2, Kolumna("SELECT TrN_TrNID FROM CDN.TraNag").Length)
        End Using
    End Sub

    <Fact>
    Public Sub Automatyczny_import_uruchamia_import_zamowien_po_czasie()
        ' An interval of "0" minutes makes the automatic import fire without a real wait.
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(_Dodatkowe:=New Dictionary(Of String, String) From {{"Importuj RO automatycznie co ilość minut", "0"}})
            ' Ticking the box writes the registry value straight away, as the next line checks.
            Kontrolka(Of CheckBox)(_Forma, "CheckBox_Auto_RO").Checked = True
            Assert.Equal("Tak", JK_Rejestry.Rejestr_Odczytaj("Automatycznie importuj RO <Tak/Nie>"))
            Dim _Koniec As Date = Now.AddSeconds(20)
            ' Polls for up to 20 seconds. DoEvents lets events queued on the UI thread run, while
            ' the loop stops as soon as two headers exist.
            While Now < _Koniec AndAlso Kolumna("SELECT TrN_TrNID FROM CDN.TraNag").Length < 2
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While
            Assert.Equal(2, Kolumna("SELECT TrN_TrNID FROM CDN.TraNag").Length)
            ' Unticking writes "Nie" back.
            Kontrolka(Of CheckBox)(_Forma, "CheckBox_Auto_RO").Checked = False
            Assert.Equal("Nie", JK_Rejestry.Rejestr_Odczytaj("Automatycznie importuj RO <Tak/Nie>"))
        End Using
    End Sub

    ''' <summary>Faktury (w DEMO, w limicie): krajowa z kontrahentem po NIP-ie, OSS, korekta; ostatnie ID.</summary>
    <Fact>
    Public Sub Import_faktur_do_rejestru_VAT_z_OSS_i_korekta_od_ostatniego_ID()
        ' False starts in DEMO mode, in which Button_FS is reachable only through Kliknij_Ukryty.
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(False)
            Kliknij_Ukryty(Kontrolka(Of Button)(_Forma, "Button_FS"))
            ' 7001 and the correction 7003 are found by NIP as contractor 3. 7002 has no NIP and
            ' is not created, so it falls to contractor 1, with Export 10 and OSS country DE.
            ' Payment id 2 is przelew and id 3 is przelew PayU.
            Assert.Equal({"FV/1/01/2025|3|0|PL|0||2|Sprzedaż", "FV/2/01/2025|1|10|DE|0||3|Sprzedaż", "FK/1/01/2025|3|0|PL|1|Korekta do faktury o ID: 7001|2|Sprzedaż"},
                         Kolumna("SELECT VaN_Dokument, VaN_PodID, VaN_Export, VaN_KodKrajuOSS, VaN_Korekta, VaN_KorektaDo, VaN_FPlId, VaN_Rejestr FROM CDN.VatNag ORDER BY VaN_VaNID"))
            ' Kwoty od brutto pozycji (cena x ilość); "Przesyłka:" na początku nazwy to usługa.
            Assert.Equal({"Talerz|60.00|0", "Przesyłka: kurier|9.99|4"}, Kolumna("SELECT VaT_KatOpis, VaT_Brutto, VaT_RodzajZakupu FROM CDN.VatTab t JOIN CDN.VatNag n ON n.VaN_VaNID = t.VaT_VaNID WHERE n.VaN_Dokument = 'FV/1/01/2025' ORDER BY VaT_VaTID"))
            Assert.Equal({"FS|7003"}, Kolumna("SELECT JK_Baselinker2OPT2_Dokument, JK_Baselinker2OPT2_LastID FROM dbo.JK_Baselinker2OPT2"))
            ' Three invoices with four item lines leave the DEMO counter at 3, so it grows by one
            ' per saved invoice.
            Assert.Equal("3", JK_Rejestry.Rejestr_Odczytaj("Licencja DEMO - zapisane pozycje").ToString)
            Kliknij_Ukryty(Kontrolka(Of Button)(_Forma, "Button_FS"))
            ' A second run starts after 7003 and adds nothing.
            Assert.Equal(3, Kolumna("SELECT VaN_VaNID FROM CDN.VatNag").Length)
        End Using
    End Sub

    ''' <summary>
    ''' Kontrahent założony dla faktury (NIP-u nie ma w bazie; albo bez NIP-u, z zakładaniem takich i
    ''' autonumeracją akronimów) dany zapisowi VAT z sesji zapisu (ostatni zapis: 7003).
    ''' </summary>
    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub Kontrahent_zalozony_dla_faktury_z_sesji_zapisu_VAT(_Z_NIP As Boolean)
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(True, New Dictionary(Of String, String) From {{"Zakładaj kontrahentów bez NIP-u <Tak/Nie>", "Tak"}})
            ' Clearing contractor 3's NIP means no invoice NIP is found in the database, so a
            ' contractor must be created. Company setting 2177 is switched to '1'.
            Sql(_Firma, "UPDATE CDN.Kontrahenci SET Knt_Nip = '' WHERE Knt_KntId = 3; UPDATE CDN.Firma SET Fir_Wartosc = '1' WHERE Fir_Numer = 2177")
            ' The replaced text appears only in invoice 7003, where invoice_nip is followed
            ' directly by invoice_country and correcting_to_invoice_id. So only the correction
            ' loses its NIP.
            If Not _Z_NIP Then File.WriteAllText(_Plik, _Dane.Replace("""invoice_nip"": ""5250000000"", ""invoice_country"": ""Polska"", ""correcting_to_invoice_id""", """invoice_nip"": """", ""invoice_country"": ""Polska"", ""correcting_to_invoice_id"""))
            Kliknij_Ukryty(Kontrolka(Of Button)(_Forma, "Button_FS"))
            Assert.Equal(3, Kolumna("SELECT VaN_VaNID FROM CDN.VatNag").Length)
            Dim _Sesja As Object = Sesja_Formy(_Forma)
            ' The session holds one VAT record, the last one saved, which is 7003.
            Dim _Podmiot As Object = Obiekty_Sesji(_Sesja).OfType(Of CDNRVAT.VATClass).Single.Podmiot
            Assert.Same(_Sesja, Sesja_Obiektu(_Podmiot))
            ' An id other than 1 shows a contractor was created rather than the seeded one with
            ' empty NIP.
            Assert.NotEqual(1, CInt(_Podmiot.ID))
        End Using
    End Sub

    ''' <summary>Faktura w EUR z kursem 4,30: kwoty systemowe (PLN) pozycji to kwoty faktury po kursie.</summary>
    <Fact>
    Public Sub Faktura_w_walucie_kwoty_systemowe_po_kursie()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom()
            ' EUR must exist in the currency table for the record to take it.
            Sql(_Firma, "DELETE FROM CDN.WalNazwy; INSERT INTO CDN.WalNazwy (WNa_Symbol) VALUES ('EUR')")
            ' The text being replaced appears only in 7003, after its date_pay_to, so only the
            ' correction becomes EUR at rate 4.3.
            File.WriteAllText(_Plik, _Dane.Replace("1736000000, ""currency"": ""PLN""", "1736000000, ""currency"": ""EUR"", ""exchange_rate"": 4.3"))
            Kliknij_Ukryty(Kontrolka(Of Button)(_Forma, "Button_FS"))
            Assert.Equal({"FV/1/01/2025|", "FV/2/01/2025|", "FK/1/01/2025|EUR"}, Kolumna("SELECT VaN_Dokument, VaN_Waluta FROM CDN.VatNag ORDER BY VaN_VaNID"))
            Dim _Zapis As CDNRVAT.VATClass = Obiekty_Sesji(Sesja_Formy(_Forma)).OfType(Of CDNRVAT.VATClass).Single
            ' Reads the private Lista field of the elements collection, which must hold exactly
            ' one line.
            Dim _Pozycja As CDNRVAT.VATElement = CType(GetType(CDNRVAT.VATElementy).GetField("Lista", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(_Zapis.Elementy), IEnumerable).Cast(Of CDNRVAT.VATElement).Single
            ' The line is -30 in the invoice currency, and -30 × 4.3 = -129 for both system
            ' amounts.
            Assert.Equal({-30.0, -129.0, -129.0}, {_Pozycja.Brutto, _Pozycja.BruttoSys, _Pozycja.BruttoSysDoVAT})
        End Using
    End Sub

    <Fact>
    Public Sub Forma_platnosci_faktury_nieznana_w_ERP_zgloszona_a_import_trwa()
        ' The key, including its double space, is used as it stands. The 'karta' form is not
        ' seeded.
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(True, New Dictionary(Of String, String) From {{"Mapowanie form płatności Baslinkera do  form płatności w Optimie", "Przelew^karta;"}})
            Kliknij_Ukryty(Kontrolka(Of Button)(_Forma, "Button_FS"))
            ' The error text includes the failed FPl_Nazwa lookup, and all three invoices are
            ' still saved.
            Assert.Contains(Status(), Function(s) s.Contains("Błąd (invoices__payment):") AndAlso s.Contains("FPl_Nazwa = 'karta'"))
            Assert.Equal(3, Kolumna("SELECT VaN_VaNID FROM CDN.VatNag").Length)
        End Using
    End Sub

    <Fact>
    Public Sub Tylko_OSS_pomija_inne_faktury_a_ostatnie_ID_to_ostatnia_zapisana()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom()
            Kontrolka(Of CheckBox)(_Forma, "CheckBox_Importuj_Tylko_OSS").Checked = True
            Kliknij_Ukryty(Kontrolka(Of Button)(_Forma, "Button_FS"))
            ' Only the DE invoice, 7002, is saved.
            Assert.Equal({"FV/2/01/2025|Hans Müller|DE"}, Kolumna("SELECT VaN_Dokument, VaN_KntNazwa1, VaN_KntNipKraj FROM CDN.VatNag"))
            ' The last ID is 7002 even though 7003 was fetched later, because skipped invoices do
            ' not move it.
            Assert.Equal({"FS|7002"}, Kolumna("SELECT JK_Baselinker2OPT2_Dokument, JK_Baselinker2OPT2_LastID FROM dbo.JK_Baselinker2OPT2"))
            Assert.Contains(Status(), Function(s) s.Contains("Pominięto dokument: FK/1/01/2025 ponieważ NIE jest OSS."))
        End Using
    End Sub

    <Fact>
    Public Sub W_wersji_DEMO_import_RO_niedostepny_a_po_limicie_faktury_nie_sa_zapisywane()
        ' A preset counter of 10 reaches the DEMO limit before anything is saved.
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(False, New Dictionary(Of String, String) From {{"Licencja DEMO - zapisane pozycje", "10"}})
            Assert.False(Kontrolka(Of Button)(_Forma, "Button_RO").Enabled)
            Assert.False(Kontrolka(Of CheckBox)(_Forma, "CheckBox_Auto_RO").Enabled)
            ' Run through reflection because the button may not be clickable in DEMO mode; it
            ' still runs but saves nothing.
            Kliknij_Ukryty(Kontrolka(Of Button)(_Forma, "Button_FS"))
            Assert.Empty(Kolumna("SELECT VaN_VaNID FROM CDN.VatNag"))
            Assert.Contains(_Okna.Komunikaty, Function(k) k.Contains("Wersja DEMO zapisała już 10 pozycji"))
        End Using
    End Sub

    <Fact>
    Public Sub Import_paragonow_do_VAT_a_PA_SET_oddaje_numer_paragonu_do_API()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom()
            Kliknij_Ukryty(Kontrolka(Of Button)(_Forma, "Button_PA"))
            ' The receipt goes to contractor 1 and payment form 1, gotówka, with the order id in
            ' the description.
            Assert.Equal({"PAR/1/01/2025|1|1|Zamowienie ID: 5001"}, Kolumna("SELECT VaN_Dokument, VaN_PodID, VaN_FPlId, VaN_KategoriaOpis FROM CDN.VatNag"))
            ' Net 40.64 = 20.32 × 2.
            Assert.Equal({"Kubek|40.64|23"}, Kolumna("SELECT VaT_KatOpis, VaT_Netto, VaT_Stawka FROM CDN.VatTab"))
            Kliknij_Ukryty(Kontrolka(Of Button)(_Forma, "Button_PA_SET"))
            ' PA_SET writes the number back through the API; the server's file now holds it for
            ' receipt 1.
            Assert.Equal("PA/123/2016", W_Pliku("receipts", "invoice_id", 1)("receipt_nr"))
            ' Paragon z numerem nie jest już nowy.
            Kliknij_Ukryty(Kontrolka(Of Button)(_Forma, "Button_PA"))
            Assert.Single(Kolumna("SELECT VaN_VaNID FROM CDN.VatNag"))
        End Using
    End Sub

    ''' <summary>Wartości idą do API w URL-encoding (UTF-8): plus i polskie litery bez zmian.</summary>
    <Fact>
    Public Sub Numer_paragonu_z_plusem_i_polskimi_literami_dochodzi_do_API_bez_zmian()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom()
            ' Calls the shared API method directly through reflection with receipt id 1, the
            ' number and a further argument of 1234. Reading the file back proves the server
            ' decoded the same text.
            _Forma.GetType.Assembly.GetType("JK_Baselinker2OPT2.JK_BaselinkerAPI").GetMethod("JK_BaselinkerAPI_setOrderReceipt").Invoke(Nothing, {1, "PA/12+1/Łódź", 1234})
            Assert.Equal("PA/12+1/Łódź", W_Pliku("receipts", "invoice_id", 1)("receipt_nr"))
        End Using
    End Sub

    <Fact>
    Public Sub Listy_statusow_i_magazynow_z_API_a_wybor_eMail_NIP_zapamietany()
        ' Ilość minut autoimportu, która nie jest liczbą, nie przerywa startu.
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(_Dodatkowe:=New Dictionary(Of String, String) From {{"Importuj RO automatycznie co ilość minut", "x"}})
            ' The lambda clicks a button and takes the newest open JK_Form_Komunikat. It returns
            ' its Label1 text and closes the window so the next call finds its own.
            Dim _Pokazane = Function(_Przycisk As String) As String
                                Kontrolka(Of Button)(_Forma, _Przycisk).PerformClick()
                                Application.DoEvents()
                                Dim _Okno As Form = Application.OpenForms.Cast(Of Form).Last(Function(f) f.Name = "JK_Form_Komunikat")
                                Dim _Tekst As String = _Okno.Controls.Find("Label1", True)(0).Text
                                _Okno.Close()
                                Return _Tekst
                            End Function
            Assert.Contains("1001 => Nowe zamówienia" & vbNewLine & "1002 => Do wysłania" & vbNewLine & "1003 => Zaimportowane", _Pokazane("Button_Statusy"))
            Assert.Contains("bl_1 => Magazyn główny", _Pokazane("Button_Magazyny"))
            ' Changing the radio button saves the choice to the registry at once.
            Kontrolka(Of RadioButton)(_Forma, "RB_NIP").Checked = True
            Assert.Equal("NIP-ie", JK_Rejestry.Rejestr_Odczytaj("Odszukuj kontrahentów po < eMail / NIP-ie >"))
        End Using
        ' The saved registry value is passed into the second start, so the radio buttons must
        ' reflect it.
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(_Dodatkowe:=New Dictionary(Of String, String) From {{"Odszukuj kontrahentów po < eMail / NIP-ie >", JK_Rejestry.Rejestr_Odczytaj("Odszukuj kontrahentów po < eMail / NIP-ie >")}})
            Assert.True(Kontrolka(Of RadioButton)(_Forma, "RB_NIP").Checked)
            Assert.False(Kontrolka(Of RadioButton)(_Forma, "RB_eMail").Checked)
        End Using
    End Sub

    ''' <summary>Po imporcie z oryginalnym numerem okno mapowania pokazuje części numeracji definicji RO.</summary>
    <Fact>
    Public Sub Okno_mapowania_numeru_z_numeracja_definicji_dokumentu()
        ' Status 999 matches no order, so the import adds nothing and only prepares the numbering.
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(_Dodatkowe:=New Dictionary(Of String, String) From {{"Czy importować dokumenty z ORYGINALNYM numerem", "Tak"}, {"Pobieraj do RO z ID statusu (statusy rozdzielane przecinkami)(BRAK - pomijaj status)", "999"}})
            Kontrolka(Of Button)(_Forma, "Button_RO").PerformClick()
            ' Okno mapowania odczytane, zanim Okna_Dialogowe je zamknie.
            Dim _Wiersze As String() = Nothing
            ' The hook runs before Okna_Dialogowe answers a dialog, so the mapping rows can be
            ' copied while the window is still open.
            _Okna.Przed_Odpowiedzia = Sub(_Okno)
                                          If TypeOf _Okno Is JK_Mapowanie Then _Wiersze = CType(_Okno, JK_Mapowanie).Mapowanie.Select(Function(m) m(0) & "=" & m(1)).ToArray
                                      End Sub
            ' Button1 is hidden, which is why it is clicked through reflection.
            Kliknij_Ukryty(Kontrolka(Of Button)(_Forma, "Button1"))
            Assert.Contains(" | Mapowanie numeru dokumentu | ", _Okna.Komunikaty)
            ' The rows are the parts of '@symbol/@numer/@brak/@rok' without @brak.
            Assert.Equal({"@symbol=@symbol", "@numer=@numer", "@rok=@rok"}, _Wiersze)
        End Using
    End Sub

    ''' <summary>
    ''' Numer faktury z Baselinkera (FV/1/01/2025) nie pasuje do numeracji definicji RO (numer na
    ''' pierwszym miejscu): błąd nagłówka zgłoszony, RO dla 5002 niezapisane, status zamówienia bez zmian.
    ''' </summary>
    <Fact>
    Public Sub Blad_numeru_z_faktury_zgloszony_a_RO_niezapisane()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(_Dodatkowe:=New Dictionary(Of String, String) From {{"Czy importować dokumenty z ORYGINALNYM numerem", "Tak"}})
            ' Puts @numer first, which the invoice number FV/1/01/2025 cannot fill.
            Sql(_Firma, "UPDATE CDN.DokDefinicje SET DDf_Numeracja = '@numer/@symbol/@miesiac/@rok'")
            Kontrolka(Of Button)(_Forma, "Button_RO").PerformClick()
            Application.DoEvents()
            ' Only 5001, which has no invoice, is saved, with an empty foreign number.
            Assert.Equal({""}, Kolumna("SELECT TrN_NumerObcy FROM CDN.TraNag"))
            Assert.Contains(Status(), Function(s) s.Contains("Błąd!:"))
            ' The failed order keeps status 1001 in the server's file.
            Assert.Equal(1001, CInt(W_Pliku("orders", "order_id", 5002)("order_status_id")))
        End Using
    End Sub

    <Fact>
    Public Sub Zly_token_blad_API_zgloszony_i_nic_nie_zaimportowane()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(_Dodatkowe:=New Dictionary(Of String, String) From {{"Token z programu Baselinker", "ZLY-TOKEN"}})
            Kontrolka(Of Button)(_Forma, "Button_RO").PerformClick()
            ' Both imports run with the bad token, so the messages from orders and from invoices
            ' are both checked.
            Kliknij_Ukryty(Kontrolka(Of Button)(_Forma, "Button_FS"))
            Assert.Contains("Błąd pobierania RO => ERROR_BAD_TOKEN", Status())
            Assert.Contains("Brak danych do pobrania lub błąd pobieania z Baselinkera.", Status())
            Assert.Empty(Kolumna("SELECT TrN_TrNID FROM CDN.TraNag"))
            Assert.Empty(Kolumna("SELECT VaN_VaNID FROM CDN.VatNag"))
            ' The status list read at start-up stays empty because that API call failed too.
            Dim _Statusy = CType(_Forma.GetType.Assembly.GetType("JK_Baselinker2OPT2.Module_Funkcje").GetField("_Lista_Statusow").GetValue(Nothing), ArrayList)
            Assert.Empty(_Statusy)
        End Using
    End Sub

End Class
