' Lists the active entries from CDN.Bazy in a grid and marks each row's check column according to
' the loaded licence version number. For values from 2 to 998, each row gets the negated result of
' Sprawdz_Licencje_Bazy called with False. When the additional-NIP list is non-empty, only rows
' whose database NIP appears in that list are evaluated. Value 999 marks every row. The button
' reloads the grid and re-evaluates all rows with True, after confirmation.
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne
Public Class JK_Form_Licencje_Baz
    Dim _load As Boolean = True

    Private Sub Form_Licencje_Baz_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SS_Gorny.Visible = True
        SS_Dolny.Visible = False

        ' wypełnienie DGV
        DGV.AutoGenerateColumns = False

        ' The button's loop only acts on values 2 to 998, so under 999 it would only reload the
        ' grid.
        If _Licencja_WersjaNr = 999 Then
            Button_Wszystkie_Bazy.Enabled = False
        End If

        DGV.DataSource = Tabela_Select("Baz_Nazwa, Baz_NazwaBazy",
                                        "CDN.Bazy", "(Baz_Nieaktywna = 0)",
                                        "Baz_Nazwa", True, 0)

        ' DoEvents keeps the form repainting while the per-row queries run.
        Application.DoEvents()
        For Each r As DataGridViewRow In DGV.Rows


            If _Licencja_WersjaNr > 1 And _Licencja_WersjaNr < 999 Then
                Application.DoEvents()

                If _Licencja_Dodatkowe_Bazy_NIPy.Trim <> "" Then

                    Dim s As String = ""
                    s &= "declare @Dostep_Serwer  as nvarchar(100) " & vbNewLine
                    ' The variable keeps the Baz_Dostep value of one active row, and the same
                    ' server is used for every database.
                    s &= "SELECT @Dostep_Serwer = Baz_Dostep FROM CDN.Bazy WHERE (Baz_Nieaktywna = 0)   " & vbNewLine
                    ' For example, "abcdX,srv,rest" becomes "X,srv,rest", then "srv,rest", then
                    ' "srv".
                    s &= "set @Dostep_Serwer = substring(@Dostep_Serwer ,5,500) " & vbNewLine
                    s &= "set @Dostep_Serwer = SUBSTRING(@Dostep_Serwer,CHARINDEX(',', @Dostep_Serwer)+1,500) " & vbNewLine
                    s &= "set @Dostep_Serwer = substring(@Dostep_Serwer ,1,charindex(',',@Dostep_Serwer)-1) " & vbNewLine
                    s &= "declare @SQL as nvarchar(1000) " & vbNewLine
                    ' Quotes are quadrupled because the name sits inside a T-SQL literal that is
                    ' itself inside the dynamic SQL literal. The result is "[server].[database]"
                    ' in the Dostep column.
                    s &= "set @sql = 'SELECT Baz_Nazwa, Baz_NazwaBazy, ''[' + @Dostep_Serwer + '].['' + Baz_NazwaBazy + '']'' as Dostep from cdn.bazy where  Baz_NazwaBazy = ''" & Replace(Convert.ToString(r.Cells("DGV_Baz_NazwaBazy").Value), "'", "''''") & "'' ' " & vbNewLine
                    s &= "execute sp_executesql @Sql " & vbNewLine

                    Dim T_Dostep As DataTable
                    T_Dostep = Tabela_WykonajPolecenie_ExecuteReader(s, True, 0)

                    s = ""
                    s &= "declare @SQL as nvarchar(1000) " & vbNewLine
                    ' Only one literal level is involved here, so quotes are doubled once. The NIP
                    ' is the Fir_Wartosc of that database's CDN.Firma row 1101.
                    s &= "set @sql = 'SELECT Fir_Wartosc as NIP from " & Replace(Convert.ToString(T_Dostep.Rows(0)!Dostep), "'", "''") & ".CDN.Firma where Fir_Numer=1101   ' " & vbNewLine
                    s &= "execute sp_executesql @Sql " & vbNewLine

                    Dim T_Licencja_NIP As DataTable
                    T_Licencja_NIP = Tabela_WykonajPolecenie_ExecuteReader(s, True, 0)

                    ' The list is split on ";". Rows whose NIP is not listed keep the check cell's
                    ' default value.
                    If Array.IndexOf(_Licencja_Dodatkowe_Bazy_NIPy.Split(CChar(";")), T_Licencja_NIP.Rows(0)!NIP) > -1 Then
                        r.Cells("DGV_Check").Value = Not Sprawdz_Licencje_Bazy(r.Cells("DGV_Baz_NazwaBazy").Value, False)
                    End If

                Else

                    ' With an empty NIP list, every row is evaluated without filtering.
                    r.Cells("DGV_Check").Value = Not Sprawdz_Licencje_Bazy(r.Cells("DGV_Baz_NazwaBazy").Value, False)
                End If

                Application.DoEvents()
            End If


            If _Licencja_WersjaNr = 999 Then
                Application.DoEvents()

                r.Cells("DGV_Check").Value = True
                Application.DoEvents()
            End If

        Next

        DGV.ClearSelection()
        _load = False
    End Sub

    Private Sub Button_Zamknij_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub Button_Wszystkie_Bazy_Click(sender As System.Object, e As System.EventArgs) Handles Button_Wszystkie_Bazy.Click
        ' Only the OK result continues. Any other answer leaves the grid as it is.
        If JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Pytanie, "",
                        "||Sprawdzenie licencji wszystkich baz Klientów może trwać bardzo długo!!!", "Sprawdź", _Button_Ikona.ICO_OK, "NIE sprawzaj", _Button_Ikona.ICO_Zamknij,
                        True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak) = Windows.Forms.DialogResult.OK Then

            ' wypełnienie DGV
            DGV.AutoGenerateColumns = False

            ' Rebinding discards the check values set during load before they are recomputed.
            DGV.DataSource = Tabela_Select("Baz_Nazwa, Baz_NazwaBazy",
                                       "CDN.Bazy", "(Baz_Nieaktywna = 0)",
                                       "Baz_Nazwa", True, 0)

            Application.DoEvents()

            For Each r As DataGridViewRow In DGV.Rows

                If _Licencja_WersjaNr > 1 And _Licencja_WersjaNr < 999 Then
                    Application.DoEvents()

                    ' The True argument is the only difference from load. No NIP filter is applied
                    ' here, so every row is evaluated.
                    r.Cells("DGV_Check").Value = Not Sprawdz_Licencje_Bazy(r.Cells("DGV_Baz_NazwaBazy").Value, True)

                    Application.DoEvents()
                End If
            Next
            DGV.ClearSelection()
        End If
    End Sub

End Class
