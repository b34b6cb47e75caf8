' Test helper: starts LANLEVIK as its own start does, with the command line it was given, after the
' test's own call sets the licensed state (options from LANLEVIK_OPCJE_LICENCJI); the licence
' server is never reached. Its settings are those of the key LANLEVIK_Start, written by the test.
' LANLEVIK_OKNO ("Pole=wartość;...;Przycisk") fills a settings dialog and clicks its button, as a user would.
Module Program
    Private WithEvents _Timer As New System.Windows.Forms.Timer With {.Interval = 300}

    Sub Main()
        Dim _Forma As New Global.LANLEVIK.LANLEVIK
        If Environment.GetEnvironmentVariable("LANLEVIK_OKNO") IsNot Nothing Then _Timer.Start()
        JK_Bibliotekax_4.Module_JK_Licencja._Czy_Wersja_Demo = False
        JK_Bibliotekax_4.Module_JK_Licencja._Licencja_WersjaNr = CInt(Environment.GetEnvironmentVariable("LANLEVIK_OPCJE_LICENCJI"))
        System.Windows.Forms.Application.Run(_Forma)
    End Sub

    Private Sub _Timer_Tick(sender As Object, e As EventArgs) Handles _Timer.Tick
        Dim _Kroki As String() = Environment.GetEnvironmentVariable("LANLEVIK_OKNO").Split(";"c)
        For Each _Okno As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms
            If Not _Okno.Modal OrElse _Okno.Controls.Find(_Kroki.Last, True).Length = 0 Then Continue For
            _Timer.Stop()
            For Each _Krok In _Kroki.Take(_Kroki.Length - 1)
                Dim _Pole = _Okno.Controls.Find(_Krok.Split("="c)(0), True)(0)
                If TypeOf _Pole Is System.Windows.Forms.NumericUpDown Then CType(_Pole, System.Windows.Forms.NumericUpDown).Value = CDec(_Krok.Split("="c)(1)) Else _Pole.Text = _Krok.Split("="c)(1)
            Next
            CType(_Okno.Controls.Find(_Kroki.Last, True)(0), System.Windows.Forms.Button).PerformClick()
            Exit For
        Next
    End Sub
End Module
