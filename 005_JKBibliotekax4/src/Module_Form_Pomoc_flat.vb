Imports System.Data.OleDb
Module Module_Form_Pomoc_flat

    Sub Pokaz_Pomoc_flat(ByVal _Plik_Pomocy As String)
        Call JK_Czy_Demo_DLL("Pokaz_Pomoc")
        Dim _Form_Pomoc As New JK_Form_Pomoc

        ' Same path rule as the Load handler of JK_Form_Pomoc, which loads the file again when the
        ' form is shown, so both paths must stay identical.
        If Microsoft.VisualBasic.FileIO.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & "_Pomoc.rtf") Then
            _Form_Pomoc.RichTextBox1.LoadFile(My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & "_Pomoc.rtf")
        Else
            _Form_Pomoc.RichTextBox1.Text = JK_Jezyk_Interfejsu_Oddaj("Brak pliku pomocy!" & vbCrLf & vbCrLf & "Brakujący plik : " & My.Application.Info.DirectoryPath & "\" & My.Application.Info.AssemblyName & "_Pomoc.rtf")

        End If

        _Form_Pomoc.RichTextBox1.Refresh()

    End Sub
End Module
