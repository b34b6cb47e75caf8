' Sets up the main form: the constructor registers the program's extra named settings, then
' configures shared module flags, checks the database connection and makes sure a working table
' exists. Each setting gets a label, a default text value and a group name ("Wspólne RO / FA",
' "Import RO" or "Import FA do VAT"); yes/no and choice settings also pass a combo-box type and
' the allowed values. The steps run in a fixed order: designer initialisation, setting
' registration, flag setup, `Ustal_Connection`, and the table check last. If `Tag` is False after
' the connection step, the process ends and the table check never runs.
Imports JK_Bibliotekax_4.JK_Struktury.MyApp_Par_Dodatkowe_Class
Imports CDNBase
Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Imports JK_Bibliotekax_4.Form_Okno_Startowe

Imports System.IO
Imports System.Net.Json

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

#Region "Zmienne globalne"

    ''' <summary>
    ''' Untyped list created empty together with the form, so any element type can be stored and
    ''' readers must cast what they take out.
    ''' </summary>
    Dim pom_FPL As Collections.ArrayList = New Collections.ArrayList


    Dim dostawa_mapowanie As Collections.ArrayList = New Collections.ArrayList


    Dim ID_SP_mapowanie As Collections.ArrayList = New Collections.ArrayList


    Dim NIK_SP_mapowanie As Collections.ArrayList = New Collections.ArrayList

    ''' <summary>
    ''' Built by a field initializer, so this `CDNBase.Application` object exists before the
    ''' constructor body runs, even when the process later ends because the connection check fails.
    ''' </summary>
    Dim OPT_Application As CDNBase.Application = New CDNBase.Application

    Dim tbl_ID_SP As Collections.ArrayList = New Collections.ArrayList

#End Region

    ''' <summary>
    ''' Designer initialisation comes first, so controls exist before the shared framework calls
    ''' below receive `Me`.
    ''' </summary>
    Sub New()

        ' To wywołanie jest wymagane przez projektanta.
        InitializeComponent()
        ' Add par do MyApp_Dodatkowe_Par
        MyApp_Par_Dodatkowe.AddNew("Zakładaj kontrahentów bez NIP-u <Tak/Nie>", "Tak", "Import FA do VAT", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Tak", "Nie"})

        ' In each combo-box setting the last argument lists the choices offered, and the default
        ' (second argument) is one of them, e.g. "Tak" out of {"Tak", "Nie"}.
        MyApp_Par_Dodatkowe.AddNew("RO do bufora <Tak/Nie>", "Tak", "Wspólne RO / FA", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Tak", "Nie"})

        MyApp_Par_Dodatkowe.AddNew("Symbol dokumentu RO", "RO_BA", "Wspólne RO / FA")
        ' Numeric values such as document type 308 and kind 308000 are stored as text, so code
        ' that reads them has to convert them.
        MyApp_Par_Dodatkowe.AddNew("Typ Dokumentu", "308", "Wspólne RO / FA")
        MyApp_Par_Dodatkowe.AddNew("Rodzaj Dokumentu", "308000", "Wspólne RO / FA")

        MyApp_Par_Dodatkowe.AddNew("Symbol magazynu dla dokumentów RO", "MAGAZYN", "Wspólne RO / FA")

        MyApp_Par_Dodatkowe.AddNew("Daty dokumentów pobierać z Baselinkera", "Tak", "Wspólne RO / FA", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Tak", "Nie"})

        MyApp_Par_Dodatkowe.AddNew("Odszukuj kontrahentów po < eMail / NIP-ie >", "eMail", "Wspólne RO / FA", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"eMail", "NIP-ie"})


        MyApp_Par_Dodatkowe.AddNew("Token z programu Baselinker", "xxxxx", "Wspólne RO / FA")

        MyApp_Par_Dodatkowe.AddNew("Podrejestr VAT z Optimy (FS/PA)", "Sprzedaż", "Import FA do VAT")

        MyApp_Par_Dodatkowe.AddNew("Fragment nazwy po której rozpoznaje usługi (FS/PA)", "Przesyłka:", "Import FA do VAT")

        ' The start date is plain text, and its expected form (yyyy-mm-dd) is given only in the
        ' label; nothing here checks it.
        MyApp_Par_Dodatkowe.AddNew("Importuj dokumenty od daty (yyyy-mm-dd)", "2019-07-01", "Wspólne RO / FA")

        MyApp_Par_Dodatkowe.AddNew("Czy importować dokumenty z ORYGINALNYM numerem", "Nie", "Wspólne RO / FA", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Tak", "Nie"})


        MyApp_Par_Dodatkowe.AddNew("Czy pytać o mapowanie form płatności dla FA <Tak/Nie>", "Tak", "Import FA do VAT", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Tak", "Nie"})

        ' The category IDs default to "0", which the label defines as "do not use categories". The
        ' same convention applies to the two position-level category settings that follow.
        MyApp_Par_Dodatkowe.AddNew("Stała kategoria 1 dla nagłówka (ID kategorii) (0 - nie używaj kategorii)", "0", "Import FA do VAT")
        MyApp_Par_Dodatkowe.AddNew("Stała kategoria 1 dla pozycji (ID kategorii) (0 - nie używaj kategorii)", "0", "Import FA do VAT")
        MyApp_Par_Dodatkowe.AddNew("Stała kategoria 2 dla pozycji (ID kategorii) (0 - nie używaj kategorii)", "0", "Import FA do VAT")

        MyApp_Par_Dodatkowe.AddNew("Licz dokumenty od <netto/brutto>", "brutto", "Import FA do VAT", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"netto", "brutto"})

        ' Several status IDs can be given in one value, separated by commas; the label says "BRAK"
        ' turns status filtering off.
        MyApp_Par_Dodatkowe.AddNew("Pobieraj do RO z ID statusu (statusy rozdzielane przecinkami)(BRAK - pomijaj status)", "40739", "Import RO") 'Status_ID_Do_RO

        MyApp_Par_Dodatkowe.AddNew("Zmieniaj status pobranych RO na ID statusu (BRAK - pomijaj zmianę)", "34087", "Import RO") 'Status_ID_zmiana

        MyApp_Par_Dodatkowe.AddNew("Pobieraj także niepotwierdzone zamówienia <Tak/Nie>", "Tak", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Tak", "Nie"}) 'Pobieraj_niepotwierdzone_RO

        MyApp_Par_Dodatkowe.AddNew("Pytać o kod towaru jak nie znalazłem EAN-u <Tak/Nie>", "Nie", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Tak", "Nie"})

        ' Both account mappings start as empty text, so nothing is mapped until a user fills them
        ' in.
        MyApp_Par_Dodatkowe.AddNew("Mapowanie ID konta Baselinkera do ID konta Allegro", "", "Import RO")


        MyApp_Par_Dodatkowe.AddNew("Mapowanie NIK Allegro do ID konta Allegro", "", "Import RO")

        MyApp_Par_Dodatkowe.AddNew("Zawsze zakładaj kontrahenta <Tak/Nie>", "Nie", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Tak", "Nie"}) 'Zawsze_zakładaj_kontrahenta

        MyApp_Par_Dodatkowe.AddNew("Prezedrostek załozonego kontrahenta", "GYME", "Import RO")
        MyApp_Par_Dodatkowe.AddNew("Format numeru założonego kontrahenta", "000000", "Import RO")

        MyApp_Par_Dodatkowe.AddNew("Pobieraj tylko adres odbiorcy założonego kontrahenta <Tak/Nie>", "Tak", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Tak", "Nie"}) 'Pobieraj_Tylko_Adres_Odbiorcy

        MyApp_Par_Dodatkowe.AddNew("Rozliczam podatek w OSS <Tak/Nie>", "Tak", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Tak", "Nie"}) 'RozliczamPodatekWOSS

        MyApp_Par_Dodatkowe.AddNew("Domyślny Kontrahent dla sprzedaży", "!NIEOKREŚLONY!", "Import RO") 'Domyślny_Kontrahent

        MyApp_Par_Dodatkowe.AddNew("Odszukuj tylko aktywnych kontrahentów <Tak/Nie>", "Tak", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Tak", "Nie"}) 'Odszukuj_tylko_aktywnych

        ' The automatic import interval is stored as the text "30" and must be read as a number of
        ' minutes.
        MyApp_Par_Dodatkowe.AddNew("Importuj RO automatycznie co ilość minut", "30", "Import RO") 'Importuj co X minut

        MyApp_Par_Dodatkowe.AddNew("Domyślny Płatnik dla sprzedaży", "!NIEOKREŚLONY!", "Wspólne RO / FA") 'Domyślny_Płatnik

        'Konfiguracja Importu Dostaw

        MyApp_Par_Dodatkowe.AddNew("Czy pobierać Kod dostawy z Baselinkera <Tak/Nie>", "Tak", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Tak", "Nie"}) 'Pobierać_Kod_dostawy

        MyApp_Par_Dodatkowe.AddNew("Kod dostawy w Optimie (stały)", "DOSTAWA", "Import RO") 'Domyślny_Kod_dostawy

        ' The default is written as pairs: the source delivery name before '^' and the target
        ' service after it, each pair ending with ';'. For example, "Przesyłka kurierska^Przesyłka
        ' kurierska;" maps a name to the same name.
        MyApp_Par_Dodatkowe.AddNew("Mapowanie dostawy Baselinkera do usługi w Optimie", "Odbiór w punkcie po przedpłacie - Allegro Paczkomaty InPost^Dostawa Paczkomaty;Przesyłka kurierska^Przesyłka kurierska;", "Import RO") 'Dostawa_mapowanie

        MyApp_Par_Dodatkowe.AddNew("Kod atrybutu z ID sprzedającego", "ALLEGRO_ID_SPRZED", "Import RO")
        MyApp_Par_Dodatkowe.AddNew("Kod atrybutu z Nikiem sprzedającego", "ALLEGRO_NIK_SPRZED", "Import RO")
        MyApp_Par_Dodatkowe.AddNew("Kod atrybutu z ID kupującego", "ALLEGRO_ID_KUPUJĄCEG", "Import RO")
        MyApp_Par_Dodatkowe.AddNew("Kod atrybutu z Nikiem kupującego", "ALLEGRO_NIK_KUPUJĄCE", "Import RO")
        MyApp_Par_Dodatkowe.AddNew("Kod atrybutu z informacją o numerze wystawionej w BL faktury", "BL_NrFaktury", "Import RO")
        MyApp_Par_Dodatkowe.AddNew("Kod atrybutu oznaczający czy kupujący chce fakturę", "BL_Faktura", "Import RO")


        MyApp_Par_Dodatkowe.AddNew("Kod atrybutu z informacją o sposobie dostawy", "BL_Dostawa", "Import RO")
        MyApp_Par_Dodatkowe.AddNew("Kod atrybutu z informacją o wybranym paczkomacie InPost", "BL_Paczkomat", "Import RO")

        MyApp_Par_Dodatkowe.AddNew("Kod atrybutu z informacją o płatności (ID PayU)", "BL_IDPayU", "Import RO")
        MyApp_Par_Dodatkowe.AddNew("Kod atrybutu z informacją o statusie płatności", "BL_StatusPlat", "Import RO")
        MyApp_Par_Dodatkowe.AddNew("Kod atrybutu z informacją o ID formularza płatności", "BL_IDformPlat", "Import RO")

        MyApp_Par_Dodatkowe.AddNew("Kod atrybutu z informacją o formie płatności Allegro", "BL_FormaPlat", "Import RO")
        MyApp_Par_Dodatkowe.AddNew("Kod atrybutu z informacją czy forma płatności to gotówka", "BL_FPL_Gotowka", "Import RO")
        MyApp_Par_Dodatkowe.AddNew("Wszystkie RO z płatnością gotówka", "Tak", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Tak", "Nie"})

        MyApp_Par_Dodatkowe.AddNew("Wszystkie FA z płatnością gotówka", "Tak", "Import FA do VAT", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Tak", "Nie"})

        ' Unlike the mapping settings, this value is a single list of payment codes separated only
        ' by '^', with no ';' pair endings.
        MyApp_Par_Dodatkowe.AddNew("Formy płatności Baslinkera w RO jako gotówka", "not_specified^m^mtex^w^o^i^p^pkex^g^gbx^gbex^nlx^nlex^ib^l^as^exas^u^ab^exab^ps^wm^h^wd^wc^bo^bnx^bnex^orx^orex^c^b^pu^ai^t^blik", "Import RO")
        ' Uses the same "source^target;" pair layout as the delivery mapping, with one pair by
        ' default.
        MyApp_Par_Dodatkowe.AddNew("Mapowanie form płatności Baslinkera do  form płatności w Optimie", "PayU^przelew PayU;", "Wspólne RO / FA")

        JK_Stop("  poprawić   MyApp_Par_Dodatkowe.AddNew bo jak jest poprzeni parametr to nie dodaje towego, zostaje stary i ciągle jest widoczny dzwonek")

        ' Product matching has two lookup levels on this side: the EAN field first and, at the
        ' second level, the product code. The third setting chooses which source field (ean, sku
        ' or product_id) is compared with them.
        MyApp_Par_Dodatkowe.AddNew("Łączenie towarów Optima <=> Baselinker - w Optime użyj: ", "Twr_EAN", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Twr_EAN", "Twr_Kod"})
        MyApp_Par_Dodatkowe.AddNew("Łączenie towarów Optima <=> Baselinker - w Optime użyj (2 poziom wyszukiwania): ", "Twr_Kod", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"Twr_EAN", "Twr_Kod"})
        MyApp_Par_Dodatkowe.AddNew("Łączenie towarów Optima <=> Baselinker - w Baselinkerze użyj: ", "ean", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.Combo_box, {"ean", "sku", "product_id"})

        ' "BRAK" is the value that, by the label, skips setting a default caretaker.
        MyApp_Par_Dodatkowe.AddNew("Domyślny ID opiekuna <BRAK - pomijaj>", "BRAK", "Import RO")

        'Ta część wykonuje się zawsze
        'czyli to jest uniwersalny frame

        Module_JK_Tabele.__Blokada_nowego_okna_statusu = True 'blokada tworzenia nowego okna (jest juz okno) - uzywane do Log'ów
        JK_Dodaj_Handler_MouseEnter_Leave(Me)
        ' Module-level switches shared with the library: cooperation with the accounting system is
        ' enabled and version checking is disabled.
        Module_JK_Tabele._Wspolpraca_Z_Optima = True
        Module_JK_Tabele._Sprawdzac_Wersje = False

        ' Errors go to the status window and the log but not to message boxes, so an unattended
        ' import does not stop on a dialog.
        JK_Module1._Bledy_Do_Statusu = True
        JK_Module1._Bledy_Do_Logu = True
        JK_Module1._Bledy_Do_Komunikatu = False

        'True "upraszczamy" frameworek
        Ustal_Connection(Me, True, "KB;KP", True) 'Me (formularz), Upraszczaj?, ..., Message (true- jezeli nieskonfigurowana baza danych - wyswietlaj info)
        ' `End` stops the whole process at once; no later code runs, including the table check,
        ' and `Finally` blocks are skipped.
        If Tag = False Then
            End
        End If
        ' Runs only after the connection check passes, because it executes SQL against the
        ' database.
        sprawdz_tabele()

    End Sub

    ''' <summary>
    ''' Creates the working table on first use: a script read from disk runs only if the table is
    ''' missing, so repeated starts leave an existing table untouched.
    ''' </summary>
    Private Sub sprawdz_tabele()

        ' The script path is the application folder joined with "sql.txt". If the file is missing,
        ' `StreamReader` throws and nothing here catches it, so the exception reaches the
        ' constructor.
        Dim sr As New StreamReader(JK_LastChar(My.Application.Info.DirectoryPath, "\") & "sql.txt")
        Dim line As String = ""
        ' The whole file is read as one string, so a multi-statement script keeps its line breaks.
        line = sr.ReadToEnd
        sr.Close()
        Dim SQL As String = ""


        ' Checks `sys.objects` for a user table (type 'U') named dbo.JK_Baselinker2OPT2; the
        ' script runs only when no such object exists.
        SQL &= "IF not EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[JK_Baselinker2OPT2]') AND type in (N'U'))" & vbCrLf
        SQL &= "begin" & vbCrLf


        ' The file text is inserted unchanged between begin and end, so it must be valid inside
        ' one T-SQL BEGIN…END block. For example, it cannot contain GO separators, since GO is a
        ' client-tool command and not T-SQL.
        SQL &= "" & line & vbCrLf

        SQL &= "end" & vbCrLf

        Tabela_WykonajPolecenie(SQL, False, 0)

    End Sub


End Class
