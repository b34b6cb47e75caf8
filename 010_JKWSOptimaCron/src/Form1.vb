' Polls the JK_Cron table for unfinished jobs, runs each one through a handler chosen by its
' action name, and writes the outcome back to the same row. The constructor registers the extra
' settings with their defaults, sets up the connection (the process ends if the form's Tag comes
' back False), and checks the JK_Session and JK_Cron tables. Form1_Load then fills the grid, reads
' the interval and retry settings, and starts both timers. Timer1 processes jobs and Timer2
' refreshes the grid. The _load flag and Probowac_Ponownie are form state shared by these
' handlers.
Imports ICDNBase
Imports ICDNDeklaracje
Imports System.Security.Cryptography
Imports System.Net.Json
Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.JK_Funkcje_Pomocnicze
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.JK_Struktury



Public Class Form1

    ''' <summary>
    ''' Stays True until the first refresh in Form1_Load finishes, so radio-button changes made
    ''' during startup do not trigger extra refreshes.
    ''' </summary>
    Dim _load As Boolean = True
    ''' <summary>
    ''' When True, a failed job is saved with JK_Cron_Zakonczony = 0, so Timer1 picks it up again on
    ''' its next tick; when False, the failed job is closed.
    ''' </summary>
    Public Probowac_Ponownie As Boolean = False
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load

        SS_Gorny.Visible = True
        SS_Dolny.Visible = True
        _Czy_Wersja_Demo = _Czy_Wersja_Demo

        Me.Refresh()
        ' The grid is filled before the timer intervals are set, and _load is cleared only after
        ' that.
        Button_Odswiez_Click(sender, e)
        _load = False

        ' The setting is in seconds and the timer needs milliseconds, so the default "2" gives
        ' 2000 ms for Timer1 and 4000 ms for Timer2.
        Timer1.Interval = CInt(Rejestr_Odczytaj("Co ile sekund sprawdzać zadania", False).ToString) * 1000
        Timer2.Interval = Timer1.Interval * 2
        ' ToUpper makes the comparison case-insensitive, so "Tak" and "tak" both turn retrying on
        ' and any other value turns it off.
        Probowac_Ponownie = (Rejestr_Odczytaj("Czy po błędzie próbować ponownie <Tak/Nie>", False).ToString).ToUpper = "TAK"

        Timer1.Enabled = True
        Timer2.Enabled = True


    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        MyApp_Par_Dodatkowe.AddNew("Co ile sekund sprawdzać zadania", "2", "", Nothing)
        ' Unlike the interval setting, this one passes the array of allowed answers as the fourth
        ' argument.
        MyApp_Par_Dodatkowe.AddNew("Czy po błędzie próbować ponownie <Tak/Nie>", "Tak", "", New String() {"Tak", "Nie"})

        MyApp_Par_Dodatkowe.AddNew("Adres serwera", "http://wsdl.server.example", "", Nothing)
        MyApp_Par_Dodatkowe.AddNew("Scieżka do LANLEVIK.exe", "E:\WWW\JK_WSDL\", "", Nothing)
        MyApp_Par_Dodatkowe.AddNew("Scieżka do wzorów baz Optimy", "E:\WWW\WzoryBazOptimy\", "", Nothing)
        MyApp_Par_Dodatkowe.AddNew("Scieżka do kopii baz Optimy", "E:\WWW\KopieBazOptimy\", "", Nothing)
        MyApp_Par_Dodatkowe.AddNew("Scieżka do baz Optimy", "E:\WWW\BazyOptima\", "", Nothing)

        TSMI_AutoStart.Visible = True
        ' The result is read from the form's Tag, and End stops the whole process before the table
        ' checks run.
        JK_Bibliotekax_4.Module_JK_Tabele.Ustal_Connection(Me, "KB;KP", True)
        If Me.Tag = False Then
            End
        End If
        Sprawdz_Tabele("JK_Session.sql", "JK_Session", True)
        Sprawdz_Tabele("JK_Cron.sql", "JK_Cron", True)

    End Sub

    ''' <summary>
    ''' Disabling and re-enabling both timers restarts their intervals. Because Timer1_Tick calls
    ''' this method, it also turns Timer2 back on after job processing.
    ''' </summary>
    Private Sub Button_Odswiez_Click(sender As Object, e As EventArgs) Handles Button_Odswiez.Click

        Timer1.Enabled = False
        Timer2.Enabled = False

        ' RadioButton1 shows open jobs and RadioButton2 the newest 100 finished jobs (ordered by
        ' JK_Cron_ID descending); with RadioButton3 the condition stays empty.
        Dim _where_2 As String = ""
        Dim _select As String = " * "

        If RadioButton1.Checked = True Then
            _where_2 = " JK_Cron_Zakonczony = 0 "
        End If

        If RadioButton2.Checked = True Then
            _where_2 = " JK_Cron_Zakonczony =1 "
            _select = " top (100) * "
        End If

        DGV_Elem.Visible = False
        ' Only the designer-defined columns appear; they bind to the joined result by their data
        ' property names.
        DGV_Elem.AutoGenerateColumns = False
        ' The left outer join keeps jobs that have no matching session row.
        DGV_Elem.DataSource = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select(_select, " JK_Cron LEFT OUTER JOIN JK_Session ON JK_Cron.JK_Cron_SessionID = JK_Session.JK_Session_ID ", _where_2, "JK_Cron_ID DESC", True, 0)
        DGV_Elem.Visible = True
        DGV_Elem.Refresh()
        Me.Refresh()

        Timer1.Enabled = True
        Timer2.Enabled = True
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the button being cleared and the one being set, so checking
    ''' Checked limits it to one refresh per switch.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If _load = True Then
        ElseIf RadioButton1.Checked = True Then
            Button_Odswiez_Click(sender, e)
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If _load = True Then
        ElseIf RadioButton2.Checked = True Then
            Button_Odswiez_Click(sender, e)
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        If _load = True Then
        ElseIf RadioButton3.Checked = True Then
            Button_Odswiez_Click(sender, e)
        End If
    End Sub

    Private Sub DGV_Elem_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Elem.CellClick
        ' A RowIndex of -1 is the header row, so header clicks are excluded; only the
        ' delete-button column cancels a job.
        If e.RowIndex >= 0 AndAlso DGV_Elem.Columns(e.ColumnIndex).Name = "DGV_Usun_Zadanie" Then
            ' Only open jobs are cancelled, and finished ones are left untouched. A cancelled job
            ' is closed as unsuccessful, so Timer1 no longer selects it.
            If DGV_Elem.Rows(e.RowIndex).Cells("DGV_JK_Cron_Zakonczony").Value = 0 Then

                Tabela_WykonajPolecenie("update JK_Cron set JK_Cron_Koniec = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "' , JK_Cron_Rezultat = 'zadanie usunięte', JK_Cron_Zakonczony =1 , JK_Cron_Poprawnie = 0 where JK_Cron_ID = " & DGV_Elem.Rows(e.RowIndex).Cells("DGV_JK_Cron_ID").Value, True, 0)

                Button_Odswiez_Click(sender, e)
            Else

            End If
        End If

    End Sub


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Timer1 stays off for the whole pass so that ticks do not pile up while long jobs run; it
        ' is re-enabled at the end.
        Timer1.Enabled = False

        Dim _data As DataTable = Tabela_Select("*", "JK_Cron", "JK_Cron_Zakonczony=0", "", True, 0)

        If _Czy_Wersja_Demo = False Then
            For Each _row As DataRow In _data.Rows
                ' Timer2 is turned off while jobs run; the refresh at the end of the pass turns it
                ' back on.
                Timer2.Enabled = False
                NotifyIcon1.ShowBalloonTip(1000, "SOLLAZO WS Optima Cron", "" & vbCrLf & "Przetwarzam zadanie" & " (" & _row("JK_Cron_Dzialanie") & ")" & " JK_Cron_ID = " & _row("JK_Cron_ID"), ToolTipIcon.Info)

                ' Parameters are positional and separated by '#'. For example, "12#a#b#c" gives
                ' four entries, with "12" at index 0. Too few entries throw IndexOutOfRange, which
                ' the outer Catch records as a failure.
                Dim _tmp_parameters() As String = (_row("JK_Cron_JSON").ToString).Split(CChar("#"))

                Dim _odp As String = ""

                Try

                    ' An unknown action leaves _odp empty; that lacks the success prefix, so the
                    ' job is recorded as failed.
                    Select Case _row("JK_Cron_Dzialanie")
                        Case "Dodanie_Firmy"
                            _odp = JK_dodaj_firme(_tmp_parameters(0), _tmp_parameters(1), _tmp_parameters(2), _tmp_parameters(3))
                        Case "BackUP_Firmy"
                            _odp = JK_wykonaj_kopie_firmy(_tmp_parameters(0))
                        Case "Restore_Firmy"
                            _odp = JK_przywroc_kopie_firmy(_tmp_parameters(0), _tmp_parameters(1))
                        Case "Wydruk"
                            ' The fourth argument is prefixed with the job ID, so job 57 with
                            ' "doc" passes "57_doc".
                            _odp = JK_Wydruk_Generuj(_tmp_parameters(0), _tmp_parameters(1), _tmp_parameters(2), _row("JK_Cron_ID") & "_" & _tmp_parameters(3), _tmp_parameters(4)) 'funckcja zwraca: minimalnie scieżkę wydruku + wartość dodaną _KluczIDZadaniaCrona
                        Case "Ksieguj_dokument_do_VAT"
                            _odp = dok_do_VAT(CInt(_tmp_parameters(0)), _tmp_parameters(1), _tmp_parameters(2), _tmp_parameters(3))
                        Case "Ksieguj_HA_do_KH"
                            _odp = JK_WS_Optima_Cron.GenerujDokumenty.ksieguj_HA_do_KH(CInt(_tmp_parameters(0)), CDate(_tmp_parameters(1)), CInt(_tmp_parameters(2)), CInt(_tmp_parameters(3)), _tmp_parameters(4), _tmp_parameters(5))
                        Case "Generuj_AM_srodek_trwaly"
                            _odp = JK_WS_Optima_Cron.GenerujDokumenty.srodek_trwaly_generuj_am(CInt(_tmp_parameters(0)), CInt(_tmp_parameters(1)), CInt(_tmp_parameters(2)), CInt(_tmp_parameters(3)), CInt(_tmp_parameters(4)), CInt(_tmp_parameters(5)), _tmp_parameters(6), _tmp_parameters(7))
                        Case "Ksieguj_AM_srodek_trwaly_do_KPiR"
                            _odp = JK_WS_Optima_Cron.GenerujDokumenty.srodek_trwaly_ksieguj_am_KPiR(CInt(_tmp_parameters(0)), _tmp_parameters(1), _tmp_parameters(2))
                        Case "Dodaj_dokumentHA"
                            _odp = JK_WS_Optima_Cron.GenerujDokumenty.dodaj_dokumentHA(_tmp_parameters(0), _tmp_parameters(1), _tmp_parameters(2), _tmp_parameters(3))
                        Case "JK_ksieguj_VAT_do_KH"
                            _odp = JK_WS_Optima_Cron.GenerujDokumenty.ksieguj_VAT_do_KH(CInt(_tmp_parameters(0)), CDate(_tmp_parameters(1)), CInt(_tmp_parameters(2)), CInt(_tmp_parameters(3)), _tmp_parameters(4), _tmp_parameters(5))
                        Case "JK_generuj_deklaracje"
                            _odp = JK_WS_Optima_Cron.GenerujDokumenty.generuj_deklaracje(CInt(_tmp_parameters(0)), CInt(_tmp_parameters(1)), CInt(_tmp_parameters(2)), _tmp_parameters(3), _tmp_parameters(4))
                        Case "JK_generuj_deklaracje_per_pracownik"
                            _odp = JK_WS_Optima_Cron.GenerujDokumenty.generuj_deklaracje_per_pracownik(CInt(_tmp_parameters(0)), CInt(_tmp_parameters(1)), CInt(_tmp_parameters(2)), CInt(_tmp_parameters(3)), _tmp_parameters(4), _tmp_parameters(5))
                        ' Both action names share one handler.
                        Case "JK_ksieguj_VAT_do_KPiR", "JK_ksieguj_liste_plac_do_KPiR"
                            _odp = JK_WS_Optima_Cron.GenerujDokumenty.ksieguj_do_KPiR(CInt(_tmp_parameters(0)), CInt(_tmp_parameters(1)), _tmp_parameters(2), _tmp_parameters(3))
                        Case Else

                    End Select


                    Try
                        ' Success depends only on the response starting with this exact JSON
                        ' prefix; any other text, including an empty string, takes the failure
                        ' branch.
                        If Mid(_odp, 1, ("{""success"":true,""results"":").Length) = "{""success"":true,""results"":" Then
                            ' Single quotes are doubled so the response stays inside the N''
                            ' literal, and the N prefix keeps Polish characters.
                            Tabela_WykonajPolecenie("Update JK_Cron set JK_Cron_Poprawnie = 1, JK_Cron_Zakonczony = 1 , JK_Cron_Koniec = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', JK_Cron_Rezultat = N'" & _odp.Replace("'", "''") & "' where JK_Cron_ID = " & _row("JK_Cron_ID"), True, 0)
                        Else
                            ' IIf writes 0 when retrying is on, which keeps the job open for the
                            ' next pass.
                            Tabela_WykonajPolecenie("Update JK_Cron set JK_Cron_Poprawnie = 0, JK_Cron_Zakonczony = " & IIf(Probowac_Ponownie = True, 0, 1) & " , JK_Cron_Koniec = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', JK_Cron_Rezultat = N'" & _odp.Replace("'", "''") & "' where JK_Cron_ID = " & _row("JK_Cron_ID"), True, 0)
                        End If
                    Catch ex As Exception
                        ' This catches failures while writing the status and tries once more,
                        ' storing the error text instead of the response.
                        Tabela_WykonajPolecenie("Update JK_Cron set JK_Cron_Poprawnie = 0, JK_Cron_Zakonczony = " & IIf(Probowac_Ponownie = True, 0, 1) & " , JK_Cron_Koniec = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', JK_Cron_Rezultat = N'" & Return_Blad("BŁĄD Wydruku! " & ex.Message).Replace("'", "''") & "' where JK_Cron_ID = " & _row("JK_Cron_ID"), True, 0)
                    End Try

                Catch ex As Exception

                    ' This catches exceptions from the handlers, including failed CInt or CDate
                    ' conversions of the parameters.
                    Tabela_WykonajPolecenie("Update JK_Cron set JK_Cron_Poprawnie = 0, JK_Cron_Zakonczony = " & IIf(Probowac_Ponownie = True, 0, 1) & " , JK_Cron_Koniec = '" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "', JK_Cron_Rezultat = N'" & Return_Blad("BŁĄD Wydruku! " & ex.Message).Replace("'", "''") & "' where JK_Cron_ID = " & _row("JK_Cron_ID"), True, 0)

                End Try

            Next
        Else
            ' In demo mode no job is processed, but the rows are still counted below.
            JK_Czy_Demo()
        End If

        ' The refresh runs only when jobs were read, which is also the path that re-enables
        ' Timer2.
        If _data.Rows.Count > 0 Then
            Button_Odswiez_Click(sender, e)
        End If

        Timer1.Enabled = True


    End Sub

    ''' <summary>
    ''' Returns _Odp_OK or an error string built by Return_Blad, and logs each rejection. A blank
    ''' input becomes "empty", which fails IsNumeric, so the message shows "empty".
    ''' </summary>
    Public Function _Czy_Integer(ByVal _Funkcja_Wolajaca As String, ByVal _par As String, ByVal _form As Object) As String

        If _par.Trim = "" Then
            _par = "empty"
        End If

        ' Spaces are removed and dots become commas, so "1 000.0" turns into "1000,0" before the
        ' culture-dependent IsNumeric check.
        Dim _czyliczba As String = _par.Replace(" ", "").Replace(".", ",")

        If IsNumeric(_czyliczba) = True Then
            ' AndAlso runs CInt only after the range check, which avoids overflow. The difference
            ' test rejects fractions: "2,5" rounds to 2, giving -0.5, which is not zero.
            If CDbl(_czyliczba) >= Integer.MinValue AndAlso CDbl(_czyliczba) <= Integer.MaxValue AndAlso CInt(_czyliczba) - CDbl(_czyliczba) = 0 Then
                Return _Odp_OK
            Else
                _writeFileLOG(_Funkcja_Wolajaca & " - Liczba: " & _par & " nie jest typu Integer")
                Return Return_Blad(_Funkcja_Wolajaca & " - Liczba: " & _par & " nie jest typu Integer")
            End If
        Else
            _writeFileLOG(_Funkcja_Wolajaca & " - Liczba: " & _par & " nie jest typu Integer")
            Return Return_Blad(_Funkcja_Wolajaca & " - Liczba: " & _par & " nie jest typu Integer")
        End If

    End Function

    Private Sub DGV_Elem_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Elem.CellDoubleClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            ' Shows the full cell content in a dialog, which is useful for long result texts cut
            ' off in the grid.
            JK_Komunikat(_Tlo.Bialy, _Ikona.ICO_Uwaga, "Rezultat", DGV_Elem.Rows(e.RowIndex).Cells(e.ColumnIndex).Value, "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
        End If

    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        ' While the form is minimized and hidden in the tray, the periodic grid refresh is
        ' skipped.
        If Me.WindowState <> FormWindowState.Minimized Then
            Button_Odswiez_Click(sender, e)
        End If
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
        ' Show alone would leave the window minimized, so the state is reset to Normal.
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub Form1_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Minimizing hides the form, leaving only the tray icon, whose double-click brings the
        ' form back.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Hide()

        End If
    End Sub
End Class
