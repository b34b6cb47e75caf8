''' <summary>
''' Okno mapowania dwóch list: w wierszu każdy element pierwszej listy, obok wybór elementu
''' drugiej (na start element na tej samej pozycji albo _Wybor_2, gdy podano). Mapowanie po OK
''' oddaje Mapowanie (pary: element 1, element 2).
''' </summary>
Public Class JK_Mapowanie
    Inherits Form

    ''' <summary>
    ''' Rows can't be added or deleted by the user, so Mapowanie always returns exactly one pair per
    ''' element of _Lista_1.
    ''' </summary>
    Public ReadOnly DGV As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    Public ReadOnly Label_Opis As New Label With {.Dock = DockStyle.Top, .AutoSize = False, .Height = 30}
    ''' <summary>
    ''' The button's DialogResult closes a modal ShowDialog with OK without any click handler.
    ''' AcceptButton makes Enter do the same.
    ''' </summary>
    Public ReadOnly Button_OK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}

    Public Sub New(_Tytul As String, _Opis As String, _Naglowek_1 As String, _Lista_1 As IEnumerable(Of String), _Wybor_1 As String, _Naglowek_2 As String, _Lista_2 As IEnumerable(Of String), _Wybor_2 As String)
        Text = _Tytul
        Label_Opis.Text = _Opis
        Width = 500 : Height = 350
        StartPosition = FormStartPosition.CenterParent
        AcceptButton = Button_OK
        ' _Lista_2 is enumerated only once here, because the items, Contains and index access
        ' below all reuse the list.
        Dim _Elementy_2 As List(Of String) = _Lista_2.ToList
        DGV.Columns.Add(New DataGridViewTextBoxColumn With {.Name = "Kolumna_1", .HeaderText = _Naglowek_1, .ReadOnly = True})
        Dim _Kolumna_2 As New DataGridViewComboBoxColumn With {.Name = "Kolumna_2", .HeaderText = _Naglowek_2}
        _Kolumna_2.Items.AddRange(_Elementy_2.ToArray)
        DGV.Columns.Add(_Kolumna_2)
        Dim i As Integer = 0
        For Each _Element As String In _Lista_1
            ' _Wybor_2, when present in list 2, preselects every row. Otherwise rows pair by
            ' position: with list 2 {"A","B"} and three rows, the rows get A, B and Nothing, and
            ' the third is left empty.
            Dim _Wybor As Object = If(_Wybor_2 <> "" AndAlso _Elementy_2.Contains(_Wybor_2), _Wybor_2, If(i < _Elementy_2.Count, _Elementy_2(i), Nothing))
            DGV.Rows.Add(_Element, _Wybor)
            i += 1
        Next
        If _Wybor_1 <> "" Then
            For Each _Wiersz As DataGridViewRow In DGV.Rows
                ' The cursor goes to the column-2 cell of the row whose element equals _Wybor_1.
                ' If several rows match, the last one wins.
                If _Wiersz.Cells(0).Value = _Wybor_1 Then DGV.CurrentCell = _Wiersz.Cells(1)
            Next
        End If
        ' The Fill grid is added before the docked label and button, so under WinForms docking
        ' order it takes only the space they leave.
        Controls.Add(DGV)
        Controls.Add(Label_Opis)
        Controls.Add(Button_OK)
    End Sub

    Public ReadOnly Property Mapowanie As List(Of String())
        Get
            ' An empty selection gives "" as the second element. Pairs follow the grid's row
            ' order.
            Return DGV.Rows.Cast(Of DataGridViewRow).Select(Function(w) New String() {w.Cells(0).Value & "", w.Cells(1).Value & ""}).ToList
        End Get
    End Property
End Class
