''' <summary>
''' Parcel count for the GLS file: starts at the count worked out from the weight
''' (JK_Magazyn._pom_ilosc_paczek) and gives the operator's choice back there on OK.
''' </summary>
Public Class Ilosc_Paczek
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label_Opis As New Label With {.Text = "Ilość paczek:", .AutoSize = True, .Location = New Point(12, 15)}
    Friend WithEvents NumericUpDown_Ilosc As New NumericUpDown With {.Minimum = 1, .Maximum = 999, .Location = New Point(110, 12), .Width = 80}
    Friend WithEvents Button_OK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(12, 50)}
    Friend WithEvents Button_Anuluj As New Button With {.Text = "Anuluj", .DialogResult = DialogResult.Cancel, .Location = New Point(115, 50)}

    Public Sub New()
        Me.Text = "Ilość paczek"
        Me.Name = "Ilosc_Paczek"
        Me.ClientSize = New Size(210, 90)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.AcceptButton = Button_OK
        Me.CancelButton = Button_Anuluj
        Me.Controls.AddRange(New Control() {Label_Opis, NumericUpDown_Ilosc, Button_OK, Button_Anuluj})
    End Sub

    Private Sub Ilosc_Paczek_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Filled in on Shown rather than in the constructor, so each showing reads the current
        ' count; Math.Max lifts 0 or a negative count to the minimum of 1.
        NumericUpDown_Ilosc.Value = Math.Max(1, JK_Magazyn._pom_ilosc_paczek)
        NumericUpDown_Ilosc.Select()
    End Sub

    ''' <summary>
    ''' Only the OK button writes the count back, so Cancel or Esc keeps the count worked out from
    ''' the weight.
    ''' </summary>
    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' The Click handler runs before the button's DialogResult closes the form, so the caller
        ' sees the new count once ShowDialog returns.
        JK_Magazyn._pom_ilosc_paczek = CInt(NumericUpDown_Ilosc.Value)
    End Sub
End Class
