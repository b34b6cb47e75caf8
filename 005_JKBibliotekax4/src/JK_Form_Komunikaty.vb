''' <summary>
''' Lista komunikatów z tabeli dbo.JK_Komunikaty o statusie 0 - tych samych, których obecność
''' sprawdza Sprawdz_Komunikaty przed pokazaniem okna. Okno tylko je wyświetla; statusu nie zmienia.
''' </summary>
Public Class JK_Form_Komunikaty

    Private Sub JK_Form_Komunikaty_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SS_Gorny.Visible = True
        SS_Dolny.Visible = False

        DGV.AutoGenerateColumns = False
        DGV.DataSource = Tabela_Select("JK_Komunikaty_ID, JK_Komunikaty_Data, JK_Komunikaty_Aplikacja, JK_Komunikaty_Stanowisko, JK_Komunikaty_Komunikat",
                                       "dbo.JK_Komunikaty", "JK_Komunikaty_Status = 0",
                                       "JK_Komunikaty_Data DESC", False, 0)
    End Sub

End Class
