Public Module Module_JK_Progres

    ''' <summary>The progress window the programs show with JK_Progres_Pokaz_Center_Form.</summary>
    Public JK_Progres As New JK_Progress

    ''' <summary>
    ''' Pokazuje okno postępu na środku formatki wołającej (bez blokowania jej kodu).
    ''' </summary>
    Public Sub JK_Progres_Pokaz_Center_Form(ByVal _Forma As Form, ByVal _Progres As JK_Progress)
        If Not IsNothing(_Forma) Then
            _Progres.Left = _Forma.Left + (_Forma.Width - _Progres.Width) \ 2
            _Progres.Top = _Forma.Top + (_Forma.Height - _Progres.Height) \ 2
        End If
        _Progres.Show()
        _Progres.Refresh()
        Application.DoEvents()
    End Sub

    Public Sub JK_Progres_Ukryj(ByVal _Progres As JK_Progress)
        _Progres.Hide()
        Application.DoEvents()
    End Sub

End Module
