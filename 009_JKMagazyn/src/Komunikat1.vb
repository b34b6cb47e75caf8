''' <summary>
''' Beeps when shown, then counts _czas down to zero in Label_Czas, one step per timer tick; the
''' close button sets pom_komunikat before closing.
''' </summary>
Public Class Komunikat1
    Public _czas As Long = 2
    Private Sub Komunikat1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Label_Czas.Text = _czas & " s"
        Console.Beep(100, 400)
        Console.Beep(700, 300)
        Beep()
        Timer_Czas.Enabled = True
    End Sub
    Private Sub Timer_Czas_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Czas.Tick
        _czas = _czas - 1
        ' Clamps at zero so the label never shows a negative value: a tick at 0 gives -1, which is
        ' reset to 0.
        If _czas < 0 Then
            _czas = 0
        End If
        Label_Czas.Text = _czas & " s"
        If _czas <= 0 Then
        End If
    End Sub
    Private Sub Button_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click
        pom_komunikat = True
        Me.Close()
    End Sub
End Class
