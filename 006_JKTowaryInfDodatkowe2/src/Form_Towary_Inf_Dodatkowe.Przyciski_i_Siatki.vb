' Backs a form for importing extra goods data (units, barcodes, attributes, descriptions,
' positioning, languages, groups) from a workbook into editable grids and saving it. The
' constructor registers sheet and column-map parameters, connects to the databases, makes sure the
' group-path SQL function exists and logs into the ERP, in that order. Import clears every grid
' and reloads through Wczytaj_XLS. Cell edits mark their row and enable Button_Zapisz, whose
' Enabled state also serves as the unsaved-changes flag that import checks before discarding the
' grids.
Imports JK_Bibliotekax_4

Partial Public Class Form_Towary_Inf_Dodatkowe
    Inherits JK_Bibliotekax_4.Form_Pusta

    Public WithEvents Button_Zapisz As System.Windows.Forms.Button
    Public WithEvents DGV_EAN As System.Windows.Forms.DataGridView
    Public WithEvents DGV_Atrybuty As System.Windows.Forms.DataGridView
    Public WithEvents DGV_Pozycjonowanie As System.Windows.Forms.DataGridView
    Public WithEvents DGV_Podstawowe As System.Windows.Forms.DataGridView
    Public WithEvents DGV_JM As System.Windows.Forms.DataGridView
    Public WithEvents DGV_Opisy As System.Windows.Forms.DataGridView
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Public WithEvents DGV_Jezyki As System.Windows.Forms.DataGridView
    Public WithEvents DGV_Grupy As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Reset to Nothing at the start of every import, so a groups table from an earlier load never
    ''' carries into the next one.
    ''' </summary>
    Dim pT_TwrGrupy As DataTable

    Public Sub New()

        InitializeComponent()

        ' Sheet names and column maps ("header in sheet;alias" joined by "#") read by Wczytaj_XLS.
        MyApp_Par_Dodatkowe.AddNew("Arkusz JM", "JM")
        ' Each map splits on "#" into pairs and each pair on ";", so the units map yields four
        ' pairs, and in every pair the sheet header equals its alias.
        MyApp_Par_Dodatkowe.AddNew("Arkusz JM - kolumny", "Twr_Kod;Twr_Kod#TwJZ_JM;TwJZ_JM#TwJZ_JMPrzelicznikL;TwJZ_JMPrzelicznikL#TwJZ_JMPrzelicznikM;TwJZ_JMPrzelicznikM")
        MyApp_Par_Dodatkowe.AddNew("Arkusz Kody Kreskowe", "Kody kreskowe")
        MyApp_Par_Dodatkowe.AddNew("Arkusz Kody Kreskowe - kolumny", "Twr_Kod;Twr_Kod#TwE_EAN;TwE_EAN#TwE_JM;TwE_JM#TwE_Domyslny;TwE_Domyslny")
        MyApp_Par_Dodatkowe.AddNew("Arkusz Atrybuty", "Atrybuty")
        MyApp_Par_Dodatkowe.AddNew("Arkusz Atrybuty - kolumny", "Twr_Kod;Twr_Kod#DeA_Kod;DeA_Kod#TwA_WartoscTxt;TwA_WartoscTxt")
        MyApp_Par_Dodatkowe.AddNew("Arkusz Opisy", "Opisy")
        MyApp_Par_Dodatkowe.AddNew("Arkusz Opisy - kolumny", "ESS_Nazwa;ESS_Nazwa#Jezyk;Jezyk#Twr_Kod;Twr_Kod#TwrJ_NazwaHTML;TwrJ_NazwaHTML#TwrJ_OpisHTML;TwrJ_OpisHTML")
        MyApp_Par_Dodatkowe.AddNew("Arkusz Pozycjonowanie", "Pozycjonowanie")
        MyApp_Par_Dodatkowe.AddNew("Arkusz Pozycjonowanie - kolumny", "ESS_Nazwa;ESS_Nazwa#Jezyk;Jezyk#Twr_Kod;Twr_Kod#TwrJ_MetaTytul;TwrJ_MetaTytul#TwrJ_Link;TwrJ_Link#TwrJ_MetaSlowaKluczowe;TwrJ_MetaSlowaKluczowe#TwrJ_MetaOpis;TwrJ_MetaOpis#TwrJ_OpisKrotki;TwrJ_OpisKrotki#TwrJ_Szukaj;TwrJ_Szukaj")
        MyApp_Par_Dodatkowe.AddNew("Arkusz Języki (nazwy/opisy)", "Języki")
        MyApp_Par_Dodatkowe.AddNew("Arkusz Języki (nazwy/opisy) - kolumny", "Jezyk;Jezyk#Twr_Kod;Twr_Kod#TwrJ_Nazwa;TwrJ_Nazwa#TwrJ_Opis;TwrJ_Opis")
        MyApp_Par_Dodatkowe.AddNew("Arkusz Grupy", "Grupy")
        MyApp_Par_Dodatkowe.AddNew("Arkusz Grupy - kolumny", "Twr_Kod;Twr_Kod#Grupa;Grupa")
        ' "Kod grupy": the sheet's group paths are made of group codes, otherwise of group names.
        MyApp_Par_Dodatkowe.AddNew("Kolumna grupy zawiera", "Kod grupy")

        _Bledy_Do_Logu = True
        Ustal_Connection(Me, True, "KB;KP", True)
        ' End stops the whole application, not only this form, when Ustal_Connection has left Tag
        ' False, so none of the database steps below runs without a connection.
        If Me.Tag = False Then

            End
        End If

        ' Read after the connection check and kept for the groups sheet, where it decides whether
        ' group paths are matched by code or by name.
        Kolumna_grupy_zawiera = JK_Rejestry.Rejestr_Odczytaj("Kolumna grupy zawiera", False)
        ' The group paths of the groups sheet (dbo.JK_fnTwrGrupy) ship with the program.
        If Module_JK_Tabele.Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_fnTwrGrupy]')").Rows.Count = 0 Then
            ' Runs only while sys.objects has no row for the function, so the script from the
            ' program folder is executed once per database; if JK_fnTwrGrupy.sql is absent,
            ' ReadAllText throws and the constructor fails.
            Module_JK_Tabele.Tabela_WykonajPolecenie(IO.File.ReadAllText(IO.Path.Combine(My.Application.Info.DirectoryPath, "JK_fnTwrGrupy.sql")))
        End If
        ' Groups are saved through the ERP (JK_OPT_Login in Zaspisz_zmiany).
        JK_Module_Optima.JK_CDN_LogowanieAutomatyczne1("KB;KP", Nothing)
    End Sub

    Private Sub Button_Zapisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zapisz.Click
        ' Save runs first, and only then is the button disabled, which marks the grids as having
        ' no pending edits.
        Zaspisz_zmiany()
        Button_Zapisz.Enabled = False
    End Sub

    ''' <summary>
    ''' Reloads the grids from a workbook the way the import does.
    ''' </summary>
    Private Sub Button_Odswiez_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Odswiez.Click
        ' Reuses the whole import path, including the unsaved-changes prompt and the clearing of
        ' every grid.
        Button_Importuj_Click(sender, e)
    End Sub

    Private Sub Button_Importuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Importuj.Click

        pT_TwrGrupy = Nothing

        If Button_Zapisz.Enabled = True Then
            ' Answering "Tak" saves before the grids are cleared; any other answer leaves the
            ' edits unsaved.
            If JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Pomaranczowy, JK_Funkcje_Graficzne._Ikona.ICO_Pytanie, "Uwaga", "|Istnieją nie zapisane dane!||Czy zapisać zmiany?", "Tak", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "Nie", JK_Funkcje_Graficzne._Button_Ikona.ICO_Zamknij) = Module_Komunikat.JK_Komunikat_DialogResult_Enum.Tak Then Zaspisz_zmiany()
            ' Disabled whatever the answer, so after "Nie" the pending edits are dropped by the
            ' clearing below.
            Button_Zapisz.Enabled = False
        End If

        CheckBox1.Checked = False

        ' DataSource is set to Nothing before Rows.Clear on every grid, because WinForms refuses
        ' to clear rows on a data-bound grid.
        DGV_Atrybuty.DataSource = Nothing
        DGV_Atrybuty.Rows.Clear()
        DGV_EAN.DataSource = Nothing
        DGV_EAN.Rows.Clear()
        DGV_JM.DataSource = Nothing
        DGV_JM.Rows.Clear()
        DGV_Opisy.DataSource = Nothing
        DGV_Opisy.Rows.Clear()
        DGV_Podstawowe.DataSource = Nothing
        DGV_Podstawowe.Rows.Clear()
        DGV_Pozycjonowanie.DataSource = Nothing
        DGV_Pozycjonowanie.Rows.Clear()
        DGV_Jezyki.DataSource = Nothing
        DGV_Jezyki.Rows.Clear()
        DGV_Grupy.DataSource = Nothing
        DGV_Grupy.Rows.Clear()

        ' Earlier status messages are cleared before Wczytaj_XLS starts, so only the new load's
        ' statuses are left.
        Form_Status_Kasuj_Poprzedne_Statusy()
        Wczytaj_XLS()


    End Sub

    Private Sub Button_Eksportuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Eksportuj.Click


    End Sub

    Private Sub DGV_Podstawowe_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles DGV_Podstawowe.CellParsing


    End Sub

    ''' <summary>
    ''' CellParsing fires when an edited value is committed, so each change marks its row for saving
    ''' and enables Button_Zapisz.
    ''' </summary>
    Private Sub DGV_JM_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles DGV_JM.CellParsing


        Button_Zapisz.Enabled = True
        ' Row Tag True is the per-row change mark; column 0 must be an image column to take the
        ' save icon.
        DGV_JM.Rows(e.RowIndex).Tag = True
        DGV_JM.Rows(e.RowIndex).Cells(0).Value = My.Resources.ZAPISZ_OK_16x16
        DGV_JM.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.LightGoldenrodYellow


    End Sub

    ''' <summary>
    ''' Same marking as for the units grid: enable save, tag the row, set the icon in column 0 and
    ''' highlight the edited cell.
    ''' </summary>
    Private Sub DGV_EAN_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles DGV_EAN.CellParsing

        Button_Zapisz.Enabled = True
        DGV_EAN.Rows(e.RowIndex).Tag = True
        DGV_EAN.Rows(e.RowIndex).Cells(0).Value = My.Resources.ZAPISZ_OK_16x16
        DGV_EAN.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.LightGoldenrodYellow

    End Sub

    ''' <summary>
    ''' Marks edited attribute rows the same way as the units and barcode grids.
    ''' </summary>
    Private Sub DGV_Atrybuty_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles DGV_Atrybuty.CellParsing


        Button_Zapisz.Enabled = True
        DGV_Atrybuty.Rows(e.RowIndex).Tag = True
        DGV_Atrybuty.Rows(e.RowIndex).Cells(0).Value = My.Resources.ZAPISZ_OK_16x16
        DGV_Atrybuty.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.LightGoldenrodYellow


    End Sub

    ''' <summary>
    ''' Marks edited description rows the same way, with column 0 again taking the icon.
    ''' </summary>
    Private Sub DGV_Opisy_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles DGV_Opisy.CellParsing

        Button_Zapisz.Enabled = True
        DGV_Opisy.Rows(e.RowIndex).Tag = True
        DGV_Opisy.Rows(e.RowIndex).Cells(0).Value = My.Resources.ZAPISZ_OK_16x16
        DGV_Opisy.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.LightGoldenrodYellow

    End Sub

    ''' <summary>
    ''' Marks edited positioning rows the same way.
    ''' </summary>
    Private Sub DGV_Pozycjonowanie_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles DGV_Pozycjonowanie.CellParsing

        Button_Zapisz.Enabled = True
        DGV_Pozycjonowanie.Rows(e.RowIndex).Tag = True
        DGV_Pozycjonowanie.Rows(e.RowIndex).Cells(0).Value = My.Resources.ZAPISZ_OK_16x16
        DGV_Pozycjonowanie.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.LightGoldenrodYellow

    End Sub

End Class
