''' <summary>
''' Form for editing SMTP mail settings kept through the Rejestr_* functions. On load it reads the
''' "SMTP_Wylaczone" flag, creating it as True when absent, and the CheckBox_ProstaWysylka handler
''' then either blanks and disables every SMTP field or enables them and refills them from the
''' stored keys. Button_OK writes all fields back, with the password wrapped in date and time text
''' and passed twice through JK_Kr, and closes with DialogResult.OK.
''' </summary>
Public Class JK_Form_Poczta_SMTP_Ustawienia
    Private Sub Form_Poczta_SMTP_Ustawienia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SS_Gorny.Visible = True
        SS_Dolny.Visible = False
        JK_Czy_Demo_DLL("Form_Poczta_SMTP_Ustawienia_Load")

        AddHandler Button_OK.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_OK.MouseLeave, AddressOf JK_MouseLeave

        If Rejestr_Czy_jest("SMTP_Wylaczone", False) = True Then
            ' Only the exact text "True" checks the box; any other stored value leaves it
            ' unchecked.
            CheckBox_ProstaWysylka.Checked = (Rejestr_Odczytaj("SMTP_Wylaczone", False) = "True")
            ' Calling the handler directly sets up the fields even when assigning Checked raised
            ' no change event.
            CheckBox_ProstaWysylka_CheckedChanged(sender, e)
        Else
            Rejestr_Zapisz("SMTP_Wylaczone", True, False)
            CheckBox_ProstaWysylka.Checked = True
        End If
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' With the box checked, the fields were cleared by the handler, so empty strings are saved
        ' for the address, login, host and SPN.
        Rejestr_Zapisz("SMTP_Wylaczone", CheckBox_ProstaWysylka.Checked, False)

        Rejestr_Zapisz("SMTP_eMail", TextBox_eMail.Text.Trim(), False)
        Rejestr_Zapisz("SMTP_Login", TextBox_Login.Text.Trim(), False)
        ' The password is stored between a 10-character date prefix and an 8-character time
        ' suffix, then passed twice through JK_Kr. For example, a 3-character password becomes 10
        ' + 3 + 8 = 21 characters before encoding.
        Rejestr_Zapisz("SMTP_Pass", JK_Kr(JK_Kr(Format(Now, "yyyy@MM=dd") & TextBox_Haslo.Text.Trim & Format(Now, "HH#mm@ss"), True, ""), True, ""), False)
        Rejestr_Zapisz("SMTP_Host", TextBox_Host.Text.Trim(), False)
        Rejestr_Zapisz("Service Provider Name (SPN)", TextBox_SPN.Text.Trim(), False)
        ' Stored as "TAK" or "NIE". The reader compares in upper case, so lower-case values still
        ' load.
        Rejestr_Zapisz("SMTP_uwierzytelnienia_klienta", IIf(CheckBox_Uwierzytelnienia_Klienta.Checked = True, "TAK", "NIE"), False)
        Rejestr_Zapisz("SMTP_SSL", IIf(CheckBox_SSL.Checked = True, "TAK", "NIE"), False)
        Rejestr_Zapisz("SMTP_port", NumericUpDown1.Value, False)

        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub CheckBox_ProstaWysylka_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_ProstaWysylka.CheckedChanged
        If CheckBox_ProstaWysylka.Checked = True Then
            ' Clearing these fields also makes Button_OK save them as empty.
            TextBox_eMail.Text = ""
            TextBox_Haslo.Text = ""
            TextBox_Host.Text = ""
            TextBox_Login.Text = ""
            TextBox_SPN.Text = ""

            Label_Haslo.Enabled = False
            Label_Operator.Enabled = False
            Label1.Enabled = False
            Label2.Enabled = False
            TextBox_eMail.Enabled = False
            TextBox_Haslo.Enabled = False
            TextBox_Host.Enabled = False
            TextBox_Login.Enabled = False
            TextBox_SPN.Enabled = False
            CheckBox_Uwierzytelnienia_Klienta.Enabled = False
            CheckBox_SSL.Enabled = False
            NumericUpDown1.Enabled = False
        Else
            Label_Haslo.Enabled = True
            Label_Operator.Enabled = True
            Label1.Enabled = True
            Label2.Enabled = True
            TextBox_eMail.Enabled = True
            TextBox_Haslo.Enabled = True
            TextBox_Host.Enabled = True
            TextBox_Login.Enabled = True
            TextBox_SPN.Enabled = True
            CheckBox_Uwierzytelnienia_Klienta.Enabled = True
            CheckBox_SSL.Enabled = True
            NumericUpDown1.Enabled = True

            If Rejestr_Czy_jest("SMTP_eMail", False) = True Then TextBox_eMail.Text = Rejestr_Odczytaj("SMTP_eMail", False) Else TextBox_eMail.Text = ""
            If Rejestr_Czy_jest("SMTP_Login", False) = True Then TextBox_Login.Text = Rejestr_Odczytaj("SMTP_Login", False) Else TextBox_Login.Text = ""
            If Rejestr_Czy_jest("SMTP_Pass", False) = True Then
                Dim STR As String
                ' This reverses the save in Button_OK: two JK_Kr passes with False, then the date
                ' prefix and time suffix are cut off.
                STR = JK_Kr(JK_Kr(Rejestr_Odczytaj("SMTP_Pass", False), False, ""), False, "")
                ' Mid is 1-based, so starting at 11 drops the 10-character date prefix. Of the 21
                ' characters in the example, 11 remain.
                STR = Mid(STR, 11)
                ' Dropping the last 8 characters removes the time suffix and leaves the
                ' 3-character password.
                STR = Mid(STR, 1, STR.Length - 8)
                TextBox_Haslo.Text = STR
            Else
                TextBox_Haslo.Text = ""
            End If
            If Rejestr_Czy_jest("SMTP_Host", False) = True Then TextBox_Host.Text = Rejestr_Odczytaj("SMTP_Host", False) Else TextBox_Host.Text = ""
            ' The default SPN is built from the host text set on the previous line, so the host
            ' must be loaded first.
            If Rejestr_Czy_jest("Service Provider Name (SPN)", False) = True Then TextBox_SPN.Text = Rejestr_Odczytaj("Service Provider Name (SPN)", False) Else TextBox_SPN.Text = "SMTPSVC/" & TextBox_Host.Text
            If Rejestr_Czy_jest("SMTP_uwierzytelnienia_klienta", False) = True Then CheckBox_Uwierzytelnienia_Klienta.Checked = IIf(Rejestr_Odczytaj("SMTP_uwierzytelnienia_klienta", False).ToString.ToUpper = "TAK", True, False) Else CheckBox_Uwierzytelnienia_Klienta.Checked = False
            If Rejestr_Czy_jest("SMTP_SSL", False) = True Then CheckBox_SSL.Checked = IIf(Rejestr_Odczytaj("SMTP_SSL", False).ToString.ToUpper = "TAK", True, False) Else CheckBox_SSL.Checked = False
            ' The port was saved from a Decimal and is read back with CDec. It defaults to 25 when
            ' the key is missing.
            If Rejestr_Czy_jest("SMTP_port", False) = True Then NumericUpDown1.Value = CDec(Rejestr_Odczytaj("SMTP_port", False)) Else NumericUpDown1.Value = 25
        End If
    End Sub

End Class
