' Drives the warehouse terminal's screen flow: operator login, document choice, scanning entry,
' saving, printing and logout. Each step is a panel shown while the others are hidden, and a
' side-strip panel's background is switched to mark the current step. The handlers share form
' state: __Operator_Kod, _pom_DokumentID, _Czy_Wz, the pending-change flag
' _pom_Zmieniono_Dokument, and the two flags Zmiana_DGV_WZ1/2 that stop the grid and the document
' box from feeding each other. An operator must be logged in before a document is opened, because
' session rows and surplus deletes are keyed on the operator code. Timer_Odswiez refreshes
' whichever list is on screen and is switched off on the login screen.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports JK_Bibliotekax_4

Partial Public Class JK_Magazyn
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' Login succeeds only if the stored operator code matches a code built from the name of an
    ''' operator whose description equals the access marker read from the registry.
    ''' </summary>
    Private Sub Button_Do_Wybor_Dokumentu_Click(sender As Object, e As EventArgs) Handles Button_Do_Wybor_Dokumentu.Click
        'logowanie przed wyborem dokumentu
        Dim _wynik As Boolean = False
        ' Single quotes in the registry value are doubled so it can sit inside the SQL string
        ' literal.
        Dim dt_Operatorzy As DataTable = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("Ope_Nazwisko", "CDN.Operatorzy", "(Ope_Opis = '" & Replace(JK_Rejestry.Rejestr_Odczytaj("Znacznik dostępu do aplikacji w opisie na karcie operatora", False).ToString, "'", "''") & "')", "Ope_Nazwisko", True, 0)
        If dt_Operatorzy.Rows.Count > 0 Then
            For Each _Row_Operator As DataRow In dt_Operatorzy.Rows
                ' The code is the first three letters of the first word, plus (line below) the
                ' first three of the text after the first space; e.g. "Anna Nowak" gives InStr =
                ' 5, Mid(…,1,5).Trim = "Anna", so "Ann", then "Now", making "AnnNow"; a name
                ' without a space, "Nowak", gives just "Now".
                Dim _Kod_Operatora As String = Mid(Mid(_Row_Operator("Ope_Nazwisko"), 1, IIf(InStr(_Row_Operator("Ope_Nazwisko"), " ") = 0, 3, InStr(_Row_Operator("Ope_Nazwisko"), " "))).Trim, 1, 3)
                If InStr(_Row_Operator("Ope_Nazwisko"), " ") <> 0 Then _Kod_Operatora = _Kod_Operatora & Mid(Mid(_Row_Operator("Ope_Nazwisko"), InStr(_Row_Operator("Ope_Nazwisko"), " ")).Trim, 1, 3)
                ' The first matching operator ends the search; duplicate names give the same code
                ' and are not told apart.
                If __Operator_Kod = _Kod_Operatora Then
                    _wynik = True
                    Exit For
                End If
            Next
        End If
        ' On no match the rejected code is echoed in the message, both the box and the stored code
        ' are cleared, and the login panel stays up.
        If _wynik = False Then
            Komunikat1.Label_Nazwa_Z_EAN.Text = __Operator_Kod
            TextBox_Logowanie.Text = ""
            __Operator_Kod = ""
            Komunikat1.Label_Opis.Text = "Brak takiego operatora" & vbCrLf & "lub operator nie ma uprawnień!"
            Komunikat1.ShowDialog(Me)
            Exit Sub
        End If
        '2015-03-02
        Panel_L_Logowanie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2

        Panel_L_Dokument.BackgroundImage = My.Resources.KGrad_szary2

        ' The stored code is taken from the login box, trimmed, and from here on it stamps status
        ' text, session rows and deletes.
        __Operator_Kod = TextBox_Logowanie.Text.Trim
        ' The document list is loaded before its panel is shown, so the first view is current
        ' without waiting for the timer.
        Odswiez_Dane_WZ()
        TSL_Status.Text = "Operator : " & __Operator_Kod
        TSL_Status.Visible = True
        Button_Wyloguj.Text = "Wyloguj (F3) (" & __Operator_Kod & ")"

        SS_Dolny.Items("Odswiez").Visible = True
        ' Background refresh is only active past the login screen.
        Timer_Odswiez.Enabled = True
        Panel_Logowanie.Visible = False
        Panel_Wybor_Dokumentu.Visible = True
        TextBox_Dokument.Text = ""
        TextBox_Dokument.Focus()
        ' The caret goes to the end so a scanner's characters append to the box.
        TextBox_Dokument.Select(TextBox_Dokument.Text.Length, 0)
    End Sub

    ''' <summary>
    ''' A locked document is refused with a message before any session row is written or label
    ''' chosen; True when it is locked. The button and F4 both open a document through it.
    ''' </summary>
    Friend Function Dokument_Zablokowany() As Boolean
        ' _pom_DokumentID must already be set, by a grid selection or a matched scan, before this
        ' lookup runs.
        Dim dt_Blokada As DataTable = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("*", "dbo.JK_Magazyn_Blokada", "JK_Mag_Blk_DokID=" & _pom_DokumentID, "", False, 0)
        ' Only the first block row's flag is read; a document with no row in the block table
        ' counts as unlocked.
        If dt_Blokada.Rows.Count > 0 AndAlso dt_Blokada.Rows(0)("JK_Mag_Blk_Blokada") Then
            Komunikat1.Label_Nazwa_Z_EAN.Text = "UWAGA !!!"
            Komunikat1.Label_Opis.Text = "Dokument jest zablokowany !"
            Komunikat1.ShowDialog(Me)
            Return True
        End If
        Return False
    End Function

    Private Sub Button_Do_Wprowadzanie_Click(sender As Object, e As EventArgs) Handles Button_Do_Wprowadzanie.Click
        ' The selected row is the document opened: its number replaces text typed without Enter.
        TextBox_Dokument.Text = DGV_WZ.SelectedRows(0).Cells(2).Value.ToString.Trim

        ' A number starting with "WZ", in any letter case, marks the document as WZ; only those
        ' get a label layout chosen below.
        If UCase(Mid(TextBox_Dokument.Text, 1, 2)) = "WZ" Then
            _Czy_Wz = True
        Else
            _Czy_Wz = False
        End If
        ' The lock check comes before the session timestamp and insert, so a locked document
        ' leaves no session trace.
        If Dokument_Zablokowany() Then Exit Sub
        ' The session time comes from the database server through a one-row select, so every
        ' terminal stamps in server time.
        _Sesja = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("top(1) getdate()", "cdn.tranag", "", "", False, 0).Rows(0)(0)
        Dim dt_Sesja_Operatora As DataTable = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("*", "dbo.JK_Magazyn", "JK_Mag_DokID=" & _pom_DokumentID & " and JK_Mag_Operator='" & Replace(__Operator_Kod, "'", "''") & "'", "", False, 0)
        ' One session row per document and operator: it is inserted only the first time, so
        ' reopening keeps the original session time.
        If dt_Sesja_Operatora.Rows.Count = 0 Then
            Dim Pola As String = "JK_Mag_DokID, JK_Mag_Operator, JK_Mag_Sesja"
            ' The document ID for the new row is read from the selected grid row's ID column.
            Dim Wartosci As String = DGV_WZ.SelectedRows(0).Cells("DGV_WZ_ID").Value & ",'" & Replace(__Operator_Kod, "'", "''") & "', '" & _Sesja & "'"
            JK_Bibliotekax_4.Module_JK_Tabele.Tabela_WykonajPolecenie("INSERT INTO dbo.JK_Magazyn (" & Pola & ") VALUES(" & Wartosci & ")", False, 0)
        End If
        If _Czy_Wz = True Then
            Module_BarTender.Wybor_Etykiety()
        End If

        Panel_L_Wprowadzanie.BackgroundImage = My.Resources.KGrad_szary2
        Panel_L_Dokument.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2

        ' The remarks panel appears only when the selected document's description is not blank;
        ' otherwise its old text is cleared.
        If DGV_WZ.SelectedRows(0).Cells("DGV_WZ_Opis").Value.ToString.Trim <> "" Then
            Panel_Uwagi_Do_Dokumentu.Visible = True
            TextBox_Uwagi_Do_Dokumentu.Text = DGV_WZ.SelectedRows(0).Cells("DGV_WZ_Opis").Value.ToString.Trim
        Else
            Panel_Uwagi_Do_Dokumentu.Visible = False
            TextBox_Uwagi_Do_Dokumentu.Text = ""
        End If

        Panel_Wprowadzanie_Danych.Visible = True
        ' Whether the close-carton button shows depends on the
        ' _Pokaz_przycisk_Zamknij_karton_i_wydrukuj_etykiete_kartonu setting.
        Button_Zamknij_Karton.Visible = _Pokaz_przycisk_Zamknij_karton_i_wydrukuj_etykiete_kartonu

        Panel_Wybor_Dokumentu.Visible = False

        ' The document number is copied to the labels of the entry, save and print screens so each
        ' shows which document it concerns.
        Label_Wybrany_Dokument.Text = TextBox_Dokument.Text
        Label_Zapis_Dokumentu.Text = TextBox_Dokument.Text
        Label_Wydr_dok.Text = TextBox_Dokument.Text

        ' The scan buffer is emptied so a partial scan from an earlier screen cannot join the
        ' first scan on this document.
        _ZESKANOWANY_STRING = ""
        ' Focus goes to the lines grid so the scanner feeds the entry screen.
        DGV_WZ_ELEM.Focus()
        SS_Dolny.Items("Odswiez").Visible = True
        Timer_Odswiez.Enabled = True
        Button_Zmiana_Dokumentu.Enabled = True
        Odswiez_Dane_WZ_Elem(False)

    End Sub

    ''' <summary>
    ''' Returns from the save screen to entry without saving, repeating the same remarks logic as
    ''' opening a document.
    ''' </summary>
    Private Sub Button_Powrot_Do_Wprowadzanie_Click(sender As Object, e As EventArgs) Handles Button_Powrot_Do_Wprowadzanie.Click
        Panel_L_Wprowadzanie.BackgroundImage = My.Resources.KGrad_szary2
        Panel_L_Zakonczenie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2

        If DGV_WZ.SelectedRows(0).Cells("DGV_WZ_Opis").Value.ToString.Trim <> "" Then
            Panel_Uwagi_Do_Dokumentu.Visible = True
            TextBox_Uwagi_Do_Dokumentu.Text = DGV_WZ.SelectedRows(0).Cells("DGV_WZ_Opis").Value.ToString.Trim
        Else
            Panel_Uwagi_Do_Dokumentu.Visible = False
            TextBox_Uwagi_Do_Dokumentu.Text = ""
        End If

        Panel_Wprowadzanie_Danych.Visible = True

        Panel_Zapis_Dokumentu.Visible = False

        _ZESKANOWANY_STRING = ""
        SS_Dolny.Items("Odswiez").Visible = True
        Timer_Odswiez.Enabled = True
        DGV_WZ_ELEM.Focus()
        Odswiez_Dane_WZ_Elem(False)
    End Sub

    Private Sub Button_Do_Wybor_Dokumentow_Click(sender As Object, e As EventArgs) Handles Button_Do_Wybor_Dokumentow.Click
        ' With unsaved changes the save check runs instead of navigating, and the user has to
        ' press the button again afterwards.
        If _pom_Zmieniono_Dokument = True Then
            Button_Zapis_Dokumentu_Click(sender, e)
            Exit Sub
        End If

        Panel_L_Dokument.BackgroundImage = My.Resources.KGrad_szary2
        Panel_L_Wylogowanie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2

        Panel_Wybor_Dokumentu.Visible = True
        Panel_Wylogowanie.Visible = False

        SS_Dolny.Items("Odswiez").Visible = True
        Timer_Odswiez.Enabled = True

    End Sub

    ''' <summary>
    ''' End stops the application at once and runs no form closing code, which is why pending
    ''' changes are routed to the save check first.
    ''' </summary>
    Private Sub Button_Do_Zakonczenie_Click(sender As Object, e As EventArgs) Handles Button_Do_Zakonczenie.Click
        If _pom_Zmieniono_Dokument = True Then
            Button_Zapis_Dokumentu_Click(sender, e)
            Exit Sub
        End If
        End

    End Sub

    ''' <summary>
    ''' Logging out switches the timer off so nothing refreshes behind the login screen; the stored
    ''' operator code is left until the next login.
    ''' </summary>
    Private Sub Button_Wyloguj_Click(sender As Object, e As EventArgs) Handles Button_Wyloguj.Click
        Panel_L_Logowanie.BackgroundImage = My.Resources.KGrad_szary2
        Panel_L_Wylogowanie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2

        TextBox_Logowanie.Text = ""
        SS_Dolny.Items("Odswiez").Visible = False
        Timer_Odswiez.Enabled = False
        Panel_Logowanie.Visible = True
        Panel_Wylogowanie.Visible = False
        TextBox_Logowanie.Focus()
    End Sub

    Private Sub Button_Zmiana_Dokumentu_Click(sender As Object, e As EventArgs) Handles Button_Zmiana_Dokumentu.Click
        ' Pending changes go to the save check; otherwise Pomin_Zmiany discards the current edits
        ' before the list returns.
        If _pom_Zmieniono_Dokument = True Then
            Button_Zapis_Dokumentu_Click(sender, e)
            Exit Sub
        End If
        Pomin_Zmiany()

        Panel_L_Dokument.BackgroundImage = My.Resources.KGrad_szary2
        Panel_L_Wprowadzanie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2

        SS_Dolny.Items("Odswiez").Visible = True
        Timer_Odswiez.Enabled = True

        Panel_Wybor_Dokumentu.Visible = True
        Panel_Wprowadzanie_Danych.Visible = False
        TextBox_Dokument.Text = ""
        TextBox_Dokument.Focus()
        TextBox_Dokument.Select(TextBox_Dokument.Text.Length, 0)

    End Sub

    Private Sub Button_Zapis_Dokumentu_Click(sender As Object, e As EventArgs) Handles Button_Zapis_Dokumentu.Click
        ' The timer stops first so no refresh runs while the surplus question or the save panel is
        ' up; it is restarted only if the user goes back to editing.
        Timer_Odswiez.Enabled = False

        Dim komunikat As String = ""

        ' Reads all surplus rows of the document for every operator; the delete that follows
        ' removes only the current operator's rows.
        Dim dt As DataTable = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("*", "dbo.JK_Magazyn_Elem", "(JK_Mag_Elem_DokID = " & _pom_DokumentID & " ) and JK_Mag_Elem_Ilosc_Skan_Nadwyzka > 0 ", "", False, 0)
        ' A negative element ID marks goods that are not on the document; a positive ID is a
        ' document line scanned beyond its quantity.
        If dt.Select(" JK_Mag_Elem_ElemID < 0 ").Length > 0 Then
            komunikat &= "|Na dokumencie występują towary spoza dokumentu (nadwyżki)!"
        End If
        If dt.Select(" JK_Mag_Elem_ElemID > 0 ").Length > 0 Then
            komunikat &= "|Na dokumencie występują nadwyżki ilości!"
        End If
        If komunikat.Trim <> "" Then
            ' OK deletes the surpluses and then opens the save panel; any other answer turns the
            ' timer back on and stays in editing.
            If JK_Bibliotekax_4.Module_Komunikat.JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Pytanie, "", komunikat, "Usuń nadwyżki i przejdź do zapisu dokumentu", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, "Wróć do edycji dokumentu", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak) = Windows.Forms.DialogResult.OK Then
                Kasowanie_Nadwyzek_Przed_Zapisem()
                Pokaz_Panel_Zapis_Dokumentu()
            Else
                Timer_Odswiez.Enabled = True
            End If

        Else
            Pokaz_Panel_Zapis_Dokumentu()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the current operator's off-document rows (negative IDs) from the three working
    ''' tables, then caps each scanned quantity at the document quantity.
    ''' </summary>
    Private Sub Kasowanie_Nadwyzek_Przed_Zapisem()
        JK_Bibliotekax_4.Module_JK_Tabele.Tabela_WykonajPolecenie(" delete from dbo.JK_Magazyn_Elem where (JK_Mag_Elem_DokID = " & _pom_DokumentID & " ) and JK_Mag_Elem_Operator = '" & Replace(__Operator_Kod, "'", "''") & "' and JK_Mag_Elem_ElemID < 0 ", False, 0)
        JK_Bibliotekax_4.Module_JK_Tabele.Tabela_WykonajPolecenie(" delete from dbo.JK_Magazyn_pom_nadwyzki where (Dok_ID = " & _pom_DokumentID & " ) and JK_Mag_Elem_Operator = '" & Replace(__Operator_Kod, "'", "''") & "' and TrE_TrEID < 0  ", False, 0)
        JK_Bibliotekax_4.Module_JK_Tabele.Tabela_WykonajPolecenie(" delete from dbo.JK_Magazyn_pom where (Dok_ID = " & _pom_DokumentID & " ) and JK_Mag_Elem_Operator = '" & Replace(__Operator_Kod, "'", "''") & "' and TrE_TrEID < 0 ", False, 0)

        Dim komenda As String = ""
        komenda &= " UPDATE    JK_Magazyn_Elem " & vbCrLf
        ' E.g. document quantity 5 with 7 scanned becomes 5 with surplus 0; 3 scanned stays 3, and
        ' its surplus is still set to 0.
        komenda &= " SET              JK_Mag_Elem_Ilosc_Skan = case when JK_Mag_Elem_Ilosc_Skan > JK_Mag_Elem_Ilosc_Dok then JK_Mag_Elem_Ilosc_Dok else JK_Mag_Elem_Ilosc_Skan end , JK_Mag_Elem_Ilosc_Skan_Nadwyzka = 0 " & vbCrLf
        komenda &= " WHERE     (JK_Magazyn_Elem.JK_Mag_Elem_DokID = " & _pom_DokumentID & ") AND (JK_Magazyn_Elem.JK_Mag_Elem_Operator = N'" & Replace(__Operator_Kod, "'", "''") & "') " & vbCrLf
        JK_Bibliotekax_4.Module_JK_Tabele.Tabela_WykonajPolecenie(komenda, False, 0)
    End Sub

    ''' <summary>
    ''' Going back to login discards edits and clears the operator code, so a new login is needed
    ''' before any document opens.
    ''' </summary>
    Private Sub Button_Do_Logowanie_Click_1(sender As Object, e As EventArgs) Handles Button_Do_Logowanie.Click

        Pomin_Zmiany()
        Panel_L_Logowanie.BackgroundImage = My.Resources.KGrad_szary2
        Panel_L_Dokument.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2

        Panel_Logowanie.Visible = True
        Panel_Wybor_Dokumentu.Visible = False
        TextBox_Logowanie.Text = ""
        TextBox_Logowanie.Focus()
        TextBox_Logowanie.Select(TextBox_Logowanie.Text.Length, 0)
        SS_Dolny.Items("Odswiez").Visible = False
        Timer_Odswiez.Enabled = False
        __Operator_Kod = ""
    End Sub

    Private Sub DGV_WZ_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DGV_WZ.RowPrePaint

        If KolorujWierszeWTabelachToolStripMenuItem.Checked = True Then
            ' Integer division against real division is equal only for even indices: row 4 gives 2
            ' = 2, row 3 gives 1 ≠ 1.5, so rows 0, 2, 4… turn yellow.
            If e.RowIndex \ 2 = e.RowIndex / 2 Then
                For Each cell As Windows.Forms.DataGridViewCell In DGV_WZ.Rows(e.RowIndex).Cells
                    cell.Style.BackColor = Color.LightYellow
                    cell.Style.ApplyStyle(cell.Style)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Zmiana_DGV_WZ2 is set while the document box handles a scan, so the row it selects does not
    ''' write back into the box.
    ''' </summary>
    Private Sub DGV_WZ_SelectionChanged(sender As Object, e As EventArgs) Handles DGV_WZ.SelectionChanged
        If Zmiana_DGV_WZ2 = True Then
            Exit Sub
        End If
        If DGV_WZ.SelectedRows.Count > 0 Then
            ' Zmiana_DGV_WZ1 marks this write to the box as coming from code, so TextChanged skips
            ' scan handling for it.
            Zmiana_DGV_WZ1 = True
            TextBox_Dokument.Text = DGV_WZ.SelectedRows(0).Cells(2).Value.ToString.Trim
            Label_Wydr_dok.Text = DGV_WZ.SelectedRows(0).Cells(2).Value.ToString.Trim
            ' Column 0 holds the document ID and column 2 the full number; later queries use the
            ' ID stored here.
            _pom_DokumentID = DGV_WZ.SelectedRows(0).Cells(0).Value
            TextBox_Dokument.Focus()
            TextBox_Dokument.SelectAll()
            Zmiana_DGV_WZ1 = False
        End If
        ' Opening is allowed only when a row is selected.
        Button_Do_Wprowadzanie.Enabled = DGV_WZ.SelectedRows.Count > 0
    End Sub

    Private Sub TextBox_Dokument_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_Dokument.KeyPress
        ' Each typed character's code is handed to Klawisz_NumPad.
        Klawisz_NumPad(AscW(e.KeyChar), Nothing)
    End Sub

    Private Sub TextBox_Dokument_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Dokument.TextChanged
        If _EAN_Towaru_Wybiera_Dok = True Then
            ' A scanner ends its code with Enter, so a CrLf in the box means a complete scan.
            If InStr(TextBox_Dokument.Text, vbCrLf) <> 0 Then
                ' With _EAN_Towaru_Wybiera_Dok set, a product EAN is turned into the lowest-ID
                ' buffered document holding that EAN that matches either number mask and is not
                ' locked.
                Dim dtPom As DataTable = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("TOP (1) CDN.TraNag.TrN_NumerPelny", "CDN.TraNag INNER JOIN CDN.TraElem ON CDN.TraNag.TrN_TrNID = CDN.TraElem.TrE_TrNId LEFT OUTER JOIN JK_Magazyn_Blokada ON CDN.TraNag.TrN_TrNID = JK_Magazyn_Blokada.JK_Mag_Blk_DokID", "(CDN.TraElem.TrE_TwrEAN = '" & Replace(Replace(TextBox_Dokument.Text, vbCrLf, ""), "'", "''") & "') AND (CDN.TraNag.TrN_Bufor = 1) AND (CDN.TraNag.TrN_NumerPelny LIKE N'" & Replace(_Dokument_1_maska, "'", "''") & "' OR CDN.TraNag.TrN_NumerPelny LIKE N'" & Replace(_Dokument_2_maska, "'", "''") & "') AND (ISNULL(JK_Magazyn_Blokada.JK_Mag_Blk_Blokada, 0) <> 1)", "CDN.TraNag.TrN_TrNID", False, 0)
                If dtPom.Rows.Count > 0 Then
                    ' The number is written back with CrLf so the code below handles it like a
                    ' scanned document number.
                    TextBox_Dokument.Text = dtPom.Rows(0)(0) & vbCrLf
                End If
            End If
        End If
        Button_Do_Wprowadzanie.Enabled = (TextBox_Dokument.Text.Trim <> "")
        ' Scan handling runs only for changes not made by code, and Zmiana_DGV_WZ2 keeps the grid
        ' selection from echoing into the box meanwhile.
        If Zmiana_DGV_WZ1 = False Then
            Zmiana_DGV_WZ2 = True
            If InStr(TextBox_Dokument.Text, vbCrLf) <> 0 Then
                ' A scan starting with "_" is an extra-label command rather than a document
                ' number.
                If Mid(TextBox_Dokument.Text, 1, 1) = "_" Then
                    Wykonaj_Etykiete_Dodatkowa(TextBox_Dokument.Text)
                    TextBox_Dokument.Text = ""
                    DGV_WZ_ELEM.Focus()
                Else
                    ' mamy cala kreskę ostatnim znakiem jest Enter)
                    For Each row_CDN_XL_Nag As DataGridViewRow In DGV_WZ.Rows
                        ' The typed text is uppercased and stripped of CrLf, but the grid number
                        ' is only trimmed, so the match relies on grid numbers being uppercase.
                        If row_CDN_XL_Nag.Cells(2).Value.ToString.Trim = Replace(TextBox_Dokument.Text.ToUpper, vbCrLf, "") Then
                            row_CDN_XL_Nag.Selected = True
                            _pom_DokumentID = row_CDN_XL_Nag.Cells(0).Value
                            Zmiana_DGV_WZ1 = True
                            TextBox_Dokument.Text = Replace(TextBox_Dokument.Text, vbCrLf, "")
                            Zmiana_DGV_WZ1 = False
                            ' A matching row is selected and the document is opened as if the
                            ' button had been pressed.
                            Button_Do_Wprowadzanie_Click(sender, e)
                            Exit For
                        End If
                    Next
                    ' The box is cleared whether or not a row matched, under Zmiana_DGV_WZ1 so
                    ' clearing does not start scan handling again.
                    Zmiana_DGV_WZ1 = True
                    TextBox_Dokument.Text = ""
                    Zmiana_DGV_WZ1 = False
                End If
            End If
            Zmiana_DGV_WZ2 = False
        End If
    End Sub

    Private Sub Timer_DataGodzina_Tick(sender As Object, e As EventArgs) Handles Timer_DataGodzina.Tick
        ' The clock shows database server time, read with the same one-row select used for session
        ' stamps.
        Dim _Data_Pomoc As String = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("top(1) getdate()", "cdn.tranag", "", "", False, 0).Rows(0)(0)
        ' The yyyy-MM-dd HH:mm pattern yields 16 characters, e.g. 2024-01-31 08:05.
        SS_Dolny.Items("Data").Text = Mid(Format(CDate(_Data_Pomoc), "yyyy-MM-dd HH:mm"), 1, 16)
        SS_Dolny.Refresh()
    End Sub

    Private Sub Timer_Odswiez_Tick(sender As Object, e As EventArgs) Handles Timer_Odswiez.Tick
        ' The timer refreshes the document list while it is visible and the current document's
        ' lines otherwise.
        If Panel_Wybor_Dokumentu.Visible = True Then
            Odswiez_Dane_WZ()
        Else
            Odswiez_Dane_WZ_Elem(True)
        End If
    End Sub

    Private Sub Button_Koniec_Click(sender As Object, e As EventArgs) Handles Button_Koniec.Click
        ' The pending-change flag is cleared before End, so leaving this way skips the save check.
        _pom_Zmieniono_Dokument = False
        End
    End Sub

    Private Sub Button_Do_Wybor_Dok_Click(sender As Object, e As EventArgs) Handles Button_Do_Wybor_Dok.Click
        ' Wyloguj_Z_Dokumentu runs before the list refresh, so the refreshed list reflects the
        ' document being left.
        Wyloguj_Z_Dokumentu()
        Odswiez_Dane_WZ()
        Panel_L_Dokument.BackgroundImage = My.Resources.KGrad_szary2
        Panel_L_Wydruk_Dokumentow.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2

        SS_Dolny.Items("Odswiez").Visible = True
        Timer_Odswiez.Enabled = True
        Panel_Wybor_Dokumentu.Visible = True
        Panel_Wydruki.Visible = False
        TextBox_Dokument.Text = ""
        TextBox_Dokument.Focus()
        TextBox_Dokument.Select(TextBox_Dokument.Text.Length, 0)
    End Sub

    Private Sub Button_Do_Wylogowania_Click(sender As Object, e As EventArgs) Handles Button_Do_Wylogowania.Click
        ' Same release and refresh as going back to the document list, but ends on the logout
        ' panel.
        Wyloguj_Z_Dokumentu()
        Odswiez_Dane_WZ()

        Panel_L_Wylogowanie.BackgroundImage = My.Resources.KGrad_szary2
        Panel_L_Wydruk_Dokumentow.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2

        Panel_Wylogowanie.Visible = True
        Panel_Wydruki.Visible = False

    End Sub

    Private Sub Button_Drukuj_EAN_Click(sender As Object, e As EventArgs) Handles Button_Drukuj_EAN.Click
        ' Focus returns to the lines grid so scanning can go on after the EAN print.
        Drukuj_Ean(False)
        DGV_WZ_ELEM.Focus()
    End Sub


    Private Sub Button_Wydruk1_Click(sender As Object, e As EventArgs) Handles Button_Wydruk1.Click
        ' Both print buttons return at once unless _Licencja_WersjaNr is positive.
        If Not _Licencja_WersjaNr > 0 Then
            Exit Sub
        End If

    End Sub

    Private Sub Button_Wydruk2_Click(sender As Object, e As EventArgs) Handles Button_Wydruk2.Click
        If Not _Licencja_WersjaNr > 0 Then
            Exit Sub
        End If

    End Sub


End Class
