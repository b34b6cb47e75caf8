' A dialog that sounds an alert when shown and lets the user choose parcel size A, B or C, storing
' the choice in the imported _Paczka_Gabaryt value before closing.
Imports JK_InPost_Paczkomaty.Module_InPost
Imports JK_InPost_Paczkomaty.Module_JK_PaczkomatyAPI
Public Class Paczka_Gabaryt

    Private Sub Komunikat1_Shown(ByVal sender As Object, _
                                 ByVal e As System.EventArgs) _
                             Handles Me.Shown
        ' Two tones of different pitch and length, then the system beep, signal that the form has
        ' appeared.
        Console.Beep(100, 400)
        Console.Beep(700, 300)
        Beep()

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Each button sets the size before closing, so closing the form any other way leaves
        ' _Paczka_Gabaryt at its earlier value.
        _Paczka_Gabaryt = JK_InPost_Paczkomaty.Module_JK_PaczkomatyAPI.Paczka_Gabaryt.A
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        _Paczka_Gabaryt = JK_InPost_Paczkomaty.Module_JK_PaczkomatyAPI.Paczka_Gabaryt.B
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        _Paczka_Gabaryt = JK_InPost_Paczkomaty.Module_JK_PaczkomatyAPI.Paczka_Gabaryt.C
        Me.Close()
    End Sub

End Class
