' Resolves product group paths to their GID numbers, relays status messages to the status strip,
' gates the "Atrybuty" tab on the license version and converts between numeric language ids and
' Polish language names. The group lookup shares the cached table pT_TwrGrupy with the field
' Kolumna_grupy_zawiera. That field is read only when the table is first loaded, so it must be set
' before the first lookup. The two language functions are inverses over ids 1 to 33 and share the
' same fallback of 1, "polski".
Imports System.Windows.Forms
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_JK_Licencja
Imports JK_Bibliotekax_4.Module_Komunikat
Imports JK_Bibliotekax_4.Module_Form_Status

Partial Public Class Form_Towary_Inf_Dodatkowe
    Inherits JK_Bibliotekax_4.Form_Pusta

    Friend WithEvents TabControl1 As Windows.Forms.TabControl

    ''' <summary>
    ''' Returns the GIDNumer of the first row whose sciezka equals the trimmed group path, or -1
    ''' when no row matches. The group table is fetched on the first call only and reused
    ''' afterwards, so data changed later is not seen until pT_TwrGrupy is cleared.
    ''' </summary>
    Private Function OPT_Grupa_Oddaj_TwGID(_Grupa As String) As Integer
        If IsNothing(pT_TwrGrupy) Then
            ' The function argument is 0 when Kolumna_grupy_zawiera is exactly "Kod grupy" and 1
            ' for any other value, including an unset one.
            pT_TwrGrupy = Tabela_Select("GIDNumer,  sciezka ", "dbo.JK_fnTwrGrupy(" & IIf(Kolumna_grupy_zawiera = "Kod grupy", 0, 1) & ")")
        End If

        ' Single quotes are doubled so the filter expression stays valid; for example, " Grupa 'A'
        ' " becomes sciezka = 'Grupa ''A''', matching the stored path Grupa 'A'.
        Dim SelDataRows() = pT_TwrGrupy.Select(" sciezka = '" & _Grupa.Trim.Replace("'", "''") & "' ")

        If SelDataRows.Length > 0 Then
            Return SelDataRows(0).Item("GIDNumer")
        Else
            ' -1 is the not-found result, so callers must test for it before using the value as an
            ' id.
            Return -1
        End If


    End Function

    ''' <summary>
    ''' Compared against "Kod grupy" only when the group table is first loaded.
    ''' </summary>
    Dim Kolumna_grupy_zawiera As String

    ''' <summary>
    ''' Sends the full message to Form_Status_Dodaj_Opis, then shows it in TSL_Status without a
    ''' leading marker.
    ''' </summary>
    Public Sub dodajopis(ByVal opis As String)


        Form_Status_Dodaj_Opis(opis)
        ' Only a "#C" or "#P" prefix is removed, and only for the label; "#PZapisano" is displayed
        ' as "Zapisano", while "#XZapisano" is shown unchanged.
        If Mid(opis, 1, 2) = "#C" Or Mid(opis, 1, 2) = "#P" Then opis = Mid(opis, 3)
        TSL_Status.Text = opis

    End Sub

    Private Sub DGV_Atrybuty_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DGV_Atrybuty.CellContentClick

    End Sub


    Private Sub TabControl1_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.Enter
        Dim x = TabControl1.SelectedTab
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Runs before any tab switch, but acts only when the target tab's caption is exactly
    ''' "Atrybuty".
    ''' </summary>
    Private Sub TabControl1_Selecting(ByVal sender As Object, ByVal e As TabControlCancelEventArgs) Handles TabControl1.Selecting


        If e.TabPage.Text = "Atrybuty" Then

            Dim KanalSQl_Shared = 0
            ' A license version number above zero allows the switch. Zero or below shows the
            ' licensing message instead.
            If _Licencja_WersjaNr > 0 Then
                Dim KanalSQl_Shared_Wyslij_Zapytanie = 0

            Else
                JK_Komunikat(_Tlo.Bialy, _Ikona.ICO_Informacja, "", "||Twoja licencja nie zawiera importu atybutów!||W celu dokupienia licencji na atrybuty, skontaktuj się ze sprzedawcą.")
                ' Moves the selection to the second tab (index 1) rather than the attributes tab.
                TabControl1.SelectedIndex = 1
            End If
        End If
    End Sub

    Private Sub TabControl1_TabIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl1.TabIndexChanged

    End Sub


    ''' <summary>
    ''' Maps ids 1 to 33 to Polish language names. Any other id, such as 0, -5 or 34, returns
    ''' "polski".
    ''' </summary>
    Private Function Oddaj_Jezyk_By_ID(id As Integer) As String


        Select Case id
            Case 1
                Return "polski"
            Case 2
                Return "angielski"
            Case 3
                Return "niemiecki"
            Case 4
                Return "ukraiński"
            Case 5
                Return "francuski"
            Case 6
                Return "czeski"
            Case 7
                Return "słowacki"
            Case 8
                Return "rosyjski"
            Case 9
                Return "bułgarski"
            Case 10
                Return "duński"
            Case 11
                Return "grecki"
            Case 12
                Return "hiszpański"
            Case 13
                Return "fiński"
            Case 14
                Return "włoski"
            Case 15
                Return "norweski"
            Case 16
                Return "holenderski"
            Case 17
                Return "portugalski"
            Case 18
                Return "rumuński"
            Case 19
                Return "chorwacki"
            Case 20
                Return "estoński"
            Case 21
                Return "białoruski"
            Case 22
                Return "islandzki"
            Case 23
                Return "szwedzki"
            Case 24
                Return "litewski"
            Case 25
                Return "łotewski"
            Case 26
                Return "węgierski"
            Case 27
                Return "serbski"
            Case 28
                Return "słoweński"
            Case 29
                Return "macedoński"
            Case 30
                Return "turecki"
            Case 31
                Return "japoński"
            Case 32
                Return "albański"
            Case 33
                Return "gruziński"
            Case Else
                Return "polski"


        End Select

    End Function

    ''' <summary>
    ''' Inverse of Oddaj_Jezyk_By_ID: the name is trimmed and upper-cased before comparison, so "
    ''' Angielski " yields 2. Unknown or empty names yield 1, and nazwa must not be Nothing because
    ''' Trim is called on it directly.
    ''' </summary>
    Private Function Oddaj_Jezyk_By_nazwa(nazwa As String) As Integer

        Select Case nazwa.Trim.ToUpper


            Case "polski".ToUpper()
                Return 1
            Case "angielski".ToUpper()
                Return 2
            Case "niemiecki".ToUpper()
                Return 3
            Case "ukraiński".ToUpper()
                Return 4
            Case "francuski".ToUpper()
                Return 5
            Case "czeski".ToUpper()
                Return 6
            Case "słowacki".ToUpper()
                Return 7
            Case "rosyjski".ToUpper()
                Return 8
            Case "bułgarski".ToUpper()
                Return 9
            Case "duński".ToUpper()
                Return 10
            Case "grecki".ToUpper()
                Return 11
            Case "hiszpański".ToUpper()
                Return 12
            Case "fiński".ToUpper()
                Return 13
            Case "włoski".ToUpper()
                Return 14
            Case "norweski".ToUpper()
                Return 15
            Case "holenderski".ToUpper()
                Return 16
            Case "portugalski".ToUpper()
                Return 17
            Case "rumuński".ToUpper()
                Return 18
            Case "chorwacki".ToUpper()
                Return 19
            Case "estoński".ToUpper()
                Return 20
            Case "białoruski".ToUpper()
                Return 21
            Case "islandzki".ToUpper()
                Return 22
            Case "szwedzki".ToUpper()
                Return 23
            Case "litewski".ToUpper()
                Return 24
            Case "łotewski".ToUpper()
                Return 25
            Case "węgierski".ToUpper()
                Return 26
            Case "serbski".ToUpper()
                Return 27
            Case "słoweński".ToUpper()
                Return 28
            Case "macedoński".ToUpper()
                Return 29
            Case "turecki".ToUpper()
                Return 30
            Case "japoński".ToUpper()
                Return 31
            Case "albański".ToUpper()
                Return 32
            Case "gruziński".ToUpper()
                Return 33
            Case Else
                Return 1


        End Select

    End Function

End Class
