' Sets up the main window of an import tool that connects a Baselinker account with an accounting
' database reached through the CDNBase and CDNHlmn COM objects. The constructor works in a fixed
' order. It builds the designer controls, registers every configurable option with its default
' text and settings group, and assigns the shared library flags. It then opens the connection and
' ends the process if the form's Tag is False afterwards. Only then does sprawdz_tabele run the
' SQL from sql.txt, which is guarded so it executes only while the JK_Baselinker2OPT2 table is
' absent. The private fields hold settings, mapping lists and COM handles, and none of them is
' read in the constructor.
Imports System.Windows.Forms
Imports JK_Bibliotekax_4.Module_JK_Firmy
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.JK_Module1
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_JK_Zakupy_VAT
Imports JK_Bibliotekax_4.JK_Struktury
Imports JK_Bibliotekax_4.Module_JK_Produkty
Imports JK_Bibliotekax_4.Module_JK_Sprzedaz

Imports CDNBase
Imports CDNHlmn
Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

#Region "Deklaracje zmnienych Form1"
    Private _Czas_Min As Integer
    Private _Czas_Sek As Integer
    Private _Czas_Sek_Do As Integer

    Private _RozliczamPodatekWOSS As Boolean
    Private Domyslny_KodDostawy As String = ""
    Private Pobierac_KodDostawy As Boolean = False
    ''' <summary>
    ''' The ArrayList fields in this region are created empty together with the form, so items can
    ''' be added without a Nothing check. The String() arrays declared beside them start as Nothing.
    ''' </summary>
    Private pom_FPL As New ArrayList
    Private dostawa1 As String()
    Private dostawa_mapowanie As ArrayList = New ArrayList()
    Private ID_SP_mapowanie1 As String()
    Private ID_SP_mapowanie As ArrayList = New ArrayList()
    Private Odszukiwanie_OPT As String
    Private Odszukiwanie_OPT2 As String
    Private Odszukiwanie_BL As String
    Private NIK_SP_mapowanie1 As String()
    Private NIK_SP_mapowanie As ArrayList = New ArrayList()
    ''' <summary>
    ''' Because this is a field initializer, the CDNBase application COM object is created before
    ''' the constructor body and InitializeComponent run. If the COM class cannot be created,
    ''' constructing Form1 fails here.
    ''' </summary>
    Private OPT_Application As CDNBase.Application = New CDNBase.ApplicationClass()
    ''' <summary>
    ''' The login, session, document collection and contractor handles are only declared, so they
    ''' stay Nothing until something assigns them.
    ''' </summary>
    Private OPT_Login As CDNBase.ILogin
    Private Sesja As CDNBase.AdoSession
    Private Dokumenty As CDNHlmn.DokumentyHaMag
    Private Podmiot As CDNHeal.Kontrahent
    Private tbl_ID_SP As New ArrayList

    Private _RO_do_bufora As Integer
    Private _Zawsze_zakładaj_kontrahenta As Boolean
    Private _Z_oryginalnym_Numerem As Boolean
    Private _dokumentHA_Rodzaj As String
    Private _dokumentHA_TypDokumentu As String
    Private _dokumentHA_Symbol_dokumentu As String
    Private _Load As Boolean = True
#End Region
#Region "Deklaracje kontrolek Form1"

    Private components As System.ComponentModel.IContainer


    Friend WithEvents Button_RO As System.Windows.Forms.Button
    Friend WithEvents Button_FS As System.Windows.Forms.Button
    Friend WithEvents Button_PA As System.Windows.Forms.Button
    Friend WithEvents Button_PA_SET As System.Windows.Forms.Button
    Friend WithEvents Button_Statusy As System.Windows.Forms.Button
    Friend WithEvents Button_Magazyny As System.Windows.Forms.Button
    Friend WithEvents Button_Kategorie As System.Windows.Forms.Button
    Friend WithEvents CheckBox_RO_do_PA As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_Auto_RO As System.Windows.Forms.CheckBox
    Friend WithEvents Timer_Odswiez_RO As System.Windows.Forms.Timer
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents RB_NIP As RadioButton
    Friend WithEvents RB_eMail As RadioButton
    Friend WithEvents CheckBox_RO_do_FA As CheckBox
    Friend WithEvents CheckBox_RO_do_WZ As CheckBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents CheckBox_Importuj_Tylko_OSS As CheckBox
#End Region

    Public Sub New()
        InitializeComponent()
        ' Each AddNew call registers one option: the label shown to the user, its default text and
        ' its settings group. The optional last two arguments make the option a ComboBox limited
        ' to the listed choices, here Tak or Nie.
        MyApp_Par_Dodatkowe.AddNew(False, "Zakładaj kontrahentów bez NIP-u <Tak/Nie>", "Tak", "Import FA do VAT", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew(False, "RO do bufora <Tak/Nie>", "Tak", "Wspólne RO / FA", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew(False, "Symbol dokumentu RO", "RO_BA", "Wspólne RO / FA")
        MyApp_Par_Dodatkowe.AddNew(False, "Typ Dokumentu", "308", "Wspólne RO / FA")
        MyApp_Par_Dodatkowe.AddNew(False, "Rodzaj Dokumentu", "308000", "Wspólne RO / FA")
        MyApp_Par_Dodatkowe.AddNew(False, "Symbol magazynu dla dokumentów RO", "MAGAZYN", "Wspólne RO / FA")
        MyApp_Par_Dodatkowe.AddNew(False, "Daty dokumentów pobierać z Baselinkera", "Tak", "Wspólne RO / FA", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew(False, "Odszukuj kontrahentów po < eMail / NIP-ie >", "eMail", "Wspólne RO / FA", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"eMail", "NIP-ie"})
        MyApp_Par_Dodatkowe.AddNew(False, "Token z programu Baselinker", "xxxxx", "Wspólne RO / FA")
        ' The default address comes from _Urls, so whatever that holds when the form is
        ' constructed becomes the stored default for a fresh configuration.
        MyApp_Par_Dodatkowe.AddNew(False, "Adres API Baselinkera", _Urls, "Wspólne RO / FA")
        MyApp_Par_Dodatkowe.AddNew(False, "Podrejestr VAT z Optimy (FS/PA)", "Sprzedaż", "Import FA do VAT")
        MyApp_Par_Dodatkowe.AddNew(False, "Fragment nazwy po której rozpoznaje usługi (FS/PA)", "Przesyłka:", "Import FA do VAT")
        MyApp_Par_Dodatkowe.AddNew(False, "Importuj dokumenty od daty (yyyy-mm-dd)", "2019-07-01", "Wspólne RO / FA")
        MyApp_Par_Dodatkowe.AddNew(False, "Czy importować dokumenty z ORYGINALNYM numerem", "Nie", "Wspólne RO / FA", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew(False, "Czy pytać o mapowanie form płatności dla FA <Tak/Nie>", "Tak", "Import FA do VAT", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Tak", "Nie"})
        ' According to the label, a category ID of 0 disables the category. The defaults therefore
        ' leave the header category and both item categories unused.
        MyApp_Par_Dodatkowe.AddNew(False, "Stała kategoria 1 dla nagłówka (ID kategorii) (0 - nie używaj kategorii)", "0", "Import FA do VAT")
        MyApp_Par_Dodatkowe.AddNew(False, "Stała kategoria 1 dla pozycji (ID kategorii) (0 - nie używaj kategorii)", "0", "Import FA do VAT")
        MyApp_Par_Dodatkowe.AddNew(False, "Stała kategoria 2 dla pozycji (ID kategorii) (0 - nie używaj kategorii)", "0", "Import FA do VAT")
        MyApp_Par_Dodatkowe.AddNew(False, "Licz dokumenty od <netto/brutto>", "brutto", "Import FA do VAT", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"netto", "brutto"})
        ' Status IDs go in as a comma-separated list, for example 40739,40740. According to their
        ' labels, the word BRAK skips this status filter, and in the next option it skips the
        ' status change.
        MyApp_Par_Dodatkowe.AddNew(False, "Pobieraj do RO z ID statusu (statusy rozdzielane przecinkami)(BRAK - pomijaj status)", "40739", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Zmieniaj status pobranych RO na ID statusu (BRAK - pomijaj zmianę)", "34087", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Pobieraj także niepotwierdzone zamówienia <Tak/Nie>", "Tak", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew(False, "Pytać o kod towaru jak nie znalazłem EAN-u <Tak/Nie>", "Nie", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Tak", "Nie"})
        ' Both account-mapping options default to an empty string, so no mapping exists until the
        ' user enters one.
        MyApp_Par_Dodatkowe.AddNew(False, "Mapowanie ID konta Baselinkera do ID konta Allegro", "", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Mapowanie NIK Allegro do ID konta Allegro", "", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Zawsze zakładaj kontrahenta <Tak/Nie>", "Nie", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew(False, "Prezedrostek załozonego kontrahenta", "KLNT", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Format numeru założonego kontrahenta", "000000", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Pobieraj tylko adres odbiorcy założonego kontrahenta <Tak/Nie>", "Tak", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew(False, "Rozliczam podatek w OSS <Tak/Nie>", "Tak", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew(False, "Domyślny Kontrahent dla sprzedaży", "!NIEOKREŚLONY!", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Odszukuj tylko aktywnych kontrahentów <Tak/Nie>", "Tak", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew(False, "Importuj RO automatycznie co ilość minut", "30", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Domyślny Płatnik dla sprzedaży", "!NIEOKREŚLONY!", "Wspólne RO / FA")
        MyApp_Par_Dodatkowe.AddNew(False, "Czy pobierać Kod dostawy z Baselinkera <Tak/Nie>", "Tak", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew(False, "Kod dostawy w Optimie (stały)", "DOSTAWA", "Import RO")
        ' Mapping values are pairs with the source name before ^ and the target after it, each
        ' pair ending in ;. This default holds two pairs: a parcel-locker delivery name mapped to
        ' Dostawa Paczkomaty, and Przesyłka kurierska mapped to the same text.
        MyApp_Par_Dodatkowe.AddNew(False, "Mapowanie dostawy Baselinkera do usługi w Optimie", "Odbiór w punkcie po przedpłacie - Allegro Paczkomaty InPost^Dostawa Paczkomaty;Przesyłka kurierska^Przesyłka kurierska;", "Import RO")
        ' The options from here to the cash-payment attribute each default to a distinct attribute
        ' code, one per order detail named in the label.
        MyApp_Par_Dodatkowe.AddNew(False, "Kod atrybutu z ID sprzedającego", "ALLEGRO_ID_SPRZED", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Kod atrybutu z Nikiem sprzedającego", "ALLEGRO_NIK_SPRZED", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Kod atrybutu z ID kupującego", "ALLEGRO_ID_KUPUJĄCEG", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Kod atrybutu z Nikiem kupującego", "ALLEGRO_NIK_KUPUJĄCE", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Kod atrybutu z informacją o numerze wystawionej w BL faktury", "BL_NrFaktury", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Kod atrybutu oznaczający czy kupujący chce fakturę", "BL_Faktura", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Kod atrybutu z informacją o sposobie dostawy", "BL_Dostawa", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Kod atrybutu z informacją o wybranym paczkomacie InPost", "BL_Paczkomat", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Kod atrybutu z informacją o płatności (ID PayU)", "BL_IDPayU", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Kod atrybutu z informacją o statusie płatności", "BL_StatusPlat", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Kod atrybutu z informacją o ID formularza płatności", "BL_IDformPlat", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Kod atrybutu z informacją o formie płatności Allegro", "BL_FormaPlat", "Import RO")
        MyApp_Par_Dodatkowe.AddNew(False, "Kod atrybutu z informacją czy forma płatności to gotówka", "BL_FPL_Gotowka", "Import RO")
        ' Two separate switches, one under Import RO and one under Import FA do VAT, so the
        ' cash-payment choice can differ between the two document groups.
        MyApp_Par_Dodatkowe.AddNew(False, "Wszystkie RO z płatnością gotówka", "Tak", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Tak", "Nie"})
        MyApp_Par_Dodatkowe.AddNew(False, "Wszystkie FA z płatnością gotówka", "Tak", "Import FA do VAT", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Tak", "Nie"})
        ' A single list of payment-method codes separated by ^. Unlike the mapping options above
        ' and below it, the list has no ; terminator, because it holds plain codes rather than
        ' pairs.
        MyApp_Par_Dodatkowe.AddNew(False, "Formy płatności Baslinkera w RO jako gotówka", "not_specified^m^mtex^w^o^i^p^pkex^g^gbx^gbex^nlx^nlex^ib^l^as^exas^u^ab^exab^ps^wm^h^wd^wc^bo^bnx^bnex^orx^orex^c^b^pu^ai^t^blik", "Import RO")
        ' Uses the same source^target; pair format as the delivery mapping. The default has one
        ' pair whose source is PayU.
        MyApp_Par_Dodatkowe.AddNew(False, "Mapowanie form płatności Baslinkera do  form płatności w Optimie", "PayU^przelew PayU;", "Wspólne RO / FA")
        JK_Stop("  poprawić   MyApp_Par_Dodatkowe.AddNew bo jak jest poprzeni parametr to nie dodaje towego, zostaje stary i ciągle jest widoczny dzwonek")
        ' Product matching can use up to two lookup fields on the accounting side, EAN first and
        ' code second by default. These are compared against the one Baselinker field chosen in
        ' the option after them, and each option is limited to its listed choices.
        MyApp_Par_Dodatkowe.AddNew(False, "Łączenie towarów Optima <=> Baselinker - w Optime użyj: ", "Twr_EAN", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Twr_EAN", "Twr_Kod"})
        MyApp_Par_Dodatkowe.AddNew(False, "Łączenie towarów Optima <=> Baselinker - w Optime użyj (2 poziom wyszukiwania): ", "Twr_Kod", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"Twr_EAN", "Twr_Kod"})
        MyApp_Par_Dodatkowe.AddNew(False, "Łączenie towarów Optima <=> Baselinker - w Baselinkerze użyj: ", "ean", "Import RO", MyApp_Par_Dodatkowe_Class.Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox, New String() {"ean", "sku", "product_id"})
        ' The label states that BRAK means no default caretaker ID is applied.
        MyApp_Par_Dodatkowe.AddNew(False, "Domyślny ID opiekuna <BRAK - pomijaj>", "BRAK", "Import RO")
        ' These shared flags are assigned before Ustal_Connection, so their values are already in
        ' place when that call runs.
        __Blokada_nowego_okna_statusu = True
        JK_Bibliotekax_4.JK_Funkcje_Graficzne.JK_Dodaj_Handler_MouseEnter_Leave(Me)
        _Wspolpraca_Z_Optima = True
        _Sprawdzac_Wersje = False
        _Bledy_Do_Statusu = True
        _Bledy_Do_Logu = True
        _Bledy_Do_Komunikatu = False
        Ustal_Connection(Me, True, "KB;KP", True)
        ' End terminates the whole application, not just this form, and runs no further
        ' constructor code. As a result, sprawdz_tabele is reached only when Tag is not False
        ' after Ustal_Connection.
        If MyBase.Tag = False Then End
        sprawdz_tabele()
    End Sub

    ''' <summary>
    ''' Creates the module's table on first use. The text of sql.txt from the application folder is
    ''' wrapped in an existence test, so once dbo.JK_Baselinker2OPT2 exists, later starts skip the
    ''' script.
    ''' </summary>
    Private Sub sprawdz_tabele()
        ' If sql.txt is missing, the StreamReader constructor throws FileNotFoundException.
        ' Nothing here catches it, so constructing the form fails.
        Dim Plik_SQL As New StreamReader(JK_LastChar(My.Application.Info.DirectoryPath, "\") & "sql.txt")
        Dim Skrypt_SQL As String = ""
        Skrypt_SQL = Plik_SQL.ReadToEnd()
        Plik_SQL.Close()
        Dim Polecenie_SQL As String = ""
        ' The type U filter limits the test to user tables. An object of another kind that has
        ' this name still counts as absent, so the script runs anyway.
        Polecenie_SQL &= "IF not EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[JK_Baselinker2OPT2]') AND type in (N'U'))" & vbCrLf
        Polecenie_SQL &= "begin" & vbCrLf
        ' The whole file becomes one batch inside BEGIN and END. It therefore cannot contain GO
        ' separators, and every statement in it shares the single existence test above.
        Polecenie_SQL = Polecenie_SQL & Skrypt_SQL & vbCrLf
        Polecenie_SQL &= "end" & vbCrLf
        ' The combined text goes to Tabela_WykonajPolecenie as a single command, so one error
        ' anywhere in the script affects the whole batch.
        Tabela_WykonajPolecenie(Polecenie_SQL, False, 0)
    End Sub

End Class
