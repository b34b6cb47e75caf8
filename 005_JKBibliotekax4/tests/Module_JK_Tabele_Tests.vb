Imports JK_Bibliotekax_4
Imports JK_Bibliotekax_4.Module_JK_Tabele

''' <summary>
''' 005 przy serwerze SQL: zastępczy SQL Server (stubs/SqlServer) uruchamia .ci/build-and-test.sh
''' na porcie SQL_STANDIN_PORT. Start-up programu (Ustal_Connection) i wywołania Tabela_* 005.
''' </summary>
Public Class Module_JK_Tabele_Tests

    ''' <summary>
    ''' The SQL port is read from SQL_STANDIN_PORT and falls back to 14330 when the variable is
    ''' unset.
    ''' </summary>
    Private Shared ReadOnly _Port As String = If(Environment.GetEnvironmentVariable("SQL_STANDIN_PORT"), "14330")

    ''' <summary>Ustawienia połączenia jak po zapisie JK_Form_Log_Serwer, akceptacja umowy zapisana wcześniej.</summary>
    Friend Shared Function Polacz(_Okna As Okna_Dialogowe, Optional _Serwer As String = Nothing) As Form
        ' Every call rewrites the full set of connection values, so a later Polacz without a
        ' server undoes a bad address. The password is stored encoded by JK_Kr, and Wersja is the
        ' running assembly's version.
        For Each _Para In New Dictionary(Of String, String) From {{"Serwer_Komputer", If(_Serwer, "127.0.0.1," & _Port)}, {"Serwer_Instancja", ""}, {"Serwer_Baza", "CDN_Firma_Test"},
                           {"Serwer_Konfiguracja", "CDN_KNF_Test"}, {"Serwer_Baza_Akronim", "Firma_Test"}, {"Serwer_Integrated_Security", "False"},
                           {"Serwer_User", "sa"}, {"Serwer_Haslo", Module_JK_Funkcje.JK_Kr("haslo", True, "")}, {"Serwer_SQL_CommandTimeout", "30"},
                           {"Wersja", Reflection.Assembly.GetEntryAssembly.GetName.Version.ToString},
                           {"Parametry L", "Tak"}, {"Parametry L data", "2026-12-01"}, {"Parametry G", "Tak"}, {"Parametry G data", "2026-12-01"}}
            JK_Rejestry.Rejestr_Zapisz(_Para.Key, _Para.Value, False)
        Next
        ' Both module flags are set before Ustal_Connection, so start-up takes the SQL path with
        ' ERP cooperation. They stay set after this call returns.
        _Czy_Jest_SQL = True
        _Wspolpraca_Z_Optima = True
        ' A bare Form is passed to Ustal_Connection and returned. The tests read its Tag, which is
        ' True after a successful start and False after a failed one.
        Dim _Forma As New Form
        Ustal_Connection(_Forma, "KB", False)
        Return _Forma
    End Function

    <Fact>
    Public Sub Start_laczy_sie_z_obiema_bazami_i_zaklada_swoje_tabele()
        Using _Okna As New Okna_Dialogowe
            Assert.Equal(True, Polacz(_Okna).Tag)
        End Using
        Assert.Equal(ConnectionState.Open, Connection_Baza.State)
        Assert.Equal(ConnectionState.Open, Connection_Konfiguracja.State)
        ' Start-up must have created these tables. The query counts user tables (type U) with that
        ' name in sys.objects, so a count of 1 means the table exists.
        For Each _Tabela As String In {"JK_STAT", "JK_Komunikaty"}
            Assert.Equal(1, Tabela_Select("name", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[" & _Tabela & "]') AND type in (N'U')", "", False).Rows.Count)
        Next
    End Sub

    <Fact>
    Public Sub Insert_oddaje_IDENTITY_a_Select_typy_kolumn()
        Using _Okna As New Okna_Dialogowe
            Polacz(_Okna)
            ' The Admin row is expected afterwards even though this test never inserts it.
            Tabela_JK_Operatorzy()
            ' Tabela_Insert returns the IDENTITY value of the named column. The N prefix keeps the
            ' Polish letter in the operator name.
            Dim _ID As Object = Tabela_Insert("JK_Operatorzy", "Aplikacja, Operator, Haslo, Param_1", "'Test', N'Łucja', 'x', 1", "ID", "ID", False)
            Dim _T As DataTable = Tabela_Select("*", "JK_Operatorzy", "ID = " & _ID, "", False)
            Assert.Equal("Łucja", _T.Rows(0)!Operator)
            ' Select keeps the column types. ID comes back as Integer, Param_1 inserted as 1 comes
            ' back as Boolean True, and ParamT_2, never given a value, comes back as DBNull.
            Assert.Equal(GetType(Integer), _T.Columns("ID").DataType)
            Assert.Equal(GetType(Boolean), _T.Columns("Param_1").DataType)
            Assert.Equal(True, _T.Rows(0)!Param_1)
            Assert.Equal(DBNull.Value, _T.Rows(0)!ParamT_2)
            Assert.Equal(1, Tabela_Select("ID", "JK_Operatorzy", "Operator = 'Admin'", "", False).Rows.Count)

            Tabela_WykonajPolecenie("INSERT INTO JK_STAT (STAT_Aplikacja, STAT_Stanowisko, STAT_Godzina, STAT_Komunikat, STAT_Status) VALUES ('Test', 'PC', GETDATE(), 'x', 2)", False)
            ' TOP, the computed column Ile and the ORDER BY pass through the select text as
            ' written. Only the date column's type and its day are checked.
            Dim _S As DataTable = Tabela_Select("TOP 1 STAT_Godzina, STAT_Status * 1.5 AS Ile", "JK_STAT", "", "STAT_ID DESC", False)
            Assert.Equal(GetType(Date), _S.Columns("STAT_Godzina").DataType)
            Assert.Equal(Now.Date, CDate(_S.Rows(0)!STAT_Godzina).Date)
        End Using
    End Sub

    <Fact>
    Public Sub Status_zapisuje_apostrof_i_cudzyslow_tak_jak_podane()
        Using _Okna As New Okna_Dialogowe
            Polacz(_Okna)
            ' The text holds both an apostrophe and a double quote, and it must come back from
            ' JK_STAT character for character.
            Module_Form_Status.Form_Status_Dodaj_Opis("Plik ""a.txt"" i 'b'")
            Assert.Equal("Plik ""a.txt"" i 'b'", Tabela_Select("TOP 1 STAT_Komunikat", "JK_STAT", "", "STAT_ID DESC", False).Rows(0)(0))
        End Using
    End Sub

    <Fact>
    Public Sub Tabela_i_kolumna_dodawane_tylko_gdy_ich_nie_ma()
        Using _Okna As New Okna_Dialogowe
            Polacz(_Okna)
            ' A random suffix gives every run a fresh table name. The first call then creates the
            ' table, and the repeat reports Byla_Tabela.
            Dim _Nazwa As String = "JK_Test_" & Guid.NewGuid.ToString("N").Substring(0, 8)
            Assert.Equal(Tabela_Dodaj_Jak_Nie_Ma_wynik.Dodano_Tabele, Tabela_Dodaj_Jak_Nie_Ma("dbo", "CDN_Firma_Test", _Nazwa, "ID"))
            Assert.Equal(Tabela_Dodaj_Jak_Nie_Ma_wynik.Byla_Tabela, Tabela_Dodaj_Jak_Nie_Ma("dbo", "CDN_Firma_Test", _Nazwa, "ID"))
            ' Adding the column reports Dodano_Kolumne, and repeating the same definition reports
            ' Zmieniono_Kolumne. The default ((5)) then fills Ilosc on DEFAULT VALUES with decimal
            ' 5.
            Assert.Equal(Tabela_Kolumna_Dodaj_Jak_Nie_Ma_wynik.Dodano_Kolumne, Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", "CDN_Firma_Test", _Nazwa, "Ilosc", "[decimal](18, 2)", False, "((5))"))
            Assert.Equal(Tabela_Kolumna_Dodaj_Jak_Nie_Ma_wynik.Zmieniono_Kolumne, Tabela_Kolumna_Dodaj_Jak_Nie_Ma("dbo", "CDN_Firma_Test", _Nazwa, "Ilosc", "[decimal](18, 2)", False, "((5))"))
            Tabela_WykonajPolecenie("INSERT INTO dbo." & _Nazwa & " DEFAULT VALUES", False)
            Dim _T As DataTable = Tabela_Select("ID, Ilosc", _Nazwa, "", "", False)
            Assert.Equal(5D, _T.Rows(0)!Ilosc)
            Assert.Equal(GetType(Decimal), _T.Columns("Ilosc").DataType)
        End Using
    End Sub

    <Fact>
    Public Sub Blad_SQL_i_zly_adres_serwera_daja_komunikat_programu()
        Using _Okna As New Okna_Dialogowe
            Polacz(_Okna)
            ' A failing SELECT returns Nothing instead of throwing. The error text, which names
            ' the missing table, is kept in _Bledy_Ostatni_Komunikat.
            Assert.Null(Tabela_Select("*", "JK_Nie_Ma_Takiej", "", "", False))
            Assert.Contains("JK_Nie_Ma_Takiej", _Bledy_Ostatni_Komunikat)

            ' With Cancel as the answer, the connection error message is dismissed. Then
            ' JK_Form_Log_Serwer is expected to open, and the returned form's Tag is expected to
            ' be False.
            _Okna.Odpowiedz = DialogResult.Cancel
            Dim _Forma As Form = Polacz(_Okna, "127.0.0.1,1")
            Assert.Equal(False, _Forma.Tag)
            Assert.Contains(_Okna.Komunikaty, Function(k) k.Contains("Połączenie z serwerem SQL NIE powiodło się"))
            Assert.Contains(_Okna.Komunikaty, Function(k) k.StartsWith("JK_Form_Log_Serwer"))
            ' OK is restored as the answer, and a plain Polacz brings back working settings for
            ' the rest of the run.
            _Okna.Odpowiedz = DialogResult.OK
            Polacz(_Okna)
        End Using
    End Sub

    <Fact>
    Public Sub Polecenie_ponowione_po_zamknietym_polaczeniu_oddaje_swoj_wynik()
        Using _Okna As New Okna_Dialogowe
            Polacz(_Okna)
            Dim _Znacznik As String = "ponowione " & Guid.NewGuid.ToString("N")
            ' Każde wywołanie trafia na zamknięte połączenie, otwiera je ponownie i powtarza polecenie.
            Connection_Baza.Close()
            ' Expecting 1 affected row here, and later a count of 2 rows carrying the marker,
            ' shows each retried command ran exactly once.
            Assert.Equal(1, Tabela_WykonajPolecenie("INSERT INTO JK_STAT (STAT_Aplikacja, STAT_Stanowisko, STAT_Godzina, STAT_Komunikat, STAT_Status) VALUES ('Test', 'PC', GETDATE(), '" & _Znacznik & "', 2)", False))
            Connection_Baza.Close()
            Assert.NotNull(Tabela_Insert("JK_STAT", "STAT_Aplikacja, STAT_Stanowisko, STAT_Godzina, STAT_Komunikat, STAT_Status", "'Test', 'PC', GETDATE(), '" & _Znacznik & "', 2", "STAT_ID", "STAT_ID", False))
            Connection_Baza.Close()
            Assert.Equal(2, CInt(Tabela_WykonajPolecenie_Scalar("SELECT COUNT(*) FROM JK_STAT WHERE STAT_Komunikat = '" & _Znacznik & "'", False)))
            Connection_Baza.Close()
            Assert.Equal(2, Tabela_WykonajPolecenie_ExecuteReader("SELECT STAT_ID FROM JK_STAT WHERE STAT_Komunikat = '" & _Znacznik & "'", False).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Polecenie_przy_wylaczonym_serwerze_konczy_ponawianie()
        Using _Okna As New Okna_Dialogowe
            Polacz(_Okna)
            ' Serwer wyłączony: połączenie zamknięte, a każde ponowne otwarcie się nie udaje.
            Connection_Baza.Close()
            ' Connect Timeout=1 makes each reopen fail quickly. Pooling=false prevents an already
            ' open pooled connection from being reused.
            Connection_Baza.ConnectionString = "Data Source=127.0.0.1,1;User ID=sa;Password=haslo;Connect Timeout=1;Pooling=false"
            ' The value stays -1 if the thread never assigns it. The expected 0 is what the call
            ' returns once retrying stops.
            Dim _Wynik As Integer = -1
            Dim _Watek As New Threading.Thread(Sub() _Wynik = Tabela_WykonajPolecenie("DELETE FROM JK_STAT WHERE 1 = 0", False)) With {.IsBackground = True}
            ' Bez okna błędu i wpisu do logu (wątek czeka tylko na serwer, nie na okno).
            JK_Module1._Bledy_Do_Komunikatu = False
            JK_Module1._Bledy_Do_Logu = False
            Try
                _Watek.Start()
                ' Joining for 120 seconds bounds the retry loop. Join returning False would mean
                ' retrying never ended.
                Assert.True(_Watek.Join(TimeSpan.FromSeconds(120)))
                Assert.Equal(0, _Wynik)
            Finally
                ' Finally restores working settings and both error flags even when an assertion
                ' fails. It then waits up to 30 more seconds for the thread.
                Polacz(_Okna)
                _Watek.Join(TimeSpan.FromSeconds(30))
                JK_Module1._Bledy_Do_Komunikatu = True
                JK_Module1._Bledy_Do_Logu = True
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Operatorzy_dodanie_operatora_i_zmiana_hasla()
        ' Wpisz makes the dialog helper type "Kasia" into every TextBox of each dialog it answers.
        ' The prompt opened by Button_Dodaj therefore receives that name.
        Using _Okna As New Okna_Dialogowe With {.Wpisz = "Kasia"}
            Polacz(_Okna)
            Using _Forma As New JK_Form_Operatorzy
                _Forma.Show()
                CType(_Forma.Controls.Find("Button_Dodaj", True)(0), Button).PerformClick()
                ' The grid's DataSource is a DataTable. Its Operator column must hold both the
                ' existing Admin row and the new operator.
                Dim _Lista = CType(CType(_Forma.Controls.Find("DGV1", True)(0), DataGridView).DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) r!Operator.ToString)
                Assert.Contains("Admin", _Lista)
                Assert.Contains("Kasia", _Lista)
            End Using

            ' The operator is saved as "admin" while the table row is "Admin". The change must
            ' still reach that row.
            JK_Rejestry.Rejestr_Zapisz("Operator", "admin", False)
            Using _Forma As New JK_Form_Zmiana_Hasla
                _Forma.Show()
                Dim Pole As Func(Of String, Control) = Function(n) _Forma.Controls.Find(n, True)(0)
                Pole("TextBox_Haslo_Stare").Text = "admin"
                Pole("TextBox_Haslo_Nowe1").Text = "nowe"
                Pole("TextBox_Haslo_Nowe2").Text = "nowe"
                CType(Pole("Button_OK"), Button).PerformClick()
            End Using
            Assert.Contains(_Okna.Komunikaty, Function(k) k.Contains("Hasło zostało zmienione."))
            ' The new password is expected exactly as JK_Kr encodes it with the empty key.
            Assert.Equal(Module_JK_Funkcje.JK_Kr("nowe", True, ""), Tabela_Select("Haslo", "JK_Operatorzy", "Operator = 'Admin'", "", False).Rows(0)!Haslo)
        End Using
    End Sub

End Class
