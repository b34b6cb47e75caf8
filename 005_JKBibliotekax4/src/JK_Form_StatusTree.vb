' Keeps a per-application, per-computer status log as a tree of messages, stored in the
' JK_StatusTree SQL table when _Czy_Jest_SQL is set. Load deletes this workstation's old rows and
' registers icons by name. Form_StatusTree_Dodaj_Opis_wew inserts each new entry, updates the
' error and warning counters and radio-button labels, then pulls new rows through WczytajTree and
' adds a node to the full tree. The radio buttons switch between the full tree and an
' errors-or-warnings tree, which WczytajTree fills with a recursive query that also brings in each
' match's ancestors. The two DataTables, pom_where and the _load flag are shared across these
' handlers, and _load keeps the radio handlers idle until Load has finished.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing

Public Class JK_Form_StatusTree

    ''' <summary>
    ''' Holds the rows for this application and computer. It is reloaded at Load, extended through
    ''' JK_Doczytaj_Dane2, and used as the mail source when RB_Wszystko is checked.
    ''' </summary>
    Dim pom_StatusTree_tab_SQL_all As New DataTable
    ''' <summary>
    ''' Holds the rows for the errors or warnings view: the matching entries plus their ancestor
    ''' rows, appended in StatusTree_ID order by WczytajTree.
    ''' </summary>
    Dim pom_StatusTree_tab_SQL_Bledy_Ostrzezenia As New DataTable
    Dim pom_StatusTree_tab_NO_SQL_all As New DataTable
    Dim Sekund As Integer = 0
    ''' <summary>
    ''' The WHERE clause last built by WczytajTree. The mouse-wheel handler reuses it, so it carries
    ''' whatever status filter was active at that call.
    ''' </summary>
    Dim pom_where As String = ""

    ''' <summary>
    ''' Stays True until Form_StatusTree_Load finishes, so CheckedChanged events raised while the
    ''' form is set up do not start any loading.
    ''' </summary>
    Private _load As Boolean = True

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        pom_StatusTree_tab_NO_SQL_all.Columns.Add("StatusTree_ID", GetType(Integer))
        ' Rows.Add with an ItemArray assigns values by position, so this column order has to match
        ' the order select * returns from JK_StatusTree.
        pom_StatusTree_tab_NO_SQL_all.Columns.Add("StatusTree_Aplikacja", GetType(String))
        pom_StatusTree_tab_NO_SQL_all.Columns.Add("StatusTree_Stanowisko", GetType(String))
        pom_StatusTree_tab_NO_SQL_all.Columns.Add("StatusTree_ParentID", GetType(Integer))
        pom_StatusTree_tab_NO_SQL_all.Columns.Add("StatusTree_Godzina", GetType(DateTime))
        pom_StatusTree_tab_NO_SQL_all.Columns.Add("StatusTree_Komunikat", GetType(String))
        pom_StatusTree_tab_NO_SQL_all.Columns.Add("StatusTree_Status", GetType(Integer))
        pom_StatusTree_tab_NO_SQL_all.Columns.Add("StatusTree_Ikona", GetType(String))
        pom_StatusTree_tab_NO_SQL_all.Columns.Add("StatusTree_Kolor", GetType(Integer))

        ' Same layout as the table above. WczytajTree copies query rows into this table by
        ' ItemArray, so the column order must match the JK_StatusTree result set.
        pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Columns.Add("StatusTree_ID", GetType(Integer))
        pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Columns.Add("StatusTree_Aplikacja", GetType(String))
        pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Columns.Add("StatusTree_Stanowisko", GetType(String))
        pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Columns.Add("StatusTree_ParentID", GetType(Integer))
        pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Columns.Add("StatusTree_Godzina", GetType(DateTime))
        pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Columns.Add("StatusTree_Komunikat", GetType(String))
        pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Columns.Add("StatusTree_Status", GetType(Integer))
        pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Columns.Add("StatusTree_Ikona", GetType(String))
        pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Columns.Add("StatusTree_Kolor", GetType(Integer))

    End Sub

    Private Sub Form_StatusTree_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        Me.Icon = JK_Ikona_Programu

        SS_Gorny.Visible = True
        SS_Dolny.Visible = False

        TSSL_Poczta.Visible = True
        TSSL_Poczta.ToolTipText = "Wyślij zawartość okna statusu pocztą."
        AddHandler TSSL_Poczta.Click, AddressOf TSSL_Poczta_Click

        AddHandler Button_Zamknij.MouseEnter, AddressOf JK_Funkcje_Graficzne.JK_MouseEnter
        AddHandler Button_Zamknij.MouseLeave, AddressOf JK_Funkcje_Graficzne.JK_MouseLeave

        ' The counters restart at zero on every load, so the radio-button labels count only
        ' entries added after the form opened.
        Form_StatusTree_Bledow = 0
        Form_StatusTree_Ostrzezen = 0

        Button_Drukuj.Visible = False


        If _Czy_Jest_SQL Then
            JK_TreeView.Tabeal_Satus_Tree()
            ' Removes this application's earlier rows for this computer, so each session starts a
            ' fresh log. Apostrophes in the names are doubled so they cannot end the SQL string
            ' literal.
            Tabela_WykonajPolecenie("DELETE FROM JK_StatusTree where StatusTree_Aplikacja ='" & My.Application.Info.AssemblyName.Trim.Replace("'", "''") & "' and StatusTree_Stanowisko ='" & My.Computer.Name.Trim.Replace("'", "''") & "'", False, 0)
            ' Runs the same filter right after the delete, so the table normally starts with no
            ' rows but with the column schema that later appends rely on.
            pom_StatusTree_tab_SQL_all = Tabela_Select("*", "JK_StatusTree", "StatusTree_Aplikacja ='" & My.Application.Info.AssemblyName.Trim.Replace("'", "''") & "' and StatusTree_Stanowisko ='" & My.Computer.Name.Trim.Replace("'", "''") & "'", "", False, 0)
        Else
            pom_StatusTree_tab_NO_SQL_all.Rows.Clear()
        End If


        ' Images of another size are scaled to ImageSize when added. The 32x32 Dzwonek and Klodka
        ' resources therefore show at 16x16 like the rest.
        JK_TreeView.JK_StatusTree_ImageList.ColorDepth = Windows.Forms.ColorDepth.Depth32Bit
        JK_TreeView.JK_StatusTree_ImageList.ImageSize = New Size(16, 16)
        JK_TreeView.JK_StatusTree_ImageList.TransparentColor = Color.Transparent


        ' ' '    Dodawanie obrazków do listy obrazków podpięte pod TreeView1     ' ' '
        For Each _Image As JK_Funkcje_Graficzne._TN_Image In [Enum].GetValues(GetType(JK_Funkcje_Graficzne._TN_Image)).Cast(Of JK_Funkcje_Graficzne._TN_Image).ToList()
            Select Case _Image.ToString.ToUpper
                Case "Drukowanie".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Drukowanie", My.Resources.DRUKUJ_16x16)

                Case "Dzwonek".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Dzwonek", My.Resources.DZWONEK_32x32)
                Case "Klodka".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Klodka", My.Resources.KLODKA_32X32)
                Case "Klucze".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Klucze", My.Resources.KLUCZE_win_16X16)
                Case "Koperta".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Koperta", My.Resources.koperta_zamknieta_16x16x32bit)
                Case "Kosz".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Kosz", My.Resources.KOSZ16x16)

                Case "Lupa".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Lupa", My.Resources.LUPA_16x16)
                Case "OK".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("OK", My.Resources.OK_16x16)

                Case "Piorun".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Piorun", My.Resources.Piorun_16x16)
                Case "Pytanie".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Pytanie", My.Resources.Pytanie)

                Case "Plus".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Plus", My.Resources.PLUS_16x16)

                Case "Zapisz".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Zapisz", My.Resources.ZAPISZ_OK_16x16)

                Case "Uwaga".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Uwaga", My.Resources.Uwaga)

                Case "Meta_Czerwona".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Meta_Czerwona", My.Resources.META_CZERWONA_16x16)
                Case "Meta_Zielona".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Meta_Zielona", My.Resources.META_ZIELONA_16x16)
                Case "Flaga_Zielona".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Flaga_Zielona", My.Resources.FLAGA_ZIELONA_16x16)
                Case "Flaga_Czerwona".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Flaga_Czerwona", My.Resources.FLAGA_CZERWONA_16x16)

                Case "Stopy1".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Stopy1", My.Resources.STOPY_16x16)
                Case "Stopy2".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Stopy2", My.Resources.STOPY2_16x16)

                Case "Informacja".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Informacja", My.Resources.Informacja)

                Case "Puste".ToUpper
                    JK_TreeView.JK_StatusTree_ImageList.Images.Add("Puste", My.Resources.Puste_16x16)

                Case Else
                    oo()
            End Select
        Next _Image

        ' Both trees share one ImageList, so an icon key resolves the same way in either view.
        TreeView_Status_Bledy_Ostrzezenia.ImageList = JK_TreeView.JK_StatusTree_ImageList
        TreeView_Status_ALL.ImageList = JK_TreeView.JK_StatusTree_ImageList

        ' From here on the radio-button handlers react to user changes.
        _load = False

    End Sub

    ''' <summary>
    ''' Builds one text line per row in the form "HH:mm:ss   ==&gt;  (status:N)message". For
    ''' example, a row at 14:05:09 with status 1 and message "Brak pliku" gives "14:05:09   ==&gt;
    ''' (status:1)Brak pliku". CR and LF are stripped from the message so each entry stays on a
    ''' single line. The source table follows the checked radio button.
    ''' </summary>
    Private Sub TSSL_Poczta_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim strBody As String = "Treść statusu : " & JK_Poczta_CrLF & JK_Poczta_CrLF
        Dim row As DataRow
        Dim rowb As DataRow

        If RB_Wszystko.Checked = True Then
            For Each row In pom_StatusTree_tab_SQL_all.Rows
                strBody = strBody &
                    Format(row("StatusTree_Godzina"), "HH:mm:ss") &
                    "   ==>  (status:" &
                    row("StatusTree_Status").ToString.Trim &
                    ")" &
                    row("StatusTree_Komunikat").ToString.Trim.Replace(vbCr, "").Replace(vbLf, "") &
                    JK_Poczta_CrLF
            Next
        Else
            For Each rowb In pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Rows
                strBody = strBody &
                    Format(rowb("StatusTree_Godzina"), "HH:mm:ss") &
                    "   ==>  (status:" &
                    rowb("StatusTree_Status").ToString.Trim &
                    ")" &
                    rowb("StatusTree_Komunikat").ToString.Trim.Replace(vbCr, "").Replace(vbLf, "") &
                    JK_Poczta_CrLF
            Next
        End If

        ' The assembled log goes to JK_Poczta_Adres_Dla_Bledow, with the application's assembly
        ' name in the subject.
        Call JK_Wyslij_Poczte(JK_Poczta_Adres_Dla_Bledow, "Log statusu z aplikacji : " & My.Application.Info.AssemblyName.Trim, strBody, True)

    End Sub

    Private Sub Button_Zamknij_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Zamknij.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both trees are hidden while data loads so they do not repaint mid-update. WczytajTree(50)
    ''' passes a count of 50 to JK_Doczytaj_Dane2. The full tree's nodes themselves come from
    ''' Form_StatusTree_Dodaj_Opis_wew, not from this handler.
    ''' </summary>
    Private Sub RB_Wszystko_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RB_Wszystko.CheckedChanged

        If _load Then Exit Sub

        If RB_Wszystko.Checked Then
            ProgressBar2.Visible = True

            TreeView_Status_Bledy_Ostrzezenia.Visible = False
            TreeView_Status_ALL.Visible = False

            WczytajTree(50)

            TreeView_Status_Bledy_Ostrzezenia.Visible = False
            TreeView_Status_ALL.Visible = True

            ProgressBar2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the errors view from scratch. The table is cleared first, then WczytajTree(-1)
    ''' fetches every match with no TOP limit, starting from ID 0. The tree is built only after
    ''' that, from the finished table. ExpandAll opens every ancestor path so each error is visible.
    ''' </summary>
    Private Sub RB_Bledy_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RB_Bledy.CheckedChanged

        If _load Then Exit Sub

        If RB_Bledy.Checked Then
            ProgressBar2.Visible = True

            TreeView_Status_Bledy_Ostrzezenia.Visible = False
            TreeView_Status_ALL.Visible = False

            ' Without SQL the table is not cleared here, and WczytajTree loads nothing into it.
            If _Czy_Jest_SQL Then
                JK_Doczytaj_Dane_Wyczysc_Tabele(pom_StatusTree_tab_SQL_Bledy_Ostrzezenia)
            End If
            WczytajTree(-1)
            JK_TreeView.JK_TreeView_Wczytaj_From_DataTable(TreeView_Status_Bledy_Ostrzezenia, pom_StatusTree_tab_SQL_Bledy_Ostrzezenia, "StatusTree_ParentID", "StatusTree_ID", "StatusTree_Komunikat", "StatusTree_Status", "StatusTree_Godzina", "StatusTree_Ikona", "StatusTree_Kolor")
            TreeView_Status_Bledy_Ostrzezenia.Visible = True
            TreeView_Status_ALL.Visible = False
            TreeView_Status_Bledy_Ostrzezenia.ExpandAll()

            ProgressBar2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Identical to the errors handler. The only difference is that WczytajTree sees RB_Ostrzezenia
    ''' checked and filters on status 2 instead of 1.
    ''' </summary>
    Private Sub RB_Ostrzezenia_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RB_Ostrzezenia.CheckedChanged

        If _load Then Exit Sub

        If RB_Ostrzezenia.Checked Then
            ProgressBar2.Visible = True

            TreeView_Status_Bledy_Ostrzezenia.Visible = False
            TreeView_Status_ALL.Visible = False

            If _Czy_Jest_SQL Then
                JK_Doczytaj_Dane_Wyczysc_Tabele(pom_StatusTree_tab_SQL_Bledy_Ostrzezenia)
            End If
            WczytajTree(-1)
            JK_TreeView.JK_TreeView_Wczytaj_From_DataTable(TreeView_Status_Bledy_Ostrzezenia, pom_StatusTree_tab_SQL_Bledy_Ostrzezenia, "StatusTree_ParentID", "StatusTree_ID", "StatusTree_Komunikat", "StatusTree_Status", "StatusTree_Godzina", "StatusTree_Ikona", "StatusTree_Kolor")
            TreeView_Status_Bledy_Ostrzezenia.Visible = True
            TreeView_Status_ALL.Visible = False
            TreeView_Status_Bledy_Ostrzezenia.ExpandAll()

            ProgressBar2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' _ile is passed on as a row count; -1 means empty the current view's table and refetch
    ''' everything. The status filter comes from the radio buttons: warnings map to 2, errors to 1,
    ''' and the full view to -1 (no status condition).
    ''' </summary>
    Private Sub WczytajTree(ByVal _ile As Integer)

        Dim _Status_Filtr As Integer = -1
        If RB_Ostrzezenia.Checked Then
            _Status_Filtr = 2
        ElseIf RB_Bledy.Checked Then
            _Status_Filtr = 1
        End If

        If _Status_Filtr = -1 Then
            pom_where = "StatusTree_Aplikacja ='" & My.Application.Info.AssemblyName.Trim.Replace("'", "''") & "' and StatusTree_Stanowisko ='" & My.Computer.Name.Trim.Replace("'", "''") & "'"
        Else
            pom_where = "StatusTree_Aplikacja ='" & My.Application.Info.AssemblyName.Trim.Replace("'", "''") & "' and StatusTree_Stanowisko ='" & My.Computer.Name.Trim.Replace("'", "''") & "' and StatusTree_Status=" & _Status_Filtr
        End If

        ' Lets pending paint messages run, so the hidden trees and the progress bar update before
        ' the database work blocks the UI thread.
        Application.DoEvents()

        If _Czy_Jest_SQL Then

            ' With -1 the current view's table is emptied. For a filtered view this makes
            ' ostatnie_id below fall back to 0, so all matches are fetched again.
            If _ile = -1 Then
                If _Status_Filtr = -1 Then
                    pom_StatusTree_tab_SQL_all.Rows.Clear()
                Else
                    pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Rows.Clear()
                End If
            End If

            ' The full table is extended on every call whatever the filter, always with the
            ' unfiltered application-and-computer condition.
            Call JK_Doczytaj_Dane2(Me, pom_StatusTree_tab_SQL_all, "StatusTree_ID", "*", "JK_StatusTree", "StatusTree_Aplikacja ='" & My.Application.Info.AssemblyName.Trim.Replace("'", "''") & "' and StatusTree_Stanowisko ='" & My.Computer.Name.Trim.Replace("'", "''") & "'", "", _ile)

            If _Status_Filtr <> -1 Then
                If _Status_Filtr = 1 Then
                    ' Takes the ID of the last row already held. Rows are appended in
                    ' StatusTree_ID order, so the last row has the highest ID and only newer rows
                    ' are requested. For example, if the table ends at ID 120, the query adds
                    ' StatusTree_ID > 120.
                    Dim ostatnie_id As Long = 0
                    If pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Rows.Count > 0 Then
                        ostatnie_id = CLng(pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Rows(pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Rows.Count - 1).Item("StatusTree_ID"))
                    Else
                        ostatnie_id = 0
                    End If

                    Dim pom_tab_AuditLog As DataTable
                    Dim lp As Integer = 0
                    ' The anchor picks matching entries with StatusTree_ParentID > -1, limited to
                    ' TOP(_ile) unless _ile is -1. The recursive part then adds each row's parent,
                    ' and skips rows that name themselves as parent so the recursion stops.
                    ' DISTINCT drops ancestors reached through several children. For example, with
                    ' ostatnie_id 0, an error 57 under 40 under 12 returns rows 12, 40 and 57.
                    pom_tab_AuditLog = Tabela_WykonajPolecenie_ExecuteReader("With pom_JK_StatusTree as ( select " & IIf(_ile <> -1, " top(" & _ile & ")", "") & " * from dbo.JK_StatusTree where StatusTree_ParentID>-1 and " & pom_where & " union all Select a.* from dbo.JK_StatusTree a inner join pom_JK_StatusTree b on a.StatusTree_ID=b.StatusTree_ParentID and a.StatusTree_ID<>b.StatusTree_ID ) select distinct * from pom_JK_StatusTree where ( StatusTree_ID >" & ostatnie_id & ") order by StatusTree_ID", False, 0)
                    For lp = 0 To pom_tab_AuditLog.Rows.Count - 1
                        pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Rows.Add(pom_tab_AuditLog.Rows(lp).ItemArray)
                    Next

                ElseIf _Status_Filtr = 2 Then
                    ' Same query as the errors branch. Here pom_where carries StatusTree_Status=2,
                    ' so warnings and their ancestors are fetched.
                    Dim ostatnie_id As Long = 0
                    If pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Rows.Count > 0 Then
                        ostatnie_id = CLng(pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Rows(pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Rows.Count - 1).Item("StatusTree_ID"))
                    Else
                        ostatnie_id = 0
                    End If

                    Dim pom_tab_AuditLog As DataTable
                    Dim lp As Integer = 0
                    pom_tab_AuditLog = Tabela_WykonajPolecenie_ExecuteReader("With pom_JK_StatusTree as ( select " & IIf(_ile <> -1, " top(" & _ile & ")", "") & " * from dbo.JK_StatusTree where StatusTree_ParentID>-1 and " & pom_where & " union all Select a.* from dbo.JK_StatusTree a inner join pom_JK_StatusTree b on a.StatusTree_ID=b.StatusTree_ParentID and a.StatusTree_ID<>b.StatusTree_ID ) select distinct * from pom_JK_StatusTree where ( StatusTree_ID >" & ostatnie_id & ") order by StatusTree_ID", False, 0)
                    For lp = 0 To pom_tab_AuditLog.Rows.Count - 1
                        pom_StatusTree_tab_SQL_Bledy_Ostrzezenia.Rows.Add(pom_tab_AuditLog.Rows(lp).ItemArray)
                    Next

                End If
            End If
        Else
            ' With no database, WczytajTree leaves both tables unchanged.
            System.Diagnostics.Debug.WriteLine("no SQL")
        End If

        Application.DoEvents()

    End Sub

    Public Overloads Sub Form_StatusTree_Zmien_Opis_Jezyk(ByVal _ParentID As Integer, ByVal Tekst As String)

    End Sub

    ''' <summary>
    ''' Returns JK_TreeView.JK_StatusTree_Current_ID. With SQL this is what Tabela_Insert returned
    ''' for the new row. Without SQL the value is not changed here, so the previous value is
    ''' returned.
    ''' </summary>
    Public Overloads Function Form_StatusTree_Dodaj_Opis_wew(ByVal _ParentID As Integer, ByVal Tekst As String, ByVal _Status As JK_TreeView._TN_Status,
                                                          Optional ByVal _Ikona As JK_Funkcje_Graficzne._TN_Image = JK_Funkcje_Graficzne._TN_Image.Puste, Optional ByVal _Ukryj_Liste As Boolean = False,
                                                          Optional ByVal _kolor As JK_Funkcje_Graficzne._Tlo = JK_Funkcje_Graficzne._Tlo.Bialy) As Integer

        JK_Czy_Demo_DLL("Dodaj_Opis")

        ' A leading "#" selects a two-character prefix, which is stripped from the text. "#C"
        ' counts an error and "#P" a warning, and both keep the text as the last message. For
        ' example, "#CBrak pliku" becomes "Brak pliku" and adds one error. Any other "#" text is
        ' left unchanged.
        If Mid(Tekst, 1, 1) = "#" Then
            MsgBox("opcja przestarzała")

            Select Case Mid(Tekst, 1, 2)
                Case "#Z"
                    Tekst = Mid(Tekst, 3)
                    Form_StatusTree_Ostatni_Komunikat = ""
                Case "#N"
                    Tekst = Mid(Tekst, 3)
                    Form_StatusTree_Ostatni_Komunikat = ""
                Case "#R"
                    Tekst = Mid(Tekst, 3)
                    Form_StatusTree_Ostatni_Komunikat = ""
                Case "#S"
                    Tekst = Mid(Tekst, 3)
                    Form_StatusTree_Ostatni_Komunikat = ""
                Case "#C"
                    Tekst = Mid(Tekst, 3)
                    Form_StatusTree_Bledow += 1
                    Form_StatusTree_Ostatni_Komunikat = Tekst
                Case "#P"
                    Tekst = Mid(Tekst, 3)
                    Form_StatusTree_Ostrzezen += 1
                    Form_StatusTree_Ostatni_Komunikat = Tekst
                Case Else
                    Form_StatusTree_Ostatni_Komunikat = ""
            End Select
        Else
            ' Without a prefix the background colour decides: Czerwony counts an error and
            ' Pomaranczowy a warning. Form_StatusTree_Ostatni_Komunikat keeps only error or
            ' warning text and is cleared for every other colour.
            Select Case _kolor
                Case JK_Funkcje_Graficzne._Tlo.Czerwony
                    Form_StatusTree_Bledow += 1
                    Form_StatusTree_Ostatni_Komunikat = Tekst
                Case JK_Funkcje_Graficzne._Tlo.Pomaranczowy
                    Form_StatusTree_Ostrzezen += 1
                    Form_StatusTree_Ostatni_Komunikat = Tekst
                Case JK_Funkcje_Graficzne._Tlo.Bialy
                    Form_StatusTree_Ostatni_Komunikat = ""
                Case Else
                    Form_StatusTree_Ostatni_Komunikat = ""
            End Select
        End If

        If _Czy_Jest_SQL Then
            Dim sql_Wartosci_Insert As String
            ' Values must follow the column list in the Tabela_Insert call below, from
            ' StatusTree_Kolor to StatusTree_Ikona. Apostrophes are doubled for SQL. getdate()
            ' stamps the server's time.
            sql_Wartosci_Insert = CInt(_kolor) & ",'" & _
                 My.Application.Info.AssemblyName.Trim.Replace("'", "''") & "','" & My.Computer.Name.Trim.Replace("'", "''") & "'," & _ParentID & ", getdate() ,'" &
                 Tekst.Replace("'", "''") & "'," &
                 CInt(_Status) &
                 ",'" & _Ikona.ToString & "'"

            ' The column list is in the same order as the values built above. The value returned
            ' for StatusTree_ID becomes the current ID, which is later used for the node and as
            ' the return value.
            JK_TreeView.JK_StatusTree_Current_ID = Tabela_Insert("JK_StatusTree", "StatusTree_Kolor, StatusTree_Aplikacja, StatusTree_Stanowisko, StatusTree_ParentID, StatusTree_Godzina, StatusTree_Komunikat, StatusTree_Status, StatusTree_Ikona", sql_Wartosci_Insert, "StatusTree_ID", "StatusTree_ID", False, 0)

            oo()
        Else
            System.Diagnostics.Debug.WriteLine("Form_StatusTree_Dodaj_Opis_wew (no SQL)")

            oo()
        End If

        ' The labels are refreshed on every call. After three errors the errors label reads bold
        ' red with "(3)". Form_StatusTree_Status_Blad is set once any error is counted and is not
        ' cleared in this method.
        If Form_StatusTree_Bledow > 0 Then
            Form_StatusTree_Status_Blad = True
            RB_Bledy.ForeColor = Color.Red
            RB_Bledy.Font = New Font(RB_Bledy.Font.Name, RB_Bledy.Font.SizeInPoints, FontStyle.Bold)
            RB_Bledy.Text = "Pokoaż błędy (" & Form_StatusTree_Bledow & ")"
            RB_Bledy.Refresh()
        Else
            RB_Bledy.ForeColor = Color.Black
            RB_Bledy.Font = New Font(RB_Bledy.Font.Name, RB_Bledy.Font.SizeInPoints, FontStyle.Regular)
            RB_Bledy.Text = "Pokoaż błędy"
            RB_Bledy.Refresh()
        End If

        ' The warnings label turns OrangeRed with its count. The regular-style font is built from
        ' RB_Bledy's font name and size.
        If Form_StatusTree_Ostrzezen > 0 Then
            RB_Ostrzezenia.ForeColor = Color.OrangeRed
            RB_Ostrzezenia.Font = New Font(RB_Ostrzezenia.Font.Name, RB_Ostrzezenia.Font.SizeInPoints, FontStyle.Bold)
            RB_Ostrzezenia.Text = "Pokaż ostrzeżenia (" & Form_StatusTree_Ostrzezen & ")"
            RB_Ostrzezenia.Refresh()
        Else
            RB_Ostrzezenia.ForeColor = Color.Black
            RB_Ostrzezenia.Font = New Font(RB_Bledy.Font.Name, RB_Bledy.Font.SizeInPoints, FontStyle.Regular)
            RB_Ostrzezenia.Text = "Pokaż ostrzeżenia"
            RB_Ostrzezenia.Refresh()
        End If

        ' Lets the label changes paint before the tree work that follows.
        Application.DoEvents()

        ' Hides both trees and switches the button image only if the list is not already hidden.
        ' Passing False never shows the list again.
        If _Ukryj_Liste = True Then
            If JK_Form_StatusTree_Czy_Lista_Ukryta = False Then
                JK_Form_StatusTree_Czy_Lista_Ukryta = True
                Me.TreeView_Status_Bledy_Ostrzezenia.Visible = False
                Me.TreeView_Status_ALL.Visible = False
                Me.Button_Ukryj_Pokaz.Image = My.Resources.Rozwin_16x16
            End If
        End If

        ' When the list is hidden, nothing is read, so Button_Ukryj_Pokaz_Click catches up later.
        If JK_Form_StatusTree_Czy_Lista_Ukryta = False Then

            ' In the errors or warnings view this only appends to
            ' pom_StatusTree_tab_SQL_Bledy_Ostrzezenia. That tree is rebuilt when its radio button
            ' becomes checked.
            WczytajTree(1)

            If Me.RB_Wszystko.Checked Then
                ' The node uses the new ID so later entries can attach to it through _ParentID.
                ' Selecting it scrolls the full tree to the newest entry.
                Dim TNode As TreeNode = JK_TreeView.JK_TreeView_Dodaj_TreeNode(False, Me.TreeView_Status_ALL, _ParentID, JK_TreeView.JK_StatusTree_Current_ID, Tekst, _Status, _kolor, _Ikona)
                TreeView_Status_ALL.SelectedNode = TNode
            End If
        End If


        Return JK_TreeView.JK_StatusTree_Current_ID

    End Function


    Public Overloads Sub Form_StatusTree_Zmien_Opis(ByVal _ParentID As Integer, ByVal Tekst As String, ByVal _status As JK_TreeView._TN_Status)

    End Sub

    Public Overloads Sub Form_StatusTree_Dodaj_Opis_Jezyk(ByVal _ParentID As Integer, ByVal Tekst As String)

    End Sub

    ''' <summary>
    ''' Repaints the form whenever it becomes the active window.
    ''' </summary>
    Private Sub Form_StatusTree_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated

        Me.Refresh()

    End Sub

    Private Sub Button_Zamknij_EnabledChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Zamknij.EnabledChanged
        MsgBox("Button_Zamknij_EnabledChanged")
        ' When the close button is re-enabled, the resize logic runs again to reset the trees'
        ' visibility.
        If Button_Zamknij.Enabled Then
            Me.Form_StatusTree_ResizeEnd(sender, e)
        End If
    End Sub

    Private Sub Button_Drukuj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Drukuj.Click

    End Sub

    ''' <summary>
    ''' Minimizing hides both trees. Any other state makes both visible, whichever radio button is
    ''' checked.
    ''' </summary>
    Private Sub Form_StatusTree_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd

        If Me.WindowState = FormWindowState.Minimized Then
            TreeView_Status_Bledy_Ostrzezenia.Visible = False
            TreeView_Status_ALL.Visible = False
        Else
            TreeView_Status_Bledy_Ostrzezenia.Visible = True
            TreeView_Status_ALL.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Toggles the list. Showing it again displays only the tree for the checked view, then calls
    ''' WczytajTree(50), because Form_StatusTree_Dodaj_Opis_wew reads no rows while the list is
    ''' hidden.
    ''' </summary>
    Private Sub Button_Ukryj_Pokaz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Ukryj_Pokaz.Click
        If JK_Form_StatusTree_Czy_Lista_Ukryta = False Then
            JK_Form_StatusTree_Czy_Lista_Ukryta = True
            TreeView_Status_Bledy_Ostrzezenia.Visible = False
            TreeView_Status_ALL.Visible = False
            Button_Ukryj_Pokaz.Image = My.Resources.Rozwin_16x16
        Else
            JK_Form_StatusTree_Czy_Lista_Ukryta = False
            If RB_Wszystko.Checked Then
                TreeView_Status_ALL.Visible = True
            Else
                TreeView_Status_Bledy_Ostrzezenia.Visible = True
            End If
            Button_Ukryj_Pokaz.Image = My.Resources.Zwin_16x16
            WczytajTree(50)
        End If
    End Sub

    ''' <summary>
    ''' Same as the hide branch of the toggle button, but it never shows the list again.
    ''' </summary>
    Private Sub Form_StatusTree_Ukryj_Liste()

        JK_Czy_Demo_DLL("Ukryj_Liste")

        If JK_Form_StatusTree_Czy_Lista_Ukryta = False Then
            JK_Form_StatusTree_Czy_Lista_Ukryta = True
            TreeView_Status_Bledy_Ostrzezenia.Visible = False
            TreeView_Status_ALL.Visible = False
            Button_Ukryj_Pokaz.Image = My.Resources.Rozwin_16x16
        End If
    End Sub

    ''' <summary>
    ''' Each wheel event asks JK_Doczytaj_Dane2 for up to 50 more rows into the full table, using
    ''' pom_where as last set by WczytajTree.
    ''' </summary>
    Private Sub TreeView_Status_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TreeView_Status_ALL.MouseWheel, TreeView_Status_Bledy_Ostrzezenia.MouseWheel
        If _Czy_Jest_SQL Then
            Call JK_Doczytaj_Dane2(Me, pom_StatusTree_tab_SQL_all, "StatusTree_ID", "*", "JK_StatusTree", pom_where, "", 50)
        End If
    End Sub
    ''' <summary>
    ''' Acts on whichever tree belongs to the checked view.
    ''' </summary>
    Private Sub Button_TreeView_Rozwin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_TreeView_Rozwin.Click
        If RB_Wszystko.Checked Then
            TreeView_Status_ALL.ExpandAll()
        Else
            TreeView_Status_Bledy_Ostrzezenia.ExpandAll()
        End If
    End Sub
    Private Sub Button_TreeView_Zwin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_TreeView_Zwin.Click
        If RB_Wszystko.Checked Then
            TreeView_Status_ALL.CollapseAll()
        Else
            TreeView_Status_Bledy_Ostrzezenia.CollapseAll()
        End If
    End Sub

    ''' <summary>
    ''' The title gets a warning suffix for an Orange node background and an error suffix for
    ''' OrangeRed; any other colour leaves just "Pozycja statusu". The node text is split on "|" by
    ''' Komunikat_Podziel before it is shown in the message box.
    ''' </summary>
    Private Sub MyTreeView1_NodeMouseDoubleClick(sender As System.Object, e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView_Status_ALL.NodeMouseDoubleClick, TreeView_Status_Bledy_Ostrzezenia.NodeMouseDoubleClick
        If IsNothing(e.Node) Then Exit Sub

        Dim pom_ostrzezenie_blad As String = ""
        If e.Node.BackColor = Color.Orange Then
            pom_ostrzezenie_blad = " - ostrzeżenie."
        End If

        If e.Node.BackColor = Color.OrangeRed Then
            pom_ostrzezenie_blad = " - błąd."
        End If


        JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Szary, JK_Funkcje_Graficzne._Ikona.ICO_Informacja, "Pozycja statusu" & IIf(pom_ostrzezenie_blad <> "", pom_ostrzezenie_blad, ""), Komunikat_Podziel(e.Node.Text, "|"), "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
    End Sub

End Class
