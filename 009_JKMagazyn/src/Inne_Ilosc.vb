''' <summary>
''' The manager's label (_MENAGER): the operator types the code to be taken as a scan; OK leaves
''' it in pom_IloscZbiorcza.
''' </summary>
Public Class Inne_Ilosc
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label_Opis As New Label With {.Text = "Wpisz kod / ilość:", .AutoSize = True, .Location = New Point(12, 15)}
    Friend WithEvents TextBox As New TextBox With {.Name = "TextBox", .Location = New Point(130, 12), .Width = 160}
    Friend WithEvents Button_OK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(12, 50)}
    Friend WithEvents Button_Anuluj As New Button With {.Text = "Anuluj", .DialogResult = DialogResult.Cancel, .Location = New Point(130, 50)}

    Public Sub New()
        Me.Text = "Inna ilość"
        Me.Name = "Inne_Ilosc"
        Me.ClientSize = New Size(310, 90)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.AcceptButton = Button_OK
        Me.CancelButton = Button_Anuluj
        Me.Controls.AddRange(New Control() {Label_Opis, TextBox, Button_OK, Button_Anuluj})
    End Sub

    Private Sub Inne_Ilosc_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Cleared on every showing, so the field never starts with the previous entry.
        TextBox.Text = ""
        TextBox.Select()
    End Sub

    Private Sub Inne_Ilosc_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Written only when closing with OK, which is the button or Enter through AcceptButton;
        ' Cancel, Esc or the close box leave pom_IloscZbiorcza unchanged, and the entry is
        ' trimmed, so " 5 " is kept as "5".
        If Me.DialogResult = DialogResult.OK Then pom_IloscZbiorcza = TextBox.Text.Trim
    End Sub
End Class
