Imports System.IO
Imports System.Globalization
Imports JK_Bibliotekax_4

''' <summary>
''' Program 007 od startu: rejestr jak po wcześniejszej akceptacji umowy (nowy HOME w CI), start
''' przez Ustal_Connection 005 do Form1, wczytanie pliku EPP, eksport JPK_VAT.
''' </summary>
Public Class Form1_Tests

    ''' <summary>
    ''' Folder "Dane" beside the test assembly holds the EPP input files; Wczytaj combines file
    ''' names with it.
    ''' </summary>
    Private Shared ReadOnly _Dane As String = Path.Combine(Path.GetDirectoryName(GetType(Form1_Tests).Assembly.Location), "Dane")

    Private Shared Function Uruchom(_Okna As Okna_Dialogowe) As JK_EPP2JPK_VAT.Form1
        ' Polish culture is forced so number and date formatting match the program on any build
        ' machine.
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("pl-PL")
        ' Akceptacja umowy i gwarancji zapisana wcześniej, jak na stanowisku, które już ją przeszło.
        JK_Rejestry.Rejestr_Zapisz("Wersja", Reflection.Assembly.GetEntryAssembly.GetName.Version.ToString, False)
        ' Both parameters are stored as accepted, dated today, in the registry before the form is
        ' created.
        For Each _Parametr As String In {"Parametry L", "Parametry G"}
            JK_Rejestry.Rejestr_Zapisz(_Parametr, "Tak", False)
            JK_Rejestry.Rejestr_Zapisz(_Parametr & " data", Format(Now, "yyyy-MM-dd"), False)
        Next
        Dim _Forma As New JK_EPP2JPK_VAT.Form1
        _Forma.Show()
        Application.DoEvents()
        Return _Forma
    End Function

    ''' <summary>
    ''' Searches the whole control tree by name. If the name is missing, indexing the empty result
    ''' throws, so a renamed control fails the test at once.
    ''' </summary>
    Private Shared Function Kontrolka(Of T As Control)(_Forma As Form, _Nazwa As String) As T
        Return CType(_Forma.Controls.Find(_Nazwa, True)(0), T)
    End Function

    Private Shared Sub Wczytaj(_Forma As Form, _Okna As Okna_Dialogowe, _Plik As String)
        ' The file path is set on Okna_Dialogowe before the click, and the load button takes its
        ' file from there.
        _Okna.Plik = Path.Combine(_Dane, _Plik)
        Kontrolka(Of Button)(_Forma, "Button_Wczytaj").PerformClick()
    End Sub

    <Fact>
    Public Sub Wczytaj_plik_pokazuje_faktury_sprzedazy_zakupu_i_korekty_z_kwotami_wg_stawek()
        Using _Okna As New Okna_Dialogowe, _Forma As JK_EPP2JPK_VAT.Form1 = Uruchom(_Okna)
            Assert.True(Module_JK_Licencja._Czy_Wersja_Demo)
            ' The licence NIP is set before loading because loading compares the file's company
            ' NIP with it, as the rejection test shows.
            Module_JK_Licencja._Licencja_NIP = "5260250274"
            Wczytaj(_Forma, _Okna, "faktury.epp")

            Dim _DGV As DataGridView = Kontrolka(Of DataGridView)(_Forma, "DGV_Dok")
            ' ToDictionary throws on a repeated document number, so building it also checks that
            ' numbers are unique.
            Dim _Wiersze = _DGV.Rows.Cast(Of DataGridViewRow).ToDictionary(Function(r) r.Cells("DGV_Dok_NumerPelny").Value.ToString, Function(r) r)
            ' ZK (zamówienie) nie jest dokumentem VAT; pozostałe typy zostają.
            Assert.Equal({"FS FS 1/11/2026", "FS FS 2/11/2026", "FZ F/555/2026", "KFS KFS 1/11/2026", "FS FS 4/11/2026"}, _Wiersze.Keys.ToArray)
            ' 23% i 8% sumują się osobno w netto i VAT.
            Assert.Equal(150.0, _Wiersze("FS FS 1/11/2026").Cells("DGV_Dok_Netto").Value)
            Assert.Equal(27.0, _Wiersze("FS FS 1/11/2026").Cells("DGV_Dok_VAT").Value)
            ' Gross is net plus VAT: 150 + 27 = 177.
            Assert.Equal(177.0, _Wiersze("FS FS 1/11/2026").Cells("DGV_Dok_Brutto").Value)
            Assert.Equal("1234563218", _Wiersze("FS FS 1/11/2026").Cells("DGV_Dok_NIP").Value)
            ' Kontrahent zagraniczny dostaje prefiks kraju.
            Assert.Equal("DE123456789", _Wiersze("FS FS 2/11/2026").Cells("DGV_Dok_NIP").Value)
            Assert.Equal(200.0, _Wiersze("FS FS 2/11/2026").Cells("DGV_Dok_Netto").Value)
            Assert.Equal(69.0, _Wiersze("FZ F/555/2026").Cells("DGV_Dok_VAT").Value)
            ' Korekta księguje różnicę "po" minus "przed".
            Assert.Equal(-20.0, _Wiersze("KFS KFS 1/11/2026").Cells("DGV_Dok_Netto").Value)
            ' The correction's VAT, -4.6, is 23% of its net -20.
            Assert.Equal(-4.6, _Wiersze("KFS KFS 1/11/2026").Cells("DGV_Dok_VAT").Value)
        End Using
    End Sub

    <Fact>
    Public Sub Rozpocznij_eksport_zapisuje_JPK_VAT_z_dokumentami_z_zakresu_dat()
        ' A new empty folder per run means the single XML found later must be this export.
        Dim _Katalog As String = Path.Combine(Path.GetTempPath, "jpk_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(_Katalog)
        ' The folder goes to Okna_Dialogowe as the export target.
        Using _Okna As New Okna_Dialogowe With {.Katalog = _Katalog}, _Forma As JK_EPP2JPK_VAT.Form1 = Uruchom(_Okna)
            Module_JK_Licencja._Licencja_NIP = "5260250274"
            Module_JK_Licencja._Czy_Wersja_Demo = False
            Wczytaj(_Forma, _Okna, "faktury.epp")
            ' The 1–20 November range decides which documents are exported.
            Kontrolka(Of DateTimePicker)(_Forma, "DateTimePicker1").Value = New Date(2026, 11, 1)
            Kontrolka(Of DateTimePicker)(_Forma, "DateTimePicker2").Value = New Date(2026, 11, 20)
            Kontrolka(Of Button)(_Forma, "Button_Zapisz").PerformClick()
        End Using

        ' Single fails if the export wrote no file or more than one.
        Dim _Plik As String = Directory.GetFiles(_Katalog, "*.xml").Single
        Assert.Contains("Plik [SPRZEDAZ] faktury.epp eksport dnia", Path.GetFileName(_Plik))
        Dim _Xml As XDocument = XDocument.Load(_Plik)
        ' Elements are looked up in this namespace; a name without it finds nothing.
        Dim tns As XNamespace = "http://jpk.mf.gov.pl/wzor/2017/11/13/1113/"
        Assert.Equal("2026-11-01", _Xml.Root.Element(tns + "Naglowek").Element(tns + "DataOd").Value)
        Assert.Equal("5260250274", _Xml.Root.Element(tns + "Podmiot1").Element(tns + "NIP").Value)
        Dim _Sprzedaz = _Xml.Root.Elements(tns + "SprzedazWiersz").ToList
        ' FS 4/11 z 25 listopada jest poza zakresem 1-20 listopada.
        Assert.Equal({"FS FS 1/11/2026", "FS FS 2/11/2026", "KFS KFS 1/11/2026"}, _Sprzedaz.Select(Function(w) w.Element(tns + "DowodSprzedazy").Value).ToArray)
        Assert.Equal("100", _Sprzedaz(0).Element(tns + "K_19").Value)
        Assert.Equal("4", _Sprzedaz(0).Element(tns + "K_18").Value)
        Assert.Equal("200", _Sprzedaz(1).Element(tns + "K_13").Value)
        Assert.Equal("DE123456789", _Sprzedaz(1).Element(tns + "NrKontrahenta").Value)
        Assert.Equal("-4.6", _Sprzedaz(2).Element(tns + "K_20").Value)
        ' 22.4 matches 27 from FS 1/11 minus 4.6 from the correction.
        Assert.Equal("22.4", _Xml.Root.Element(tns + "SprzedazCtrl").Element(tns + "PodatekNalezny").Value)
        Dim _Zakup = _Xml.Root.Elements(tns + "ZakupWiersz").Single
        Assert.Equal("7740001454", _Zakup.Element(tns + "NrDostawcy").Value)
        ' The purchase VAT of 69 matches the grid value for FZ F/555/2026.
        Assert.Equal("69", _Zakup.Element(tns + "K_46").Value)
    End Sub

    <Fact>
    Public Sub Plik_innej_firmy_niz_licencja_jest_odrzucany()
        Using _Okna As New Okna_Dialogowe, _Forma As JK_EPP2JPK_VAT.Form1 = Uruchom(_Okna)
            Module_JK_Licencja._Licencja_NIP = "5260250274"
            Wczytaj(_Forma, _Okna, "inna_firma.epp")
            Assert.Contains(_Okna.Komunikaty, Function(k) k.Contains("Nie posiadasz licencji na import z tej firmy (NIP: 1111111111 )"))
            ' A rejected file leaves the grid empty and Save disabled.
            Assert.Equal(0, Kontrolka(Of DataGridView)(_Forma, "DGV_Dok").Rows.Count)
            Assert.False(Kontrolka(Of Button)(_Forma, "Button_Zapisz").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Daty_trzymaja_poprawny_zakres_a_w_DEMO_od_1_do_10_dnia_miesiaca()
        Using _Okna As New Okna_Dialogowe, _Forma As JK_EPP2JPK_VAT.Form1 = Uruchom(_Okna)
            Dim _Od As DateTimePicker = Kontrolka(Of DateTimePicker)(_Forma, "DateTimePicker1")
            Dim _Do As DateTimePicker = Kontrolka(Of DateTimePicker)(_Forma, "DateTimePicker2")
            Module_JK_Licencja._Czy_Wersja_Demo = False
            _Od.Value = New Date(2026, 11, 1)
            _Do.Value = New Date(2026, 11, 10)
            ' Outside demo mode, moving the start date past the end date pulls the end date up to
            ' the same day.
            _Od.Value = New Date(2026, 11, 15)
            Assert.Equal(New Date(2026, 11, 15), _Do.Value.Date)

            Module_JK_Licencja._Czy_Wersja_Demo = True
            ' In demo mode a start date of 17 October is moved to the 1st, and the end date is set
            ' to the 10th of that month.
            _Od.Value = New Date(2026, 10, 17)
            Assert.Equal(New Date(2026, 10, 1), _Od.Value.Date)
            Assert.Equal(New Date(2026, 10, 10), _Do.Value.Date)
        End Using
    End Sub

End Class
