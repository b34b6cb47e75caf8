''' <summary>
''' Keeps the current interface language, starting at PL, lets callers change it and passes the new
''' value to JK_Rejestry.Rejestr_Zapisz, and returns display text as given.
''' </summary>
Public Module Module_JK_Jezyk_Interfejsu
    Public Enum JK_Jezyk_Interfejsu_Enum
        PL
        DE
        US
        RU
    End Enum
    Private JK_Jezyk_Interfejsu As JK_Jezyk_Interfejsu_Enum = JK_Jezyk_Interfejsu_Enum.PL
    Private JK_Jezyk_Stream As New ArrayList
    Public Function JK_Jezyk_Interfejsu_Oddaj(ByVal _Tekst As String) As String
        ' The text is returned unchanged; the selected language is not read here.
        Return _Tekst
    End Function 'JK_Jezyk_Interfejsu_Oddaj
    Public Sub JK_Jezyk_Interfejsu_Ustaw(ByVal _JK_Jezyk_Interfejsu As JK_Jezyk_Interfejsu_Enum)
        JK_Jezyk_Interfejsu = _JK_Jezyk_Interfejsu
        ' The field is updated before this call, so it holds the new language even if saving
        ' fails.
        JK_Rejestry.Rejestr_Zapisz("Jezyk_Interfejsu", JK_Jezyk_Interfejsu, False)
    End Sub 'JK_Jezyk_Interfejsu_Ustaw
End Module
