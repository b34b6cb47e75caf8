' Modal list-selection dialog built around ComboBox1 that remembers its screen position between
' runs. Load restores the position from the JK_Rejestry store under the key
' JK_Form_Wprowadz_Lista, defaulting to 0,0. Both OK and FormClosing write the current Left,Top
' back under that same key. Activated resizes the form each time it gains focus, so its width
' follows the caption and its height stays fixed.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Math
Imports System.Globalization.CultureInfo
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Public Class JK_Form_Wprowadz_Lista
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click

        Call JK_Rejestry.Rejestr_Zapisz("JK_Form_Wprowadz_Lista", Me.Left & "," & Me.Top, False)

        Me.DialogResult = DialogResult.OK
    End Sub
    Private Sub Form_Wprowadz_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Call Label.Refresh()
        ' The width falls back to 308 when the caption is narrow. For example, a 200-pixel label
        ' gives 250, which is below 308, so the width is 308. A 300-pixel label on a 400-pixel
        ' form gives 350.
        If (Me.Width < 308 Or (Label.Width + 50) < 308) Then
            Me.Width = 308
        Else
            Me.Width = Label.Width + 50
        End If

        Me.Height = 169
        Call Me.Refresh()
    End Sub

    Private Sub JK_Form_Wprowadz_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Call JK_Rejestry.Rejestr_Zapisz("JK_Form_Wprowadz_Lista", Me.Left & "," & Me.Top, False)
    End Sub

    Private Sub Form_Wprowadz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SS_Gorny.Visible = True
        Me.SS_Dolny.Visible = False

        Me.Height = 169


        'Rejstr: odczytaj pozycje formularza z rejestru
        Dim Pozycja_formularza As String = JK_Rejestry.Rejestr_Odczytaj_DopiszJakNieMa("JK_Form_Wprowadz_Lista", "0,0").ToString.Trim
        ' The stored text must hold two comma-separated integers; each half is converted
        ' implicitly when assigned to Left and Top.
        Me.Left = Pozycja_formularza.Split(",")(0)
        Me.Top = Pozycja_formularza.Split(",")(1)


        Call JK_Czy_Demo_DLL("JK_Form_Wprowadz_Lista")
        AddHandler Button_OK.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_OK.MouseLeave, AddressOf JK_MouseLeave


    End Sub

    Private Sub Label_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Sub New()
        InitializeComponent()
    End Sub

    Private Sub Label_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label.Click

    End Sub

    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox1.KeyDown
        ' Enter accepts the selection and Escape triggers the close item, matching the on-screen
        ' controls.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Call Button_OK.PerformClick()
        ElseIf e.KeyCode = Keys.Escape Then
            Call TSSL_Zamknij.PerformClick()

        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub
End Class
