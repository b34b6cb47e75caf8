' Shows a message window unless its ID is on the registry list of suppressed messages, in which
' case the caller's default answer comes back at once. Otherwise it fills in a JK_Form_Komunikat:
' the text, the background, up to three buttons with icons, and the main icon. With no display
' time the window is modal, and the chosen DialogResult is returned after the form is disposed.
' With a display time it is shown non-modal with a countdown, and the function returns without a
' value.
Imports System.Windows.Forms

Public Module Module_Komunikat

    ''' <summary>The answers of JK_Komunikat: Tak is its first (OK) button.</summary>
    Public Enum JK_Komunikat_DialogResult_Enum
        Tak = DialogResult.OK
    End Enum

    ''' <summary>_Okno_Nadrzedne: okno, nad którym pokazać komunikat (Nothing - bieżące aktywne).</summary>
    Public Function JK_Komunikat(_Tlo As JK_Funkcje_Graficzne._Tlo, _Ikona As JK_Funkcje_Graficzne._Ikona, _Nazwa As String, _Tekst As String, Optional _Button_OK As String = "", Optional _Button_OK_ICO As JK_Funkcje_Graficzne._Button_Ikona = JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, Optional _Button_Cancel As String = "", Optional _Button_Cancel_ICO As JK_Funkcje_Graficzne._Button_Ikona = JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Optional _Czy_Koperta As Boolean = True, Optional _ID_Komunikatu As Integer = -1, Optional _Domyslna_Wartosc_DialogResult As DialogResult = DialogResult.OK, Optional _Czas_Wyswietlania As Integer = -1, Optional _Button_Inne As String = "", Optional _Button_Inne_ICO As JK_Funkcje_Graficzne._Button_Ikona = JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, Optional _Okno_Nadrzedne As IWin32Window = Nothing) As System.Windows.Forms.DialogResult

        ' Sprawdza czy wyświetlanie tego komunikatu nie zostało wstrzymane
        Dim _Pomijane_ID() As String = Rejestr_Odczytaj_DopiszJakNieMa("Pomijaj komunikaty nr", "0").ToString.Trim().Split(","c)
        ' The registry value is a comma-separated list of IDs, with "0" as the fallback. Only the
        ' whole string is trimmed, so "3,17" suppresses ID 17, but "3, 17" yields " 17", which
        ' does not match.
        If Array.IndexOf(_Pomijane_ID, _ID_Komunikatu.ToString) > -1 Then
            Return _Domyslna_Wartosc_DialogResult
        End If

        Dim frm As New JK_Form_Komunikat

        If _Czas_Wyswietlania > -1 Then
            ' The display time is given in seconds and the timer needs milliseconds, so 5 becomes
            ' 5000.
            frm.Timer_Czas_Do_zamkniecia_Okna.Interval = _Czas_Wyswietlania * 1000
            frm.Timer_Czas_Do_zamkniecia_Okna.Enabled = True
        End If

        ' The "don't show again" box appears only for messages that have an ID, because only those
        ' can be matched by the skip list above.
        frm.CheckBox_NiePokazujWiecej.Visible = _ID_Komunikatu > -1
        frm.ID_Komunikatu = _ID_Komunikatu
        frm.TSSL_Poczta.Visible = _Czy_Koperta

        ' A leading "~" or "#" marker is dropped together with the character after it, so "~ Błąd"
        ' becomes "Błąd" and "#1Tekst" becomes "Tekst".
        If Mid(_Tekst, 1, 1) = "~" Or Mid(_Tekst, 1, 1) = "#" Then
            _Tekst = Mid(_Tekst, 3)
        End If
        ' A "|" in the text starts a new line, so "A|B" is shown on two lines.
        frm.Label1.Text = Replace(_Tekst, "|", vbCrLf)
        Select Case _Tlo
            Case JK_Funkcje_Graficzne._Tlo.Czerwony
                frm.BackgroundImage = My.Resources.Czerwony
            Case JK_Funkcje_Graficzne._Tlo.Zielony
                frm.BackgroundImage = My.Resources.Zielony
            Case JK_Funkcje_Graficzne._Tlo.Niebieski
                frm.BackgroundImage = My.Resources.Grad_niebieski_Jasny31
            Case JK_Funkcje_Graficzne._Tlo.Szary
                frm.BackgroundImage = My.Resources.Szary
            Case JK_Funkcje_Graficzne._Tlo.Pomaranczowy
                frm.BackgroundImage = My.Resources.Grad_niebieski_Jasny31
            Case JK_Funkcje_Graficzne._Tlo.Rozowy
                frm.BackgroundImage = My.Resources.Grad_niebieski_Jasny31
            Case Else
                frm.BackgroundImage = My.Resources.Grad_niebieski_Jasny31
        End Select

        ' The same icon mapping is repeated for all three buttons. Any value not listed, including
        ' ICO_Brak, clears the image.
        frm.OK_Button.Text = _Button_OK
        Select Case _Button_OK_ICO
            Case JK_Funkcje_Graficzne._Button_Ikona.ICO_OK
                frm.OK_Button.Image = My.Resources.OK
            Case JK_Funkcje_Graficzne._Button_Ikona.ICO_Zamknij
                frm.OK_Button.Image = My.Resources.ZAMKNIJ
            Case JK_Funkcje_Graficzne._Button_Ikona.ICO_Zapisz
                frm.OK_Button.Image = My.Resources.ZAPISZ_OK
            Case JK_Funkcje_Graficzne._Button_Ikona.ICO_Cofnij
                frm.OK_Button.Image = My.Resources.Cofnij
            Case JK_Funkcje_Graficzne._Button_Ikona.ICO_Dodaj
                frm.OK_Button.Image = My.Resources.PLUS
            Case Else
                frm.OK_Button.Image = Nothing
        End Select
        ' A button is shown if it has either a caption or an icon. With the defaults, OK is
        ' visible with an icon only, while Cancel and the extra button stay hidden.
        frm.OK_Button.Visible = _Button_OK <> "" Or _Button_OK_ICO <> JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak

        frm.NO_Button.Text = _Button_Cancel
        Select Case _Button_Cancel_ICO
            Case JK_Funkcje_Graficzne._Button_Ikona.ICO_OK
                frm.NO_Button.Image = My.Resources.OK
            Case JK_Funkcje_Graficzne._Button_Ikona.ICO_Zamknij
                frm.NO_Button.Image = My.Resources.ZAMKNIJ
            Case JK_Funkcje_Graficzne._Button_Ikona.ICO_Zapisz
                frm.NO_Button.Image = My.Resources.ZAPISZ_OK
            Case JK_Funkcje_Graficzne._Button_Ikona.ICO_Cofnij
                frm.NO_Button.Image = My.Resources.Cofnij
            Case JK_Funkcje_Graficzne._Button_Ikona.ICO_Dodaj
                frm.NO_Button.Image = My.Resources.PLUS
            Case Else
                frm.NO_Button.Image = Nothing
        End Select
        frm.NO_Button.Visible = _Button_Cancel <> "" Or _Button_Cancel_ICO <> JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak

        frm.Inne_Button.Text = _Button_Inne
        Select Case _Button_Inne_ICO
            Case JK_Funkcje_Graficzne._Button_Ikona.ICO_OK
                frm.Inne_Button.Image = My.Resources.OK
            Case JK_Funkcje_Graficzne._Button_Ikona.ICO_Zamknij
                frm.Inne_Button.Image = My.Resources.ZAMKNIJ
            Case JK_Funkcje_Graficzne._Button_Ikona.ICO_Zapisz
                frm.Inne_Button.Image = My.Resources.ZAPISZ_OK
            Case JK_Funkcje_Graficzne._Button_Ikona.ICO_Cofnij
                frm.Inne_Button.Image = My.Resources.Cofnij
            Case JK_Funkcje_Graficzne._Button_Ikona.ICO_Dodaj
                frm.Inne_Button.Image = My.Resources.PLUS
            Case Else
                frm.Inne_Button.Image = Nothing
        End Select
        frm.Inne_Button.Visible = _Button_Inne <> "" Or _Button_Inne_ICO <> JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak

        Select Case _Ikona
            Case JK_Funkcje_Graficzne._Ikona.ICO_Informacja
                frm.PictureBox1.Image = My.Resources.Informacja
            Case JK_Funkcje_Graficzne._Ikona.ICO_Uwaga
                frm.PictureBox1.Image = My.Resources.Uwaga
            Case JK_Funkcje_Graficzne._Ikona.ICO_Pytanie
                frm.PictureBox1.Image = My.Resources.Pytanie
            Case Else
                frm.PictureBox1.Image = Nothing
        End Select

        ' The window is kept above other windows in both the modal and the timed branch.
        frm.TopMost = True

        If _Czas_Wyswietlania > -1 Then

            ' The countdown label starts at the full number of seconds, for example "Okno zamknie
            ' się za: 5". Refresh and DoEvents paint it before the form is shown.
            Dim tmpLabel1 As New Label
            tmpLabel1.Name = "Label_Odswiez"
            tmpLabel1.Text = "Okno zamknie się za: " & _Czas_Wyswietlania
            tmpLabel1.AutoSize = False
            tmpLabel1.Width = 150
            frm.FlowLayoutPanel1.Controls.Add(tmpLabel1)
            tmpLabel1.Refresh()
            frm.FlowLayoutPanel1.Refresh()
            System.Windows.Forms.Application.DoEvents()
            frm.Timer_Odswiez.Enabled = True
            ' Show does not block, so the function ends without a Return and yields DialogResult's
            ' default value, None. The form is not disposed here.
            frm.Show()
        Else
            ' ShowDialog with no owner attaches to the currently active window. A form closed from
            ' ShowDialog is not disposed automatically, so it is disposed here once the answer has
            ' been read.
            Dim _Odpowiedz As DialogResult = frm.ShowDialog(_Okno_Nadrzedne)
            frm.Dispose()
            Return _Odpowiedz
        End If
    End Function
End Module
