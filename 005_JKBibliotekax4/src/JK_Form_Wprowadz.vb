''' <summary>
''' Input dialog that remembers where it was placed. Its position is stored as "left,top" under the
''' key JK_Form_Wprowadz_Position and restored on load. On each activation its width is refitted to
''' the label. Enter confirms the dialog and Escape triggers the close strip item.
''' </summary>
Public Class JK_Form_Wprowadz

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Rejestr_Zapisz("JK_Form_Wprowadz_Position", (Me.Left & "," & Me.Top), False)

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Form_Wprowadz_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated


        Me.Label.Refresh()
        ' Width is 308 when the form is narrower than 308 or the label plus a 50 margin is under
        ' 308; a 400-wide label on a 320-wide form gives 450.
        If (Me.Width < 308) Or ((Me.Label.Width + 50) < 308) Then
            Me.Width = 308
        Else
            Me.Width = Me.Label.Width + 50
        End If
        Me.Height = 169
        Me.Refresh()
    End Sub
    Private Sub JK_Form_Wprowadz_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saving here too keeps the position when the dialog closes without OK.
        Rejestr_Zapisz("JK_Form_Wprowadz_Position", (Me.Left & "," & Me.Top), False)

    End Sub
    Private Sub Form_Wprowadz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SS_Gorny.Visible = True
        SS_Dolny.Visible = False
        Me.Height = 169
        ' The default "0,0" is used and written when the key is missing; the parts are converted
        ' to Left and Top implicitly.
        Dim _Rozmiar_Okna() As String = Rejestr_Odczytaj_DopiszJakNieMa("JK_Form_Wprowadz_Position", "0,0").ToString.Trim.Split(",")

        Me.Left = _Rozmiar_Okna(0)
        Me.Top = _Rozmiar_Okna(1)

        Call JK_Czy_Demo_DLL("Form_Wprowadz_Load")

        AddHandler Button_OK.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_OK.MouseLeave, AddressOf JK_MouseLeave

    End Sub

    Private Sub Label_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label.Click

    End Sub

    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox.KeyDown
        ' Clicking OK saves the position and sets the same result again.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Button_OK.PerformClick()
        ElseIf e.KeyCode = Keys.Escape Then
            TSSL_Zamknij.PerformClick()
        End If
    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox.KeyPress
    End Sub

    Private Sub TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox.TextChanged

    End Sub

End Class
