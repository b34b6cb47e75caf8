' Dialog that lets the current operator change their password in the JK_Operatorzy table. On load
' it empties the three password boxes, attaches hover handlers to both buttons and swaps the label
' texts when a DE, US or RU interface language is stored. OK first looks up the old password, then
' checks that the two new entries agree, and only then writes the new value. Each outcome is
' reported through JK_Komunikat, and only success sets DialogResult to OK.
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne

Public Class JK_Form_Zmiana_Hasla

    Private Sub Form_Zmiana_Hasla_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Module_JK_Licencja.JK_Czy_Demo_DLL("Form_Zmiana_Hasla_Load")

        ' Handlers are attached at runtime in Load, which runs once per form instance, so each
        ' button gets a single MouseEnter/MouseLeave pair.
        AddHandler Button_OK.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_OK.MouseLeave, AddressOf JK_MouseLeave
        AddHandler Button_Zamknij.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_Zamknij.MouseLeave, AddressOf JK_MouseLeave

        TextBox_Haslo_Nowe1.Text = ""
        TextBox_Haslo_Nowe2.Text = ""
        TextBox_Haslo_Stare.Text = ""

        ' An empty value or "PL" keeps the designer labels, and any other unmatched code also
        ' falls through the Select without changes.
        Dim JezykInterfejsu As String = Rejestr_Odczytaj("Jezyk_Interfejsu", False).ToString.Trim
        If JezykInterfejsu <> "" And JezykInterfejsu <> "PL" Then
            Select Case JezykInterfejsu
                Case "DE"
                    Label_Group.Text = "Ändern des Kennworts"
                    Label_Stare_Haslo.Text = "Das aktuelle Kennwort :"
                    Label_Nowe_Haslo1.Text = "Das neue Kennwort :"
                    Label_Nowe_Haslo2.Text = "Wiederholen Kennwort :"
                Case "US"
                    Label_Group.Text = "Changing the password"
                    Label_Stare_Haslo.Text = "Current password :"
                    Label_Nowe_Haslo1.Text = "New password :"
                    Label_Nowe_Haslo2.Text = "Retype password :"
                Case "RU"
                    Label_Group.Text = "Изменение пароля"
                    Label_Stare_Haslo.Text = "Текущий пароль :"
                    Label_Nowe_Haslo1.Text = "новый пароль :"
                    Label_Nowe_Haslo2.Text = "Повторить пароль :"
            End Select
        End If
    End Sub

    Private Sub Button_Zamknij_Click(sender As Object, e As EventArgs) Handles Button_Zamknij.Click
        Me.Close()
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' A row must match the assembly name, the operator (upper-cased on both sides via the ODBC
        ' UCASE escape) and Haslo equal to JK_Kr of the trimmed old text. Apostrophes are doubled
        ' so O'Neil stays inside the literal as O''Neil. Zero rows leads to the wrong-password
        ' message.
        If Tabela_Select("*", "JK_Operatorzy", "Aplikacja ='" & My.Application.Info.AssemblyName & "' and { fn UCASE(Operator) }  ='" & Rejestr_Odczytaj("Operator", False).ToString.Trim.ToUpper.Replace("'", "''") & "' and Haslo='" & JK_Kr(TextBox_Haslo_Stare.Text.Trim, True, "").Replace("'", "''") & "'", "", False, 0).Rows.Count > 0 Then
            ' Both entries go through JK_Kr with identical arguments after trimming, so "abc " and
            ' "abc" compare equal.
            Dim nowepass1 As String = JK_Kr(TextBox_Haslo_Nowe1.Text.Trim, True, "")
            Dim nowepass2 As String = JK_Kr(TextBox_Haslo_Nowe2.Text.Trim, True, "")
            If nowepass1 = nowepass2 Then
                ' The WHERE clause omits the password, so every row for this application and
                ' operator receives the new Haslo.
                Tabela_WykonajPolecenie("update JK_Operatorzy set Haslo='" & nowepass1.Replace("'", "''") & "' where Aplikacja ='" & My.Application.Info.AssemblyName & "' and  { fn UCASE(Operator) }  ='" & Rejestr_Odczytaj("Operator", False).ToString.Trim.ToUpper.Replace("'", "''") & "'", False, 0)

                ' DialogResult is set before closing so a caller using ShowDialog receives OK.
                ' Closing through Zamknij leaves it unset.
                DialogResult = Windows.Forms.DialogResult.OK
                JK_Komunikat(_Tlo.Zielony, _Ikona.ICO_Uwaga, "Uwaga", "Hasło zostało zmienione.", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
                Me.Close()
            Else
                ' On a mismatch nothing is written and the dialog stays open for another attempt.
                JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "", "Nowe hasło nie jest zgodne z potwierdzeniem !||Wprowadź poprawne dane lub zakończ zmianę hasła !", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
            End If
        Else
            JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "", "|Błędne stare hasło !||Wprowadź poprawne dane lub zakończ zmianę hasła !", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
        End If
    End Sub

End Class
