' Test helper: starts LANLEVIK as its own start does, with the command line it was given, after the
' test's own call sets the licensed state (options from LANLEVIK_OPCJE_LICENCJI); the licence
' server is never reached. Its settings are those of the key LANLEVIK_Start, written by the test.
Module Program
    Sub Main()
        Dim _Forma As New Global.LANLEVIK.LANLEVIK
        JK_Bibliotekax_4.Module_JK_Licencja._Czy_Wersja_Demo = False
        JK_Bibliotekax_4.Module_JK_Licencja._Licencja_WersjaNr = CInt(Environment.GetEnvironmentVariable("LANLEVIK_OPCJE_LICENCJI"))
        System.Windows.Forms.Application.Run(_Forma)
    End Sub
End Module
