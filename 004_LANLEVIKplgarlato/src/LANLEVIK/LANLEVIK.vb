Imports LANLEVIK.pl.garlato
Imports System.IO
Imports System.Security
Imports System.Math
Imports System.IO.Directory
Imports System.IO.Path
Imports System.Data.SqlClient
Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.JK_Module1
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_LOG
Imports JK_Bibliotekax_4.Module_JK_Funkcje_Formatki
Imports JK_Bibliotekax_4.Module_Spr_Aplikacje
Imports JK_Bibliotekax_4.Module_Komunikat
Imports JK_Bibliotekax_4.Module_Form_Status
Imports JK_Bibliotekax_4.JK_FTP2
Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.JK_FTP
Imports JK_Bibliotekax_4.Module_JK_Licencja
Imports JK_Bibliotekax_4.Module_JK_Poczta
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Namespace Global.LANLEVIK
''' <summary>
''' Runs as a command-line job that prints ERP documents to PDF through the ERP's COM print objects.
''' It can then zip, mail and upload the files by FTP, and it records each step in the dbo.LANLEVIK
''' table. The constructor registers setting defaults, opens the connection and makes sure the
''' tracking table and view exist. Load reads the saved settings, splits the '#'-separated command
''' line, checks license bits and calls Generuj for the filter or for each row of the filter query.
''' Generuj logs in unless _Zalogowano is already set, calls Wydruk_OPT2PDF for each template ID and
''' handles compression, mail and FTP, sharing the _OPT_ credentials, the _PRAID/_PODID/_TrnID ids,
''' the _Pliki_Wynikowe list and the login flag through class fields.
''' </summary>
Public Class LANLEVIK
    ''' <summary>
    ''' Text that builds up in the tray balloon. Pokaz_Balon appends to it and resets it to an empty
    ''' string on "WYCZYSC", so this starting text only shows until the first reset.
    ''' </summary>
    Dim Log_Wiersz As String = "Przetwarzam zadanie:"
    Public JK_OPT_Sesja As Object
    ''' <summary>
    ''' Holds the login object returned by JK_OPT_Application.Login in JK_CDN_LogowanieAutomatyczne.
    ''' Wydruk_OPT2PDF creates each print session from it, so a print can only run after a
    ''' successful login.
    ''' </summary>
    Public JK_OPT_Login As Object
    ''' <summary>
    ''' Replaced by a new Application instance on every login attempt, so this first instance only
    ''' serves until the first login.
    ''' </summary>
    Public JK_OPT_Application As New CDNBase.Application
    ''' <summary>
    ''' Operator, password and company passed to Login. Generuj fills them from the command line
    ''' before any login attempt, so they must be set before JK_CDN_LogowanieAutomatyczne runs.
    ''' </summary>
    Public _OPT_Operator As String = ""
    Public _OPT_Haslo As String = ""
    Public _OPT_Firma As String = ""
    Public _Domyslny_OD As String = ""
    Public _Domyslny_Temat As String = ""
    Public _Domyslna_Wiadomosc As String = ""
    ''' <summary>
    ''' Only "TAK" (after trimming and upper-casing) sends progress to the status window; any other
    ''' value sends it to the tray balloon. A non-empty first command-line field overrides the saved
    ''' setting for the run.
    ''' </summary>
    Public _Domyslne_Okno_Postepu As String = ""
    ''' <summary>
    ''' Only "TAK" makes Load treat the second command-line field as an SQL query whose rows each
    ''' supply one document filter.
    ''' </summary>
    Public _Filtr_Wiele_Pozycji As String = ""
    Public _Domyslny_Filtr_Wiele_Pozycji As String = ""
    Public _Domyslny_akronim_firmy As String = ""
    Public _Domyslna_Sciezka_PDF As String = ""
    Public _Domyslna_Nazwa_Pliku As String = ""
    Public _Domyslny_Rodzaj_Wydruku As String = ""
    Public _Domyslny_Wydruk_Standardowy As String = ""
    Public _Domyslny_ID_Wydruku As String = ""
    Public _Domylnie_Kompresowac As String = ""
    Public _Domyslne_Haslo_Zip As String = ""
    ''' <summary>
    ''' Mail mode read from the settings; Generuj compares it upper-cased with "TAK" and "TAKZIP",
    ''' and any other value sends no mail.
    ''' </summary>
    Public _Domyslnie_Wysylac As String = ""
    Public _Domyslny_Aders_DO As String = ""
    Public _Domyslny_Aders_UDO As String = ""
    ''' <summary>
    ''' Base folder for the log. Load later points logging at a per-company subfolder under it.
    ''' </summary>
    Public _Sciezka_Pliku_LOG As String = ""
    ''' <summary>
    ''' When True, every progress message is written to the log, not only errors. Load sets it from
    ''' the "Tak/Nie" setting, and only "TAK" in any case gives True.
    ''' </summary>
    Public _Loguj_Wszystko As Boolean = True
    ''' <summary>
    ''' Stored upper-cased. "TAK" uploads each output file on its own, "TAKZIP" uploads one archive,
    ''' and any other value skips FTP; command-line field 18 overrides it.
    ''' </summary>
    Public _Czy_wysylac_plik_na_FTP As String = ""
    Public _Adres_FTP As String = ""
    Public _Uzytkownik_FTP As String = ""
    Public _Haslo_FTP As String = ""
    Public _FTP_active As Boolean = False
    ''' <summary>
    ''' Chosen in Generuj from the type code in field 10 or the default. Nieokreslony means
    ''' Wydruk_OPT2PDF does no type-specific setup and applies only the template, filter and output
    ''' settings.
    ''' </summary>
    Enum Rodzaj_Dokumentu
        Nieokreslony = 0
        Handlowy = 1
        PIT = 2
        LP = 3
        PS = 4
        IMIR = 5
    End Enum
    ''' <summary>
    ''' Values for the print object's FormatPlikuDocelowego; only PortableDocFormat is assigned in
    ''' this class.
    ''' </summary>
    Enum UrzadzenieWydrukuFormatEksportu
        NoFormat = 0
        TextFile = 1                   '] Tekst
        PortableDocFormat = 2          '] Portable Document Format
        HTML = 3
        HTML40 = 4                     '] HTML 4.0
        XML = 5                        '] XML
        Excel = 6                      '] MS Excel
        WordForWindows = 7             '] MS Word
        CrystalReport = 8              '] Crystal Reports 8 Report Format
        RichText = 9                   '] Rich Text Format
        ExcelDataOnly = 10             '] MS Excel Data Only
        EditableRichText = 11          '] Edytowalny tekst wzbogacony
    End Enum
    ''' <summary>
    ''' IMIR period query taken from the settings. Wydruk_OPT2PDF falls back to it when the query in
    ''' command-line field 20 fails or is missing.
    ''' </summary>
    Public _Param_20 As String = ""
    Public _PRAID As Integer = -1
    Public _PODID As Integer = -1
    Public _TrnID As Integer = -1
    ''' <summary>
    ''' Full paths of the files produced for the current record. Load replaces the list before each
    ''' Generuj call. Its first entry names the archive, so "X.PDF" gives "X.PDF.zip", and its count
    ''' drives the "_B", "_C" suffixes.
    ''' </summary>
    Public _Pliki_Wynikowe As New ArrayList
    ''' <summary>
    ''' Set after the first successful login, so later records reuse JK_OPT_Login instead of logging
    ''' in again. It stays False after a failed attempt, so the next record tries again.
    ''' </summary>
    Public _Zalogowano As Boolean = False
    ' KOPIOWANIE FOLDERA Z ELMEVIO
    Private Sub Kopiuj_Folder(_SourcePath As String, _DestinationPath As String)
        ' Copies every file of _SourcePath into _DestinationPath, overwriting files of the same
        ' name. It then recurses into each subfolder, creating destination folders as it goes.
        ' Files that exist only in the destination are left in place.
        Dim _Serwer_Dirs() As String
        Dim _Client_Path() As String
        Dim _Serwer_Dir As String
        Dim _Pliki() As String
        Dim _Tablica_Sciezka As String()
        ' Created first so that the file copies and the recursive calls always have a target
        ' folder.
        If Not Directory.Exists(_DestinationPath) Then
            Directory.CreateDirectory(_DestinationPath)
        End If
        ' The destination is joined to file and folder names by plain concatenation below, so it
        ' has to end with the separator.
        _DestinationPath = JK_LastChar(_DestinationPath, "\")

        _Pliki = Directory.GetFiles(_SourcePath, "*.*")
        For Each _Plik In _Pliki
            ' The last "\"-separated part is the bare file name. For example, "D:\Src\a.dll" is
            ' copied to the destination path followed by "a.dll".
            _Tablica_Sciezka = _Plik.Split("\")
            File.Copy(_Plik, _DestinationPath & _Tablica_Sciezka(_Tablica_Sciezka.Length - 1), True)
        Next

        _Serwer_Dirs = Directory.GetDirectories(_SourcePath)
        For Each _Serwer_Dir In _Serwer_Dirs
            _Client_Path = _Serwer_Dir.Split("\")
            ' A path with no "\" splits into a single element, so the whole string becomes the
            ' subfolder name.
            If _Client_Path.Length > 1 Then
                Kopiuj_Folder(_Serwer_Dir, _DestinationPath & _Client_Path(_Client_Path.Length - 1))
            Else
                Kopiuj_Folder(_Serwer_Dir, _DestinationPath & _Client_Path(0))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Creates the dbo.LANLEVIK tracking table and each column only when missing, so it is safe to
    ''' repeat. The constructor calls it, and Load calls it again after switching Connection_Baza to
    ''' a company database.
    ''' </summary>
    Private Sub Sprawdz_Tabele_Local()
        Tabela_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "LANLEVIK", "OPT2PDF_ID")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "LANLEVIK", "OPT2PDF_Wydr_Typ", "[nvarchar](50)", False, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "LANLEVIK", "OPT2PDF_Filtr", "[nvarchar](4000)", True, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "LANLEVIK", "OPT2PDF_Wydr_Data", "[nvarchar](50)", True, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "LANLEVIK", "OPT2PDF_Wydr_Status", "[nvarchar](500)", True, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "LANLEVIK", "OPT2PDF_eMail_Data", "[nvarchar](50)", True, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "LANLEVIK", "OPT2PDF_eMail_eMail", "[nvarchar](500)", True, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "LANLEVIK", "OPT2PDF_eMail_Status", "[nvarchar](500)", True, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "LANLEVIK", "OPT2PDF_FTP_Data", "[nvarchar](50)", True, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "LANLEVIK", "OPT2PDF_FTP_Status", "[nvarchar](500)", True, "")
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "LANLEVIK", "OPT2PDF_Archiwalny", "[bit]", True, "0")
        ' Computed column: when the filter contains "=", the text after the last "=" is trimmed
        ' and converted to int; otherwise it is -9999. Example: "Trn_TrnID = 123" reversed is "321
        ' = DInrT_nrT", the part before its first "=" is "321 ", and reversing and trimming that
        ' gives 123.
        Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", _Serwer_Baza, "LANLEVIK", "OPT2PDF_Filtr_ID", "[int]", "(case when charindex('=',[OPT2PDF_Filtr])>(0) then CONVERT([int],LTRIM(rtrim(reverse(substring(reverse([OPT2PDF_Filtr]),(1),charindex('=',reverse([OPT2PDF_Filtr]))-(1)))))) else (-9999) end)")
        ' The view lists only rows not marked as archival. Generuj marks older rows with the same
        ' type and filter as archival, so the view shows each document once, with its latest run.
        If Tabele_Czy_Jest_Obiekt("[dbo].[LanleVik_View]") = False Then
            Dim _CommandText As String = ""
            _CommandText = _CommandText & "CREATE VIEW [dbo].[LanleVik_View] " & vbCrLf
            _CommandText = _CommandText & "AS " & vbCrLf
            _CommandText = _CommandText & "SELECT * FROM dbo.LANLEVIK WHERE (OPT2PDF_Archiwalny = 0 OR OPT2PDF_Archiwalny IS NULL) " & vbCrLf
            Tabela_WykonajPolecenie(_CommandText)
        End If

    End Sub
    Public Sub New()
        ' To wywołanie jest wymagane przez projektanta.
        InitializeComponent()

        ' Registers each setting with its default value, its group and, where given, its allowed
        ' values. Load and the login routine read the settings back by the same text, so a
        ' setting's text must match exactly in both places.
        MyApp_Par_Dodatkowe.AddNew("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>", "KB;PK", "Wspólne")
        MyApp_Par_Dodatkowe.AddNew("Czy pokazywać okno postępu <Tak/Nie>", "Tak", "Wspólne", {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew("Loguj wszystkie działania, nie tylko błędy do pliku <Tak/Nie>", "Tak", "Wspólne", {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew("Domyślny akronim firmy", "Firma DEMO", "Wspólne")


        MyApp_Par_Dodatkowe.AddNew("Czy Filtr SQL umożliwiający wybór dokumentu do wydrukowania zwraca wiele pozycji <Tak/Nie>", "Tak", "Wydruk PDF", {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew("Zapytanie SQL zawracające w jednym polu (kolumnie) filtr dokumentu (np. 'Trn_TrnID = 123') do wydruku/wysyłki", "SELECT top(1) 123 as Trn_TrnID", "Wydruk PDF")
        MyApp_Par_Dodatkowe.AddNew("Pełna ścieżka określająca gdzie zapisać plik wynikowy PDF", "C:\Wydruki", "Wydruk PDF")
        MyApp_Par_Dodatkowe.AddNew("Zapytanie SQL zawracające w jednym polu (kolumnie) domyślną nazwę generowanego pliku wraz z rozszerzeniem", "SELECT  top(1) 'Wydruk_' + PRE_Kod + '.PDF' FROM CDN.PracEtaty WHERE (PRE_PraId = @@PRAID@@)", "Wydruk PDF")
        MyApp_Par_Dodatkowe.AddNew("Domyślny rodzaj drukowanego dokumentu <PIT/HA/IMIR/LP/PS>", "PIT", "Wydruk PDF", {"PIT", "HA", "IMIR", "LP", "PS"})
        MyApp_Par_Dodatkowe.AddNew("Domyślny rodzaj wydruku <0 - standardowy/1 - użytkownika>", "0", "Wydruk PDF", {"0", "1"})
        MyApp_Par_Dodatkowe.AddNew("Domyślny ID wydruku", "2744", "Wydruk PDF")
        MyApp_Par_Dodatkowe.AddNew("Zapytanie SQL zwracające MiesOd, RokOd, MiesDo, RokDo dla wydruku IMIR", "Select MiesOd=1, RokOd=2020, MiesDo=12, RokDo=2020", "Wydruk PDF")
        MyApp_Par_Dodatkowe.AddNew("Czy kompresować wydruk <Tak/Nie>", "Tak", "Wydruk PDF", {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew("Zapytanie SQL zwracające hasło do archiwum", "select case when PRE_NipE <> '' then PRE_NipE else case when PRE_Paszport<>'' then PRE_Paszport else '123' end end from cdn.PracEtaty where Pre_PraID = @@PRAID@@", "Wydruk PDF")


        MyApp_Par_Dodatkowe.AddNew("Czy wydruk wysyłać pocztą <Tak/Nie/TakZip>", "TakZip", "Wysyłka pocztą", {"Tak", "Nie", "TakZip"})
        MyApp_Par_Dodatkowe.AddNew("Zapytanie SQL zawracające w jednym polu (kolumnie) adres nadawcy wiadomości", "select 'biuro@firma.example'", "Wysyłka pocztą")
        MyApp_Par_Dodatkowe.AddNew("Zapytanie SQL zawracające w jednym polu (kolumnie) temat wiadomości", "SELECT top(1) MSz_Temat FROM CDN.MailSzablony", "Wysyłka pocztą")
        MyApp_Par_Dodatkowe.AddNew("Zapytanie SQL zawracające w jednym polu (kolumnie) treść wiadomości", "SELECT top(1) MSz_TrescHTML FROM CDN.MailSzablony", "Wysyłka pocztą")
        MyApp_Par_Dodatkowe.AddNew("Zapytanie SQL zawracające w jednym polu (kolumnie) adres (lub adresy rozdzielone średnikami) poczty DO", "select 'aplikacje@firma.example ; biuro@firma.example'", "Wysyłka pocztą")
        MyApp_Par_Dodatkowe.AddNew("Zapytanie SQL zawracające w jednym polu (kolumnie) adres (lub adresy rozdzielone średnikami) poczty Ukrytej kopii", "select 'serwis@firma.example'", "Wysyłka pocztą")
        MyApp_Par_Dodatkowe.AddNew("Pełna ścieżka określająca gdzie zapisać plik LOG z wysyłki", "C:\Wydruki", "Wysyłka pocztą")

        MyApp_Par_Dodatkowe.AddNew("Czy wysyłać plik na FTP <Tak/Nie/TakZip>", "Nie", "Wysyłka na FTP", {"Tak", "Nie", "TakZip"})
        MyApp_Par_Dodatkowe.AddNew("Adres FTP", "ftp://ftp.firma.example", "Wysyłka na FTP")
        MyApp_Par_Dodatkowe.AddNew("Użytkownik FTP", "xxx", "Wysyłka na FTP")
        MyApp_Par_Dodatkowe.AddNew("Hasło FTP", "xxx", "Wysyłka na FTP")
        MyApp_Par_Dodatkowe.AddNew("FTP active <Tak/Nie>", "Nie", "Wysyłka na FTP", {"Tak", "Nie"})


        _Bledy_Do_Logu = True
        _Bledy_Do_Komunikatu = False
        _Sprawdzac_Wersje = False

        ' The form stays minimized and Load also hides it, so progress is visible only through the
        ' tray balloon or the status window.
        Me.WindowState = FormWindowState.Minimized
        ' When the connection cannot be set up, Tag is left False and End stops the process before
        ' any table work is done.
        Ustal_Connection(Me, "KB;KP")
        If Me.Tag = False Then End
        ' Runs after Ustal_Connection so that the tracking table is created in the database that
        ' connection opened.
        Sprawdz_Tabele_Local()
    End Sub
    ''' <summary>
    ''' Routes a progress message either to the status window (setting "TAK") or to the tray
    ''' balloon. "WYCZYSC" only clears the balloon text and is never shown or logged. In balloon
    ''' mode each message is appended to Log_Wiersz with "#C" removed, so the balloon shows every
    ''' line since the last reset; in window mode the text, markers included, goes to
    ''' Form_Status_Dodaj_Opis.
    ''' </summary>
    Sub Pokaz_Balon(_tekst As String)
        If _Domyslne_Okno_Postepu.ToUpper.Trim = "TAK" Then
            If _tekst = "WYCZYSC" Then
                Log_Wiersz = ""
            Else
                Form_Status_Dodaj_Opis(_tekst)
                If _Loguj_Wszystko = True Then LOG_Zapisz_Do_LOGu(_tekst)
            End If
        Else
            If _tekst = "WYCZYSC" Then
                Log_Wiersz = ""
            Else
                Log_Wiersz = Log_Wiersz & vbCrLf & _tekst.Replace("#C", "")
                ' Shows the whole accumulated text for 5000 ms, with the assembly version in the
                ' balloon title.
                NotifyIcon1.ShowBalloonTip(5000, "SOLLAZO OPT 2 PDF [" & Global.LANLEVIK.pl.garlato.My.Application.Info.Version.ToString & "]", Log_Wiersz, ToolTipIcon.Info)
                If _Loguj_Wszystko = True Then LOG_Zapisz_Do_LOGu(_tekst)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads one license flag from _Licencja_WersjaNr. The number is written in binary, left-padded
    ''' with zeros to _ile_poz_max digits, and the digit at 1-based position _poz is tested.
    ''' Example: 13 is "1101", padded to "0001101"; positions 4, 5 and 7 give True and position 6
    ''' gives False. The value must fit in _ile_poz_max digits, because Space raises an error on a
    ''' negative length.
    ''' </summary>
    Private Function Oddaj_Opcje_Licencji(_poz, _ile_poz_max) As Boolean
        Dim _Dec_to_Bin As String = Convert.ToString(_Licencja_WersjaNr, 2)
        Dim _Dec_to_Bin_7 As String = Space(_ile_poz_max - _Dec_to_Bin.Length).Replace(" ", "0") & _Dec_to_Bin
        Dim _Opcja As String = Mid(_Dec_to_Bin_7, _poz, 1)
        Return IIf(_Opcja = 1, True, False)
    End Function
    ''' <summary>
    ''' Drives the whole run: it loads settings, refreshes the helper folder, parses the command
    ''' line, checks licenses, prints, and then ends the process with an exit code. Every path
    ''' through it ends in Environment.Exit.
    ''' </summary>
    Private Sub LANLEVIK_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Hide()
        System.Windows.Forms.Application.DoEvents()
        ' The log path is read and applied first, so messages from the steps below reach the base
        ' log folder before the per-company folder is chosen.
        _Sciezka_Pliku_LOG = Rejestr_Odczytaj("Pełna ścieżka określająca gdzie zapisać plik LOG z wysyłki", False).ToString.Trim
        LOG_Ustaw_Sciezke_Do_Pliku(_Sciezka_Pliku_LOG)

        _Domyslny_OD = Rejestr_Odczytaj("Zapytanie SQL zawracające w jednym polu (kolumnie) adres nadawcy wiadomości", False).ToString.Trim
        _Domyslny_Temat = Rejestr_Odczytaj("Zapytanie SQL zawracające w jednym polu (kolumnie) temat wiadomości", False).ToString.Trim
        _Domyslna_Wiadomosc = Rejestr_Odczytaj("Zapytanie SQL zawracające w jednym polu (kolumnie) treść wiadomości", False).ToString.Trim


        _Domyslne_Okno_Postepu = Rejestr_Odczytaj("Czy pokazywać okno postępu <Tak/Nie>", False).ToString.Trim
        _Filtr_Wiele_Pozycji = Rejestr_Odczytaj("Czy Filtr SQL umożliwiający wybór dokumentu do wydrukowania zwraca wiele pozycji <Tak/Nie>", False).ToString.Trim
        _Domyslny_Filtr_Wiele_Pozycji = Rejestr_Odczytaj("Zapytanie SQL zawracające w jednym polu (kolumnie) filtr dokumentu (np. 'Trn_TrnID = 123') do wydruku/wysyłki", False).ToString.Trim
        _Domyslny_akronim_firmy = Rejestr_Odczytaj("Domyślny akronim firmy", False).ToString.Trim

        _Domyslna_Sciezka_PDF = Rejestr_Odczytaj("Pełna ścieżka określająca gdzie zapisać plik wynikowy PDF", False).ToString.Trim
        _Domyslna_Nazwa_Pliku = Rejestr_Odczytaj("Zapytanie SQL zawracające w jednym polu (kolumnie) domyślną nazwę generowanego pliku wraz z rozszerzeniem", False).ToString.Trim
        _Domyslny_Rodzaj_Wydruku = Rejestr_Odczytaj("Domyślny rodzaj drukowanego dokumentu <PIT/HA/IMIR/LP/PS>", False).ToString.Trim
        _Domyslny_Wydruk_Standardowy = Rejestr_Odczytaj("Domyślny rodzaj wydruku <0 - standardowy/1 - użytkownika>", False).ToString.Trim
        _Domyslny_ID_Wydruku = Rejestr_Odczytaj("Domyślny ID wydruku", False).ToString.Trim
        _Domylnie_Kompresowac = Rejestr_Odczytaj("Czy kompresować wydruk <Tak/Nie>", False).ToString.Trim
        _Domyslne_Haslo_Zip = Rejestr_Odczytaj("Zapytanie SQL zwracające hasło do archiwum", False).ToString.Trim

        _Domyslnie_Wysylac = Rejestr_Odczytaj("Czy wydruk wysyłać pocztą <Tak/Nie/TakZip>", False).ToString.Trim
        _Domyslny_Aders_DO = Rejestr_Odczytaj("Zapytanie SQL zawracające w jednym polu (kolumnie) adres (lub adresy rozdzielone średnikami) poczty DO", False).ToString.Trim
        _Domyslny_Aders_UDO = Rejestr_Odczytaj("Zapytanie SQL zawracające w jednym polu (kolumnie) adres (lub adresy rozdzielone średnikami) poczty Ukrytej kopii", False).ToString.Trim
        _Loguj_Wszystko = IIf(Rejestr_Odczytaj("Loguj wszystkie działania, nie tylko błędy do pliku <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK", True, False)
        _Czy_wysylac_plik_na_FTP = Rejestr_Odczytaj("Czy wysyłać plik na FTP <Tak/Nie/TakZip>", False).ToString.Trim.ToUpper
        _Adres_FTP = JK_LastChar(Rejestr_Odczytaj("Adres FTP", False), "/")
        _Uzytkownik_FTP = Rejestr_Odczytaj("Użytkownik FTP", False)
        _Haslo_FTP = Rejestr_Odczytaj("Hasło FTP", False)
        _FTP_active = IIf(Rejestr_Odczytaj("FTP active <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK", True, False)
        _Param_20 = Rejestr_Odczytaj("Zapytanie SQL zwracające MiesOd, RokOd, MiesDo, RokDo dla wydruku IMIR", False).ToString.Trim

        Try
            ' Without the ERP's ElmeVio folder there is nothing to copy; the print goes on.
            If Not Directory.Exists(JK_LastChar(JK_Rejestry.Rejestr_Odczytaj_Sciezka_Optima, "\") & "ElmeVio") Then
            ElseIf IO.File.Exists(JK_LastChar(Global.LANLEVIK.pl.garlato.My.Application.Info.DirectoryPath, "\") & "ElmeVioClient.exe") = False Then
                ' When the client executable is missing next to this program, the whole helper
                ' folder from the ERP install path is copied here.
                Kopiuj_Folder(JK_LastChar(JK_Rejestry.Rejestr_Odczytaj_Sciezka_Optima, "\") & "ElmeVio", Global.LANLEVIK.pl.garlato.My.Application.Info.DirectoryPath)
            Else
                ' Otherwise the folder is copied again only when the last-write times of the two
                ' executables differ, in either direction, so the copy under the ERP path always
                ' wins.
                Dim _modification_GenRapeClient_Optima As Object = File.GetLastWriteTime(JK_LastChar(JK_Rejestry.Rejestr_Odczytaj_Sciezka_Optima, "\") & "ElmeVio\ElmeVioClient.exe")
                Dim _modification_GenRapeClient_LANLEVIK As Object = File.GetLastWriteTime(JK_LastChar(Global.LANLEVIK.pl.garlato.My.Application.Info.DirectoryPath, "\") & "ElmeVioClient.exe")
                If _modification_GenRapeClient_Optima <> _modification_GenRapeClient_LANLEVIK Then
                    Kopiuj_Folder(JK_LastChar(JK_Rejestry.Rejestr_Odczytaj_Sciezka_Optima, "\") & "ElmeVio", Global.LANLEVIK.pl.garlato.My.Application.Info.DirectoryPath)
                End If
            End If

        Catch ex As Exception
            ' A copy failure only shows a message; the print run carries on.
            JK_Komunikat(_Tlo.Bialy, _Ikona.ICO_Uwaga, "", "Błąd kopiowania ElmeVio-a: " & ex.Message)
        End Try
        System.Windows.Forms.Application.DoEvents()

        Try
            ' Fields are read by position after splitting on "#": 0 is the progress flag or a
            ' configuration keyword, 1 the filter or filter query, 3 and 4 the operator and
            ' password, 5 the company, 6 the template source, 7 the template IDs, 8 and 9 the
            ' output folder and name, and 10 the type. Then come 11 compress, 12 zip password
            ' query, 13 mail mode, 14 and 15 the To and Bcc queries, 18 FTP mode, 19 the
            ' extra-files query and 20 the IMIR period query. Reading a field past the end raises
            ' an error, which the outer Catch turns into exit code 1.
            Dim _ComandeLine As String = Command()
            Dim _CommandArray As String()
            _CommandArray = _ComandeLine.Split("#")
            For Each _ca As String In _CommandArray
                _ca = _ca.Trim
            Next

            ' "Konfiguracja" opens the server log form and "KonfiguracjaSMTP" opens the SMTP
            ' settings form. Both end the process with code 0 and print nothing.
            If _CommandArray(0).Trim.ToUpper = "Konfiguracja".ToUpper Then
                Dim _OPT2PDF_Server_Log As New JK_Form_Log_Serwer
                _OPT2PDF_Server_Log.ShowDialog()
                Me.NotifyIcon1.Dispose()

                System.Environment.ExitCode = 0
                System.Environment.Exit(0)
                Me.Dispose()
            End If
            If _CommandArray(0).ToUpper = "KonfiguracjaSMTP".ToUpper Then
                Dim _Form_Poczta_SMTP_Ustawienia As New JK_Form_Poczta_SMTP_Ustawienia
                _Form_Poczta_SMTP_Ustawienia.ShowDialog()
                Me.NotifyIcon1.Dispose()

                System.Environment.ExitCode = 0
                System.Environment.Exit(0)
                Me.Dispose()
            End If

            ' An empty filter field falls back to the configured filter query.
            If _CommandArray(1).Trim = "" Then _CommandArray(1) = _Domyslny_Filtr_Wiele_Pozycji

            Dim _Rezultat_wydruku As String = ""
            ' A demo license only shows the license text for ten seconds. Nothing is printed, and
            ' because _Rezultat_wydruku stays empty the process exits with 1.
            If _Czy_Wersja_Demo Then
                Log_Wiersz = ""
                Pokaz_Balon("#CLicencja dla: " & _Licencja_Text & vbCrLf & "Asysta: " & _Licencja_Asysta & vbCrLf)
                Threading.Thread.Sleep(10000)
            Else
                ' The per-company log folder is field 5 or the default company, with double quotes
                ' turned into apostrophes and "/" into "_". For example, company "A/B" logs under
                ' the log path plus "A_B\".
                If Directory.Exists(JK_LastChar(_Sciezka_Pliku_LOG, "\") & IIf(_CommandArray(5).Trim <> "", _CommandArray(5).Trim, _Domyslny_akronim_firmy.Trim).ToString.Replace("""", "'").Replace("/", "_") & "\") = False Then
                    Directory.CreateDirectory(JK_LastChar(_Sciezka_Pliku_LOG, "\") & IIf(_CommandArray(5).Trim <> "", _CommandArray(5).Trim, _Domyslny_akronim_firmy.Trim).ToString.Replace("""", "'").Replace("/", "_") & "\")
                End If
                LOG_Ustaw_Sciezke_Do_Pliku(JK_LastChar(_Sciezka_Pliku_LOG, "\") & IIf(_CommandArray(5).Trim <> "", _CommandArray(5).Trim, _Domyslny_akronim_firmy.Trim).ToString.Replace("""", "'").Replace("/", "_") & "\")

                ' A non-empty first field overrides the saved progress-window setting for this
                ' run.
                If _CommandArray(0).Trim <> "" Then
                    _Domyslne_Okno_Postepu = _CommandArray(0).Trim.ToUpper
                End If

                ' The type comes from field 10, or otherwise from the default, upper-cased so it
                ' matches the string tests in the license check below.
                Dim _TypWriduku As String = IIf(_CommandArray(10).Trim.ToUpper <> "", _CommandArray(10).Trim.ToUpper, _Domyslny_Rodzaj_Wydruku.Trim.ToUpper)
                ' Positions in the 7-digit license string: 4 gates HA, 5 LP, 6 PIT and 7 PS, while
                ' positions 1 to 3 feed the issued-license checks below.
                Dim _Wolno_drukowac_HA As Boolean = Oddaj_Opcje_Licencji(4, 7)
                Dim _Wolno_drukowac_LP As Boolean = Oddaj_Opcje_Licencji(5, 7)
                Dim _Wolno_drukowac_PIT As Boolean = Oddaj_Opcje_Licencji(6, 7)
                Dim _Wolno_drukowac_PS As Boolean = Oddaj_Opcje_Licencji(7, 7)
                Dim _Wolno_drukowac_IMIR_CEN_Dodatkowe As Boolean = Oddaj_Opcje_Licencji(3, 7)
                Dim _Wolno_drukowac_PKM As Boolean = Oddaj_Opcje_Licencji(2, 7)
                Dim _Wolno_drukowac_KP_Droga_Do_Pliku As Boolean = Oddaj_Opcje_Licencji(1, 7)

                Dim _Wolno_drukowac_HA_del As Boolean = JK_Licencja_Oddaj_Opcje(4, 7)
                Dim _Wolno_drukowac_LP_del As Boolean = JK_Licencja_Oddaj_Opcje(5, 7)
                Dim _Wolno_drukowac_PIT_del As Boolean = JK_Licencja_Oddaj_Opcje(6, 7)
                Dim _Wolno_drukowac_PS_del As Boolean = JK_Licencja_Oddaj_Opcje(7, 7)
                Dim _Wolno_drukowac_IMIR_CEN_Dodatkowe_del As Boolean = JK_Licencja_Oddaj_Opcje(3, 7)
                Dim _Wolno_drukowac_PKM_del As Boolean = JK_Licencja_Oddaj_Opcje(2, 7)
                Dim _Wolno_drukowac_KP_Droga_Do_Pliku_del As Boolean = JK_Licencja_Oddaj_Opcje(1, 7)

                Dim _Licencja_Wystawiona As Boolean = False
                ' Printing requires _Licencja_Wystawiona. It starts True only when bit 3 or bit 1
                ' is set and the license is not a demo.
                If _Wolno_drukowac_IMIR_CEN_Dodatkowe Or _Wolno_drukowac_KP_Droga_Do_Pliku Then _Licencja_Wystawiona = Not (_Czy_Wersja_Demo)

                ' With bit 2 or bit 1 set, the job switches the shared connection to the company
                ' database listed in CDN.Bazy before printing.
                If _Wolno_drukowac_PKM Or _Wolno_drukowac_KP_Droga_Do_Pliku Then
                    Try
                        ' The database name is the part of Baz_Dostep before the first comma, once
                        ' "NET:" is removed; "NET:FIRMA_X,SRV" gives "FIRMA_X". The company name
                        ' is matched upper-cased, with its apostrophes doubled.
                        Dim _dt As DataTable = Tabela_Select("SUBSTRING(REPLACE(Baz_Dostep, 'NET:', ''), 1, CHARINDEX(',', REPLACE(Baz_Dostep, 'NET:', '')) - 1) AS Baza, Baz_BazID", "CDN.Bazy", "(Baz_Nazwa = '" & IIf(_CommandArray(5).Trim <> "", _CommandArray(5).Trim.ToUpper, _Domyslny_akronim_firmy).ToString.Replace("'", "''") & "')")
                        Dim _Serwer_Sql As String = "Data Source=" & _Serwer & ";Initial Catalog=" & _dt.Rows(0).Item("Baza") & ";" & IIf(_Serwer_Integrated_Security, "Integrated Security=True", "user id=" & _Serwer_User & ";password=" & _Serwer_Haslo).ToString
                        ' The old connection is closed, ignoring any error. The shared
                        ' Connection_Baza and its command object are then rebuilt for the company
                        ' database with a 15-second timeout, so every later query in this run goes
                        ' there.
                        Try
                            Connection_Baza.Close()
                        Catch ex As Exception
                        End Try
                        Connection_Baza = New SqlConnection(_Serwer_Sql)
                        Connection_Baza.Open()
                        Tabela_WykonajPolecenie_Baza_Command = New SqlCommand
                        Tabela_WykonajPolecenie_Baza_Command.Connection = Connection_Baza
                        Tabela_WykonajPolecenie_Baza_Command.CommandTimeout = 15
                        Tabela_WykonajPolecenie_Baza_Command.CommandType = CommandType.Text

                        Tabeal_STAT()

                        ' Makes sure the tracking table and view also exist in the company
                        ' database that was just opened.
                        Sprawdz_Tabele_Local()

                        If _Wolno_drukowac_PKM Then
                            Dim _Tablica_Danych_Licencji_Aplikacji_Sieciowej As String()
                            Dim _dt_Firma As DataTable = Tabela_Select("Fir_Wartosc", "CDN.Firma", "(Fir_Numer = 1101)")
                            Dim _Sprawdz_licencje_sieciowa As Boolean = True
                            ' The network license is cached in the registry under "Parametry" plus
                            ' the database id in five digits (id 7 gives "Parametry00007"), stored
                            ' as "<day value>^<license text>" through JK_Kr. A cache whose day
                            ' value matches today's JK_Data_to_Data_Clarion value is reused.
                            If JK_Rejestry.Rejestr_Czy_jest("Parametry" & Format(_dt.Rows(0).Item("Baz_BazID"), "00000"), False) Then
                                Dim _Licencja_z_Rejestru As String = JK_Kr(JK_Rejestry.Rejestr_Odczytaj("Parametry" & Format(_dt.Rows(0).Item("Baz_BazID"), "00000"), False), False, "DLL")
                                If CDbl(_Licencja_z_Rejestru.Split("^")(0)) = JK_Data_to_Data_Clarion(CDate(Format(Now, "yyyy-MM-dd"))) Then
                                    ' licencja ok
                                    _Sprawdz_licencje_sieciowa = False
                                    _Tablica_Danych_Licencji_Aplikacji_Sieciowej = Przetlumacz_Licencje_Tablica_Danych(_Licencja_z_Rejestru.Split("^")(1))
                                End If
                            End If
                            If _Sprawdz_licencje_sieciowa Then

                                ' Without a cache from today, the license is fetched by FTP using
                                ' the value of CDN.Firma row 1101 with spaces and dashes removed,
                                ' plus the assembly name. The registry cache is then rewritten
                                ' with today's day value and the first line of the result.
                                Dim Licencja_Aplikacji As String = FTP_Odczytaj_Licencje_Aplikacji(_dt_Firma.Rows(0).Item("Fir_Wartosc").ToString.Replace(" ", "").Replace("-", ""), Global.LANLEVIK.pl.garlato.My.Application.Info.AssemblyName)
                                JK_Rejestry.Rejestr_Zapisz("Parametry" & Format(_dt.Rows(0).Item("Baz_BazID"), "00000"), JK_Kr(JK_Data_to_Data_Clarion(CDate(Format(Now, "yyyy-MM-dd"))) & "^" & Licencja_Aplikacji.Split(vbCrLf)(0).Trim, True, "DLL"), False)
                                _Tablica_Danych_Licencji_Aplikacji_Sieciowej = Przetlumacz_Licencje_Tablica_Danych(Licencja_Aplikacji)
                            End If
                            Try
                                ' Valid only when fields 3 and 4 of the decoded license are both
                                ' today or later. Both are compared as yyyy-MM-dd text, which
                                ' sorts in the same order as the dates. Any error, such as too few
                                ' fields, leaves the license invalid.
                                _Licencja_Wystawiona = If(_Tablica_Danych_Licencji_Aplikacji_Sieciowej(3) >= Format(Now, "yyyy-MM-dd") And _Tablica_Danych_Licencji_Aplikacji_Sieciowej(4) >= Format(Now, "yyyy-MM-dd"), True, False)
                            Catch ex As Exception
                                _Licencja_Wystawiona = False
                            End Try
                        End If
                    Catch ex As Exception
                        ' Any failure in the database switch or the license lookup is swallowed,
                        ' leaving _Licencja_Wystawiona as it was set above.
                        oo()
                    End Try
                End If


                ' A type prints only when its own bit is set and the license is issued. IMIR is
                ' gated by the PIT bit, and an unknown type code never prints.
                If ((_TypWriduku = "HA" And _Wolno_drukowac_HA) _
                    Or (_TypWriduku = "LP" And _Wolno_drukowac_LP) _
                    Or (_TypWriduku = "PIT" And _Wolno_drukowac_PIT) _
                    Or (_TypWriduku = "IMIR" And _Wolno_drukowac_PIT) _
                    Or (_TypWriduku = "PS" And _Wolno_drukowac_PS)) _
                    And (_Licencja_Wystawiona) Then

                    ' Multi mode: the first column of each row replaces field 1 as the filter, a
                    ' fresh file list is started, and Generuj gets the row count and the 1-based
                    ' row number for its header. Only the last row's result decides the exit code.
                    If _Filtr_Wiele_Pozycji.ToUpper = "TAK" Then
                        Dim _dt_Filtry As DataTable = Tabela_WykonajPolecenie_ExecuteReader(_CommandArray(1).Trim)
                        Dim _page As Integer = 0
                        For Each _row As DataRow In _dt_Filtry.Rows
                            _CommandArray(1) = _row(0).ToString.Trim
                            _page += 1
                            _Pliki_Wynikowe = New ArrayList
                            _Rezultat_wydruku = Generuj(_CommandArray, _dt_Filtry.Rows.Count, _page)
                        Next
                    Else
                        ' tylko jedna praca/podmiot
                        _Pliki_Wynikowe = New ArrayList
                        _Rezultat_wydruku = Generuj(_CommandArray, 1, 1)
                    End If
                Else
                    ' Without a license for the type, a message is shown for ten seconds and
                    ' nothing is printed, so the exit code is 1.
                    Log_Wiersz = ""
                    Pokaz_Balon("#CNie posiadasz licencji na generowanie wydruków typu " & _TypWriduku & " dla firmy: " & IIf(_CommandArray(5).Trim <> "", _CommandArray(5).Trim.ToUpper, _Domyslny_akronim_firmy) & vbCrLf)
                    Threading.Thread.Sleep(10000)
                End If

            End If

            ' With the status window on, any warning or error keeps the process alive, pumping
            ' messages every 100 ms, until the user closes the window. Otherwise the window is
            ' closed at once.
            If _Domyslne_Okno_Postepu.Trim.ToUpper = "TAK" Then
                If Form_Status_Ostrzezen <> 0 Or Form_Status_Bledow <> 0 Then
                    Do While Form_Status_Formatka.Visible
                        Threading.Thread.Sleep(100)
                        System.Windows.Forms.Application.DoEvents()
                    Loop
                Else
                    Form_Status_Zamknij_Okno()
                End If

            End If

            ' The tray icon is removed before the process ends.
            Me.NotifyIcon1.Dispose()
            ' Exit code 0 only when the last Generuj call returned exactly "OK"; a Nothing or
            ' error text gives 1.
            If _Rezultat_wydruku = "OK" Then
                System.Environment.ExitCode = 0
                System.Environment.Exit(0)
            Else
                System.Environment.ExitCode = 1
                System.Environment.Exit(1)
            End If
        Catch ex As Exception
            System.Environment.ExitCode = 1
            System.Environment.Exit(1)
        End Try

        System.Environment.ExitCode = 1
        System.Environment.Exit(1)
    End Sub
    ''' <summary>
    ''' Handles one document filter. It reads type-specific header data for the mail placeholders,
    ''' writes a new tracking row and prints every requested template. It then compresses, mails and
    ''' uploads the files as configured. param is the split command line with field 1 already set to
    ''' this filter. Returns "OK", an error text, or Nothing when login fails; later steps overwrite
    ''' the result of earlier ones.
    ''' </summary>
    Public Function Generuj(param As Array, _Ile_Rekordow As Integer, _rekord_lp As Integer) As String
        Dim _Wynik As String
        ' Clears the balloon text so that this record's messages start fresh.
        Pokaz_Balon("WYCZYSC")
        Dim _Rodzaj_Dokumentu As Rodzaj_Dokumentu = Nothing

        Dim _Nabywca As String = ""
        Dim _NumerPelny As String = ""
        Dim _NumerZamowienia As String = ""
        Dim _Odbiorca As String = ""
        Dim _Filtr_dokumentu_wydruku As String
        Dim _Id_dokudemntu_Opt2PDF As Integer

        Dim _Uwagi As String = ""

        ' Type code from field 10, otherwise the default. Only HA and PS read header data here;
        ' LP, PIT and IMIR just map to their enum value, and any other code gives Nieokreslony.
        Select Case IIf(param(10).Trim <> "", param(10).Trim.ToUpper, _Domyslny_Rodzaj_Wydruku.Trim)
            Case "PIT" : _Rodzaj_Dokumentu = Rodzaj_Dokumentu.PIT
            Case "IMIR" : _Rodzaj_Dokumentu = Rodzaj_Dokumentu.IMIR
            Case "LP" : _Rodzaj_Dokumentu = Rodzaj_Dokumentu.LP
            Case "HA"
                _Rodzaj_Dokumentu = Rodzaj_Dokumentu.Handlowy
                ' For HA the filter is used as the WHERE clause on cdn.tranag, so it must be a
                ' valid SQL condition such as "Trn_TrnID = 123". Buyer and recipient names are
                ' built by joining the three name parts.
                Dim _dt_Nag As DataTable = Tabela_Select("*", "cdn.tranag", param(1))
                If _dt_Nag.Rows.Count > 0 Then
                    _Nabywca = _dt_Nag.Rows(0).Item("TrN_PodNazwa1") & JK_Czy_Puste(_dt_Nag.Rows(0).Item("TrN_PodNazwa2"), " ") & JK_Czy_Puste(_dt_Nag.Rows(0).Item("TrN_PodNazwa3"), " ")
                    _Odbiorca = _dt_Nag.Rows(0).Item("TrN_OdbNazwa1") & JK_Czy_Puste(_dt_Nag.Rows(0).Item("TrN_OdbNazwa2"), " ") & JK_Czy_Puste(_dt_Nag.Rows(0).Item("TrN_OdbNazwa3"), " ")
                    _NumerPelny = _dt_Nag.Rows(0).Item("Trn_NumerPelny")

                    ' The last line of the description, stripped of CR and LF, becomes both the
                    ' order number and the remarks placeholder. A description "x" CRLF "Z/12"
                    ' gives "Z/12".
                    If _dt_Nag.Rows(0).Item("TrN_Opis").ToString.Trim <> "" Then
                        Dim Wiersze_Opisu As String() = _dt_Nag.Rows(0).Item("TrN_Opis").ToString.Split(vbCrLf)
                        _NumerZamowienia = Wiersze_Opisu(Wiersze_Opisu.Length - 1).Trim.Replace(vbCr, "").Replace(vbLf, "")
                        _Uwagi = _NumerZamowienia
                    End If
                End If

            Case "PS"
                _Rodzaj_Dokumentu = Rodzaj_Dokumentu.PS
                ' For PS the filter is the WHERE clause on cdn.BnkDokNag. Names are looked up in
                ' cdn.Kontrahenci only when BDN_PodmiotTyp is 1; otherwise they stay empty. Buyer
                ' and recipient always get the same name.
                Dim _dt_Nag As DataTable = Tabela_Select("*", "cdn.BnkDokNag", param(1))
                If _dt_Nag.Rows.Count > 0 Then
                    _Nabywca = ""
                    _Odbiorca = ""
                    If _dt_Nag.Rows(0).Item("BDN_PodmiotTyp") = 1 Then
                        Dim _dt_Kon As DataTable = Tabela_Select("*", "cdn.Kontrahenci", " Knt_KntID = " & _dt_Nag.Rows(0).Item("BDN_PodmiotID"))
                        If _dt_Kon.Rows.Count > 0 Then
                            _Nabywca = _dt_Kon.Rows(0).Item("Knt_Nazwa1") & JK_Czy_Puste(_dt_Kon.Rows(0).Item("Knt_Nazwa2"), " ") & JK_Czy_Puste(_dt_Kon.Rows(0).Item("Knt_Nazwa3"), " ")
                            _Odbiorca = _Nabywca
                        End If
                    End If

                    _NumerPelny = _dt_Nag.Rows(0).Item("BDN_NumerPelny")
                    If _dt_Nag.Rows(0).Item("BDN_Uwagi").ToString.Trim <> "" Then
                        Dim Wiersze_Opisu As String() = _dt_Nag.Rows(0).Item("BDN_Uwagi").ToString.Split(vbCrLf)
                        _Uwagi = Wiersze_Opisu(Wiersze_Opisu.Length - 1).Trim.Replace(vbCr, "").Replace(vbLf, "")
                    End If
                End If
            Case Else
                _Rodzaj_Dokumentu = Rodzaj_Dokumentu.Nieokreslony
        End Select

        ' Operator "LANLEVIK" in field 3 selects the stored __OPT_ credentials; otherwise fields 3
        ' and 4 are used as given.
        If param(3).Trim.ToUpper = "LANLEVIK".ToUpper Then
            _OPT_Haslo = __OPT_Haslo.Trim
            _OPT_Operator = __OPT_Operator.Trim
        Else
            _OPT_Haslo = param(4).trim
            _OPT_Operator = param(3).trim
        End If

        _OPT_Firma = IIf(param(5).Trim <> "", param(5).trim, _Domyslny_akronim_firmy.Trim)

        ' Progress header such as "(2 z 5)", from the row number and row count passed by Load.
        Pokaz_Balon("#NDane wejściowe (" & _rekord_lp & " z " & _Ile_Rekordow & ") :")
        ' The filter is shown unless the multi-row setting reads exactly "TAK"; this test is
        ' case-sensitive.
        Pokaz_Balon("baza: " & _OPT_Firma & " operator: " & _OPT_Operator & IIf(_Filtr_Wiele_Pozycji.Trim <> "TAK", " filtr: " & param(1).trim, ""))
        ' VALUES list for the insert: the type, the filter with apostrophes doubled, the print
        ' time as yyyy-mm-dd hh:mi:ss text, then empty strings for the print status, mail date,
        ' mail address and mail status.
        _Filtr_dokumentu_wydruku = "'" & IIf(param(10).Trim <> "", param(10).trim.ToUpper, _Domyslny_Rodzaj_Wydruku.Trim) & "','" & param(1).ToString.Trim.Replace("'", "''") & "', convert( nvarchar(20), getdate() , 120), '','','',''"

        ' Earlier rows with the same type and filter are marked archival before the insert, so
        ' LanleVik_View keeps only the new row. The OPT2PDF_ID returned by the insert is used to
        ' update this row's statuses below.
        Tabela_WykonajPolecenie("update dbo.LANLEVIK set OPT2PDF_Archiwalny = 1 where OPT2PDF_Wydr_Typ = '" & IIf(param(10).Trim <> "", param(10).trim.ToUpper, _Domyslny_Rodzaj_Wydruku.Trim) & "' and OPT2PDF_Filtr = '" & param(1).ToString.Trim.Replace("'", "''") & "'")
        _Id_dokudemntu_Opt2PDF = Tabela_Insert("dbo.LANLEVIK", "OPT2PDF_Wydr_Typ, OPT2PDF_Filtr, OPT2PDF_Wydr_Data, OPT2PDF_Wydr_Status, OPT2PDF_eMail_Data, OPT2PDF_eMail_eMail, OPT2PDF_eMail_Status", _Filtr_dokumentu_wydruku, "OPT2PDF_ID", "OPT2PDF_ID")


        ' Logs in at most once per process, using the _OPT_ fields just set. If login fails,
        ' nothing is printed, _Wynik stays Nothing, and the next record tries again.
        If _Zalogowano = False Then
            If JK_CDN_LogowanieAutomatyczne("KB;HA") = True Then
                _Zalogowano = True
            Else
                _Zalogowano = False
            End If
        End If

        If _Zalogowano Then
            _Wynik = ""
            ' Field 7 may list several template IDs separated by commas, and each is printed into
            ' its own file. "2744,2745" gives two files, the second with suffix "_B"; an empty
            ' field gives one print with the default ID. The status column is overwritten after
            ' each print, so only the last result remains.
            For Each _Wielopozycyjne_Id As String In CStr(param(7)).trim.Split(",")
                _Wynik = Wydruk_OPT2PDF(_OPT_Operator, _OPT_Haslo, _OPT_Firma, param(1).ToString.Trim, param(6).trim, _Wielopozycyjne_Id.Trim, param(8).trim, param(9).trim, _Rodzaj_Dokumentu, param)
                Tabela_WykonajPolecenie("update dbo.LANLEVIK set OPT2PDF_Wydr_Status = '" & Replace(_Wynik, "'", "''") & "' where OPT2PDF_ID = " & _Id_dokudemntu_Opt2PDF)
                System.Windows.Forms.Application.DoEvents()
            Next

            ' Compression, mail and FTP run only when the last print returned "OK".
            If _Wynik = "OK" Then
                ' kompresja ZIP
                Dim _tmp_Kompresowac As String = IIf(param(11).trim <> "", param(11).trim, _Domylnie_Kompresowac.Trim).ToString.Trim.ToUpper
                If _tmp_Kompresowac = "TAK" Then
                    Dim _haslo_do_zipa As String = ""
                    If param(12).trim <> "" Then
                        Try
                            ' Field 12 is upper-cased before the id placeholders are replaced, so
                            ' any literals in it become upper case too. The ids come from the last
                            ' print. A failing query falls back to the configured default query,
                            ' whose first cell is taken as is.
                            Dim _dt_Haslo As Object = Tabela_WykonajPolecenie_ExecuteReader(param(12).trim.ToUpper.Replace("@@PRAID@@", _PRAID).Replace("@@PODID@@", _PODID).Replace("@@TRNID@@", _TrnID))
                            _haslo_do_zipa = IIf(param(12).trim <> "", _dt_Haslo.rows(0).item(0).ToString.Trim, "")
                        Catch ex As Exception
                            Pokaz_Balon("#CBłąd ustalania hasła, uzyję hasła domyślnego!")
                            _haslo_do_zipa = ""
                        End Try

                    End If
                    If _haslo_do_zipa.Trim = "" Then
                        Dim _dt_Haslo_Domyslne As Object = Tabela_WykonajPolecenie_ExecuteReader(_Domyslne_Haslo_Zip.Trim.ToUpper.Replace("@@PRAID@@", _PRAID).Replace("@@PODID@@", _PODID).Replace("@@TRNID@@", _TrnID))
                        _haslo_do_zipa = _dt_Haslo_Domyslne.rows(0).item(0)
                    End If

                    Try
                        Dim _Zip_Plik As New Ionic.Zip.ZipFile
                        ' An empty password leaves the archive unencrypted.
                        If _haslo_do_zipa.Trim <> "" Then
                            _Zip_Plik.Password = _haslo_do_zipa
                        End If

                        For Each _plik_wynikowy As String In _Pliki_Wynikowe
                            ' Files are added at the archive root. Field 19, when given, is a
                            ' query whose first column lists extra file paths to include.
                            _Zip_Plik.AddFile(_plik_wynikowy, "")
                        Next
                        If param(19).trim <> "" Then
                            Dim _dt_Pliki_Dodatkowe As DataTable = Tabela_WykonajPolecenie_ExecuteReader(param(19).Trim)
                            For Each _row As DataRow In _dt_Pliki_Dodatkowe.Rows
                                _Zip_Plik.AddFile(_row(0), "")
                            Next
                        End If
                        ' The archive is named after the first output file plus ".zip". An error
                        ' here replaces _Wynik with the exception message, but the mail and FTP
                        ' steps below still run.
                        _Zip_Plik.Save(_Pliki_Wynikowe(0) & ".zip")
                        _Zip_Plik.Dispose()
                        Pokaz_Balon("Zakończono generowanie archiwum wydruku.")

                        _Wynik = "OK"
                    Catch ex As Exception
                        _Wynik = ex.Message
                        Pokaz_Balon("#CBłąd generowania archiwum wydruku.")
                    End Try
                End If

                ' Mail mode from field 13 or the setting: "TAKZIP" sends the archive, "TAK" sends
                ' each output file plus the extra files, and anything else sends nothing.
                Dim _tmp_WysylacPoczta As String = IIf(param(13).trim <> "", param(13).trim, _Domyslnie_Wysylac).ToString.ToUpper
                If _tmp_WysylacPoczta.Trim.ToUpper = "TAKZIP" Or _tmp_WysylacPoczta.Trim.ToUpper = "TAK" Then
                    ' Sender, subject and body come from the first cell of their configured
                    ' queries after the ids are substituted. An empty result raises an error,
                    ' which ends the run through Load's handler with exit code 1.
                    Dim _tmp_adres_od As Object = Tabela_WykonajPolecenie_ExecuteReader(_Domyslny_OD.Replace("@@PRAID@@", _PRAID).Replace("@@PODID@@", _PODID).Replace("@@TRNID@@", _TrnID), True)

                    Dim _Adres_skrzynki_nadajacej As String = _tmp_adres_od.rows(0).item(0)
                    Dim _Temat_Poczty As Object = Tabela_WykonajPolecenie_ExecuteReader(_Domyslny_Temat.Replace("@@PRAID@@", _PRAID).Replace("@@PODID@@", _PODID).Replace("@@TRNID@@", _TrnID), True)
                    Dim _Tytul_poczty As String = _Temat_Poczty.rows(0).item(0)
                    Dim _Tresc_Wiadomosci As Object = Tabela_WykonajPolecenie_ExecuteReader(_Domyslna_Wiadomosc.Replace("@@PRAID@@", _PRAID).Replace("@@PODID@@", _PODID).Replace("@@TRNID@@", _TrnID), True)
                    Dim _Jaka_Wiadomosc As String = _Tresc_Wiadomosci.rows(0).item(0)

                    Dim _ADres As String = ""
                    Dim _Udo_Adres As String = ""

                    ' The @@NUMERPELNY@@, @@NABYWCA@@, @@ODBIORCA@@, @@NUMERZAMOWIENIA@@ and
                    ' @@UWAGI@@ placeholders are filled only for LP, HA and PS. LP gets the empty
                    ' values left by the header step, and PIT or IMIR texts are sent unchanged.
                    Select Case IIf(param(10).Trim <> "", param(10).trim.ToUpper, _Domyslny_Rodzaj_Wydruku.Trim)
                        Case "LP"
                            _Tytul_poczty = _Tytul_poczty.Replace("@@NUMERPELNY@@", _NumerPelny).Replace("@@NABYWCA@@", _Nabywca).Replace("@@ODBIORCA@@", _Odbiorca).Replace("@@NUMERZAMOWIENIA@@", _NumerZamowienia).Replace("@@UWAGI@@", _Uwagi)
                            _Jaka_Wiadomosc = _Jaka_Wiadomosc.Replace("@@NUMERPELNY@@", _NumerPelny).Replace("@@NABYWCA@@", _Nabywca).Replace("@@ODBIORCA@@", _Odbiorca).Replace("@@NUMERZAMOWIENIA@@", _NumerZamowienia).Replace("@@UWAGI@@", _Uwagi)
                        Case "HA"
                            _Tytul_poczty = _Tytul_poczty.Replace("@@NUMERPELNY@@", _NumerPelny).Replace("@@NABYWCA@@", _Nabywca).Replace("@@ODBIORCA@@", _Odbiorca).Replace("@@NUMERZAMOWIENIA@@", _NumerZamowienia).Replace("@@UWAGI@@", _Uwagi)
                            _Jaka_Wiadomosc = _Jaka_Wiadomosc.Replace("@@NUMERPELNY@@", _NumerPelny).Replace("@@NABYWCA@@", _Nabywca).Replace("@@ODBIORCA@@", _Odbiorca).Replace("@@NUMERZAMOWIENIA@@", _NumerZamowienia).Replace("@@UWAGI@@", _Uwagi)
                        Case "PS"
                            _Tytul_poczty = _Tytul_poczty.Replace("@@NUMERPELNY@@", _NumerPelny).Replace("@@NABYWCA@@", _Nabywca).Replace("@@ODBIORCA@@", _Odbiorca).Replace("@@NUMERZAMOWIENIA@@", _NumerZamowienia).Replace("@@UWAGI@@", _Uwagi)
                            _Jaka_Wiadomosc = _Jaka_Wiadomosc.Replace("@@NUMERPELNY@@", _NumerPelny).Replace("@@NABYWCA@@", _Nabywca).Replace("@@ODBIORCA@@", _Odbiorca).Replace("@@NUMERZAMOWIENIA@@", _NumerZamowienia).Replace("@@UWAGI@@", _Uwagi)
                    End Select

                    ' A query given in field 14 or 15 runs exactly as given; only the configured
                    ' default queries get the id placeholders replaced.
                    Dim _dt_Adres_DO As Object = Tabela_WykonajPolecenie_ExecuteReader(IIf(param(14).trim <> "", param(14).trim, _Domyslny_Aders_DO.Replace("@@PRAID@@", _PRAID).Replace("@@PODID@@", _PODID).Replace("@@TRNID@@", _TrnID)))
                    _ADres = _dt_Adres_DO.rows(0).item(0)
                    Dim _dt_Adres_UDO As Object = Tabela_WykonajPolecenie_ExecuteReader(IIf(param(15).trim <> "", param(15).trim, _Domyslny_Aders_UDO.Replace("@@PRAID@@", _PRAID).Replace("@@PODID@@", _PODID).Replace("@@TRNID@@", _TrnID)))
                    _Udo_Adres = _dt_Adres_UDO.rows(0).item(0)
                    ' The To address and the time are stored on the tracking row before sending,
                    ' so they are recorded even when sending fails.
                    Tabela_WykonajPolecenie("update dbo.LANLEVIK set OPT2PDF_eMail_Data = convert( nvarchar(20), getdate() , 120), OPT2PDF_eMail_eMail = N'" & _ADres.Replace("'", "''") & "' where OPT2PDF_ID = " & _Id_dokudemntu_Opt2PDF)
                    Dim _Attachments As New ArrayList
                    ' TAKZIP attaches the archive only when compression was on and the last step
                    ' succeeded. Otherwise only a message is shown, and the mail status stays
                    ' empty.
                    If _tmp_WysylacPoczta = "TAKZIP" Then
                        If _tmp_Kompresowac.Trim.ToUpper = "TAK" And _Wynik = "OK" Then
                            Pokaz_Balon("Załączam plik do poczty (Wysyłać:TAKZIP): " & _Pliki_Wynikowe(0) & ".zip")
                            _Attachments.Add(_Pliki_Wynikowe(0) & ".zip")
                            Pokaz_Balon("Załączono plik do poczty (Wysyłać:TAKZIP): " & _Pliki_Wynikowe(0) & ".zip")
                            ' A False result from JK_Wyslij_PoczteSMTP sets the error text as both
                            ' the result and the mail status; success stores N'OK'.
                            If JK_Wyslij_PoczteSMTP(_Adres_skrzynki_nadajacej, _ADres, _Udo_Adres, _Tytul_poczty, _Jaka_Wiadomosc, True, False, _Attachments) = False Then
                                _Wynik = "Błąd wysyłki wydruku!"
                                Tabela_WykonajPolecenie("update dbo.LANLEVIK set OPT2PDF_eMail_Status = N'" & _Wynik & "' where OPT2PDF_ID = " & _Id_dokudemntu_Opt2PDF)
                                Pokaz_Balon("#CBłąd wysyłki wydruku (Wysyłać:TAKZIP).")
                            Else
                                Tabela_WykonajPolecenie("update dbo.LANLEVIK set OPT2PDF_eMail_Status = N'OK' where OPT2PDF_ID = " & _Id_dokudemntu_Opt2PDF)
                                Pokaz_Balon("#ZWysłano wydruk (Wysyłać:TAKZIP).")
                            End If
                        Else
                            Pokaz_Balon("#CBłąd wysyłki pocztą, brak pliku do wysyłki.")
                        End If
                    ElseIf _tmp_WysylacPoczta = "TAK" Then
                        ' Every file printed for this record is attached, in print order.
                        For Each _plik_wynikowy As String In _Pliki_Wynikowe
                            Pokaz_Balon("Załączam plik do poczty (Wysyłać:TAK): " & _plik_wynikowy)
                            _Attachments.Add(_plik_wynikowy)
                        Next

                        ' Each row of the extra-files query adds its first column as one more
                        ' attachment.
                        If param(19).trim <> "" Then
                            Pokaz_Balon("Załączam plik dodatkowe do poczty (Wysyłać:TAK): " & param(19).trim)
                            Dim _dt_Pliki_Dodatkowe As DataTable = Tabela_WykonajPolecenie_ExecuteReader(param(19).Trim)
                            For Each _row As DataRow In _dt_Pliki_Dodatkowe.Rows
                                Pokaz_Balon("Załączyłem plik dodatkowy do poczty (Wysyłać:TAK): " & param(19).trim)
                                _Attachments.Add(_row(0))
                            Next
                        End If
                        If JK_Wyslij_PoczteSMTP(_Adres_skrzynki_nadajacej, _ADres, _Udo_Adres, _Tytul_poczty, _Jaka_Wiadomosc, True, False, _Attachments) = False Then
                            _Wynik = "Błąd wysyłki wydruku!"
                            Tabela_WykonajPolecenie("update dbo.LANLEVIK set OPT2PDF_eMail_Status = N'" & _Wynik & "' where OPT2PDF_ID = " & _Id_dokudemntu_Opt2PDF)
                            Pokaz_Balon("#CBłąd wysyłki wydruku (Wysyłać:TAK).")
                        Else
                            Tabela_WykonajPolecenie("update dbo.LANLEVIK set OPT2PDF_eMail_Status = N'OK' where OPT2PDF_ID = " & _Id_dokudemntu_Opt2PDF)
                            Pokaz_Balon("#ZWysłano wydruk (Wysyłać:TAK).")
                        End If

                    End If
                End If
                System.Windows.Forms.Application.DoEvents()
                Threading.Thread.Sleep(500)

                ' With the status window on, no tray icon is passed to the upload routine, and
                ' IsNothing tells it so.
                Dim _NotifyIcon As NotifyIcon
                If _Domyslne_Okno_Postepu.ToUpper.Trim = "TAK" Then
                    _NotifyIcon = Nothing
                Else
                    _NotifyIcon = NotifyIcon1
                End If
                ' FTP mode from field 18 or the setting, upper-cased.
                Dim _tmp_Wysylac_FTP As String = IIf(param(18).trim <> "", param(18).trim, _Czy_wysylac_plik_na_FTP).ToString.ToUpper
                ' TAKZIP uploads one archive. The password query always runs, but an archive is
                ' only built here when compression was off; otherwise the one made above is
                ' reused.
                If _tmp_Wysylac_FTP = "TAKZIP" Then
                    ' FTP wysyłanie zippować
                    Dim _tmp_Daj_Haslo_Archiwum As String = ""
                    If param(12).trim <> "" Then
                        Try
                            Dim _dt_Haslo As Object = Tabela_WykonajPolecenie_ExecuteReader(param(12).trim.ToUpper.Replace("@@PRAID@@", _PRAID).Replace("@@PODID@@", _PODID).Replace("@@TRNID@@", _TrnID))
                            _tmp_Daj_Haslo_Archiwum = IIf(param(12).trim <> "", _dt_Haslo.rows(0).item(0).ToString.Trim, "")
                        Catch ex As Exception
                            Pokaz_Balon("#CBłąd ustalania hasła, uzyję hasła domyślnego!")
                            _tmp_Daj_Haslo_Archiwum = ""
                        End Try
                    End If
                    If _tmp_Daj_Haslo_Archiwum.Trim = "" Then
                        Dim _dt_Haslo_Domyslne As Object = Tabela_WykonajPolecenie_ExecuteReader(_Domyslne_Haslo_Zip.Trim.ToUpper.Replace("@@PRAID@@", _PRAID).Replace("@@PODID@@", _PODID).Replace("@@TRNID@@", _TrnID))
                        _tmp_Daj_Haslo_Archiwum = _dt_Haslo_Domyslne.rows(0).item(0)
                    End If
                    Try ' kompresja
                        If _tmp_Kompresowac <> "TAK" Then
                            Dim _Zip_Plik As New Ionic.Zip.ZipFile
                            If _tmp_Daj_Haslo_Archiwum.Trim <> "" Then
                                _Zip_Plik.Password = _tmp_Daj_Haslo_Archiwum
                            End If
                            For Each _plik_wynikowy As String In _Pliki_Wynikowe
                                _Zip_Plik.AddFile(_plik_wynikowy, "")
                            Next
                            If param(19).trim <> "" Then
                                Dim _dt_Pliki_Dodatkowe As DataTable = Tabela_WykonajPolecenie_ExecuteReader(param(19).Trim)
                                For Each _row As DataRow In _dt_Pliki_Dodatkowe.Rows
                                    _Zip_Plik.AddFile(_row(0), "")
                                Next
                            End If
                            _Zip_Plik.Save(_Pliki_Wynikowe(0) & ".zip")
                            _Zip_Plik.Dispose()
                        End If

                        System.Threading.Thread.Sleep(500)
                        System.Windows.Forms.Application.DoEvents()
                        Pokaz_Balon("#ZZakończono generowanie archiwum wydruku.")
                        ' The upload gets the archive's file name and its folder. For
                        ' "C:\WYDRUKI\A.PDF", InStrRev finds the last "\" at 11, giving the folder
                        ' "C:\WYDRUKI\" and the name "A.PDF.zip".
                        _Wynik = JK_FTP_Wyslij_Plik(Mid(_Pliki_Wynikowe(0), InStrRev(_Pliki_Wynikowe(0), "\") + 1) & ".zip", Mid(_Pliki_Wynikowe(0), 1, InStrRev(_Pliki_Wynikowe(0), "\")), _NotifyIcon, IsNothing(_NotifyIcon), "", _Sciezka_Pliku_LOG)
                        ' A result starting with "#C" is an error text, which is stored and kept
                        ' as _Wynik. Anything else is stored as the FTP status and _Wynik becomes
                        ' "OK". Both branches write the time.
                        If Mid(_Wynik, 1, 2).Trim.ToUpper = "#C" Then
                            Tabela_WykonajPolecenie("update dbo.LANLEVIK set  OPT2PDF_FTP_Data = convert( nvarchar(20), getdate() , 120), OPT2PDF_FTP_Status = N'" & Replace(_Wynik, "'", "''") & "' where OPT2PDF_ID = " & _Id_dokudemntu_Opt2PDF)
                        Else
                            Tabela_WykonajPolecenie("update dbo.LANLEVIK set OPT2PDF_FTP_Data = convert( nvarchar(20), getdate() , 120), OPT2PDF_FTP_Status = N'" & Replace(_Wynik, "'", "''") & "' where OPT2PDF_ID = " & _Id_dokudemntu_Opt2PDF)
                            _Wynik = "OK"
                        End If
                    Catch ex As Exception
                        _Wynik = ex.Message
                        Pokaz_Balon("#CBłąd generowania archiwum wydruku.")
                    End Try
                ElseIf _tmp_Wysylac_FTP = "TAK" Then
                    ' FTP - nie wysyłac zipa
                    For Each plik As String In _Pliki_Wynikowe
                        ' Each output file is uploaded from its own folder. The same "#C" rule
                        ' applies per file, and _Wynik reflects only the last upload.
                        Dim _Plik_Tablica As String() = plik.Split("\")
                        Dim _Plik_tmp_Nazwa_Pliku As String = ""
                        If _Plik_Tablica.Length > 1 Then
                            _Plik_tmp_Nazwa_Pliku = _Plik_Tablica(_Plik_Tablica.Length - 1)
                        Else
                            _Plik_tmp_Nazwa_Pliku = _Plik_Tablica(0)
                        End If
                        _Wynik = JK_FTP_Wyslij_Plik(_Plik_tmp_Nazwa_Pliku, Mid(plik, 1, InStrRev(plik, "\")), _NotifyIcon, IsNothing(_NotifyIcon), "", _Sciezka_Pliku_LOG)
                        If Mid(_Wynik, 1, 2).Trim.ToUpper = "#C" Then
                            Tabela_WykonajPolecenie("update dbo.LANLEVIK set  OPT2PDF_FTP_Data = convert( nvarchar(20), getdate() , 120), OPT2PDF_FTP_Status = N'" & Replace(_Wynik, "'", "''") & "' where OPT2PDF_ID = " & _Id_dokudemntu_Opt2PDF)
                        Else
                            Tabela_WykonajPolecenie("update dbo.LANLEVIK set OPT2PDF_FTP_Data = convert( nvarchar(20), getdate() , 120), OPT2PDF_FTP_Status = N'" & Replace(_Wynik, "'", "''") & "' where OPT2PDF_ID = " & _Id_dokudemntu_Opt2PDF)
                            _Wynik = "OK"
                        End If
                    Next
                    ' pliki dodatkowe
                    If param(19).trim <> "" Then
                        ' Extra files from field 19 are uploaded the same way; their results also
                        ' overwrite the FTP status and _Wynik.
                        Dim _dt_Pliki_Dodatkowe As DataTable = Tabela_WykonajPolecenie_ExecuteReader(param(19).Trim)
                        For Each _row As DataRow In _dt_Pliki_Dodatkowe.Rows
                            Dim _Plik_Tablica() As String = _row(0).Split("\")
                            Dim _Plik_tmp_Nazwa_Pliku As String = ""
                            If _Plik_Tablica.Length > 1 Then
                                _Plik_tmp_Nazwa_Pliku = _Plik_Tablica(_Plik_Tablica.Length - 1)
                            Else
                                _Plik_tmp_Nazwa_Pliku = _Plik_Tablica(0)
                            End If
                            _Wynik = JK_FTP_Wyslij_Plik(_Plik_tmp_Nazwa_Pliku, Mid(_row(0), 1, InStrRev(_row(0), "\")), _NotifyIcon, IsNothing(_NotifyIcon), "", _Sciezka_Pliku_LOG)
                            If Mid(_Wynik, 1, 2).Trim.ToUpper = "#C" Then
                                Tabela_WykonajPolecenie("update dbo.LANLEVIK set  OPT2PDF_FTP_Data = convert( nvarchar(20), getdate() , 120), OPT2PDF_FTP_Status = N'" & Replace(_Wynik, "'", "''") & "' where OPT2PDF_ID = " & _Id_dokudemntu_Opt2PDF)
                            Else
                                Tabela_WykonajPolecenie("update dbo.LANLEVIK set OPT2PDF_FTP_Data = convert( nvarchar(20), getdate() , 120), OPT2PDF_FTP_Status = N'" & Replace(_Wynik, "'", "''") & "' where OPT2PDF_ID = " & _Id_dokudemntu_Opt2PDF)
                                _Wynik = "OK"
                            End If
                        Next
                    End If

                End If
            End If
        End If
        ' An empty message adds a blank line to the status window or to the balloon text.
        Pokaz_Balon("")
        Return _Wynik
    End Function

    ''' <summary>
    ''' Prints one template to a PDF file through the ERP print object and adds the path to
    ''' _Pliki_Wynikowe. It sets _PRAID, _PODID or _TrnID for the document it looks up, and the
    ''' name, password and mail queries use those ids as placeholders. Returns "OK", "Błąd" when
    ''' login fails, or an error text.
    ''' </summary>
    Public Function Wydruk_OPT2PDF(_Oper As String, _Pass As String, _Baza As String, FiltrTPS As String, ZrodloID As String, ID As String, _Plik_Wynikowy_Sciezka As String, _Plik_Wynikowy_Nazwa As String, Optional _Rodzaj_Dokumentu As Rodzaj_Dokumentu = Rodzaj_Dokumentu.Handlowy, Optional Param As Object = Nothing) As Object
        Dim _Wynik As Object = "Błąd"
        Try
            ' FiltrTPS, Sortowanie, ZrodloID, ID, IloscKopii, Urzadzenie, Param
            Pokaz_Balon("WYCZYSC")
            ' ZrodloID 0 = Standardowy, 1=użytkownika
            Dim Sesja As CDNBase.AdoSession

            ' If a login is still needed, it uses the _OPT_ fields filled by Generuj, so those
            ' must be set before this call.
            If _Zalogowano = False Then
                If JK_CDN_LogowanieAutomatyczne("KB;HA") = False Then Return _Wynik
                _Zalogowano = True
            End If

            ' A new session is created from the login object for every call.
            Sesja = JK_OPT_Login.CreateSession

            Pokaz_Balon("Szykowanie wydruku...")

            Dim Filtry As CDNLib.Dictionary
            Filtry = Sesja.CreateObject("CDNLib.Dictionary")
            Dim ObiektPodmiotuBiezacego As Object
            ' The print object is configured below and run by Wykonaj. Filtry collects the named
            ' report variables passed to Wykonaj.
            ObiektPodmiotuBiezacego = Sesja.CreateObject("CDN.WydrFormat")
            Dim Obiekt As New Object
            Dim ZmiennaDyn As Object = Sesja.CreateObject("CDN.ZmiennaDyn")
            ' Nieokreslony skips all type-specific setup, leaving only the template, filter and
            ' output settings.
            If _Rodzaj_Dokumentu <> Rodzaj_Dokumentu.Nieokreslony Then
                Select Case _Rodzaj_Dokumentu
                    Case Rodzaj_Dokumentu.PS
                        Dim _Kolekcja As Object
                        _Kolekcja = Sesja.CreateObject("CDN.DokumentyKK")
                        ' Each collection is looked up by the filter text wrapped in spaces, so
                        ' the filter must be a condition that picks out one record.
                        Obiekt = _Kolekcja.Item(" " & FiltrTPS & " ")
                        _PODID = Obiekt.PodmiotID
                        _TrnID = Obiekt.id
                        ObiektPodmiotuBiezacego.OptimaObjectTypeInfo = Obiekt
                        ObiektPodmiotuBiezacego.DokumentTyp = 223
                        ObiektPodmiotuBiezacego.DokumentID = Obiekt.ID
                        ZmiennaDyn.Nazwa = "Identyfikator"
                        ZmiennaDyn.Wartosc = Obiekt.ID
                        Filtry.Add(ZmiennaDyn.Nazwa, ZmiennaDyn)
                    Case Rodzaj_Dokumentu.Handlowy
                        Dim _Kolekcja As Object
                        _Kolekcja = Sesja.CreateObject("CDN.DokumentyHaMag")
                        Obiekt = _Kolekcja.Item(" " & FiltrTPS & " ")
                        _PODID = Obiekt.PodID
                        _TrnID = Obiekt.id
                        ObiektPodmiotuBiezacego.OptimaObjectTypeInfo = Obiekt
                        ' Two Identyfikator variables are added: first the filter text, then the
                        ' document id.
                        ZmiennaDyn.Nazwa = "Identyfikator"
                        ZmiennaDyn.Wartosc = FiltrTPS
                        Filtry.Add(ZmiennaDyn.Nazwa, ZmiennaDyn)
                        Dim _zmienna As Object = Sesja.CreateObject("CDN.ZmiennaDyn")
                        _zmienna.Nazwa = "Identyfikator"
                        _zmienna.Wartosc = _TrnID
                        Filtry.Add(_zmienna.Nazwa, _zmienna)
                        oo()
                    Case Rodzaj_Dokumentu.IMIR
                        Dim Miesod As Integer
                        Dim RokOd As Integer
                        Dim MIESDO As Integer
                        Dim ROKDO As Integer
                        ' The period defaults to months 1 to 12 of the current year, which is kept
                        ' when a query returns no rows.
                        Miesod = 1
                        ROKDO = Year(Now)
                        MIESDO = 12
                        RokOd = Year(Now)
                        Try
                            ' Param must be a string array of at least 21 items, such as the split
                            ' command line. Any failure with field 20, including a missing field,
                            ' falls back to the configured query in _Param_20.
                            Dim _Param As String() = Param
                            '" Select MiesOd=1, RokOd=2020, MiesDo=12, RokDo=2020" 
                            Dim _dta As DataTable = Tabela_WykonajPolecenie_ExecuteReader(_Param(20))
                            If _dta.Rows.Count > 0 Then
                                Miesod = _dta.Rows(0).Item("MiesOd")
                                RokOd = _dta.Rows(0).Item("RokOd")
                                MIESDO = _dta.Rows(0).Item("MiesDo")
                                ROKDO = _dta.Rows(0).Item("RokDo")
                            End If
                        Catch ex As Exception
                            Pokaz_Balon("#CBłąd wydruku (Param 21) - próba odczytu z konfiguracji. Błąd: " & ex.Message)
                            Try
                                Dim _dta As DataTable = Tabela_WykonajPolecenie_ExecuteReader(_Param_20)
                                If _dta.Rows.Count > 0 Then
                                    Miesod = _dta.Rows(0).Item("MiesOd")
                                    RokOd = _dta.Rows(0).Item("RokOd")
                                    MIESDO = _dta.Rows(0).Item("MiesDo")
                                    ROKDO = _dta.Rows(0).Item("RokDo")
                                End If
                            Catch ex1 As Exception
                                ' When both queries fail, the error of the first attempt is
                                ' returned after the current directory is restored.
                                Pokaz_Balon("#CBłąd wydruku (Param 21): " & ex.Message)
                                _Wynik = ex.Message
                                Environment.CurrentDirectory = Rejestr_Odczytaj_Sciezka_Optima
                                Global.LANLEVIK.pl.garlato.My.Computer.FileSystem.CurrentDirectory = Rejestr_Odczytaj_Sciezka_Optima
                                Return _Wynik
                            End Try
                        End Try

                        Dim _Kolekcja As Object
                        _Kolekcja = Sesja.CreateObject("CDN.Pracownicy")
                        Dim _Pracownik As CDNPrac.Pracownik
                        _Pracownik = _Kolekcja.Item(" " & FiltrTPS & " ")
                        ObiektPodmiotuBiezacego.OptimaObjectTypeInfo = _Pracownik
                        ObiektPodmiotuBiezacego.DokumentID = _Pracownik.ID
                        ObiektPodmiotuBiezacego.WatekID = _Pracownik.ID
                        ' Adds a data query for this employee's cdn.PracEtaty rows whose
                        ' Pre_DataDo falls in year 2999.
                        ObiektPodmiotuBiezacego.DodajZapytanieAktualizacjiDanychRecordsetu("SELECT * FROM cdn.PracEtaty WHERE year(Pre_DataDo)=2999 and Pre_Praid =" & _Pracownik.ID)
                        ZmiennaDyn.Nazwa = "PracownikID"
                        ZmiennaDyn.Wartosc = _Pracownik.ID
                        _PRAID = _Pracownik.ID
                        Filtry.Add(ZmiennaDyn.Nazwa, ZmiennaDyn)
                        ' The filter is cleared so the general filter assignment below is skipped
                        ' and the print object keeps an empty filter.
                        FiltrTPS = ""
                        ObiektPodmiotuBiezacego.FiltrTPS = FiltrTPS
                        ObiektPodmiotuBiezacego.FiltrSQL = ObiektPodmiotuBiezacego.FiltrTPS

                        ' The period is passed as four report variables: MIESOD, ROKOD, MIESDO and
                        ' ROKDO.
                        Dim ZmiennaMiesOd = Sesja.CreateObject("CDN.ZmiennaDyn")
                        ZmiennaMiesOd.Nazwa = "MIESOD"
                        ZmiennaMiesOd.Wartosc = Miesod
                        Filtry.Add(ZmiennaMiesOd.Nazwa, ZmiennaMiesOd)

                        Dim ZmiennaROKOD = Sesja.CreateObject("CDN.ZmiennaDyn")
                        ZmiennaROKOD.Nazwa = "ROKOD"
                        ZmiennaROKOD.Wartosc = RokOd
                        Filtry.Add(ZmiennaROKOD.Nazwa, ZmiennaROKOD)

                        Dim ZmiennaMIESDO = Sesja.CreateObject("CDN.ZmiennaDyn")
                        ZmiennaMIESDO.Nazwa = "MIESDO"
                        ZmiennaMIESDO.Wartosc = MIESDO
                        Filtry.Add(ZmiennaMIESDO.Nazwa, ZmiennaMIESDO)

                        Dim ZmiennaROKDO = Sesja.CreateObject("CDN.ZmiennaDyn")
                        ZmiennaROKDO.Nazwa = "ROKDO"
                        ZmiennaROKDO.Wartosc = ROKDO
                        Filtry.Add(ZmiennaROKDO.Nazwa, ZmiennaROKDO)

                    Case Rodzaj_Dokumentu.PIT
                        Dim _Kolekcja As Object
                        _Kolekcja = Sesja.CreateObject("CDNDeklaracje.Deklaracje")
                        Dim _d As CDNDeklaracje.DeklaracjaClass
                        _d = _Kolekcja.Item(" " & FiltrTPS & " ")
                        ' For PIT only _PRAID is set, and the filter text is passed as
                        ' Identyfikator; no object is assigned to the print object.
                        _PRAID = _d.Pracownik.ID
                        ZmiennaDyn.Nazwa = "Identyfikator"
                        ZmiennaDyn.Wartosc = FiltrTPS
                        Filtry.Add(ZmiennaDyn.Nazwa, ZmiennaDyn)
                    Case Rodzaj_Dokumentu.LP
                        Try
                            Dim _Kolekcja As Object
                            ' The payroll record is looked up by the filter, and the report
                            ' variables get the same fixed values for every LP print. An error
                            ' here returns its message immediately.
                            _Kolekcja = Sesja.CreateObject("CDNWyplaty.Wyplaty")
                            Dim _w As CDNWypb.WyplataClass
                            _w = _Kolekcja.Item(" " & FiltrTPS & " ")
                            ObiektPodmiotuBiezacego.OptimaObjectTypeInfo = _w
                            oo()
                            Dim ZmiennaCZASP As Object
                            ZmiennaCZASP = Sesja.CreateObject("CDN.ZmiennaDyn")
                            ZmiennaCZASP.Nazwa = "CZASP"
                            ZmiennaCZASP.Wartosc = 0
                            Filtry.Add(ZmiennaCZASP.Nazwa, ZmiennaCZASP)

                            Dim ZmiennaZERO As Object
                            ZmiennaZERO = Sesja.CreateObject("CDN.ZmiennaDyn")
                            ZmiennaZERO.Nazwa = "ZERO"
                            ZmiennaZERO.Wartosc = 1
                            Filtry.Add(ZmiennaZERO.Nazwa, ZmiennaZERO)

                            Dim ZmiennaAKORD As Object
                            ZmiennaAKORD = Sesja.CreateObject("CDN.ZmiennaDyn")
                            ZmiennaAKORD.Nazwa = "AKORD"
                            ZmiennaAKORD.Wartosc = 0
                            Filtry.Add(ZmiennaAKORD.Nazwa, ZmiennaAKORD)

                            Dim ZmiennaSTREFY1 As Object
                            ZmiennaSTREFY1 = Sesja.CreateObject("CDN.ZmiennaDyn")
                            ZmiennaSTREFY1.Nazwa = "STREFY1"
                            ZmiennaSTREFY1.Wartosc = 0
                            Filtry.Add(ZmiennaSTREFY1.Nazwa, ZmiennaSTREFY1)

                            Dim ZmiennaWSKAZNIK As Object
                            ZmiennaWSKAZNIK = Sesja.CreateObject("CDN.ZmiennaDyn")
                            ZmiennaWSKAZNIK.Nazwa = "WSKAZNIK"
                            ZmiennaWSKAZNIK.Wartosc = 0
                            Filtry.Add(ZmiennaWSKAZNIK.Nazwa, ZmiennaWSKAZNIK)

                            Dim ZmiennaZALICZKA As Object
                            ZmiennaZALICZKA = Sesja.CreateObject("CDN.ZmiennaDyn")
                            ZmiennaZALICZKA.Nazwa = "ZALICZKA"
                            ZmiennaZALICZKA.Wartosc = 0
                            Filtry.Add(ZmiennaZALICZKA.Nazwa, ZmiennaZALICZKA)

                            Dim ZmiennaCZYSTAWKA As Object
                            ZmiennaCZYSTAWKA = Sesja.CreateObject("CDN.ZmiennaDyn")
                            ZmiennaCZYSTAWKA.Nazwa = "CZYSTAWKA"
                            ZmiennaCZYSTAWKA.Wartosc = 1
                            Filtry.Add(ZmiennaCZYSTAWKA.Nazwa, ZmiennaCZYSTAWKA)

                            Dim CZYAKRONIM As Object
                            CZYAKRONIM = Sesja.CreateObject("CDN.ZmiennaDyn")
                            CZYAKRONIM.Nazwa = "CZYAKRONIM"
                            CZYAKRONIM.Wartosc = 1
                            Filtry.Add(CZYAKRONIM.Nazwa, CZYAKRONIM)

                            oo()
                        Catch ex As Exception
                            oo()
                            Pokaz_Balon("#CBłąd wydruku: (Wydruk_OPT2PDF): " & ex.Message)
                            _Wynik = "Błąd wydruku: (Wydruk_OPT2PDF): " & ex.Message
                            Return _Wynik
                        End Try
                        oo()
                End Select
            End If
            ' Field 6 selects the template source and field 7 the template id. An empty value in
            ' either falls back to the configured default.
            ObiektPodmiotuBiezacego.ZrodloID = IIf(ZrodloID.ToString.Trim <> "", ZrodloID, _Domyslny_Wydruk_Standardowy)
            ObiektPodmiotuBiezacego.ID = IIf(ID.ToString.Trim <> "", ID, _Domyslny_ID_Wydruku)

            ' A non-empty filter is applied as both the TPS filter and the SQL filter.
            If FiltrTPS.Trim <> "" Then
                ObiektPodmiotuBiezacego.FiltrTPS = FiltrTPS
                ObiektPodmiotuBiezacego.FiltrSQL = ObiektPodmiotuBiezacego.FiltrTPS
            End If
            ' One copy, written to a file in PDF format.
            ObiektPodmiotuBiezacego.Sortowanie = ""
            ObiektPodmiotuBiezacego.IloscKopii = 1
            ObiektPodmiotuBiezacego.Urzadzenie = 4
            ObiektPodmiotuBiezacego.FormatPlikuDocelowego = UrzadzenieWydrukuFormatEksportu.PortableDocFormat

            Dim _Sciezka_Plku_Wydruk As String = ""

            ' Output folder from field 8 or the default. It is upper-cased and @@FIRMA@@ is
            ' replaced by the company, so "C:\Wydruki\@@FIRMA@@\" with "Firma DEMO" gives
            ' "C:\WYDRUKI\Firma DEMO\". The folder is created, with quotes and "/" replaced, if
            ' missing.
            If _Plik_Wynikowy_Sciezka.Trim <> "" Then
                _Sciezka_Plku_Wydruk = JK_LastChar(_Plik_Wynikowy_Sciezka.Trim, "\")
            Else
                _Sciezka_Plku_Wydruk = JK_LastChar(_Domyslna_Sciezka_PDF.Trim, "\")
            End If
            _Sciezka_Plku_Wydruk = _Sciezka_Plku_Wydruk.ToUpper.Replace("@@FIRMA@@", _OPT_Firma)
            ' tworzenie ścieżki plików wtnikowych
            If Directory.Exists(_Sciezka_Plku_Wydruk.Replace("""", "'").Replace("/", "_")) = False Then
                Directory.CreateDirectory(_Sciezka_Plku_Wydruk.Replace("""", "'").Replace("/", "_"))
            End If


            Dim _Nazwa_Pliku As String = ""

            Try
                ' When field 9 contains "SELECT", it is run as an upper-cased query with the ids
                ' substituted, and its first cell is used. Other text is used as the literal name,
                ' and an empty field uses the default query. These queries run after the lookup
                ' above, so the ids refer to this document.
                If _Plik_Wynikowy_Nazwa.Trim <> "" Then
                    If InStr(_Plik_Wynikowy_Nazwa.ToUpper, "SELECT") > 0 Then
                        Dim _dt_Nazwa_Pliku As Object = Tabela_WykonajPolecenie_ExecuteReader(_Plik_Wynikowy_Nazwa.Trim.ToUpper.Replace("@@PODID@@", _PODID).Replace("@@PRAID@@", _PRAID).Replace("@@TRNID@@", _TrnID))
                        _Nazwa_Pliku = _dt_Nazwa_Pliku.rows(0).item(0)
                    Else
                        _Nazwa_Pliku = _Plik_Wynikowy_Nazwa.Trim
                    End If
                Else
                    Dim _dt_Nazwa_Pliku As Object = Tabela_WykonajPolecenie_ExecuteReader(_Domyslna_Nazwa_Pliku.Trim.ToUpper.Replace("@@PODID@@", _PODID).Replace("@@PRAID@@", _PRAID).Replace("@@TRNID@@", _TrnID))
                    _Nazwa_Pliku = _dt_Nazwa_Pliku.rows(0).item(0)
                End If
            Catch ex As Exception
                Pokaz_Balon("#CBłąd wydruku: (Ustalenie_Nazwy_Pliku) " & ex.Message)
                _Wynik = "Błąd wydruku: (Ustalenie_Nazwy_Pliku) " & ex.Message
                _Wynik = ex.Message
                Return _Wynik
            End Try

            Dim _Pelna_Nazwa_Pliku_wynikowego As String = (_Sciezka_Plku_Wydruk & _Nazwa_Pliku).Replace("/", "_")

            If InStrRev(_Pelna_Nazwa_Pliku_wynikowego, ".") > 0 Then
                ' Files after the first in a record get "_" plus Chr(64 + position) before the
                ' extension: the second "WYDRUK_1.PDF" becomes "WYDRUK_1_B.PDF", and the third
                ' gets "_C". A path with no dot gets the suffix at its end.
                _Pelna_Nazwa_Pliku_wynikowego = Mid(_Pelna_Nazwa_Pliku_wynikowego, 1, InStrRev(_Pelna_Nazwa_Pliku_wynikowego, ".") - 1) & IIf(_Pliki_Wynikowe.Count + 1 > 1, "_" & Chr(64 + _Pliki_Wynikowe.Count + 1), "") & Mid(_Pelna_Nazwa_Pliku_wynikowego, InStrRev(_Pelna_Nazwa_Pliku_wynikowego, "."))
            Else
                _Pelna_Nazwa_Pliku_wynikowego = _Pelna_Nazwa_Pliku_wynikowego & IIf(_Pliki_Wynikowe.Count + 1 > 1, "_" & Chr(64 + _Pliki_Wynikowe.Count + 1), "")
            End If
            ' The path is added before the print runs, so it is listed even if Wykonaj fails.
            _Pliki_Wynikowe.Add(_Pelna_Nazwa_Pliku_wynikowego.Replace("/", "_"))
            ObiektPodmiotuBiezacego.PlikDocelowy = _Pelna_Nazwa_Pliku_wynikowego.Replace("/", "_")
            Pokaz_Balon("Generowanie wydruku...")

            ' Runs the print with the collected report variables, writing the PDF to PlikDocelowy.
            ObiektPodmiotuBiezacego.Wykonaj(Filtry)
            Pokaz_Balon("Koniec generowania wydruku.")
            _Wynik = "OK"
        Catch ex As Exception
            Pokaz_Balon("#CBłąd wydruku: " & ex.Message)
            _Wynik = ex.Message
        End Try

        ' The current directory is reset to the ERP install path after each print, whether it
        ' succeeded or not.
        Environment.CurrentDirectory = Rejestr_Odczytaj_Sciezka_Optima
        Global.LANLEVIK.pl.garlato.My.Computer.FileSystem.CurrentDirectory = Rejestr_Odczytaj_Sciezka_Optima
        Return _Wynik
    End Function

    ''' <summary>
    ''' Logs in to the ERP with the _OPT_ operator, password and company. Returns True only when
    ''' login succeeds and the HASP error text is empty. The module list comes from the saved
    ''' setting, which is seeded with _Moduly only when the setting does not exist yet.
    ''' </summary>
    Public Function JK_CDN_LogowanieAutomatyczne(_Moduly As String, Optional _ComboBox_Bazy_Wielofirmowosc As System.Windows.Forms.ComboBox = Nothing) As Boolean
        JK_CDN_LogowanieAutomatyczne = False
        Pokaz_Balon("Rozpoczynam logowanie do Optimy...")
        Try
            Dim _Sciezka_Optimy As String = JK_Rejestry.Rejestr_Odczytaj_Sciezka_Optima
            ' Both the process and the My file-system current directory point at the ERP install
            ' path before the Application object is created.
            Environment.CurrentDirectory = JK_Rejestry.Rejestr_Odczytaj_Sciezka_Optima
            Global.LANLEVIK.pl.garlato.My.Computer.FileSystem.CurrentDirectory = JK_Rejestry.Rejestr_Odczytaj_Sciezka_Optima
            ' A new Application object is made on every call, replacing any earlier one.
            JK_OPT_Application = New CDNBase.Application
            ' A non-empty Serwer_HASP registry value is passed on as the HASP server command line.
            If (JK_Rejestry.Rejestr_Czy_jest("Serwer_HASP")) Then
                Dim Serwer_HASP As String = Rejestr_Odczytaj("Serwer_HASP").ToString.Trim
                If Serwer_HASP <> "" Then JK_OPT_Application.HASPServerCommandLine = Serwer_HASP
            End If

            ' The seed is written only when the key is missing, so a saved module list always wins
            ' over _Moduly.
            If JK_Rejestry.Rejestr_Czy_jest("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>") = False Then
                If _Moduly.Trim <> "" Then
                    Rejestr_Zapisz("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>", _Moduly)
                Else
                    Rejestr_Zapisz("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>", "")
                End If
            End If
            Try
                If (Rejestr_Odczytaj("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>").ToString.Trim <> "") Then
                    ' Module codes are upper-cased and split on ";". For example, "KB;PK" sets _Kb
                    ' and _Pk. "HA" and "MAG" both set _Hm, "FA" sets _Ha and "ST" sets _Ks;
                    ' unknown codes are ignored.
                    Dim _Moduly_Array As String() = Rejestr_Odczytaj("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>").ToString.Trim.ToUpper.Split(";")
                    Dim _Kp As Boolean = False, _Kh As Boolean = False, _Ks As Boolean = False, _Ha As Boolean = False, _Hm As Boolean = False, _Pk As Boolean = False, _PkP As Boolean = False, _Anl As Boolean = False, _Crm As Boolean = False, _CrmP As Boolean = False, _KhP As Boolean = False
                    Dim _Det As Boolean = False, _Biu As Boolean = False, _Srw As Boolean = False, _OBD As Boolean = False, _Kb As Boolean = False, _KbP As Boolean = False, _HaP As Boolean = False
                    For Each _M As String In _Moduly_Array
                        Select Case _M
                            Case "KP" : _Kp = True
                            Case "KH" : _Kh = True
                            Case "ST" : _Ks = True
                            Case "FA" : _Ha = True
                            Case "MAG", "HA" : _Hm = True
                            Case "PK" : _Pk = True
                            Case "PK+" : _PkP = True
                            Case "ANL" : _Anl = True
                            Case "CRM" : _Crm = True
                            Case "CRM+" : _CrmP = True
                            Case "KH+" : _KhP = True
                            Case "DET" : _Det = True
                            Case "BIU" : _Biu = True
                            Case "SRW" : _Srw = True
                            Case "OBD" : _OBD = True
                            Case "KB" : _Kb = True
                            Case "KB+" : _KbP = True
                            Case "HA+" : _HaP = True
                        End Select
                    Next
                    ' An empty module setting logs in without any module flags.
                    JK_OPT_Login = JK_OPT_Application.Login(_OPT_Operator, _OPT_Haslo, _OPT_Firma, _Kp, _Kh, _KhP, _Ks, _Ha, _Hm, _Pk, _PkP, _Crm, _Anl, _Det, _Biu, _Srw, _OBD, _Kb, _KbP, _HaP, _CrmP)
                Else
                    JK_OPT_Login = JK_OPT_Application.Login(_OPT_Operator, _OPT_Haslo, _OPT_Firma)
                End If
            Catch ex As Exception
                ' If login with module flags fails, the error is reported and login is retried
                ' without flags. An error in the retry reaches the outer Catch, and the result is
                ' False.
                If Not IsNothing(ex.InnerException) Then
                    Pokaz_Balon("#CBłąd logowania do Optimy - problem z modułami - logowanie wg ustawień operatora! " & vbCrLf & ex.Message & vbCrLf & ex.InnerException.Message)
                Else
                    Pokaz_Balon("#CBłąd logowania do Optimy - problem z modułami - logowanie wg ustawień operatora! " & vbCrLf & ex.Message)
                End If
                JK_OPT_Login = JK_OPT_Application.Login(_OPT_Operator, _OPT_Haslo, _OPT_Firma)
            End Try
            ' A non-empty HASP error leaves the Try through Exit Try, so the function returns
            ' False even though Login returned.
            If JK_OPT_Application.HASPErrorDesc.Trim <> "" Then
                Pokaz_Balon("#CHASPError (sprawdź w konfiguracji aplikacji ustawienia wymaganych modułów): " & JK_OPT_Application.HASPErrorDesc.Trim)
                Exit Try
            End If
            JK_CDN_LogowanieAutomatyczne = True
            Pokaz_Balon("#ZLogowanie do Optimy poprawne.")
        Catch ex As Exception
            Pokaz_Balon("#CBłąd logowania do Optimy! " & vbCrLf & ex.Message)
        End Try
    End Function
End Class
End Namespace
