''' <summary>
''' Shows help text in a rich text box, loaded from an RTF file in the application folder named
''' after the assembly plus "_Pomoc.rtf".
''' </summary>
Public Class JK_Form_Pomoc
    Public _Plik_Pomocy As String
    Private Sub Button_Drukuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drukuj.Click

    End Sub
    Private Sub Form_Pomoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SS_Gorny.Visible = True
        SS_Dolny.Visible = False
        Me.Icon = JK_Ikona_Programu
        If Microsoft.VisualBasic.FileIO.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & "_Pomoc.rtf") Then
            RichTextBox1.LoadFile(My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & "_Pomoc.rtf")
        Else
            ' Without the file, the box shows plain text passed through JK_Jezyk_Interfejsu_Oddaj,
            ' naming the full path that was looked for.
            RichTextBox1.Text = JK_Jezyk_Interfejsu_Oddaj("Brak pliku pomocy!" & vbCrLf & vbCrLf & "Brakujący plik : " & My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & "_Pomoc.rtf")
        End If
        RichTextBox1.Refresh()
    End Sub

End Class
