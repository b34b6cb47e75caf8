''' <summary>
''' Implements a login dialog. On load it fills the operator list with rows of JK_Operatorzy for
''' this application's assembly name, preselects the operator remembered in the registry and
''' translates the labels. Pressing OK or Enter looks for a row that matches the application, the
''' upper-cased operator and the JK_Kr form of the password. On a match it remembers the operator,
''' copies the row's Param and ParamT columns into the shared Logowanie_ variables and closes with
''' DialogResult OK. Otherwise it shows a red warning and stays open.
''' </summary>
Public Class JK_Form_Logowanie
    ''' <summary>
    ''' Stays empty until a login succeeds, so callers should read it only after a DialogResult of
    ''' OK.
    ''' </summary>
    Public Wybrany_Operator As String = ""
    ''' <summary>
    ''' Runs on every activation, so returning to the dialog puts the cursor back in the password
    ''' box with its text selected.
    ''' </summary>
    Private Sub Form_Logowanie_flat_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        TextBox_Haslo.SelectAll()
        TextBox_Haslo.Focus()
    End Sub
    Private Sub Form_Logowanie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        JK_Czy_Demo_DLL("Form_Logowanie_Load")

        AddHandler Button_OK.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_OK.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave
        AddHandler Button_Zamknij.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_Zamknij.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave


        TextBox_Haslo.Text = ""
        ' The filter uses the assembly name, so each application lists only its own operators.
        ComboBox_Operator.DataSource = Tabela_Select("Operator", "JK_Operatorzy", "Aplikacja ='" & My.Application.Info.AssemblyName & "'", "", False, 0)
        ComboBox_Operator.DisplayMember = "Operator"
        ' Text is set directly, so a remembered name that is missing from the list still shows.
        ' "ADMIN" is the default when the registry has no entry.
        ComboBox_Operator.Text = Rejestr_Odczytaj_DopiszJakNieMa("Operator", "ADMIN").ToString.Trim.ToUpper

        Dim JezykInterfejsu As String = Rejestr_Odczytaj("Jezyk_Interfejsu", False).ToString.Trim
        ' An empty value or "PL" keeps the designer's labels, and an unknown code reaches Case
        ' Else and changes nothing.
        If JezykInterfejsu <> "" And JezykInterfejsu <> "PL" Then


            Select Case JezykInterfejsu

                Case "DE"
                    Label_Group.Text = "Login"
                    Label_Operator.Text = "Betreiber :"
                    Label_Haslo.Text = "Kennwort :"
                Case "US"
                    Label_Group.Text = "Login"
                    Label_Operator.Text = "Operator :"
                    Label_Haslo.Text = "Password :"
                Case "RU"
                    Label_Group.Text = "Войти"
                    Label_Operator.Text = "Oператор :"
                    Label_Haslo.Text = "пароль :"
                Case Else

            End Select

        End If
        TextBox_Haslo.SelectAll()
        TextBox_Haslo.Focus()

    End Sub
    Private Sub Button_Zamknij_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click
        Me.Close()
    End Sub
    Private Sub Button_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        Dim Kolumny_JK As String = "*"
        Dim Tabela_JK As String = "JK_Operatorzy"

        ' UCASE on the column against the upper-cased input makes the operator match
        ' case-insensitive. Single quotes are doubled in both values, so O'Neil becomes O''NEIL.
        Dim Filtr_JK As String = "Aplikacja ='" & My.Application.Info.AssemblyName & "' and { fn UCASE(Operator) } ='" & ComboBox_Operator.Text.Trim.ToUpper.Replace("'", "''") & "' and Haslo='" & JK_Kr(TextBox_Haslo.Text.Trim, True, "").Replace("'", "''") & "'"
        Dim Tabela1 = Tabela_Select(Kolumny_JK, Tabela_JK, Filtr_JK, "", False, 0)
        ' Any matching row counts as a success, but parameters are read only from the first row.
        If Tabela1.Rows.Count > 0 Then
            ' Saves the trimmed text as typed; the next load reads it back upper-cased.
            Rejestr_Zapisz("Operator", ComboBox_Operator.Text.Trim, False)
            Wybrany_Operator = ComboBox_Operator.Text.Trim()
            ' Null Param_ columns become False and null ParamT_ columns become "".
            Logowanie_Param_1 = JK_Null(Tabela1.Rows(0)("Param_1"), False)
            Logowanie_Param_2 = JK_Null(Tabela1.Rows(0)("Param_2"), False)
            Logowanie_Param_3 = JK_Null(Tabela1.Rows(0)("Param_3"), False)
            Logowanie_Param_4 = JK_Null(Tabela1.Rows(0)("Param_4"), False)
            Logowanie_Param_5 = JK_Null(Tabela1.Rows(0)("Param_5"), False)
            Logowanie_Param_6 = JK_Null(Tabela1.Rows(0)("Param_6"), False)
            Logowanie_Param_7 = JK_Null(Tabela1.Rows(0)("Param_7"), False)
            Logowanie_Param_8 = JK_Null(Tabela1.Rows(0)("Param_8"), False)
            Logowanie_Param_9 = JK_Null(Tabela1.Rows(0)("Param_9"), False)
            Logowanie_ParamT_1 = JK_Null(Tabela1.Rows(0)("ParamT_1"), "")
            Logowanie_ParamT_2 = JK_Null(Tabela1.Rows(0)("ParamT_2"), "")
            Logowanie_ParamT_3 = JK_Null(Tabela1.Rows(0)("ParamT_3"), "")
            Logowanie_ParamT_4 = JK_Null(Tabela1.Rows(0)("ParamT_4"), "")
            Logowanie_ParamT_5 = JK_Null(Tabela1.Rows(0)("ParamT_5"), "")
            Logowanie_ParamT_6 = JK_Null(Tabela1.Rows(0)("ParamT_6"), "")
            Logowanie_ParamT_7 = JK_Null(Tabela1.Rows(0)("ParamT_7"), "")
            Logowanie_ParamT_8 = JK_Null(Tabela1.Rows(0)("ParamT_8"), "")
            Logowanie_ParamT_9 = JK_Null(Tabela1.Rows(0)("ParamT_9"), "")
            ' Lets the caller of ShowDialog tell a login apart from Zamknij, whose plain Close
            ' leaves Cancel.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' The form stays open, so the user can correct the data and try again.
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "", "Błędne hasło lub operator !||Wprowadź poprawne dane lub zakończ program !", "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
        End If

    End Sub
    Public Sub New()

        InitializeComponent()

        ' Runs after the controls exist and before Load queries the operator table.
        Tabela_JK_Operatorzy()
    End Sub
    Private Sub TextBox_Haslo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Haslo.GotFocus

    End Sub

    ''' <summary>
    ''' Pressing Enter in the password box runs the same check as the OK button.
    ''' </summary>
    Private Sub TextBox_Haslo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox_Haslo.KeyPress
        If e.KeyChar = vbCr Or e.KeyChar = vbCr Then
            Button_OK_Click(sender, e)
        End If
    End Sub

    Private Sub TextBox_Haslo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Haslo.TextChanged
    End Sub
End Class
