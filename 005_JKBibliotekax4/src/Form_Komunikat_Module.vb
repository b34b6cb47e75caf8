''' <summary>
''' Shows a modal message window built from JK_Form_Komunikat and returns the DialogResult the user
''' chose. It first reads a comma-separated list of message IDs from the registry value "Pomijaj
''' komunikaty nr", which is written as "0" when missing. If the given ID is in that list, the
''' caller's default result is returned and nothing is shown. Otherwise the enum arguments choose
''' the background, the main picture and the button images, and the text is prepared. The form is
''' then shown topmost, disposed, and its result returned.
''' </summary>
Public Module Form_Komunikat_Module

    ''' <summary>
    ''' Niebieskie has no case of its own and reaches the blue image through Case Else, as would any
    ''' value outside this enum.
    ''' </summary>
    Public Enum _Tlo
        Czerwone = 0
        Zielone = 1
        Szare = 2
        Niebieskie = 3
    End Enum

    Public Enum _Ikona
        ICO_Informacja = 0
        ICO_Uwaga = 1
        ICO_Pytanie = 2
        ICO_Brak = 3
    End Enum

    ''' <summary>
    ''' ICO_Brak leaves a button without an image; together with empty text it also hides the
    ''' button.
    ''' </summary>
    Public Enum _Button_Ikona
        ICO_OK = 0
        ICO_Zamknij = 1
        ICO_Zapisz = 2
        ICO_Cofnij = 3
        ICO_Dodaj = 4
        ICO_Brak = 5
    End Enum

    Public Function JK_Komunikat(ByVal _Tlo As _Tlo, _
                                 ByVal _Ikona As _Ikona, _
                                 ByVal _Nazwa As String, _
                                 ByVal _Tekst As String, _
                                 ByVal _Button_OK As String, _
                                 ByVal _Button_OK_ICO As _Button_Ikona, _
                                 Optional ByVal _Button_Cancel As String = "", _
                                 Optional ByVal _Button_Cancel_ICO As _Button_Ikona = _Button_Ikona.ICO_Brak, _
                                 Optional ByVal _Czy_Koperta As Boolean = True, _
                                 Optional ByVal _ID_Komunikatu As Integer = -1, _
                                 Optional ByVal _Domyslna_Wartosc_DialogResult As DialogResult = DialogResult.OK) _
                                 As DialogResult

        ' W _ID_Komunikatu podaj Numer ID komunikatu do pomijania.
        ' Jeżeli ta zawartośc zawiera numer komunikatu, jest on automatycznie pomijany i 
        ' zwracana jest DefaultDialogResult,
        ' Jeżeli podasz _ID_Komunikatu = -1 wtedy / albo nie podasz w ogóle (z automatu jest =-1) 
        ' TEN Komunikat zostanie ZAWSZE POKAZANY.

        Dim _POMIJAJ_KOMUNIKATY As String = Rejestr_Odczytaj_DopiszJakNieMa("Pomijaj komunikaty nr", "0").ToString.Trim
        ' Only the whole setting is trimmed, so list items must match exactly: with "3,17" ID 17
        ' is skipped, but with "3, 17" it is not. With the default "0", an ID of 0 is skipped as
        ' well.
        If Array.IndexOf(_POMIJAJ_KOMUNIKATY.Split(CChar(",")), _ID_Komunikatu.ToString) > -1 Then
            Return _Domyslna_Wartosc_DialogResult
        End If

        Dim Form As New JK_Form_Komunikat
        ' The check box is shown only for IDs of 0 or more, and the form receives the same ID.
        Form.CheckBox_NiePokazujWiecej.Visible = _ID_Komunikatu > -1
        Form.ID_Komunikatu = _ID_Komunikatu
        Form.Button_WyslijPoczte.Visible = _Czy_Koperta
        ' The title is the caption, four spaces and the assembly name, followed in brackets by the
        ' license text and the assembly version.
        Form.Text = _Nazwa & "    " & My.Application.Info.AssemblyName & " [" & _Licencja_Wersja & " ver." & My.Application.Info.Version.ToString & "]"
        ' A leading two-character marker "~C" or "#P" is cut off, because Mid is 1-based from
        ' position 3, so "#PSaved" becomes "Saved". The same markers elsewhere in the text are
        ' kept.
        If Mid(_Tekst, 1, 2) = "~C" Or Mid(_Tekst, 1, 2) = "#P" Then
            _Tekst = Mid(_Tekst, 3)
        End If
        ' Each '|' becomes a CRLF line break, so "Line A|Line B" shows on two lines.
        Form.Label1.Text = Replace(_Tekst, "|", vbCrLf)


        Select Case _Tlo
            Case _Tlo.Czerwone
                Form.BackgroundImage = My.Resources.Czerwony
            Case _Tlo.Zielone
                Form.BackgroundImage = My.Resources.Zielony
            Case _Tlo.Szare
                Form.BackgroundImage = My.Resources.Szary
            Case Else
                Form.BackgroundImage = My.Resources.Grad_niebieski_Jasny31
        End Select

        Form.OK_Button.Text = _Button_OK
        Select Case _Button_OK_ICO
            Case _Button_Ikona.ICO_OK
                Form.OK_Button.Image = My.Resources.OK
            Case _Button_Ikona.ICO_Zamknij
                Form.OK_Button.Image = My.Resources.ZAMKNIJ
            Case _Button_Ikona.ICO_Zapisz
                Form.OK_Button.Image = My.Resources.ZAPISZ_OK
            Case _Button_Ikona.ICO_Cofnij
                Form.OK_Button.Image = My.Resources.Cofnij
            Case _Button_Ikona.ICO_Dodaj
                Form.OK_Button.Image = My.Resources.PLUS
            Case Else
                Form.OK_Button.Image = Nothing
        End Select
        ' A button is hidden only when its text is empty and its icon is ICO_Brak; text alone or
        ' an icon alone keeps it visible.
        Form.OK_Button.Visible = _Button_OK <> "" Or _Button_OK_ICO <> _Button_Ikona.ICO_Brak

        Form.Cancel_Button.Text = _Button_Cancel
        Select Case _Button_Cancel_ICO
            Case _Button_Ikona.ICO_OK
                Form.Cancel_Button.Image = My.Resources.OK
            Case _Button_Ikona.ICO_Zamknij
                Form.Cancel_Button.Image = My.Resources.ZAMKNIJ
            Case _Button_Ikona.ICO_Zapisz
                Form.Cancel_Button.Image = My.Resources.ZAPISZ_OK
            Case _Button_Ikona.ICO_Cofnij
                Form.Cancel_Button.Image = My.Resources.Cofnij
            Case _Button_Ikona.ICO_Dodaj
                Form.Cancel_Button.Image = My.Resources.PLUS
            Case Else
                Form.Cancel_Button.Image = Nothing
        End Select
        ' With the optional defaults ("" and ICO_Brak) the Cancel button stays hidden, which gives
        ' a one-button dialog.
        Form.Cancel_Button.Visible = _Button_Cancel <> "" Or _Button_Cancel_ICO <> _Button_Ikona.ICO_Brak

        Select Case _Ikona
            Case _Ikona.ICO_Informacja
                Form.PictureBox1.Image = My.Resources.Informacja
            Case _Ikona.ICO_Uwaga
                Form.PictureBox1.Image = My.Resources.Uwaga
            Case _Ikona.ICO_Pytanie
                Form.PictureBox1.Image = My.Resources.Pytanie
            Case Else
                Form.PictureBox1.Image = Nothing
        End Select
        Form.TopMost = True


        Dim Odpowiedz_Komunikatu As DialogResult = Form.ShowDialog()
        ' ShowDialog does not dispose the form when it closes, so it is disposed here after the
        ' result has been read.
        Form.Dispose()
        Return Odpowiedz_Komunikatu
    End Function

End Module
