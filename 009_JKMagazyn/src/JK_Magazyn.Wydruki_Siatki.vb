' Handles the warehouse form's events: switching between the document list and the print panel,
' refreshing data, logging an operator in by a typed code, saving menu toggles to the registry and
' colouring the document grids. The element grid DGV_WZ_ELEM fills a row's operator and scanned
' quantity from dbo.JK_Magazyn_Elem when the row is painted and its operator cell is empty,
' filtering by the module-wide _pom_DokumentID, and then colours the quantity cells. The document
' grid DGV_WZ sets overdue and lock icons as rows become displayed. Login keystrokes build the
' module field __Operator_Kod, which Enter checks against operator surnames before opening
' document selection.
Imports System.Drawing.Color
Imports System.Threading
Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.JK_Rejestry

Partial Public Class JK_Magazyn
    Inherits JK_Bibliotekax_4.Form_Pusta

#Region "Zmienne"

    Private Sub Button_Wydruk3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Wydruk3.Click

        If _Licencja_WersjaNr <= 0 Then

        End If

    End Sub

    Private Sub Button_Wydruk4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Wydruk4.Click

        ' Focus moves to the document-selection button only when the licence version number is
        ' positive.
        If _Licencja_WersjaNr <= 0 Then

        Else

            Button_Do_Wybor_Dok.Focus()

        End If

    End Sub

    Private Sub Button_Drukuj_Dok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Drukuj_Dok.Click


        ' Switches to the print panel. The refresh timer is stopped and its status-bar item
        ' hidden, so automatic refresh does not run while this panel is shown.
        Panel_L_Wydruk_Dokumentow.BackgroundImage = My.Resources.KGrad_szary2
        Panel_L_Dokument.BackgroundImage = My.Resources.Grad_niebieski_Jasny2
        SS_Dolny.Items("Odswiez").Visible = False
        Timer_Odswiez.Enabled = False

        Panel_Wydruki.Visible = True
        Panel_Wybor_Dokumentu.Visible = False

    End Sub

    Public Sub TSS_Odswiez_Click()

        ' Control.MousePosition is in screen coordinates, which is what
        ' ContextMenuStrip.Show(Point) expects, so the refresh menu opens at the cursor.
        ContextMenuStrip_Odswiez.Show(Control.MousePosition)

    End Sub

#Region "DataGridView_WZ_Elem"


    Private Sub DGV_WZ_ELEM_RowPostPaint(sender As Object, e As DataGridViewRowPostPaintEventArgs) Handles DGV_WZ_ELEM.RowPostPaint


    End Sub

    ''' <summary>
    ''' Runs before every repaint of a row. The database lookup is skipped once the operator cell
    ''' holds a non-empty value. The cell colouring below is recomputed on every paint.
    ''' </summary>
    Private Sub DGV_WZ_ELEM_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DGV_WZ_ELEM.RowPrePaint

        Dim BuddyCell As DataGridViewCell

        ' The query is keyed on the current document (_pom_DokumentID) and the row's product ID.
        ' Because isnull turns a missing operator into '', a row with no operator keeps an empty
        ' cell and is queried again on the next paint.
        If JK_Null(DGV_WZ_ELEM.Rows(e.RowIndex).Cells("DGV_WZ_ELEM_OPER").Value, "") = "" Then

            Dim Tabela As DataTable = Tabela_Select(" isnull(JK_Mag_Elem_Operator,'') as oper " & _
                                                    ", JK_Mag_Elem_Ilosc_Skan", _
                                                    "dbo.JK_Magazyn_Elem", "(JK_Mag_Elem_DokID = " & _pom_DokumentID & _
                                                                                ") AND (JK_Mag_Elem_TwrID = " & DGV_WZ_ELEM.Rows(e.RowIndex).Cells("DGV_WZ_ELEM_TwrID").Value & _
                                                                                ")", "", False, 0)
            ' Only the first matching element row is used. When nothing matches, the cells keep
            ' their values and no row colouring is applied here.
            If Tabela.Rows.Count > 0 Then
                DGV_WZ_ELEM.Rows(e.RowIndex).Cells("DGV_WZ_ELEM_OPER").Value = Tabela.Rows(0).Item("oper")
                DGV_WZ_ELEM.Rows(e.RowIndex).Cells("DGV_WZ_ELEM_Ilosc_Skan").Value = Tabela.Rows(0).Item("JK_Mag_Elem_Ilosc_Skan")
                Koloruj_DGV_WZ_ELEM(DGV_WZ_ELEM.Rows(e.RowIndex))
            End If

        End If


        '---------------------------------------------------------------------------------------------
        '---------------------------------------------------------------------------------------------
        '---------------------------------------------------------------------------------------------
        'cell koloruje
        '---------------------------------------------------------------------------------------------
        '---------------------------------------------------------------------------------------------
        '---------------------------------------------------------------------------------------------
        BuddyCell = DGV_WZ_ELEM.Rows(e.RowIndex).Cells("DGV_WZ_ELEM_Ilosc_Skan")
        ' Compares scanned and expected quantity, with 0 passed as the fallback for empty cells.
        ' With Ilosc 5, a scan of 3 gives LightBlue (still short), 6 gives OrangeRed (too many)
        ' and 5 takes the EAN cell's colours.
        If JK_Nothing(DGV_WZ_ELEM.Rows(e.RowIndex).Cells("DGV_WZ_ELEM_Ilosc_Skan").Value, 0) <> _
           JK_Nothing(DGV_WZ_ELEM.Rows(e.RowIndex).Cells("DGV_WZ_ELEM_Ilosc").Value, 0) Then

            If JK_Nothing(DGV_WZ_ELEM.Rows(e.RowIndex).Cells("DGV_WZ_ELEM_Ilosc_Skan").Value, 0) < _
               JK_Nothing(DGV_WZ_ELEM.Rows(e.RowIndex).Cells("DGV_WZ_ELEM_Ilosc").Value, 0) Then

                BuddyCell.Style.BackColor = LightBlue
                BuddyCell.Style.SelectionBackColor = LightBlue
                BuddyCell.Style.ApplyStyle(BuddyCell.Style)

            Else

                BuddyCell.Style.BackColor = OrangeRed
                BuddyCell.Style.SelectionBackColor = OrangeRed
                BuddyCell.Style.ApplyStyle(BuddyCell.Style)

            End If

        Else

            ' Equal quantities copy the EAN cell's colours so the scan cell matches the rest of
            ' the row rather than keeping an earlier highlight.
            BuddyCell.Style.BackColor = DGV_WZ_ELEM.Rows(e.RowIndex).Cells("DGV_WZ_ELEM_EAN").Style.BackColor
            BuddyCell.Style.SelectionBackColor = DGV_WZ_ELEM.Rows(e.RowIndex).Cells("DGV_WZ_ELEM_EAN").Style.SelectionBackColor
            BuddyCell.Style.ApplyStyle(BuddyCell.Style)

        End If


        BuddyCell = DGV_WZ_ELEM.Rows(e.RowIndex).Cells("DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka")
        ' Any positive surplus is flagged OrangeRed. Zero or empty falls back to the EAN cell's
        ' colours, as above.
        If JK_Nothing(DGV_WZ_ELEM.Rows(e.RowIndex).Cells("DGV_WZ_ELEM_Ilosc_Skan_Nadwyzka").Value, 0) > 0 Then

            BuddyCell.Style.BackColor = OrangeRed
            BuddyCell.Style.SelectionBackColor = OrangeRed
            BuddyCell.Style.ApplyStyle(BuddyCell.Style)

        Else

            BuddyCell.Style.BackColor = DGV_WZ_ELEM.Rows(e.RowIndex).Cells("DGV_WZ_ELEM_EAN").Style.BackColor
            BuddyCell.Style.SelectionBackColor = DGV_WZ_ELEM.Rows(e.RowIndex).Cells("DGV_WZ_ELEM_EAN").Style.SelectionBackColor
            BuddyCell.Style.ApplyStyle(BuddyCell.Style)

        End If

    End Sub

    Private Sub DGV_WZ_ELEM_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DGV_WZ_ELEM.KeyPress

        ' Every key typed in the element grid goes to the shared scan/key handler, with False as
        ' its second argument.
        Wcisnieto_Klwaisz_DGV_WZ_Elem(e.KeyChar, False)

    End Sub

    Private Sub DGV_WZ_RowStateChanged(sender As Object, e As System.Windows.Forms.DataGridViewRowStateChangedEventArgs) Handles DGV_WZ.RowStateChanged

        ' Icons are set only when a row gains the Displayed state, so rows that are never shown
        ' are never queried. The header-row index -1 is skipped.
        If e.StateChanged = DataGridViewElementStates.Displayed Then
            If e.Row.Index > -1 Then

                '' Przeterminowany
                If Format(CDate(DGV_WZ.Rows(e.Row.Index).Cells("DGV_WZ_DATA").Value), "yyyy-MM-dd") <= Format(CDate(DGV_WZ.Rows(e.Row.Index).Cells("DGV_WZ_TERMIN").Value), "yyyy-MM-dd") And _
                   Format(CDate(DGV_WZ.Rows(e.Row.Index).Cells("DGV_WZ_TERMIN").Value), "yyyy-MM-dd") < Format(CDate(Tabela_Select("top(1) getdate()", "cdn.tranag", "", "", False, 0).Rows(0)(0)), "yyyy-MM-dd") Then

                    DGV_WZ.Rows(e.Row.Index).Cells("DGV_WZ_Przeterminowany").Value = My.Resources.DZWONEK_CZERWONY_win_16x16
                Else

                    DGV_WZ.Rows(e.Row.Index).Cells("DGV_WZ_Przeterminowany").Value = My.Resources.PUSTE_ICO_16x16
                End If


                '' Blokada
                Dim Tabela As DataTable = Tabela_Select("*", "dbo.JK_Magazyn_Blokada", "JK_Mag_Blk_DokID=" & DGV_WZ.Rows(e.Row.Index).Cells("DGV_WZ_ID").Value, "", False, 0)
                ' A lock icon appears only when dbo.JK_Magazyn_Blokada has a row for this document
                ' and the first such row's JK_Mag_Blk_Blokada is true. A missing row or false
                ' shows the blank icon.
                If Tabela.Rows.Count > 0 Then
                    If Tabela.Rows(0).Item("JK_Mag_Blk_Blokada") Then
                        DGV_WZ.Rows(e.Row.Index).Cells("DGV_WZ_Blokada").Value = My.Resources.KLODKA_CZERWONA_16x16
                    Else
                        DGV_WZ.Rows(e.Row.Index).Cells("DGV_WZ_Blokada").Value = My.Resources.PUSTE_ICO_16x16
                    End If

                Else

                    DGV_WZ.Rows(e.Row.Index).Cells("DGV_WZ_Blokada").Value = My.Resources.PUSTE_ICO_16x16

                End If

            End If
        End If

    End Sub

#End Region

    Private Sub TSS_Odswiez_Teraz_Click(sender As Object, e As EventArgs) Handles TSS_Odswiez_Teraz.Click

        ' Refreshes whichever view is visible: the document list on the selection panel, otherwise
        ' the elements of the current document.
        If Panel_Wybor_Dokumentu.Visible = True Then
            Odswiez_Dane_WZ()
        Else
            Odswiez_Dane_WZ_Elem(False)
        End If

    End Sub


    Private Sub TextBox_Logowanie_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_Logowanie.KeyPress

        ' Enter submits the code gathered in __Operator_Kod, not the textbox text. Other keys only
        ' extend that code.
        If e.KeyChar = vbCr Then

            '----------------------------------------------------------------------------------
            'sprawdzam czy nie jest to jakas etykieta dodatkowa bo tylko ona moze byc tam z _ aktywator do programu
            If Mid(__Operator_Kod, 1, 1) = "_" Then

                Wykonaj_Etykiete_Dodatkowa(__Operator_Kod)
                __Operator_Kod = ""

                Exit Sub

            End If
            '----------------------------------------------------------------------------------

            Dim Tabela As DataTable = Tabela_Select("Ope_Nazwisko", _
                                                    "CDN.Operatorzy", "(Ope_Opis = '" & Rejestr_Odczytaj("Znacznik dostępu do aplikacji w opisie na karcie operatora", False).ToString().Replace("'", "''") & "')", _
                                                    "Ope_Nazwisko", True, 0)
            If Tabela.Rows.Count > 0 Then

                Dim Czy_Jest As Boolean = False
                For Each drOper As DataRow In Tabela.Rows
                    ' The operator code is the first word of the surname field trimmed to 3
                    ' characters, followed by the first 3 characters after the first space. "Abcd
                    ' Efghij" gives "Abc" + "Efg" = "AbcEfg", and "Abcdef" with no space gives
                    ' "Abc".
                    Dim kod_ope As String = Mid(Mid(drOper.Item("Ope_Nazwisko"), 1, IIf(InStr(drOper.Item("Ope_Nazwisko"), " ") = 0, 3, InStr(drOper.Item("Ope_Nazwisko"), " "))).Trim, 1, 3)
                    If InStr(drOper.Item("Ope_Nazwisko"), " ") <> 0 Then kod_ope = kod_ope & Mid(Mid(drOper.Item("Ope_Nazwisko"), InStr(drOper.Item("Ope_Nazwisko"), " ")).Trim, 1, 3)
                    If __Operator_Kod = kod_ope Then
                        Czy_Jest = True

                        TextBox_Logowanie.SelectAll()

                        ' The first matching operator opens document selection, and the loop
                        ' stops.
                        Button_Do_Wybor_Dokumentu_Click(sender, e)

                        Exit For
                    End If
                Next

                '-------------------------------------------------------------------
                'nie ma operatora o tym kodzie w bazie
                '-------------------------------------------------------------------
                If Czy_Jest = False Then
                    Komunikat1.Label_Nazwa_Z_EAN.Text = _
                           __Operator_Kod
                    TextBox_Logowanie.Text = ""
                    __Operator_Kod = ""
                    Komunikat1.Label_Opis.Text = "Brak takiego operatora" & vbCrLf & _
                                                 "lub operator nie ma uprawnień!"
                    Komunikat1.ShowDialog(Me)

                End If

            End If

        Else

            ' The code is extended one keystroke at a time through Klawisz_NumPad, which receives
            ' the key's character code and the candidate string.
            __Operator_Kod = Klawisz_NumPad(AscW(e.KeyChar), (__Operator_Kod) & e.KeyChar)

        End If

    End Sub

    Private Sub TextBox_Logowanie_TextChanged(sender As Object, e As EventArgs) Handles TextBox_Logowanie.TextChanged

        ' The selection button is enabled only while the textbox has text.
        Button_Do_Wybor_Dokumentu.Enabled = Not (TextBox_Logowanie.TextLength = 0)

    End Sub

    Private Sub KolorujWierszeWTabelachToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KolorujWierszeWTabelachToolStripMenuItem.Click
        ' The setting is saved before the grids reload, so the reload can read the new value.
        Rejestr_Zapisz("Koloruj", KolorujWierszeWTabelachToolStripMenuItem.Checked, False)
        If Panel_Wybor_Dokumentu.Visible = True Then

            Odswiez_Dane_WZ()

        Else
            ' AlternatingRowsDefaultCellStyle returns the grid's own style object, so setting its
            ' colour here changes the element grid directly.
            Dim AlternatingRowsDefaultCellStyle2 As DataGridViewCellStyle = DGV_WZ_ELEM.AlternatingRowsDefaultCellStyle
            If KolorujWierszeWTabelachToolStripMenuItem.Checked = True Then
                AlternatingRowsDefaultCellStyle2.BackColor = LightYellow
            Else
                AlternatingRowsDefaultCellStyle2.BackColor = White
            End If
            AlternatingRowsDefaultCellStyle2.ApplyStyle(AlternatingRowsDefaultCellStyle2)

            Odswiez_Dane_WZ_Elem(False)

        End If

    End Sub

    Private Sub JK_Magazyn_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Form-level key presses are passed on as key codes for function-key handling.
        Wykonaj_Klawisz_F(e.KeyCode)

    End Sub

    Private Sub KomunikatyGłosoweToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KomunikatyGłosoweToolStripMenuItem.Click

        Rejestr_Zapisz("Komunikaty_Głosowe", KomunikatyGłosoweToolStripMenuItem.Checked, False)

    End Sub

    Private Sub Button_Drukuj_EAN_ORYG_Click(sender As Object, e As EventArgs) Handles Button_Drukuj_EAN_ORYG.Click

        ' Focus goes back to the element grid so scanning can continue after printing.
        Drukuj_Ean(True)
        DGV_WZ_ELEM.Focus()

    End Sub

    Private Sub Button_Kolektor_Click(sender As Object, e As EventArgs) Handles Button_Kolektor.Click

        __Kolektor()

    End Sub


    Private Sub DrukujEtykietyPomocniczeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DrukujEtykietyPomocniczeToolStripMenuItem.Click

        __DrukujEtykietyPomocniczeToolStripMenuItem_Click(sender, e)

    End Sub

    Private Sub DrukujEtykietyPracownikówToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DrukujEtykietyPracownikówToolStripMenuItem.Click

        __DrukujEtykietyPracownikówToolStripMenuItem_Click(sender, e)

    End Sub

    Private Sub Label_Wybrany_Dokument_Click(sender As Object, e As EventArgs) Handles Label_Wybrany_Dokument.Click


    End Sub

    Private Sub Button_Zamknij_Karton_Click(sender As Object, e As EventArgs) Handles Button_Zamknij_Karton.Click
        If _Czy_drukowac_etykiete_na_karton_z_pozycjami_towaru = True Then

        End If
    End Sub

    Private Sub DGV_WZ_ELEM_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_WZ_ELEM.CellContentClick

    End Sub

#End Region

End Class
