Imports System.Reflection
Imports JK_Bibliotekax_4

''' <summary>
''' Program 003 od startu (Form1 przez Ustal_Connection 005) przy zastępczym SQL Server i zastępniku
''' ERP: listy płac, wypłaty z elementami i pracownicy wpisani do bazy firmy.
''' </summary>
Public Class Form1_Tests

    Private Const _Firma As String = "CDN_Firma_Place"

    ''' <summary>
    ''' Listy 1 i 2 otwarte, 3 zamknięta. Na liście 1 Kowalski ma premię (100) i delegację (50),
    ''' Nowak tylko delegację; na liście 2 Kowalski ma premię.
    ''' </summary>
    Private Shared Function Uruchom() As Form1
        ' The settings are written before Form1 is created because the form connects and fills its
        ' grid while loading. Without them, the seeded rows below would not appear.
        Ustawienia(_Firma, "Firma_Place")
        ' Every table is emptied before the inserts, so each test starts from the same rows
        ' whatever earlier tests left. Worked numbers: payment 10 on list 1 gets elements 100 and
        ' 50, so its recalculated value is expected to be 150.
        Sql(_Firma, "DELETE FROM CDN.ListyPlac; DELETE FROM CDN.Wyplaty; DELETE FROM CDN.WypElementy; DELETE FROM CDN.TypWyplata; DELETE FROM CDN.Pracownicy; " &
            "INSERT INTO CDN.ListyPlac (LPL_LplId, LPL_NumerPelny, LPL_DataDok, LPL_Zamknieta, LPL_MiesiacDeklaracji) VALUES (1, 'LP/1/2026', '2026-11-30', 0, 202611), (2, 'LP/2/2026', '2026-11-30', NULL, 202611), (3, 'LP/3/2026', '2026-10-31', 1, 202610); " &
            "INSERT INTO CDN.TypWyplata (TWP_TwpId, TWP_Nazwa) VALUES (1, 'Premia uznaniowa'), (2, 'Delegacja'); " &
            "INSERT INTO CDN.Pracownicy (PRA_PraId, PRA_Kod, PRA_Nazwisko, PRA_Imie1) VALUES (1, 'KOWALSKI', 'Kowalski', 'Jan'), (2, 'NOWAK', 'Nowak', 'Anna'); " &
            "INSERT INTO CDN.Wyplaty (WPL_WplId, WPL_LplId, WPL_PraId, WPL_OkresOd, WPL_OkresDo) VALUES (10, 1, 1, '2026-11-01', '2026-11-30'), (11, 1, 2, '2026-11-01', '2026-11-30'), (12, 2, 1, '2026-11-01', '2026-11-30'); " &
            "INSERT INTO CDN.WypElementy (WPE_WplId, WPE_TwpId, WPE_Wartosc) VALUES (10, 1, 100), (10, 2, 50), (11, 2, 70), (12, 1, 30)")
        Dim _Forma As New Form1
        _Forma.Show()
        ' DoEvents lets the load handlers run, so the grid and combo box are filled before the
        ' test reads them.
        Application.DoEvents()
        Return _Forma
    End Function

    Private Shared Sub Kliknij_Zaznacz(_DGV As DataGridView, _Wiersz As Integer)
        ' DataGridView raises a cell click only through its protected OnCellClick, so reflection
        ' calls it directly. Column index 0 is the checkbox cell of the given row.
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(_DGV, {New DataGridViewCellEventArgs(0, _Wiersz)})
    End Sub

    Private Shared Function Status_Od(_Od As Integer) As String()
        ' Only messages with an id above _Od are returned, in id order. A test therefore sees just
        ' what its own click logged, not rows from earlier tests.
        Return Wiersze(_Firma, "SELECT STAT_Komunikat FROM JK_STAT WHERE STAT_ID > " & _Od & " ORDER BY STAT_ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray
    End Function

    Private Shared Function Ostatni_Status() As Integer
        ' ISNULL turns an empty log into 0, so Status_Od(0) then returns every message.
        Return CInt(Wiersze(_Firma, "SELECT ISNULL(MAX(STAT_ID), 0) FROM JK_STAT").Rows(0)(0))
    End Function

    <Fact>
    Public Sub Lista_pokazuje_otwarte_listy_plac_a_klik_zaznacza_i_odznacza()
        Using _Okna As New Okna_Dialogowe, _Forma As Form1 = Uruchom()
            Dim _DGV = Kontrolka(Of DataGridView)(_Forma, "DGV_Listy")
            ' List 3 has LPL_Zamknieta = 1 and is left out. List 2 has NULL there and is shown, so
            ' a NULL flag counts as open.
            Assert.Equal({"LP/1/2026", "LP/2/2026"}, _DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("DGV_Listy_NumerWyplaty").Value.ToString).ToArray)
            Kliknij_Zaznacz(_DGV, 1)
            ' The checkbox value is compared as an integer: CInt(True) is -1. The second click
            ' toggles it back to 0.
            Assert.Equal(-1, CInt(_DGV.Rows(1).Cells("DGV_Listy_check").Value))
            Kliknij_Zaznacz(_DGV, 1)
            Assert.Equal(0, CInt(_DGV.Rows(1).Cells("DGV_Listy_check").Value))
            ' The combo box holds four names, two of which have no row in the seeded
            ' CDN.TypWyplata; the last test relies on that.
            Assert.Equal({"Premia uznaniowa", "Delegacja", "Dyżur", "Premia_za_dyspozycyjność"}, Kontrolka(Of ComboBox)(_Forma, "ComboBox_Dodatek").Items.Cast(Of String).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub Przeliczenie_elementu_na_zaznaczonej_liscie_dla_kazdej_wyplaty()
        Using _Okna As New Okna_Dialogowe, _Forma As Form1 = Uruchom()
            Dim _DGV = Kontrolka(Of DataGridView)(_Forma, "DGV_Listy")
            Kliknij_Zaznacz(_DGV, 0)
            Kontrolka(Of ComboBox)(_Forma, "ComboBox_Dodatek").SelectedItem = "Premia uznaniowa"
            Dim _Przycisk = Kontrolka(Of Button)(_Forma, "Button_Zapisz")

            ' W wersji DEMO przycisk nic nie robi.
            Assert.True(Module_JK_Licencja._Czy_Wersja_Demo)
            ' The last log id is taken before the click, so the demo click can be shown to log
            ' nothing.
            Dim _Od As Integer = Ostatni_Status()
            _Przycisk.PerformClick()
            Assert.Empty(Status_Od(_Od))

            Module_JK_Licencja._Czy_Wersja_Demo = False
            ' Wypłata pracownika, którego nie ma w ERP, idzie pierwsza: zgłoszona, reszta liczona dalej.
            Sql(_Firma, "INSERT INTO CDN.Wyplaty (WPL_WplId, WPL_LplId, WPL_PraId, WPL_OkresOd, WPL_OkresDo) VALUES (9, 1, 3, '2026-11-01', '2026-11-30')")
            Dim _Katalog As String = Environment.CurrentDirectory
            Try
                ' The click can change the process's current directory. Finally restores it so
                ' later tests resolve relative paths as before.
                _Przycisk.PerformClick()
            Finally
                Environment.CurrentDirectory = _Katalog
            End Try

            ' Tylko wypłata Kowalskiego na liście 1 ma premię: składnik dostaje okres wypłaty,
            ' wypłata sumę elementów, podatki przeliczone za miesiąc deklaracji listy.
            Assert.Equal({"10"}, Dziennik(_Firma, "Wyplata.PrzeliczWartosc"))
            ' The first field is list 1 and the second is that list's LPL_MiesiacDeklaracji,
            ' 202611. Only one call is made although two lists exist, because only list 1 was
            ' ticked.
            Assert.Equal("1; 202611; 1", Dziennik(_Firma, "PoliczPodatki.Przelicz").Single)
            ' 150 = 100 (premia) + 50 (delegacja): the payment value is the sum of all its
            ' elements, not just the recalculated one.
            Assert.Equal(150D, CDec(Wiersze(_Firma, "SELECT WPL_Wartosc FROM CDN.Wyplaty WHERE WPL_WplId = 10").Rows(0)(0)))
            Dim _Element As DataRow = Wiersze(_Firma, "SELECT WPE_TwpId, WPE_OkresOd, WPE_OkresDo FROM CDN.WypElementy WHERE WPE_WplId = 10 AND WPE_Wartosc = 100").Rows(0)
            Assert.Equal({#11/1/2026#, #11/30/2026#}, {CDate(_Element!WPE_OkresOd), CDate(_Element!WPE_OkresDo)})
            ' Payment 12 has a premia too, but it sits on list 2, which was not ticked, so its
            ' value stays NULL.
            Assert.Equal(DBNull.Value, Wiersze(_Firma, "SELECT WPL_Wartosc FROM CDN.Wyplaty WHERE WPL_WplId = 12").Rows(0)(0))

            Dim _Status As String() = Status_Od(_Od)
            Assert.Contains("Przeliczam element dla : [KOWALSKI] Kowalski Jan", _Status)
            ' Nowak's only element is the 70 delegation, so he is reported and skipped rather than
            ' recalculated.
            Assert.Contains(_Status, Function(s) s.StartsWith("Pracownik NOWAK nie ma elementu (Premia uznaniowa)"))
            Assert.Contains(_Status, Function(s) s.StartsWith("Pracownika 3 nie ma w liście płac!"))
            ' The closing message comes last even after the missing-employee report, so one bad
            ' payment does not stop the run.
            Assert.Equal("Zakonczono przeliczanie elementów.", _Status.Last)
        End Using
    End Sub

    <Fact>
    Public Sub Element_ktorego_nie_ma_w_ERP_jest_zgloszony()
        Using _Okna As New Okna_Dialogowe, _Forma As Form1 = Uruchom()
            Kliknij_Zaznacz(Kontrolka(Of DataGridView)(_Forma, "DGV_Listy"), 0)
            Kontrolka(Of ComboBox)(_Forma, "ComboBox_Dodatek").SelectedItem = "Dyżur"
            Module_JK_Licencja._Czy_Wersja_Demo = False
            Dim _Od As Integer = Ostatni_Status()
            Dim _Katalog As String = Environment.CurrentDirectory
            Try
                Kontrolka(Of Button)(_Forma, "Button_Zapisz").PerformClick()
            Finally
                Environment.CurrentDirectory = _Katalog
            End Try
            ' "Dyżur" has no row in CDN.TypWyplata, so it is reported and payment 10 keeps a NULL
            ' value.
            Assert.Contains("Brak elementu: Dyżur", Status_Od(_Od))
            Assert.Equal(DBNull.Value, Wiersze(_Firma, "SELECT WPL_Wartosc FROM CDN.Wyplaty WHERE WPL_WplId = 10").Rows(0)(0))
        End Using
    End Sub

End Class
