Public Class Form_test

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim _Rozmiar_Czcionki As Single
        Dim _Sprawdzam As Boolean = False
        Dim _Podbijaj As Single = 1.0

        ' The size grows one point per step from 1 until the text overflows the button's height or
        ' width, then steps back to the last size that fits; a zero-sized button stops after the
        ' first step.
        Do While _Sprawdzam = False
            _Rozmiar_Czcionki += _Podbijaj
            Dim MojaCzcionka As Font = New Font(Button1.Font.Name, _Rozmiar_Czcionki)
            Dim newSize As Size = TextRenderer.MeasureText(Button1.Text, MojaCzcionka)
            MojaCzcionka.Dispose()
            If (newSize.Height > Button1.Height) Or (newSize.Width > Button1.Width) Or Button1.Height = 0 Or Button1.Width = 0 Then
                _Sprawdzam = True
                _Rozmiar_Czcionki -= _Podbijaj
            End If
        Loop
        If _Rozmiar_Czcionki > 0 Then
            Button1.Font = New Font(Button1.Font.Name, _Rozmiar_Czcionki)
            Application.DoEvents()
        End If
    End Sub
    
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Resets to 16 points, not the designer's 15.75.
        Button1.Font = New Font(Button1.Font.Name, 16)
        Application.DoEvents()
    End Sub
End Class
