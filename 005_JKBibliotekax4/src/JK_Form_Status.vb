''' <summary>
''' Keeps a status log of messages for the running application and this computer, and shows them in
''' a grid colored by severity. Messages enter through Form_Status_Dodaj_Opis_wew, directly or
''' through the translating wrappers. It turns a "#" prefix or a color into a status code 0–6,
''' updates the shared error and warning counters, and stores the row in the JK_STAT table when
''' _Czy_Jest_SQL is set, or in pom_stat_tab1 when it is not. WczytajDGV builds a filter from the
''' selected radio button and rebinds the grid, and RowPrePaint colors each row by its code. Loading
''' the form clears earlier rows for this application and computer, resets the counters and then
''' clears _load, after which the filter and scroll handlers start working.
''' </summary>
Public Class JK_Form_Status
    ''' <summary>
    ''' Colors are used only when the text has no "#" prefix. Their numeric values are not the
    ''' stored status codes: Form_Status_Dodaj_Opis_wew maps Czerwony to 2 (error), Pomaranczowy to
    ''' 1 (warning), Zielony to 3, Niebieski to 4, Rozowy to 5, Szary to 6 and anything else to 0.
    ''' </summary>
    Public Enum Form_Status_Dodaj_Opis_Kolory
        Bialy = 0
        Czerwony = 1
        Pomaranczowy = 2
        Zielony = 3
        Niebieski = 4
        Rozowy = 5
        Szary = 6
    End Enum

    ''' <summary>
    ''' In SQL mode this table holds the rows read from JK_STAT and is the grid's data source.
    ''' WczytajDGV and the scroll handler fill it through JK_Doczytaj_Dane2.
    ''' </summary>
    Dim pom_stat_tab As New DataTable
    ''' <summary>
    ''' Used as the message store when there is no SQL. Its columns copy JK_STAT, so the same filter
    ''' string works with DataTable.Select.
    ''' </summary>
    Dim pom_stat_tab1 As New DataTable
    Dim Sekund As Integer = 0

    ''' <summary>
    ''' Status code of the message being added. Every branch of Form_Status_Dodaj_Opis_wew sets it
    ''' before it is written.
    ''' </summary>
    Dim pom_status_id As Integer = 0
    ''' <summary>
    ''' The last filter built by WczytajDGV. The scroll handler reuses it so that rows read later
    ''' match the current radio choice.
    ''' </summary>
    Dim pom_where As String = ""
    ''' <summary>
    ''' Stays True until Form_Status_Load ends, so radio CheckedChanged events and scrolling during
    ''' setup do not trigger reads.
    ''' </summary>
    Dim _load As Boolean = True

    Public Sub New()
        ' TO wywołanie jest wymagane przez projektanta.
        InitializeComponent()

        'Dodawanie kolumn do tabeli pustej
        pom_stat_tab1.Columns.Add("STAT_ID", GetType(Integer))
        ' STAT_ID has no AutoIncrement, and Form_Status_Dodaj_Opis_wew never sets it, so rows
        ' added in memory leave it empty.
        pom_stat_tab1.Columns.Add("STAT_Aplikacja", GetType(String))
        pom_stat_tab1.Columns.Add("STAT_Stanowisko", GetType(String))
        pom_stat_tab1.Columns.Add("STAT_Godzina", GetType(DateTime))
        pom_stat_tab1.Columns.Add("STAT_Komunikat", GetType(String))
        pom_stat_tab1.Columns.Add("STAT_Status", GetType(Integer))

        ' Dodaj wszelkie instrukcje inicjowania po wywołaniu klasy InitializeComponent().
    End Sub


    Private Sub Form_Status_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Icon = JK_Ikona_Programu
        SS_Gorny.Visible = True
        SS_Dolny.Visible = False

        TSSL_Poczta.Visible = True
        TSSL_Poczta.ToolTipText = "Wyślij zawartość okna statusu pocztą."
        AddHandler TSSL_Poczta.Click, AddressOf TSSL_Poczta_Click

        AddHandler Button_Zamknij.MouseEnter, AddressOf JK_MouseEnter
        AddHandler Button_Zamknij.MouseLeave, AddressOf JK_MouseLeave

        ' The error and warning counters start at zero each time the window loads, matching the
        ' emptied log.
        Form_Status_Bledow = 0
        Form_Status_Ostrzezen = 0
        Button_Drukuj.Visible = False
        Label1.Text = ""

        ' The DELETE removes this application's and this computer's earlier rows, so the log
        ' starts empty. The SELECT with the same condition then fills pom_stat_tab with JK_STAT's
        ' columns.
        If _Czy_Jest_SQL Then
            Tabela_WykonajPolecenie("DELETE FROM JK_STAT where STAT_Aplikacja ='" & My.Application.Info.AssemblyName.Trim & "' and STAT_Stanowisko ='" & My.Computer.Name.Trim & "'", False, 0)
            pom_stat_tab = Tabela_Select("*", "JK_STAT", "STAT_Aplikacja ='" & My.Application.Info.AssemblyName.Trim & "' and STAT_Stanowisko ='" & My.Computer.Name.Trim & "'", "", False, 0)
        Else ' Jeżeli nie ma SQL
            pom_stat_tab1.Rows.Clear()
        End If

        ' Cleared last, so the handlers guarded by _load only react once setup has finished.
        _load = False
    End Sub

    ''' <summary>
    ''' Sends by mail one line per grid row, as time "==&gt;" trimmed description. It uses only the
    ''' rows bound to the grid now, so the current filter and the rows read so far limit what is
    ''' sent.
    ''' </summary>
    Private Sub TSSL_Poczta_Click(sender As Object, e As System.EventArgs)
        Dim pom_tekst_stat As String = "Treść statusu : " & JK_Poczta_CrLF & JK_Poczta_CrLF
        For Each T_row As DataGridViewRow In DGV_Status.Rows
            pom_tekst_stat = pom_tekst_stat & T_row.Cells("DGV_COLUMN_godzina").Value.ToString & "   ==>  " & T_row.Cells("DGV_COLUMN_OPIS").Value.ToString.Trim & JK_Poczta_CrLF
        Next
        JK_Wyslij_Poczte(JK_Poczta_Adres_Dla_Bledow, "Log statusu z aplikacji : " & My.Application.Info.AssemblyName.Trim, pom_tekst_stat, True)
    End Sub

    Private Sub Button_Zamknij_Click(sender As Object, e As System.EventArgs) Handles Button_Zamknij.Click
        Me.Close()
    End Sub

    'Przyciski aktywujące okno ze wszystkimi statusami
    Private Sub RB_Wszystko_CheckedChanged(sender As Object, e As System.EventArgs) Handles RB_Wszystko.CheckedChanged
        ' CheckedChanged fires both on the button that loses its check and on the one that gains
        ' it. The Checked test makes only the newly selected filter reload.
        If _load Then Exit Sub
        If RB_Wszystko.Checked Then
            ' The grid stays hidden behind the progress bar while it is refilled. Passing -1 makes
            ' WczytajDGV clear pom_stat_tab and read from the start with the new filter.
            ProgressBar2.Visible = True
            DGV_Status.Visible = False
            If _Czy_Jest_SQL Then
                JK_Doczytaj_Dane_Wyczysc_Tabele(pom_stat_tab)
            End If
            WczytajDGV(-1)
            DGV_Status.Visible = True
            ProgressBar2.Visible = False
        End If
    End Sub

    'Przyciski aktywujące okno ze wszystkimi statusami
    Private Sub RB_Bledy_CheckedChanged(sender As Object, e As System.EventArgs) Handles RB_Bledy.CheckedChanged
        ' Same steps as RB_Wszystko. WczytajDGV sees RB_Bledy checked and filters on
        ' STAT_Status=2.
        If _load Then Exit Sub
        If RB_Bledy.Checked Then
            ProgressBar2.Visible = True
            DGV_Status.Visible = False
            If _Czy_Jest_SQL Then
                JK_Doczytaj_Dane_Wyczysc_Tabele(pom_stat_tab)
            End If
            WczytajDGV(-1)
            DGV_Status.Visible = True
            ProgressBar2.Visible = False
        End If
    End Sub
    'Przyciski aktywujące okno ze wszystkimi statusami
    Private Sub RB_Ostrzezenia_CheckedChanged(sender As Object, e As System.EventArgs) Handles RB_Ostrzezenia.CheckedChanged
        ' Same steps. WczytajDGV filters warnings with STAT_Status=1.
        If _load Then Exit Sub
        If RB_Ostrzezenia.Checked Then
            ProgressBar2.Visible = True
            DGV_Status.Visible = False
            If _Czy_Jest_SQL Then
                JK_Doczytaj_Dane_Wyczysc_Tabele(pom_stat_tab)
            End If
            WczytajDGV(-1)
            DGV_Status.Visible = True
            ProgressBar2.Visible = False
        End If
    End Sub

    'Przyciski aktywujące okno ze wszystkimi statusami
    Private Sub RB_Inne_CheckedChanged(sender As Object, e As System.EventArgs) Handles RB_Inne.CheckedChanged
        ' Same steps. WczytajDGV filters on STAT_Status=0 only, so rows with codes 3–6 are not
        ' shown under this choice.
        If _load Then Exit Sub

        If RB_Inne.Checked Then
            ProgressBar2.Visible = True
            DGV_Status.Visible = False
            If _Czy_Jest_SQL Then
                JK_Doczytaj_Dane_Wyczysc_Tabele(pom_stat_tab)
            End If
            WczytajDGV(-1)
            DGV_Status.Visible = True
            ProgressBar2.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' _ile = -1 clears pom_stat_tab before reading. Any other value is passed to JK_Doczytaj_Dane2
    ''' as its count. Radio mapping: Inne gives 0, Ostrzezenia 1, Bledy 2, and Wszystko (no match)
    ''' keeps -1, which means no status condition. For example, with RB_Bledy checked the filter
    ''' ends in "and STAT_Status=2".
    ''' </summary>
    Private Sub WczytajDGV(ByVal _ile As Integer)
        Dim _Pom_Status As Integer = -1

        If RB_Inne.Checked Then
            _Pom_Status = 0
        ElseIf RB_Ostrzezenia.Checked Then
            _Pom_Status = 1
        ElseIf RB_Bledy.Checked Then
            _Pom_Status = 2
        End If

        If _Pom_Status = -1 Then
            pom_where = "STAT_Aplikacja ='" & My.Application.Info.AssemblyName.Trim & "' and STAT_Stanowisko ='" & My.Computer.Name.Trim & "'"
        Else
            pom_where = "STAT_Aplikacja ='" & My.Application.Info.AssemblyName.Trim & "' and STAT_Stanowisko ='" & My.Computer.Name.Trim & "' and STAT_Status=" & _Pom_Status
        End If

        ' Lets pending window messages run so the progress bar repaints before the read.
        Application.DoEvents()

        ' Only the columns set up in the designer are shown, not every column of the table.
        DGV_Status.AutoGenerateColumns = False
        If _Czy_Jest_SQL Then
            If _ile = -1 Then
                pom_stat_tab.Rows.Clear()
            End If
            JK_Doczytaj_Dane2(Me, pom_stat_tab, "STAT_ID", "*", "JK_STAT", pom_where, "", _ile)
            DGV_Status.DataSource = pom_stat_tab
        Else ' Jeżeli nie ma SQL
            ' Without SQL a new table is built on each call and the rows matching pom_where are
            ' copied into it. The grid therefore shows a snapshot, and rows added later appear
            ' only on the next call.
            Dim pom_stat_tab12 As New DataTable
            pom_stat_tab12.Columns.Add("STAT_ID", GetType(Integer))
            pom_stat_tab12.Columns.Add("STAT_Aplikacja", GetType(String))
            pom_stat_tab12.Columns.Add("STAT_Stanowisko", GetType(String))
            pom_stat_tab12.Columns.Add("STAT_Godzina", GetType(DateTime))
            pom_stat_tab12.Columns.Add("STAT_Komunikat", GetType(String))
            pom_stat_tab12.Columns.Add("STAT_Status", GetType(Integer))

            For Each _row1 As DataRow In pom_stat_tab1.Select(pom_where)
                pom_stat_tab12.ImportRow(_row1)
            Next
            DGV_Status.DataSource = pom_stat_tab12
        End If
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Translates the text through JK_Jezyk_Interfejsu_Oddaj, then adds it as an ordinary message.
    ''' A "#" prefix in the translated text still sets the status.
    ''' </summary>
    Public Sub Form_Status_Zmien_Opis_Jezyk(Tekst As String)
        JK_Czy_Demo_DLL("Zmien_Opis_Jezyk")
        Form_Status_Dodaj_Opis_wew(JK_Jezyk_Interfejsu_Oddaj(Tekst), False, Form_Status_Dodaj_Opis_Kolory.Bialy)
    End Sub


    ''' <summary>
    ''' Main entry for adding a message. It resolves the status code, updates the counters and
    ''' Form_Status_Ostatni_Komunikat, stores the row, refreshes the warning label and, if the grid
    ''' is visible, reloads it and scrolls to the end.
    ''' </summary>
    Public Sub Form_Status_Dodaj_Opis_wew(Tekst As String, Optional _Ukryj_Liste As Boolean = False, Optional _kolor As Form_Status_Dodaj_Opis_Kolory = Form_Status_Dodaj_Opis_Kolory.Bialy)
        JK_Czy_Demo_DLL("Dodaj_Opis")

        ' A "#" prefix overrides _kolor. For example, "#CDisk full" gives status 2 and stored text
        ' "Disk full", adds one to the error count and keeps "Disk full" as the last message. For
        ' an empty Tekst, Mid returns "", so the color branch is taken.
        If Mid(Tekst, 1, 1) = "#" Then
            Select Case Mid(Tekst, 1, 2)
                Case "#Z"
                    pom_status_id = 3
                    Tekst = Mid(Tekst, 3)
                    Form_Status_Ostatni_Komunikat = ""
                Case "#N"
                    pom_status_id = 4
                    Tekst = Mid(Tekst, 3)
                    Form_Status_Ostatni_Komunikat = ""
                Case "#R"
                    pom_status_id = 5
                    Tekst = Mid(Tekst, 3)
                    Form_Status_Ostatni_Komunikat = ""
                Case "#S"
                    pom_status_id = 6
                    Tekst = Mid(Tekst, 3)
                    Form_Status_Ostatni_Komunikat = ""
                Case "#C"
                    pom_status_id = 2
                    Tekst = Mid(Tekst, 3)
                    Form_Status_Bledow = Form_Status_Bledow + 1
                    Form_Status_Ostatni_Komunikat = Tekst
                Case "#P"
                    pom_status_id = 1
                    Tekst = Mid(Tekst, 3)
                    Form_Status_Ostrzezen = Form_Status_Ostrzezen + 1
                    Form_Status_Ostatni_Komunikat = Tekst
                ' An unknown code such as "#X" gives status 0 and keeps the whole text, prefix
                ' included.
                Case Else
                    pom_status_id = 0
                    Form_Status_Ostatni_Komunikat = ""
            End Select
        Else
            ' Only errors (Czerwony) and warnings (Pomaranczowy) raise a counter and set
            ' Form_Status_Ostatni_Komunikat; every other color empties it.
            Select Case _kolor
                Case Form_Status_Dodaj_Opis_Kolory.Zielony
                    pom_status_id = 3
                    Form_Status_Ostatni_Komunikat = ""
                Case Form_Status_Dodaj_Opis_Kolory.Niebieski
                    pom_status_id = 4
                    Form_Status_Ostatni_Komunikat = ""
                Case Form_Status_Dodaj_Opis_Kolory.Rozowy
                    pom_status_id = 5
                    Form_Status_Ostatni_Komunikat = ""
                Case Form_Status_Dodaj_Opis_Kolory.Szary
                    pom_status_id = 6
                    Form_Status_Ostatni_Komunikat = ""
                Case Form_Status_Dodaj_Opis_Kolory.Czerwony
                    pom_status_id = 2
                    Form_Status_Bledow = Form_Status_Bledow + 1
                    Form_Status_Ostatni_Komunikat = Tekst
                Case Form_Status_Dodaj_Opis_Kolory.Pomaranczowy
                    pom_status_id = 1
                    Form_Status_Ostrzezen = Form_Status_Ostrzezen + 1
                    Form_Status_Ostatni_Komunikat = Tekst
                Case Else
                    pom_status_id = 0
                    Form_Status_Ostatni_Komunikat = ""
            End Select
        End If

        If _Czy_Jest_SQL Then
            ' The SQL row is stamped with the server's getdate(), and single quotes in the text
            ' are doubled. The in-memory row below uses the local Now() instead.
            Tabela_WykonajPolecenie("INSERT INTO JK_STAT (STAT_Aplikacja, STAT_Stanowisko, STAT_Godzina, STAT_Komunikat, STAT_Status) VALUES ('" & My.Application.Info.AssemblyName.Trim & "','" & My.Computer.Name.Trim & "', getdate() ,'" & Tekst.Replace("'", "''") & "'," & pom_status_id & " )", False, 0)
        Else ' Jeżeli nie ma SQL
            Dim _Nowy_Wiersz1 As DataRow = pom_stat_tab1.NewRow()
            _Nowy_Wiersz1("STAT_Aplikacja") = My.Application.Info.AssemblyName.Trim
            _Nowy_Wiersz1("STAT_Stanowisko") = My.Computer.Name.Trim
            _Nowy_Wiersz1("STAT_Godzina") = Now()
            _Nowy_Wiersz1("STAT_Komunikat") = Tekst
            _Nowy_Wiersz1("STAT_Status") = pom_status_id
            pom_stat_tab1.Rows.Add(_Nowy_Wiersz1)
        End If

        ' The label shows only after at least one error or warning, and errors take precedence.
        ' With 1 error and 2 warnings it reads the error heading, then "Ostrzeżeń: 2 ;   Błędów:
        ' 1". Form_Status_Status_Blad is set here but never reset in this class.
        If Form_Status_Bledow > 0 Or Form_Status_Ostrzezen > 0 Then
            Label1.Visible = True
            If Form_Status_Bledow > 0 Then
                Form_Status_Status_Blad = True
                Label1.ForeColor = Color.OrangeRed
                Label1.Text = JK_Jezyk_Interfejsu_Oddaj("!!! UWAGA !!! Stwierdzono błędy!") & vbCrLf
            Else
                Label1.ForeColor = Color.FromArgb(192, 64, 0)
                Label1.Text = JK_Jezyk_Interfejsu_Oddaj("!!! UWAGA !!! Pojawiły się ostrzeżenia!") & vbCrLf
            End If
            Label1.Text = Label1.Text & "Ostrzeżeń: " & Form_Status_Ostrzezen & " ;   Błędów: " & Form_Status_Bledow
            Label1.Refresh()
        End If

        Application.DoEvents()

        ' Hiding the grid here also skips the reload below, because that reload runs only while
        ' the grid is visible.
        If _Ukryj_Liste = True Then
            If DGV_Status.Visible = True Then
                DGV_Status.Visible = False
                Button_Ukryj_Pokaz.Image = My.Resources.Rozwin_16x16
            End If
        End If

        ' In SQL mode, 1 does not clear pom_stat_tab and is passed as the count. In memory, the
        ' whole snapshot is rebuilt. Scrolling to the last row keeps the newest entry in view.
        If DGV_Status.Visible = True Then
            WczytajDGV(1)
            If DGV_Status.Rows.Count > 0 Then
                DGV_Status.FirstDisplayedScrollingRowIndex = DGV_Status.Rows.Count - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds a new white entry like the other entry points. No existing row is changed.
    ''' </summary>
    Public Sub Form_Status_Zmien_Opis(Tekst As String)
        Form_Status_Dodaj_Opis_wew(Tekst, False, Form_Status_Dodaj_Opis_Kolory.Bialy)
    End Sub

    Public Sub Form_Status_Dodaj_Opis_Jezyk(Tekst As String)
        JK_Czy_Demo_DLL("Dodaj_Opis_Jezyk")
        Form_Status_Dodaj_Opis_wew(JK_Jezyk_Interfejsu_Oddaj(Tekst), False, Form_Status_Dodaj_Opis_Kolory.Bialy)
    End Sub

    Private Sub Form_Status_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Me.Refresh()
    End Sub


    ''' <summary>
    ''' When the close button is enabled again, the grid's visibility is reapplied from the window
    ''' state.
    ''' </summary>
    Private Sub Button_Zamknij_EnabledChanged(sender As Object, e As System.EventArgs) Handles Button_Zamknij.EnabledChanged
        If Button_Zamknij.Enabled = True Then Form_Status_ResizeEnd(sender, e)
    End Sub

    Private Sub Button_Drukuj_Click(sender As System.Object, e As System.EventArgs) Handles Button_Drukuj.Click

    End Sub


    ''' <summary>
    ''' Copies the cell text, puts "||" at the start and after every 100th character, then replaces
    ''' CRLF with "|". The test i / 100 = i \ 100 holds only for multiples of 100, so a
    ''' 250-character text becomes "||", 100 characters, "||", 100 characters, "||", then the last
    ''' 50.
    ''' </summary>
    Private Sub DGV_Status_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs)
        Dim _tekst_pom1 As String = DGV_Status.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
        Dim _tekst_pom As String = "||"
        For i As Integer = 1 To _tekst_pom1.Length
            _tekst_pom = _tekst_pom & Mid(_tekst_pom1, i, 1)
            If i / 100 = i \ 100 Then _tekst_pom = _tekst_pom & "||"
        Next
        _tekst_pom = Replace(_tekst_pom, vbCrLf, "|")
        JK_Komunikat(_Tlo.Szary, _Ikona.ICO_Informacja, "Pozycja okna statusu", _tekst_pom, "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
    End Sub

    ''' <summary>
    ''' A minimized window hides the grid; any other state shows it.
    ''' </summary>
    Private Sub Form_Status_ResizeEnd(sender As Object, e As System.EventArgs) Handles Me.ResizeEnd
        If Me.WindowState = FormWindowState.Minimized Then
            DGV_Status.Visible = False
        Else
            DGV_Status.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Showing the grid again reloads it with WczytajDGV(1), so entries added while it was hidden
    ''' are read in.
    ''' </summary>
    Private Sub Button_Ukryj_Pokaz_Click(sender As Object, e As System.EventArgs) Handles Button_Ukryj_Pokaz.Click
        If DGV_Status.Visible = True Then
            DGV_Status.Visible = False
            Button_Ukryj_Pokaz.Image = My.Resources.Rozwin_16x16
        Else
            DGV_Status.Visible = True
            Button_Ukryj_Pokaz.Image = My.Resources.Zwin_16x16
            WczytajDGV(1)
        End If
    End Sub

    ''' <summary>
    ''' Same hiding step as the _Ukryj_Liste option of Form_Status_Dodaj_Opis_wew.
    ''' </summary>
    Private Sub Form_Status_Ukryj_Liste()
        JK_Czy_Demo_DLL("Ukryj_Liste")
        If DGV_Status.Visible = True Then
            DGV_Status.Visible = False
            Button_Ukryj_Pokaz.Image = My.Resources.Rozwin_16x16
        End If
    End Sub

    'Obsługa odpowiednich przycisków i zdarzeń okna listy
    Private Sub DGV_Status_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Status.CellDoubleClick
        ' Severity is read back from the back color that RowPrePaint gives the description cell:
        ' Orange adds " - ostrzeżenie." and OrangeRed adds " - błąd.". Other cells or colors add
        ' nothing to the title. The value is split on "|" by Komunikat_Podziel.
        If DGV_Status.SelectedCells.Count > 0 Then
            Dim _Pom_Status_Komunikatu_Wgl As String = ""
            If DGV_Status.SelectedCells(0).Style.BackColor = Color.Orange Then
                _Pom_Status_Komunikatu_Wgl = " - ostrzeżenie."
            End If
            If DGV_Status.SelectedCells(0).Style.BackColor = Color.OrangeRed Then
                _Pom_Status_Komunikatu_Wgl = " - błąd."
            End If
            JK_Komunikat(_Tlo.Szary, _Ikona.ICO_Uwaga, "Pozycja statusu" & IIf(_Pom_Status_Komunikatu_Wgl <> "", _Pom_Status_Komunikatu_Wgl, ""), Komunikat_Podziel(CStr(DGV_Status.SelectedCells(0).Value), "|"), "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
        End If
    End Sub

    Private Sub DGV_Status_Scroll(sender As Object, e As System.Windows.Forms.ScrollEventArgs) Handles DGV_Status.Scroll
        ' In SQL mode each scroll event asks JK_Doczytaj_Dane2 for more rows, 50 at a time, with
        ' the current filter.
        If _Czy_Jest_SQL And Not _load Then
            JK_Doczytaj_Dane2(Me, pom_stat_tab, "STAT_ID", "*", "JK_STAT", pom_where, "", 50)
        End If
    End Sub

    ''' <summary>
    ''' Only the DGV_COLUMN_OPIS cell is colored. Status 0 or any other code keeps the default
    ''' style.
    ''' </summary>
    Private Sub DGV_Status_RowPrePaint(sender As Object, e As DataGridViewRowPrePaintEventArgs) Handles DGV_Status.RowPrePaint
        Dim pom As DataGridView = CType(sender, DataGridView)
        Select Case pom.Rows(e.RowIndex).Cells("DGV_COLUMN_Status").Value
            Case Is = 3 'Proc zielonkawo
                With pom.Rows(e.RowIndex).Cells("DGV_COLUMN_OPIS")
                    .Style.BackColor = Color.YellowGreen
                    .Style.ApplyStyle(.Style)
                End With
            Case Is = 4 'Inoproc niebiesko
                With pom.Rows(e.RowIndex).Cells("DGV_COLUMN_OPIS")
                    .Style.BackColor = Color.LightBlue
                    .Style.ApplyStyle(.Style)
                End With
            Case Is = 5 'Proc fioletowo
                With pom.Rows(e.RowIndex).Cells("DGV_COLUMN_OPIS")
                    .Style.BackColor = Color.Plum
                    .Style.ApplyStyle(.Style)
                End With
            Case Is = 6 'Inoproc Szaro
                With pom.Rows(e.RowIndex).Cells("DGV_COLUMN_OPIS")
                    .Style.BackColor = Color.LightGray
                    .Style.ApplyStyle(.Style)
                End With
            Case Is = 2 'Błąd
                With pom.Rows(e.RowIndex).Cells("DGV_COLUMN_OPIS")
                    .Style.BackColor = Color.OrangeRed
                    .Style.ApplyStyle(.Style)
                End With
            Case Is = 1 'Ostrzeżenie
                With pom.Rows(e.RowIndex).Cells("DGV_COLUMN_OPIS")
                    .Style.BackColor = Color.Orange
                    .Style.ApplyStyle(.Style)
                End With
        End Select
    End Sub

    Private Sub DGV_Status_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGV_Status.CellContentClick

    End Sub

    Private Sub Button_PoprzedniBlad_Click(sender As System.Object, e As System.EventArgs) Handles Button_PoprzedniBlad.Click

    End Sub
End Class
