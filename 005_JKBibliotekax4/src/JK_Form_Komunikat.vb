''' <summary>
''' Shows a message dialog whose three buttons close it with OK, No or Retry as the DialogResult.
''' Before closing, each button appends ID_Komunikatu to the "Pomijaj komunikaty nr" registry value
''' when the "don't show again" box is ticked. On load the form sizes itself to Label1 and the
''' visible buttons, copies the label text into TextBox1 and wires hover handlers and a mail link.
''' Two timers cooperate: one closes the window, and the other updates a countdown label from the
''' first timer's interval.
''' </summary>
Public Class JK_Form_Komunikat

    ''' <summary>
    ''' Only IDs of 0 or more are written to the skip list, so the default -1 keeps the checkbox
    ''' from recording anything.
    ''' </summary>
    Public ID_Komunikatu As Integer = -1 '-1 nieistnieje, 0 - nieokreślone, to ta dana  + Form_Komunikat.ID_Komunikatu
    ''' <summary>
    ''' Counts Timer_Odswiez ticks; the countdown text subtracts this value from the close timer's
    ''' interval in whole seconds.
    ''' </summary>
    Dim _Czas_Wyswietlania As Integer = 0

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If ID_Komunikatu > -1 Then
            If CheckBox_NiePokazujWiecej.Checked = True Then
                ' The stored list, read with "0" as the default, goes through JK_LastChar with ","
                ' before the ID is appended and saved.
                JK_Rejestry.Rejestr_Zapisz("Pomijaj komunikaty nr", JK_LastChar(JK_Rejestry.Rejestr_Odczytaj_DopiszJakNieMa("Pomijaj komunikaty nr", "0").ToString, ",") & ID_Komunikatu, False)
            End If
        End If
        DialogResult = System.Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NO_Button.Click
        If ID_Komunikatu > -1 Then
            If CheckBox_NiePokazujWiecej.Checked = True Then
                JK_Rejestry.Rejestr_Zapisz("Pomijaj komunikaty nr", JK_LastChar(JK_Rejestry.Rejestr_Odczytaj_DopiszJakNieMa("Pomijaj komunikaty nr", "0").ToString, ",") & ID_Komunikatu, False)
            End If
        End If
        DialogResult = System.Windows.Forms.DialogResult.No
        Close()
    End Sub

    Private Sub Inne_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Inne_Button.Click
        If ID_Komunikatu > -1 Then
            If CheckBox_NiePokazujWiecej.Checked = True Then
                JK_Rejestry.Rejestr_Zapisz("Pomijaj komunikaty nr", JK_LastChar(JK_Rejestry.Rejestr_Odczytaj_DopiszJakNieMa("Pomijaj komunikaty nr", "0").ToString, ",") & ID_Komunikatu, False)
            End If
        End If
        DialogResult = System.Windows.Forms.DialogResult.Retry
        Close()
    End Sub

    ''' <summary>
    ''' Both Escape and Enter click OK, so either key returns OK and may also record the ID.
    ''' </summary>
    Private Sub JK_Form_Komunikat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            OK_Button.PerformClick()
        ElseIf e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Enter Then
            OK_Button.PerformClick()
        End If
    End Sub

    Private Sub Form_Komunikat_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Icon = JK_Ikona_Programu

        SS_Gorny.Visible = True
        SS_Dolny.Visible = False

        TSSL_Poczta.ToolTipText = "Wyślij zawartość okna pocztą."
        AddHandler TSSL_Poczta.Click, AddressOf TSSL_Poczta_Click

        AddHandler OK_Button.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler OK_Button.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave

        AddHandler NO_Button.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler NO_Button.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave

        AddHandler Inne_Button.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Inne_Button.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave

        ' Example: Label1 is 300×40, OK and NO (75 each) are visible and Inne is hidden. Height
        ' becomes 150 and is raised to 200; 400 > 200, so Width is 400.
        Height = Label1.Height + 110
        If Label1.Width + 100 > CInt(IIf(OK_Button.Visible = True, OK_Button.Width, 0)) + CInt(IIf(NO_Button.Visible = True, NO_Button.Width, 0)) + CInt(IIf(Inne_Button.Visible = True, Inne_Button.Width, 0)) + 50 Then
            Width = Label1.Width + 100
        Else
            Width = CInt(IIf(OK_Button.Visible = True, OK_Button.Width, 0)) + CInt(IIf(NO_Button.Visible = True, NO_Button.Width, 0)) + CInt(IIf(Inne_Button.Visible = True, Inne_Button.Width, 0)) + 50
        End If

        If Height < 200 Then Height = 200
        If Width < 400 Then Width = 400
        ' TextBox1 gets the same text as Label1.
        TextBox1.Text = Label1.Text
        Call OK_Button.Select()
    End Sub

    Private Sub TSSL_Poczta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Line breaks in the label text are replaced by JK_Poczta_CrLF, and the body ends with a
        ' prompt for the user's own description.
        JK_Wyslij_Poczte(JK_Poczta_Adres_Dla_Bledow, "Komunikat z aplikacji : " & My.Application.Info.AssemblyName.Trim, "Treść komunikatu : " & JK_Poczta_CrLF & JK_Poczta_CrLF & Replace(Label1.Text.Trim, vbCrLf, JK_Poczta_CrLF) & JK_Poczta_CrLF & JK_Poczta_CrLF + "Dodatkowy opis użytkownika : ", True)
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub Button_WyslijPoczte_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Timer_Czas_Do_zamkniecia_Okna_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Czas_Do_zamkniecia_Okna.Tick
        ' Closes without setting DialogResult here, unlike the buttons.
        Me.Close()
    End Sub


    Private Sub Timer_Odswiez_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Odswiez.Tick
        _Czas_Wyswietlania = _Czas_Wyswietlania + 1
        Try

            ' Find(...)(0) throws if no control has this name; the Catch handles that case.
            Dim Label_Odswiez As System.Windows.Forms.Label = CType(Me.Controls.Find("Label_Odswiez", True)(0), System.Windows.Forms.Label)
            With Label_Odswiez
                .Name = "Label_Odswiez"
                ' Integer division: with a 10000 ms interval and 3 ticks counted, this shows 7.
                .Text = "Okno zamknie się za: " & CType(Me.Timer_Czas_Do_zamkniecia_Okna.Interval \ 1000 - _Czas_Wyswietlania, String)
                .Refresh()
            End With
            Me.FlowLayoutPanel1.Refresh()

        Catch ex As Exception
            oo()
        End Try
        ' Processes pending window messages so the refreshed label is painted during this tick.
        Application.DoEvents()
    End Sub

    Private Sub CheckBox_NiePokazujWiecej_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_NiePokazujWiecej.CheckedChanged

    End Sub
End Class
