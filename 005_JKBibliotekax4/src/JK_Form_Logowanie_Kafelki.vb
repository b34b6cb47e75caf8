' Shows a login dialog with one tile for each operator registered for the running application,
' preselects the operator saved in the registry, and checks the typed password against the
' operator table. Load builds the tiles from a table query and wires their clicks to
' Kafelek_Click, which keeps Wybrany_Operator and the tile colours in step. Button_OK_Click, also
' reached by pressing Enter in the password box, looks for a row matching the application, the
' operator and the encoded password. On success it saves the operator, copies that row's Param and
' ParamT columns into shared login variables and closes with DialogResult.OK.
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_Komunikat
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_JK_Licencja
Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Imports JK_Bibliotekax_4.JK_Module1



Public Class JK_Form_Logowanie_Kafelki
    ''' <summary>
    ''' Trimmed, upper-cased text of the chosen tile. It stays empty until a tile matches the saved
    ''' operator or is clicked, and Button_OK_Click builds its query from it.
    ''' </summary>
    Public Wybrany_Operator As String = ""

    ''' <summary>
    ''' Runs every time the form regains focus and selects the whole password, so new typing
    ''' replaces it.
    ''' </summary>
    Private Sub Form_Logowanie_flat_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        TextBox_Haslo.SelectAll()
        TextBox_Haslo.Focus()
    End Sub

    Private Sub Form_Logowanie_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        JK_Czy_Demo_DLL("Form_Logowanie_Load")

        ' Both buttons share the same pair of hover handlers.
        AddHandler Button_OK.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_OK.MouseLeave, AddressOf JK_MouseLeave
        AddHandler Button_Zamknij.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_Zamknij.MouseLeave, AddressOf JK_MouseLeave

        TextBox_Haslo.Text = ""

        '-----------------------
        Dim Tabela_Operatorow As DataTable
        Dim Wiersz_Operatora As DataRow

        ' Only rows whose Aplikacja equals this assembly's name are loaded, so one operator table
        ' can serve several programs. With zero rows no tiles are built and Wybrany_Operator stays
        ' empty.
        Tabela_Operatorow = Tabela_Select("Operator", "JK_Operatorzy", "Aplikacja ='" & My.Application.Info.AssemblyName & "'", "", False, 0)

        Dim Kafelek As RadioButton

        For Each Wiersz_Operatora In Tabela_Operatorow.Rows
            ' A RadioButton drawn as a button acts as a tile, and all tiles sit in one panel.
            ' WinForms auto-check therefore unchecks the others when one is clicked.
            Kafelek = New RadioButton
            Kafelek.Appearance = Appearance.Button
            Kafelek.AutoSize = False
            Kafelek.Width = 100
            Kafelek.Height = 80
            Kafelek.FlatStyle = FlatStyle.Flat
            Kafelek.FlatAppearance.BorderSize = 0
            Kafelek.TextAlign = ContentAlignment.MiddleCenter
            Kafelek.BackgroundImageLayout = ImageLayout.Stretch

            Kafelek.Visible = True
            Kafelek.Text = Wiersz_Operatora("Operator").ToString.Trim.ToUpper
            ' The tile is checked when its text equals the saved operator, read with "ADMIN" as
            ' the default. For example, a saved value of "admin " becomes "ADMIN" and matches the
            ' ADMIN tile.
            Kafelek.Checked = Kafelek.Text = Rejestr_Odczytaj_DopiszJakNieMa("Operator", "ADMIN").ToString.Trim.ToUpper

            ' Orange marks the selected tile and green the rest. Kafelek_Click repaints with the
            ' same pair.
            If Kafelek.Checked = True Then
                Wybrany_Operator = Kafelek.Text
                Kafelek.BackgroundImage = My.Resources.Pomaranczowy
            Else
                Kafelek.BackgroundImage = My.Resources.Zielony
            End If

            AddHandler Kafelek.Click, AddressOf Kafelek_Click
            FlowLayoutPanel1.Controls.Add(Kafelek)

        Next
        '-----------------------

        Dim JK_Jezyk_Interfejsu As String
        JK_Jezyk_Interfejsu = Rejestr_Odczytaj("Jezyk_Interfejsu", False).ToString.Trim
        ' An empty or "PL" value keeps the designer's texts, and so does any code not listed
        ' below.
        If Not (JK_Jezyk_Interfejsu = "") And Not (JK_Jezyk_Interfejsu = "PL") Then
            Select Case JK_Jezyk_Interfejsu
                Case Is = "DE"
                    Label_Group.Text = "Login"
                    Label_Haslo.Text = "Kennwort :"
                Case Is = "US"
                    Label_Group.Text = "Login"
                    Label_Haslo.Text = "Password :"
                Case Is = "RU"
                    Label_Group.Text = "Войти"
                    Label_Haslo.Text = "пароль :"
            End Select
        End If

        TextBox_Haslo.SelectAll()
        TextBox_Haslo.Focus()


    End Sub

    ''' <summary>
    ''' By the time Click fires, auto-check has already checked the clicked tile and unchecked its
    ''' siblings. The loop only repaints each tile from its Checked state and takes the operator
    ''' name from the clicked tile.
    ''' </summary>
    Private Sub Kafelek_Click(sender As Object, e As EventArgs)

        Dim Kafelek As Control
        For Each Kafelek In FlowLayoutPanel1.Controls
            If TypeOf sender Is RadioButton Then
                Dim Radio As RadioButton = Kafelek

                If Radio.Checked = True Then
                    Wybrany_Operator = sender.text
                    Radio.BackgroundImage = My.Resources.Pomaranczowy
                Else
                    Radio.BackgroundImage = My.Resources.Zielony
                End If
            End If


        Next

        ' The password is cleared on a change of operator, so text typed for one operator is not
        ' submitted for another.
        TextBox_Haslo.Text = ""
        TextBox_Haslo.Focus()


    End Sub

    Private Sub Button_Zamknij_Click(sender As Object, e As EventArgs) Handles Button_Zamknij.Click
        Me.Close()
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click

        '----------------------------------------------
        Dim JK_Kolumny As String = "*"
        Dim JK_Tabela As String = "JK_Operatorzy"
        Dim JK_Where As String
        Dim JK_Dane As DataTable


        ' UCASE upper-cases the stored operator to match the upper-cased tile text. Quotes are
        ' doubled to keep each value inside its SQL literal, so O'BRIEN becomes 'O''BRIEN'. The
        ' password goes through JK_Kr first, so Haslo is compared in that form, not as typed text.
        JK_Where = "Aplikacja ='" & My.Application.Info.AssemblyName & "' and { fn UCASE(Operator) } ='" & Wybrany_Operator.Trim.ToUpper.Replace("'", "''") & "' " _
                & "and Haslo='" & JK_Kr(TextBox_Haslo.Text.Trim, True, "").Replace("'", "''") & "'"

        JK_Dane = Tabela_Select(JK_Kolumny, JK_Tabela, JK_Where, "", False, 0)

        ' Any matching row counts as a login, and only the first row's parameters are read.
        If JK_Dane.Rows.Count > 0 Then
            ' Saving the operator makes the same tile preselected the next time Load runs.
            Rejestr_Zapisz("Operator", Wybrany_Operator.Trim, False)
            ' Param_1 to Param_9 are read with False as JK_Null's fallback argument, and ParamT_1
            ' to ParamT_9 with an empty string.
            Logowanie_Param_1 = JK_Null(JK_Dane.Rows.Item(0).Item("Param_1"), False)
            Logowanie_Param_2 = JK_Null(JK_Dane.Rows.Item(0).Item("Param_2"), False)
            Logowanie_Param_3 = JK_Null(JK_Dane.Rows.Item(0).Item("Param_3"), False)
            Logowanie_Param_4 = JK_Null(JK_Dane.Rows.Item(0).Item("Param_4"), False)
            Logowanie_Param_5 = JK_Null(JK_Dane.Rows.Item(0).Item("Param_5"), False)
            Logowanie_Param_6 = JK_Null(JK_Dane.Rows.Item(0).Item("Param_6"), False)
            Logowanie_Param_7 = JK_Null(JK_Dane.Rows.Item(0).Item("Param_7"), False)
            Logowanie_Param_8 = JK_Null(JK_Dane.Rows.Item(0).Item("Param_8"), False)
            Logowanie_Param_9 = JK_Null(JK_Dane.Rows.Item(0).Item("Param_9"), False)
            Logowanie_ParamT_1 = JK_Null(JK_Dane.Rows.Item(0).Item("ParamT_1"), "")
            Logowanie_ParamT_2 = JK_Null(JK_Dane.Rows.Item(0).Item("ParamT_2"), "")
            Logowanie_ParamT_3 = JK_Null(JK_Dane.Rows.Item(0).Item("ParamT_3"), "")
            Logowanie_ParamT_4 = JK_Null(JK_Dane.Rows.Item(0).Item("ParamT_4"), "")
            Logowanie_ParamT_5 = JK_Null(JK_Dane.Rows.Item(0).Item("ParamT_5"), "")
            Logowanie_ParamT_6 = JK_Null(JK_Dane.Rows.Item(0).Item("ParamT_6"), "")
            Logowanie_ParamT_7 = JK_Null(JK_Dane.Rows.Item(0).Item("ParamT_7"), "")
            Logowanie_ParamT_8 = JK_Null(JK_Dane.Rows.Item(0).Item("ParamT_8"), "")
            Logowanie_ParamT_9 = JK_Null(JK_Dane.Rows.Item(0).Item("ParamT_9"), "")
            ' A caller using ShowDialog sees OK only on this path. Closing through Button_Zamknij
            ' returns no OK result.
            DialogResult = DialogResult.OK
            Me.Close()

        Else
            ' On failure the form stays open with the same operator selected.
            JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "", "Błędne hasło lub operator !||" _
                         & "Wprowadź poprawne dane lub zakończ program !", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)

        End If

    End Sub

    ''' <summary>
    ''' Tabela_JK_Operatorzy runs after the controls are created and before Load queries
    ''' JK_Operatorzy.
    ''' </summary>
    Sub New()
        InitializeComponent()
        '-----------------
        Tabela_JK_Operatorzy()
        '-----------------

    End Sub

    Private Sub TextBox_Haslo_GotFocus(sender As Object, e As EventArgs) Handles TextBox_Haslo.GotFocus

    End Sub

    ''' <summary>
    ''' Enter runs the same check as the OK button, passing on the key event's arguments.
    ''' </summary>
    Private Sub TextBox_Haslo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_Haslo.KeyPress
        If (e.KeyChar = ChrW(Keys.Enter)) Or (e.KeyChar = ChrW(Keys.Enter)) Then
            Button_OK_Click(sender, e)
        End If

    End Sub

    Private Sub TextBox_Haslo_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Haslo.TextChanged

    End Sub

End Class
