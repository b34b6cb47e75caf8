' Modal number-entry dialog. The caller reads the value from NumericUpDown once the form returns
' OK or Cancel through DialogResult. Load attaches the shared hover handlers to both buttons and
' then clears _load. That flag gates the caption-driven resize, so the resize only runs after the
' form has loaded.
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Public Class JK_Form_Wprowadz_Liczba
    ''' <summary>
    ''' Stays True until Load finishes, so caption text set before the form is shown does not
    ''' trigger a resize.
    ''' </summary>
    Dim _load As Boolean = True
    Private Sub Button_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub Form_Wprowadz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call JK_Czy_Demo_DLL("Form_Wprowadz_Load")

        AddHandler Button_OK.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_OK.MouseLeave, AddressOf JK_MouseLeave
        AddHandler Button_Zamknij.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_Zamknij.MouseLeave, AddressOf JK_MouseLeave

        _load = False
    End Sub

    Private Sub Label_Grupy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Grupy.Click

    End Sub
    Private Sub Label_Grupy_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Grupy.TextChanged
        If _load Then Exit Sub
        Call Label_Grupy.Refresh()
        ' The form width follows the caption; for example, a 200-pixel label gives a 250-pixel
        ' form.
        Me.Width = Label_Grupy.Width + 50
        Call Me.Refresh()
    End Sub

    Private Sub TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub NumericUpDown_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NumericUpDown.KeyDown
        ' Enter accepts and Escape cancels straight from the spinner; setting DialogResult on a
        ' modal form closes it.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Call Button_OK.PerformClick()
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button_Zamknij.PerformClick()

        End If
    End Sub

    Private Sub NumericUpDown_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumericUpDown.ValueChanged

    End Sub
End Class
