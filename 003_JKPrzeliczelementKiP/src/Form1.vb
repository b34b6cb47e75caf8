' Lets the user tick open payroll lists in a grid, pick a pay element name from a
' semicolon-separated registry value, and recalculate that element in every payout on the ticked
' lists through the CDN COM objects. The constructor registers the registry value and opens the
' connection, and Form1_Load fills the grid and the combo. The save handler looks up the element's
' TWP_TwpId once, then reads each ticked list's cdn.Wyplaty rows and, for each employee, opens a
' session, recalculates the element, the payout and the taxes, and saves. Per-employee errors go
' to the status window, so one failing employee does not stop the others.
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_JK_Licencja
Imports JK_Bibliotekax_4.Module_Form_Status
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Imports JK_Bibliotekax_4.JK_Reduktor_Pamieci
Imports JK_Bibliotekax_4.JK_Modul_Dla_Kategorii
Imports CDNBase
Imports JK_Bibliotekax_4.JK_Module1
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.Module_Komunikat
Imports JK_Bibliotekax_4.JK_Module_Optima

Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta


    Public JK_Progres As New JK_Bibliotekax_4.JK_Progress
    ''' <summary>
    ''' End terminates the whole application, not just this form.
    ''' </summary>
    Private Sub Button_Zamknij_Click(sender As Object, e As EventArgs) Handles Button_Zamknij.Click
        End
    End Sub

    Dim _Application As New CDNBase.Application


    Public Sub New()

        ' Dodaj dowolny kod inicjujący po wywołaniu metody InitializeComponent().
        InitializeComponent()

        ' Form1_Load reads this value back with Rejestr_Odczytaj under the same name, so the two
        ' names must match exactly.
        MyApp_Par_Dodatkowe.AddNew("Lista elementów rozdzielona średnikiem", "Premia uznaniowa;Delegacja;Dyżur;Premia_za_dyspozycyjność")

        _Bledy_Do_Logu = True
        Ustal_Connection(Me, True, "KB;KP", True)
        ' The form is passed to Ustal_Connection and its Tag is checked afterwards; a False value
        ' ends the application before the form opens.
        If Me.Tag = False Then

            End
        End If
    End Sub

    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        SS_Dolny.Visible = True
        SS_Gorny.Visible = True
        _Czy_Wersja_Demo = _Czy_Wersja_Demo
        Me.Text = "Przelicz element KiP" & " [" & _Licencja_Wersja & " ver." & My.Application.Info.Version.ToString & "]"
        wczytaj_listy_plac()

        Try
            ' Each entry between semicolons becomes one combo item, so the default value gives
            ' four items, and "a;;b" would add an empty item; any exception here shows the dialog
            ' and ends the application.
            Dim Lista_Elementow() As String = Rejestr_Odczytaj("Lista elementów rozdzielona średnikiem", False).ToString.Split(";")

            For Each Nazwa_Elementu As String In Lista_Elementow

                ComboBox_Dodatek.Items.Add(Nazwa_Elementu)

            Next

        Catch ex As Exception
            JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "", "||Błąd konfiguracji elementów!||Dalsza praca nie jest możliwa.", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Zamknij, True, -1, DialogResult.OK, -1, "", _Button_Ikona.ICO_Zamknij)

            End
        End Try

    End Sub


    Private Sub Button_Zapisz_Click(sender As Object, e As EventArgs) Handles Button_Zapisz.Click

        ' In demo mode the handler does nothing at all, not even the closing status message.
        If Not _Czy_Wersja_Demo Then

            ' The closing message below is written even when this login fails, because it sits
            ' outside this If.
            If JK_CDN_LogowanieAutomatyczne1("KB;PK", Nothing) Then


                Try

                    ' Single quotes in the element name are doubled so the name stays a valid SQL
                    ' literal; only the first returned row's id is used later.
                    Dim Dod As Data.DataTable = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("TWP_TwpId", _
                                     "CDN.TypWyplata", "TWP_Nazwa = '" & Replace(CStr(ComboBox_Dodatek.SelectedItem), "'", "''") & "'", "", False, 0)
                    If Dod.Rows.Count > 0 Then

                        For Each Wiersz_Listy As DataGridViewRow In DGV_Listy.Rows

                            ' VB converts True to -1, so a cell set to True by DGV_Listy_CellClick
                            ' passes this test.
                            If Wiersz_Listy.Cells("DGV_Listy_check").Value = -1 Then
                                ' The list id is concatenated into the filter unquoted, so it has
                                ' to be numeric.
                                Dim Tabela_Wyplat As Data.DataTable = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("*", _
                                                "cdn.Wyplaty", "WPL_LplId = " & Wiersz_Listy.Cells("DGV_Listy_ID_Wyplaty").Value, "", False, 0)

                                For Each Wiersz_Wyplaty As DataRow In Tabela_Wyplat.Rows
                                    ' Memory reduction and DoEvents on every payout row keep the
                                    ' window responsive and the status messages visible during
                                    ' long runs.
                                    JK_Redukuj_Pamiec()
                                    System.Windows.Forms.Application.DoEvents()

                                    ' A new session is made for each payout, so each employee is
                                    ' saved by a separate _Session.Save and a failure affects only
                                    ' that employee.
                                    Dim _Session As AdoSession = New AdoSession
                                    _Session = JK_OPT_Login.CreateSession()

                                    Dim _TypSkladnik As CDNPlcfg.TypSkladnika = _
                                        _Session.CreateObject("CDNPlCfg.TypySkladnikow").Item("TWP_TwpId = " & Dod.Rows(0)("TWP_TwpId"))

                                    Dim _Listapłac As CDNWypb.ListaPlac = _
                                        _Session.CreateObject("CDNWyplaty.ListyPlac").Item(Wiersz_Listy.Cells("DGV_Listy_ID_Wyplaty").Value.ToString)
                                    Dim _Wyplaty As CDNWypb.Wyplaty = _Session.CreateObject("CDNWyplaty.Wyplaty")
                                    Dim W As CDNWypb.Wyplata
                                    Dim _Pracownicy As CDNPrac.Pracownicy = _Session.CreateObject("CDN.Pracownicy")
                                    Dim PP As CDNWypb.PoliczPodatki = New CDNWypb.PoliczPodatki
                                    PP = _Session.CreateObject("CDNWyplaty.PoliczPodatki")
                                    Dim Pracownik As CDNPrac.Pracownik = Nothing

                                    W = New CDNWypb.Wyplata
                                    Dim Element As New CDNWypb.WypElementClass
                                    Dim Skladnik As New CDNWypb.WypSkladnik

                                    System.Windows.Forms.Application.DoEvents()

                                    Try

                                        ' If this lookup throws, Pracownik is still Nothing and
                                        ' the outer Catch reports the raw WPL_PraId instead of the
                                        ' code.
                                        Pracownik = _Pracownicy.Item("PRA_PraId = '" & Wiersz_Wyplaty("WPL_PraId") & "'")

                                        Form_Status_Dodaj_Opis("Przeliczam element dla : [" & Pracownik.Kod & "] " & Pracownik.NazwiskoImie, False, "", False, False)

                                        Try
                                            ' The payout is looked up again inside the session by
                                            ' list id and employee id, because the DataRow cannot
                                            ' be recalculated or saved.
                                            W = _Wyplaty.Item("WPL_LplId = " & _Listapłac.ID & " and WPL_PraId = " & Pracownik.ID)

                                            ' A missing element, a missing payout, or a closed
                                            ' payout makes one of these lines throw, and the inner
                                            ' Catch logs that message for this employee.
                                            Element = W.Elementy.Item("WPE_TwpId =  " & Dod.Rows(0)("TWP_TwpId")) 'dodatek
                                            Skladnik = Element.Podstawowy              'Składnik podstawowy dodatku

                                            ' The period and type are set before PrzeliczWartosc
                                            ' runs. The order is element, then payout, then taxes,
                                            ' so each step uses the values updated by the step
                                            ' before it.
                                            Skladnik.Okres.Period = W.Okres.Period
                                            Skladnik.Typ = _TypSkladnik

                                            Element.PrzeliczWartosc()       'Przelicz składnik
                                            W.PrzeliczWartosc()             'Aktualizacja wyliczonych danych

                                            'Przeliczenie naliczonej wypłaty pracowników. Analogicznie j.w.
                                            PP.Pracownik = Pracownik
                                            ' Taxes are recalculated for the list's declaration
                                            ' month, not for the payout's own period.
                                            PP.MiesiacDeklaracji = _Listapłac.MiesiacDeklaracji.MonthYear
                                            PP.ListaPlac = _Listapłac
                                            PP.Przelicz()


                                            ' Save is reached only if every step above succeeded;
                                            ' any exception skips saving this employee.
                                            _Session.Save()

                                            JK_Redukuj_Pamiec()
                                            System.Windows.Forms.Application.DoEvents()

                                        Catch ex As Exception
                                            ' The exception text is added after a blank line, so
                                            ' the status window shows both the likely cause and
                                            ' the actual error.
                                            Form_Status_Dodaj_Opis("#CPracownik " & Pracownik.Kod & " nie ma elementu (" & ComboBox_Dodatek.SelectedItem & ") wypłaty, naliczonej wypłaty lub wypłata jest zamknięta!" & Chr(13) & Chr(10) _
                                            & Chr(13) & Chr(10) _
                                            & "Blad! => " & ex.Message, False, "", False, False)

                                        End Try

                                        oo()

                                    Catch ex As Exception
                                        Form_Status_Dodaj_Opis("#CPracownika " & If(Pracownik Is Nothing, CStr(Wiersz_Wyplaty("WPL_PraId")), Pracownik.Kod) & " nie ma w liście płac!" & Chr(13) & Chr(10) _
                                        & Chr(13) & Chr(10) _
                                        & "Blad! => " & ex.Message, False, "", False, False)


                                    End Try


                                Next
                            End If

                        Next

                    Else
                        ' The element name was not found in CDN.TypWyplata, so no list is
                        ' processed.
                        Form_Status_Dodaj_Opis("#CBrak elementu: " & ComboBox_Dodatek.SelectedItem, False, "", False, False)
                    End If


                Catch ex As Exception
                    ' Exceptions outside the per-employee blocks, such as a failing list query,
                    ' stop the processing of all remaining lists.
                    Form_Status_Dodaj_Opis("#CBlad! => " & ex.Message, False, "", False, False)

                End Try

                ' Logout runs after the Try whether or not an exception was caught.
                Wylogowanie(Nothing, False)
            End If

            Form_Status_Dodaj_Opis("Zakonczono przeliczanie elementów.", False, "", False, False)
        End If

    End Sub

    Private Sub wczytaj_listy_plac()

        ' The grid is rebuilt from the query result, and only lists whose LPL_Zamknieta is null or
        ' 0 are shown.
        DGV_Listy.DataSource = JK_Bibliotekax_4.Module_JK_Tabele.Tabela_Select("LPL_LplId, LPL_NumerPelny, LPL_DataDok", _
            "CDN.ListyPlac", "LPL_Zamknieta is null or LPL_Zamknieta = 0 ", "", False, 0)


    End Sub

    Private Sub Button_OdswiezLP_Click(sender As Object, e As EventArgs) Handles Button_OdswiezLP.Click
        wczytaj_listy_plac()

    End Sub

    Private Sub DGV_Listy_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Listy.CellClick

        ' RowIndex -1 is the header row. Only a click in column 0 flips the tick that
        ' Button_Zapisz_Click tests.
        If e.RowIndex > -1 Then
            If e.ColumnIndex = 0 Then
                DGV_Listy.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = Not (DGV_Listy.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
            End If
        End If

    End Sub

    Private Sub DGV_Listy_SelectionChanged(sender As Object, e As EventArgs) Handles DGV_Listy.SelectionChanged

    End Sub

    Private Sub DGV_Listy_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV_Listy.CellContentClick

    End Sub
End Class
