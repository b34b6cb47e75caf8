' Manages the operator accounts stored in JK_Operatorzy for the running application, with every
' query filtered by the assembly name in the Aplikacja column. DGV1 lists the operator codes.
' Selecting a row enables the password-reset and delete buttons and fills DGV2 with that
' operator's parameters. Editing a DGV2 cell reveals the save button, which writes each DGV2 value
' back to a numbered ParamT_ column of the operator still selected in DGV1.
Option Explicit On
Public Class JK_Form_Operatorzy
    Private Sub Form_Operatorzy_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
    Private Sub Form_Operatorzy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SS_Dolny.Visible = False
        JK_Czy_Demo_DLL("Form_Operatorzy_Load")
        Icon = JK_Module1.JK_Ikona_Programu
        ' Runs before Podstaw_DGV1, so it executes ahead of the form's first query on
        ' JK_Operatorzy.
        Tabela_JK_Operatorzy()
        Podstaw_DGV1()
    End Sub
    Private Sub Form_Operatorzy_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
    End Sub
    ''' <summary>
    ''' Doubles every apostrophe so a value can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil. Convert.ToString turns Nothing or DBNull into an empty string.
    ''' </summary>
    Private Function Tekst_SQL(ByVal Wartosc As Object) As String
        Return Convert.ToString(Wartosc).Replace("'", "''")
    End Function
    ''' <summary>
    ''' Loads only the Operator column for this application. Turning off AutoGenerateColumns keeps
    ''' the designer-defined DGV1_Operator column as the only display. ClearSelection leaves no row
    ''' chosen after a rebind.
    ''' </summary>
    Private Sub Podstaw_DGV1()
        Dim TB_Operatorzy As DataTable = Tabela_Select("Operator", "JK_Operatorzy",
                                                 "Aplikacja='" & My.Application.Info.AssemblyName & "'", "Operator", False, 0)
        DGV1.AutoGenerateColumns = False
        DGV1.DataSource = TB_Operatorzy
        DGV1.ClearSelection()
    End Sub
    Private Sub Button_Dodaj_Click(sender As Object, e As EventArgs) Handles Button_Dodaj.Click
        Dim FRM_Pyt As New JK_Form_Wprowadz
        FRM_Pyt.Label.Text = "Kod nowego operatora : "
        If FRM_Pyt.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' The new record stores the trimmed code and an empty Haslo for the current
            ' application, and the list is reloaded afterwards.
            Tabela_Insert("JK_Operatorzy", "Aplikacja, Operator, Haslo",
                                           "'" & My.Application.Info.AssemblyName & "','" & Tekst_SQL(FRM_Pyt.TextBox.Text.Trim) & "',''", "ID", "ID", False, 0)
            Podstaw_DGV1()
            Button_Zapisz.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' A record is identified by Aplikacja plus Operator. After the user confirms, Haslo is set to
    ''' an empty string for the selected operator only.
    ''' </summary>
    Private Sub Button_Skasuj_Haslo_Click(sender As Object, e As EventArgs) Handles Button_Skasuj_Haslo.Click
        If DGV1.SelectedRows.Count > 0 Then
            If JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Uwaga", "||Czy skasować hasło operatora : " & DGV1.SelectedRows(0).Cells.Item("DGV1_Operator").Value & " ?", "Tak", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "Nie", JK_Funkcje_Graficzne._Button_Ikona.ICO_Zamknij, True, -1, Windows.Forms.DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak) = Windows.Forms.DialogResult.OK Then
                Module_JK_Tabele.Tabela_WykonajPolecenie("Update JK_Operatorzy set Haslo=''" &
                                                         " where Aplikacja='" & My.Application.Info.AssemblyName & "' and Operator='" & Tekst_SQL(DGV1.SelectedRows(0).Cells.Item("DGV1_Operator").Value) & "'", False, 0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same confirm-then-key pattern as the password reset, then rebuilds DGV1 so the
    ''' removed operator disappears from the list.
    ''' </summary>
    Private Sub Button_Usun_Click(sender As Object, e As EventArgs) Handles Button_Usun.Click
        If DGV1.SelectedRows.Count > 0 Then
            If JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Uwaga", "||Czy usunąć operatora : " & DGV1.SelectedRows(0).Cells.Item("DGV1_Operator").Value & " ?", "Tak", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "Nie", JK_Funkcje_Graficzne._Button_Ikona.ICO_Zamknij, True, -1, Windows.Forms.DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak) = Windows.Forms.DialogResult.OK Then
                Module_JK_Tabele.Tabela_WykonajPolecenie("Delete JK_Operatorzy" &
                                                         " where Aplikacja='" & My.Application.Info.AssemblyName & "' and Operator='" & Tekst_SQL(DGV1.SelectedRows(0).Cells.Item("DGV1_Operator").Value) & "'", False, 0)
                Podstaw_DGV1()
            End If
        End If
    End Sub
    Private Sub Button_Zamknij_Click(sender As Object, e As EventArgs) Handles Button_Zamknij.Click
        Close()
    End Sub
    ''' <summary>
    ''' Keeps the action buttons and DGV2 in step with DGV1. With no selection, the buttons are
    ''' disabled and the parameter grid is emptied.
    ''' </summary>
    Private Sub DGV1_SelectionChanged(sender As Object, e As EventArgs) Handles DGV1.SelectionChanged
        If DGV1.SelectedRows.Count > 0 Then
            Button_Skasuj_Haslo.Enabled = True
            Button_Usun.Enabled = True
            Podstaw_DGV2()
        Else
            Button_Skasuj_Haslo.Enabled = False
            Button_Usun.Enabled = False
            DGV2.Rows.Clear()
        End If
    End Sub

    Private Sub DGV2_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DGV2.CellBeginEdit
    End Sub
    Private Sub DGV2_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DGV2.CellEndEdit
        Button_Zapisz.Visible = True
    End Sub
    ''' <summary>
    ''' Grid row X1 maps to column ParamT_(X1+1), so the third row is written to ParamT_3. One
    ''' UPDATE is issued per row, keyed by the operator selected in DGV1.
    ''' </summary>
    Private Sub Button_Zapisz_Click(sender As Object, e As EventArgs) Handles Button_Zapisz.Click
        For X1 As Integer = 0 To DGV2.RowCount - 1
            Tabela_WykonajPolecenie(" update JK_Operatorzy set ParamT_" & CStr(X1 + 1) & " = '" & Tekst_SQL(DGV2.Rows(X1).Cells("DGV2_Wartosc").Value) & "' where Aplikacja='" & My.Application.Info.AssemblyName & "' and Operator='" & Tekst_SQL(DGV1.SelectedRows(0).Cells.Item("DGV1_Operator").Value) & "'", False, 0)
        Next
        Button_Zapisz.Visible = False
        JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Szary, JK_Funkcje_Graficzne._Ikona.ICO_Informacja, "", "||Zmiany zostaną wprowadzone po ponownym zalogowaniu operatora.", "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
    End Sub

    ''' <summary>
    ''' Builds one row per entry in Operatorzy_Parametry. Each row pairs the entry's label with the
    ''' matching ParamT_ value from the first returned record, so a matching JK_Operatorzy record
    ''' must exist for the selected operator.
    ''' </summary>
    Private Sub Podstaw_DGV2()
        DGV2.Rows.Clear()
        Dim TB_Operatorzy As DataTable = Tabela_Select("*", "JK_Operatorzy",
                                                 "Aplikacja='" & My.Application.Info.AssemblyName & "' and Operator='" & Tekst_SQL(DGV1.SelectedRows(0).Cells.Item("DGV1_Operator").Value) & "'", "", False, 0)
        For X1 As Integer = 0 To Operatorzy_Parametry.Count - 1
            Dim linia() As Object = {Operatorzy_Parametry.Item(X1), TB_Operatorzy.Rows(0).Item("ParamT_" & CStr(X1 + 1))}
            DGV2.Rows.Add(linia)
        Next
    End Sub

    Private Sub DGV1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV1.CellContentClick
    End Sub
End Class
