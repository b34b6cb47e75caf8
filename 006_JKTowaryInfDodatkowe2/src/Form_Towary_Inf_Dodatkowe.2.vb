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

    Dim pT_TwrGrupy As DataTable

    Private Sub Button_Importuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Importuj.Click

        ' Reset so the new import does not reuse the previous import's group table.
        pT_TwrGrupy = Nothing

        ' Button_Zapisz.Enabled doubles as the unsaved-changes flag, and the CellParsing handlers
        ' set it. Prompting here matters because the grids are cleared below and any unsaved edits
        ' would be lost.
        If Button_Zapisz.Enabled = True Then
            If JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Warning, JK_Funkcje_Graficzne._Ikona.Question, "Uwaga", "|Istnieją nie zapisane dane!||Czy zapisać zmiany?", "Tak", JK_Funkcje_Graficzne._Button_Ikona.OK, "Nie", JK_Funkcje_Graficzne._Button_Ikona.Close) = Module_Komunikat.JK_Komunikat_DialogResult_Enum.Tak Then Zaspisz_zmiany()
            ' Disabled whatever the answer, so choosing "Nie" throws the pending edits away.
            Button_Zapisz.Enabled = False
        End If

        CheckBox1.Checked = False

        ' DataSource is cleared before Rows.Clear because clearing the rows of a data-bound grid
        ' throws InvalidOperationException.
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

        ' Old statuses are removed first so only this import's messages are shown.
        Form_Status_Kasuj_Poprzedne_Statusy()
        Wczytaj_XLS()


    End Sub

    Private Sub Button_Eksportuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Eksportuj.Click


    End Sub

    Private Sub DGV_Podstawowe_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles DGV_Podstawowe.CellParsing


    End Sub

    ''' <summary>
    ''' CellParsing fires only when a user commits a typed value, so values loaded by the import
    ''' never mark a row.
    ''' </summary>
    Private Sub DGV_JM_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles DGV_JM.CellParsing


        Button_Zapisz.Enabled = True
        ' Tag = True marks the row for saving. Column 0 must be an image column to hold the icon,
        ' and the colour marks the edited cell.
        DGV_JM.Rows(e.RowIndex).Tag = True
        DGV_JM.Rows(e.RowIndex).Cells(0).Value = My.Resources.ZAPISZ_OK_16x16
        DGV_JM.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.LightGoldenrodYellow


    End Sub

    Private Sub DGV_EAN_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles DGV_EAN.CellParsing

        Button_Zapisz.Enabled = True
        DGV_EAN.Rows(e.RowIndex).Tag = True
        DGV_EAN.Rows(e.RowIndex).Cells(0).Value = My.Resources.ZAPISZ_OK_16x16
        DGV_EAN.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.LightGoldenrodYellow

    End Sub

    Private Sub DGV_Atrybuty_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles DGV_Atrybuty.CellParsing


        Button_Zapisz.Enabled = True
        DGV_Atrybuty.Rows(e.RowIndex).Tag = True
        DGV_Atrybuty.Rows(e.RowIndex).Cells(0).Value = My.Resources.ZAPISZ_OK_16x16
        DGV_Atrybuty.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.LightGoldenrodYellow


    End Sub

    Private Sub DGV_Opisy_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles DGV_Opisy.CellParsing

        Button_Zapisz.Enabled = True
        DGV_Opisy.Rows(e.RowIndex).Tag = True
        DGV_Opisy.Rows(e.RowIndex).Cells(0).Value = My.Resources.ZAPISZ_OK_16x16
        DGV_Opisy.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.LightGoldenrodYellow

    End Sub

    Private Sub DGV_Pozycjonowanie_CellParsing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellParsingEventArgs) Handles DGV_Pozycjonowanie.CellParsing

        Button_Zapisz.Enabled = True
        DGV_Pozycjonowanie.Rows(e.RowIndex).Tag = True
        DGV_Pozycjonowanie.Rows(e.RowIndex).Cells(0).Value = My.Resources.ZAPISZ_OK_16x16
        DGV_Pozycjonowanie.Rows(e.RowIndex).Cells(e.ColumnIndex).Style.BackColor = Color.LightGoldenrodYellow

    End Sub

End Class
