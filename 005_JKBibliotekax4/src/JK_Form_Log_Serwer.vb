Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne

''' <summary>
''' Ustawienia połączenia z serwerem SQL, trzymane w rejestrze pod tymi nazwami, pod którymi czyta
''' je Ustal_Connection (Serwer_*, hasła przez JK_Kr). Pokazywane przez Ustal_Connection, menu
''' Konfiguracja w Form_Pusta i LANLEVIK (parametr "Konfiguracja"). Aplikacja bez SQL
''' (_Czy_Jest_SQL = False) ma pola wyłączone: OK tylko zatwierdza okno, bez testu i zapisu.
''' </summary>
Public Class JK_Form_Log_Serwer

    Private Sub JK_Form_Log_Serwer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SS_Gorny.Visible = True
        SS_Dolny.Visible = False

        ' Brakujące wartości dostają ustawienia typowe dla Optimy: instancja OPTIMA i baza
        ' konfiguracyjna CDN_KNF_Konfiguracja.
        TextBox_Komputer.Text = Odczytaj("Serwer_Komputer", Environment.MachineName)
        TextBox_Instancja.Text = Odczytaj("Serwer_Instancja", IIf(_Wspolpraca_Z_Optima, "OPTIMA", ""))
        TextBox_Baza.Text = Odczytaj("Serwer_Baza", "")
        CheckBox_Integrated_Security.Checked = (Odczytaj("Serwer_Integrated_Security", "False").Trim.ToUpper = "TRUE")
        TextBox_User.Text = Odczytaj("Serwer_User", "sa")
        TextBox_Haslo.Text = JK_Kr(Odczytaj("Serwer_Haslo", ""), False, "")
        TextBox_Konfiguracja.Text = Odczytaj("Serwer_Konfiguracja", IIf(_Wspolpraca_Z_Optima, "CDN_KNF_Konfiguracja", ""))
        TextBox_Baza_Akronim.Text = Odczytaj("Serwer_Baza_Akronim", "")
        TextBox_Operator.Text = Odczytaj("Nakladka_Operator", "")
        TextBox_Operator_Haslo.Text = JK_Kr(Odczytaj("Nakladka_Haslo", ""), False, "")

        Dim _Timeout As String = Odczytaj("Serwer_SQL_CommandTimeout", _Serwer_SQL_CommandTimeout)
        If IsNumeric(_Timeout) Then
            NumericUpDown_Timeout.Value = Math.Min(NumericUpDown_Timeout.Maximum, Math.Max(NumericUpDown_Timeout.Minimum, CDec(_Timeout)))
        End If

        ' Baza konfiguracyjna, akronim i operator dotyczą tylko współpracy z Optimą.
        For Each _Pole As Control In New Control() {Label_Konfiguracja, TextBox_Konfiguracja, Label_Baza_Akronim, TextBox_Baza_Akronim, Label_Operator, TextBox_Operator, Label_Operator_Haslo, TextBox_Operator_Haslo}
            _Pole.Enabled = _Wspolpraca_Z_Optima
        Next
        CheckBox_Integrated_Security_CheckedChanged(sender, e)

        Panel1.Enabled = _Czy_Jest_SQL
        Button_Test.Visible = _Czy_Jest_SQL
        Label_Brak_SQL.Visible = Not _Czy_Jest_SQL
    End Sub

    ''' <summary>
    ''' Wartość z rejestru, a gdy jej nie ma: _Domyslna.
    ''' </summary>
    Private Function Odczytaj(ByVal _Nazwa As String, ByVal _Domyslna As String) As String
        Dim _Wartosc As Object = Nothing
        If JK_Rejestry.Rejestr_Czy_jest(_Nazwa, False) Then _Wartosc = JK_Rejestry.Rejestr_Odczytaj(_Nazwa, False)
        Return IIf(IsNothing(_Wartosc), _Domyslna, _Wartosc & "")
    End Function

    ''' <summary>
    ''' Serwer w postaci, jaką składa Ustal_Connection: komputer\instancja albo sam komputer.
    ''' </summary>
    Private Function Oddaj_Serwer() As String
        Return TextBox_Komputer.Text.Trim & IIf(TextBox_Instancja.Text.Trim = "", "", "\" & TextBox_Instancja.Text.Trim)
    End Function

    Private Sub CheckBox_Integrated_Security_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Integrated_Security.CheckedChanged
        Label_User.Enabled = Not CheckBox_Integrated_Security.Checked
        TextBox_User.Enabled = Not CheckBox_Integrated_Security.Checked
        Label_Haslo.Enabled = Not CheckBox_Integrated_Security.Checked
        TextBox_Haslo.Enabled = Not CheckBox_Integrated_Security.Checked
    End Sub

    Private Sub Button_Test_Click(sender As Object, e As EventArgs) Handles Button_Test.Click
        ' Ustal_Connection_TEST sam pokazuje wynik testu (także sprawdzenie akronimu w Optimie).
        Me.Cursor = Cursors.WaitCursor
        Try
            Ustal_Connection_TEST(Oddaj_Serwer(), CheckBox_Integrated_Security.Checked, TextBox_User.Text.Trim, TextBox_Haslo.Text, TextBox_Baza.Text.Trim, TextBox_Konfiguracja.Text.Trim, True, TextBox_Baza_Akronim.Text.Trim)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' Zapis nie wymaga testu: po OK Ustal_Connection łączy się sam i przy błędzie pokazuje to
        ' okno ponownie.
        If _Czy_Jest_SQL Then
            If TextBox_Komputer.Text.Trim = "" Or TextBox_Baza.Text.Trim = "" Then
                JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Połączenie z SQL", "|Podaj nazwę komputera (serwera SQL) i nazwę bazy danych.", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
                Exit Sub
            End If

            JK_Rejestry.Rejestr_Zapisz("Serwer_Komputer", TextBox_Komputer.Text.Trim, False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_Instancja", TextBox_Instancja.Text.Trim, False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_Baza", TextBox_Baza.Text.Trim, False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_Integrated_Security", IIf(CheckBox_Integrated_Security.Checked, "True", "False"), False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_User", TextBox_User.Text.Trim, False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_Haslo", JK_Kr(TextBox_Haslo.Text, True, ""), False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_SQL_CommandTimeout", CInt(NumericUpDown_Timeout.Value).ToString, False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_Konfiguracja", TextBox_Konfiguracja.Text.Trim, False)
            JK_Rejestry.Rejestr_Zapisz("Serwer_Baza_Akronim", TextBox_Baza_Akronim.Text.Trim, False)
            JK_Rejestry.Rejestr_Zapisz("Nakladka_Operator", TextBox_Operator.Text.Trim, False)
            JK_Rejestry.Rejestr_Zapisz("Nakladka_Haslo", JK_Kr(TextBox_Operator_Haslo.Text, True, ""), False)
        End If

        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

End Class
