''' <summary>
''' Umowa licencyjna albo warunki gwarancji (RTF w RichTextBox1, podstawia wołający).
''' Button_Akceptuje zwraca DialogResult.OK, Button_Zamknij i zamknięcie okna - Cancel.
''' Wołają: JK_Licencja_Akceptacja, JK_Gwarancja_Akceptacja oraz menu Form_Pusta (tylko podgląd).
''' </summary>
Public Class JK_Form_Licencja

    Private Sub JK_Form_Licencja_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SS_Gorny.Visible = True
        SS_Dolny.Visible = False
    End Sub

End Class
