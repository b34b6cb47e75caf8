Imports System.IO
Imports JK_Bibliotekax_4

''' <summary>
''' LANLEVIK.exe uruchamiany jak z wiersza poleceń (osobny proces, bo kończy się Environment.Exit):
''' w wersji DEMO sam program, z licencją przez LANLEVIK_Start (ustawia ją przed startem formularza).
''' Ustawienia każdego z nich to klucz rejestru jego nazwy, zapisany tu.
''' </summary>
Public Class LANLEVIK_Tests

    Private Const _Firma As String = "CDN_Firma_L"
    ''' <summary>
    ''' Eight hex characters of a new GUID give each test process its own temporary folder, so runs
    ''' do not share printouts.
    ''' </summary>
    Private Shared ReadOnly _Katalog As String = Path.Combine(Path.GetTempPath, "LANLEVIK_" & Guid.NewGuid.ToString("N").Substring(0, 8))
    Private Shared ReadOnly _Wydruki As String = Path.Combine(_Katalog, "WYDRUKI")
    ''' <summary>
    ''' The folder of the test assembly, where the programs under test are started and used as
    ''' working directory.
    ''' </summary>
    Private Shared ReadOnly _Bin As String = Path.GetDirectoryName(GetType(LANLEVIK_Tests).Assembly.Location)

    ''' <summary>Ustawienia programu _Aplikacja (bez wysyłki, z kompresją), faktura 5 w bazie firmy i w ERP.</summary>
    Private Shared Sub Przygotuj(_Aplikacja As String)
        ' CreateDirectory does nothing if the folder already exists, so Przygotuj can run before
        ' every test.
        Directory.CreateDirectory(_Wydruki)
        ' Folder wydruków z "\" na końcu (ścieżka z Windows, z której 005 wysyła na FTP) to pod Mono
        ' osobna nazwa: dowiązanie do folderu wydruków.
        Process.Start("ln", "-sfn WYDRUKI '" & _Wydruki & "\'").WaitForExit()
        ' Ścieżka wydruku względem katalogu ERP (program przechodzi do niego przy logowaniu): program
        ' zamienia w niej "/" na "_" i zmienia ją na wielkie litery, jak w Windows.
        Ustawienia(_Firma, "Firma_L", New Dictionary(Of String, String) From {
            {"Czy przeczytany komunikat o Asyście", "TAK"}, {"Czy przeczytany komunikat o Asyście (data)", Format(Now, "yyyy-MM-dd")},
            {"Domyślny akronim firmy", "Firma_L"}, {"Czy pokazywać okno postępu <Tak/Nie>", "Nie"},
            {"Czy Filtr SQL umożliwiający wybór dokumentu do wydrukowania zwraca wiele pozycji <Tak/Nie>", "Nie"},
            {"Pełna ścieżka określająca gdzie zapisać plik wynikowy PDF", "WYDRUKI"}, {"Ścieżka do Optimy", _Katalog}, {"Pełna ścieżka określająca gdzie zapisać plik LOG z wysyłki", _Katalog},
            {"Zapytanie SQL zawracające w jednym polu (kolumnie) domyślną nazwę generowanego pliku wraz z rozszerzeniem", "SELECT 'Faktura_' + TrN_NumerPelny + '.pdf' FROM CDN.TraNag WHERE TrN_TrNID = @@TRNID@@"},
            {"Zapytanie SQL zwracające hasło do archiwum", "SELECT 'tajne'"},
            {"Czy wysyłać plik na FTP <Tak/Nie/TakZip>", "Tak"}, {"Adres FTP", "ftp://127.0.0.1:" & If(Environment.GetEnvironmentVariable("FTP_STANDIN_PORT"), "2121")},
            {"Użytkownik FTP", "jk"}, {"Hasło FTP", "haslo"},
            {"Czy wydruk wysyłać pocztą <Tak/Nie/TakZip>", "Tak"}, {"SMTP_Wylaczone", "False"}, {"SMTP_Host", "127.0.0.1"},
            {"SMTP_port", If(Environment.GetEnvironmentVariable("SMTP_STANDIN_PORT"), "2525")}, {"SMTP_Login", "biuro"}, {"SMTP_SSL", "NIE"}, {"SMTP_eMail", "biuro@firma.example"},
            {"Service Provider Name (SPN)", ""}, {"SMTP_uwierzytelnienia_klienta", "NIE"},
            {"SMTP_Pass", Module_JK_Funkcje.JK_Kr(Module_JK_Funkcje.JK_Kr("0123456789haslo12345678", True, ""), True, "")},
            {"Zapytanie SQL zawracające w jednym polu (kolumnie) adres nadawcy wiadomości", "SELECT 'biuro@firma.example'"},
            {"Zapytanie SQL zawracające w jednym polu (kolumnie) temat wiadomości", "SELECT 'Faktura @@NUMERPELNY@@ dla @@NABYWCA@@'"},
            {"Zapytanie SQL zawracające w jednym polu (kolumnie) treść wiadomości", "SELECT 'W załączeniu faktura.'"},
            {"Zapytanie SQL zawracające w jednym polu (kolumnie) adres (lub adresy rozdzielone średnikami) poczty DO", "SELECT 'klient@firma.example'"},
            {"Zapytanie SQL zawracające w jednym polu (kolumnie) adres (lub adresy rozdzielone średnikami) poczty Ukrytej kopii", "SELECT 'archiwum@firma.example'"}})
        Ustawienia_Programu(_Aplikacja)
        ' Only document 5 exists, so filter TrN_TrNID = 999 matches nothing.
        Sql(_Firma, "DELETE FROM CDN.TraNag; INSERT INTO CDN.TraNag (TrN_TrNID, TrN_NumerPelny, TrN_PodID, TrN_PodNazwa1, TrN_PodNazwa2, TrN_OdbNazwa1, TrN_Opis) VALUES (5, 'FA-5-2026', 1, 'Firma', 'Sp. z o.o.', 'Odbiorca', 'zam. 77')")
    End Sub

    ''' <summary>Uruchamia program z wierszem poleceń; oddaje kod wyjścia.</summary>
    Private Shared Function Uruchom(_Program As String, _Argumenty As String, Optional _Okno As String = Nothing) As Integer
        ' The whole '#'-separated line is wrapped in one pair of quotes, so the program receives
        ' it as a single argument despite its spaces.
        Dim _Start As New ProcessStartInfo("mono", """" & Path.Combine(_Bin, _Program) & """ """ & _Argumenty & """") With {.UseShellExecute = False, .WorkingDirectory = _Bin}
        ' LANLEVIK_OKNO carries a script of "control=value;button" steps for runs that open a
        ' configuration window instead of printing.
        If _Okno IsNot Nothing Then _Start.EnvironmentVariables("LANLEVIK_OKNO") = _Okno
        _Start.EnvironmentVariables("LANLEVIK_OPCJE_LICENCJI") = "31" ' HA, LP, PIT/IMIR, PS i wydruki dodatkowe
        Using _Proces = Process.Start(_Start)
            ' A run is capped at 120000 ms (two minutes) so a hung program cannot block the test
            ' forever.
            If Not _Proces.WaitForExit(120000) Then _Proces.Kill()
            Return _Proces.ExitCode
        End Using
    End Function

    Private Shared Function Wiersz_Polecen(_Filtr As String, Optional _Typ As String = "HA", Optional _Plik As String = "") As String
        ' Fields are split by '#': the filter, program name, company acronym, then print source 0
        ' and print ID 2744, the target folder (blank), file name and document type. A later test
        ' blanks source and ID and fills the folder to exercise the defaults.
        Return "#" & _Filtr & "#   #LANLEVIK#   #Firma_L#0#2744#   #" & _Plik & "#" & _Typ & "#   #   #   #   #   #   #   #   #   #"
    End Function

    Private Shared Function Wydruki() As DataTable
        ' Rows are ordered by id so .Last is the row of the latest run. Tests read the columns by
        ' position 0 to 5.
        Return Wiersze(_Firma, "SELECT OPT2PDF_Wydr_Typ, OPT2PDF_Filtr, OPT2PDF_Wydr_Status, OPT2PDF_Archiwalny, OPT2PDF_eMail_eMail, OPT2PDF_eMail_Status FROM dbo.LANLEVIK ORDER BY OPT2PDF_ID")
    End Function

    <Fact>
    Public Sub Wydruk_dokumentu_HA_do_PDF_i_ZIP_z_haslem()
        Przygotuj("LANLEVIK_Start")
        Assert.Equal(0, Uruchom("LANLEVIK_Start.exe", Wiersz_Polecen("TrN_TrNID = 5")))
        Dim _Pdf As String = Directory.GetFiles(_Wydruki, "*.PDF").Single
        Assert.Equal("FAKTURA_FA-5-2026.PDF", Path.GetFileName(_Pdf))
        Assert.StartsWith("%PDF", File.ReadAllText(_Pdf))
        Assert.Contains("Dokument typ 0, ID 0", File.ReadAllText(_Pdf))
        Assert.Contains("Identyfikator = 5", File.ReadAllText(_Pdf))
        ' Pod Mono DotNetZip zapisuje archiwum pod nazwą z "\" ścieżki z Windows, której MONO_IOMAP
        ' tego procesu nie otworzy: czyta ją cat.
        Dim _Cat As New ProcessStartInfo("cat", """" & Directory.GetFiles(_Katalog, "*.PDF.zip", SearchOption.AllDirectories).Single & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim _Bajty As New MemoryStream
        Using _Proces = Process.Start(_Cat)
            _Proces.StandardOutput.BaseStream.CopyTo(_Bajty)
        End Using
        _Bajty.Position = 0
        Using _Zip = Ionic.Zip.ZipFile.Read(_Bajty)
            Assert.Equal({"FAKTURA_FA-5-2026.PDF"}, _Zip.EntryFileNames.ToArray)
            Assert.True(_Zip(0).UsesEncryption)
            ' Extraction throws on a wrong password, so this line is the check. The expected
            ' password is the password query's 'tajne' in upper case.
            _Zip(0).ExtractWithPassword(New MemoryStream, "TAJNE")
        End Using
        Dim _Wiersz As DataRow = Wydruki.Rows.Cast(Of DataRow).Last
        ' Column 3 (archive flag) is skipped here and checked after the second run.
        Assert.Equal({"HA", "TrN_TrNID = 5", "OK", "klient@firma.example", "OK"}, {_Wiersz(0), _Wiersz(1), _Wiersz(2), _Wiersz(4), _Wiersz(5)})
        ' Poczta w lokalnym odbiorniku SMTP: temat z danymi dokumentu, PDF w załączniku.
        Dim _Poczta As String = File.ReadAllText(Environment.GetEnvironmentVariable("SMTP_LOG"))
        Assert.Contains("Subject: Faktura FA-5-2026 dla Firma Sp. z o.o.", _Poczta)
        Assert.Contains("To: klient@firma.example", _Poczta)
        Assert.Contains("FAKTURA_FA-5-2026.PDF", _Poczta)

        ' Ten sam dokument drugi raz: poprzedni wiersz staje się archiwalny, nowy nie.
        Assert.Equal(0, Uruchom("LANLEVIK_Start.exe", Wiersz_Polecen("TrN_TrNID = 5")))
        ' Of the two newest rows, the older one is now archived (True) and the fresh one is not.
        Assert.Equal({True, False}, Wydruki.Rows.Cast(Of DataRow).Skip(Wydruki.Rows.Count - 2).Select(Function(r) CBool(r!OPT2PDF_Archiwalny)).ToArray)
    End Sub

    <Theory>
    <InlineData("PIT", "DkN_DkNID = 3", "Identyfikator = DkN_DkNID = 3")>
    <InlineData("IMIR", "PRA_PraId = 2", "MIESDO = 12")>
    <InlineData("LP", "WPL_WplId = 7", "CZYAKRONIM = 1")>
    <InlineData("PS", "BDN_BDNId = 4", "Identyfikator = 4")>
    Public Sub Wydruk_dokumentow_innych_typow(_Typ As String, _Filtr As String, _Zmienna As String)
        Przygotuj("LANLEVIK_Start")
        ' One row per document type is seeded: employee 2, declaration 3 and payment 7 of that
        ' employee, and bank document 4 of contractor 9. Each filter in the cases above then
        ' matches exactly one record.
        Sql(_Firma, "DELETE FROM CDN.Pracownicy; DELETE FROM CDN.DeklNag; DELETE FROM CDN.Wyplaty; DELETE FROM CDN.BnkDokNag; DELETE FROM CDN.Kontrahenci; " &
            "INSERT INTO CDN.Pracownicy (PRA_PraId, PRA_Kod) VALUES (2, 'NOWAK'); INSERT INTO CDN.DeklNag (DkN_DkNID, DkN_TypDeklar, DkN_PraID) VALUES (3, 1, 2); " &
            "INSERT INTO CDN.Wyplaty (WPL_WplId, WPL_LplId, WPL_PraId) VALUES (7, 1, 2); INSERT INTO CDN.Kontrahenci (Knt_KntId, Knt_Kod, Knt_Nazwa1) VALUES (9, 'K', 'Klient'); " &
            "INSERT INTO CDN.BnkDokNag (BDN_BDNId, BDN_NumerPelny, BDN_PodmiotTyp, BDN_PodmiotID) VALUES (4, 'KP/4', 1, 9)")
        ' The file name is given on the command line as type + ".pdf". The file is then read back
        ' as type + ".PDF", because the name is upper-cased.
        Assert.Equal(0, Uruchom("LANLEVIK_Start.exe", Wiersz_Polecen(_Filtr, _Typ, _Typ & ".pdf")))
        Assert.Contains(_Zmienna, File.ReadAllText(Path.Combine(_Wydruki, _Typ & ".PDF")))
        Assert.Equal({_Typ, "OK"}, {Wydruki.Rows.Cast(Of DataRow).Last()(0), Wydruki.Rows.Cast(Of DataRow).Last()(2)})
        ' Wysłany na lokalny serwer FTP.
        Assert.Equal(File.ReadAllText(Path.Combine(_Wydruki, _Typ & ".PDF")), File.ReadAllText(Path.Combine(Environment.GetEnvironmentVariable("FTP_DIR"), _Typ & ".PDF")))
    End Sub

    <Fact>
    Public Sub Puste_zrodlo_i_ID_wydruku_z_ustawien_a_na_FTP_plik_z_podanego_folderu()
        Przygotuj("LANLEVIK_Start")
        ' Registry defaults of source 1 and print ID 2745 apply because the command line below
        ' leaves both fields blank.
        Using _Klucz = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("GarlaTo\LANLEVIK_Start")
            _Klucz.SetValue("Domyślny rodzaj wydruku <0 - standardowy/1 - użytkownika>", "1")
            _Klucz.SetValue("Domyślny ID wydruku", "2745")
        End Using
        Directory.CreateDirectory(Path.Combine(_Katalog, "INNE"))
        Process.Start("ln", "-sfn INNE '" & Path.Combine(_Katalog, "INNE") & "\'").WaitForExit()
        ' The replaced text blanks the source and ID fields and puts INNE in the folder field.
        Assert.Equal(0, Uruchom("LANLEVIK_Start.exe", Wiersz_Polecen("TrN_TrNID = 5", "HA", "inne.pdf").Replace("#0#2744#   #", "#   #   #INNE#")))
        ' Backslashes are literal in VB strings; the expected text matches PDF string syntax,
        ' where parentheses are escaped with a backslash. The file keeps its lower-case name here.
        Assert.Contains("Wydruk 2745 \(zrodlo 1\)", File.ReadAllText(Path.Combine(_Katalog, "INNE", "inne.pdf")))
        Assert.Equal(File.ReadAllText(Path.Combine(_Katalog, "INNE", "inne.pdf")), File.ReadAllText(Path.Combine(Environment.GetEnvironmentVariable("FTP_DIR"), "inne.pdf")))
    End Sub

    <Fact>
    Public Sub Dokument_ktorego_nie_ma_konczy_sie_kodem_1_i_bledem_w_wierszu()
        Przygotuj("LANLEVIK_Start")
        ' Exit code 1 signals failure, and the log row still records the filter with an error
        ' status that names the missing id.
        Assert.Equal(1, Uruchom("LANLEVIK_Start.exe", Wiersz_Polecen("TrN_TrNID = 999")))
        Dim _Wiersz As DataRow = Wydruki.Rows.Cast(Of DataRow).Last
        Assert.Equal("TrN_TrNID = 999", _Wiersz(1))
        Assert.NotEqual("OK", _Wiersz(2).ToString)
        Assert.Contains("999", _Wiersz(2).ToString)
    End Sub

    <Fact>
    Public Sub KonfiguracjaSMTP_i_Konfiguracja_zapisuja_ustawienia_nastepnego_wydruku()
        Przygotuj("LANLEVIK_Start")
        Using _Klucz = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("GarlaTo\LANLEVIK_Start")
            ' Port 1 is a wrong setting. The email status of OK after the configuration run shows
            ' that the window overwrote it.
            _Klucz.SetValue("SMTP_port", "1")
        End Using
        Dim _Port As String = If(Environment.GetEnvironmentVariable("SMTP_STANDIN_PORT"), "2525")
        Assert.Equal(0, Uruchom("LANLEVIK_Start.exe", "KonfiguracjaSMTP", "NumericUpDown1=" & _Port & ";Button_OK"))
        Assert.Equal(0, Uruchom("LANLEVIK_Start.exe", Wiersz_Polecen("TrN_TrNID = 5")))
        Assert.Equal("OK", Wydruki.Rows.Cast(Of DataRow).Last()(5))

        ' Okno połączenia: inna baza firmy, w której tej faktury nie ma; wydruk zapisuje tam błąd.
        Assert.Equal(0, Uruchom("LANLEVIK_Start.exe", "Konfiguracja", "TextBox_Baza=CDN_Firma_L2;Button_OK"))
        Assert.Equal(1, Uruchom("LANLEVIK_Start.exe", Wiersz_Polecen("TrN_TrNID = 5")))
        Dim _Wiersz As DataRow = Wiersze("CDN_Firma_L2", "SELECT OPT2PDF_Filtr, OPT2PDF_Wydr_Status FROM dbo.LANLEVIK").Rows(0)
        Assert.Equal("TrN_TrNID = 5", _Wiersz(0))
        Assert.NotEqual("OK", _Wiersz(1).ToString)
    End Sub

    <Fact>
    Public Sub W_wersji_DEMO_nic_nie_drukuje()
        ' Settings are written under the plain program's own key, since it reads that key rather
        ' than the licensed starter's.
        Przygotuj("LANLEVIK")
        ' Files are counted before and after because earlier tests may have left printouts in the
        ' shared folder.
        Dim _Przed As Integer = Directory.GetFiles(_Wydruki).Length
        Assert.Equal(1, Uruchom("LANLEVIK.exe", Wiersz_Polecen("TrN_TrNID = 5")))
        Assert.Equal(_Przed, Directory.GetFiles(_Wydruki).Length)
    End Sub

End Class
