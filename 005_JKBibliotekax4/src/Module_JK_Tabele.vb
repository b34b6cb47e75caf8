Imports JK_Bibliotekax_4.Module_JK_Funkcje


Public Module Module_JK_Tabele

#Region "Zmienne"


    ''' <summary>
    ''' Opened by Ustal_Connection or Ustal_Connection_TEST and kept open for the rest of the run.
    ''' Every Tabela_ call with _Czy_Konfiguracja False runs on it, and so does
    ''' Tabele_Czy_Jest_Obiekt.
    ''' </summary>
    Public Connection_Baza As System.Data.SqlClient.SqlConnection
    ''' <summary>
    ''' Created and opened only when _Wspolpraca_Z_Optima is True, together with its command;
    ''' otherwise both stay Nothing. Calls with _Czy_Konfiguracja True then throw an exception that
    ''' matches none of the retry cases, so they are only logged.
    ''' </summary>
    Public Connection_Konfiguracja As System.Data.SqlClient.SqlConnection
    ''' <summary>
    ''' Each call overwrites CommandText before executing, so nothing carries over between calls
    ''' except Parameters. Only Tabela_WykonajPolecenie_P1 clears and fills that collection.
    ''' </summary>
    Public Tabela_WykonajPolecenie_Baza_Command As SqlClient.SqlCommand
    Public Tabela_WykonajPolecenie_Konfiguracja_Command As SqlClient.SqlCommand
    ''' <summary>
    ''' Untyped; handed unchanged to JK_Update_Start at the end of start-up.
    ''' </summary>
    Public _Button_Aktualizacji


    ''' <summary>
    ''' While True, start-up forces _Czy_Uzywac_Nowe_Okno_Statusu to False instead of reading the
    ''' registry choice.
    ''' </summary>
    Public __Blokada_nowego_okna_statusu As Boolean = True
    ''' <summary>
    ''' Drives the configuration-database parts: the Sprawdz_Wersje_Optimy check at start-up
    ''' (together with _Sprawdzac_Wersje_Optimy), opening and reopening Connection_Konfiguracja, and
    ''' the acronym lookup in Ustal_Connection_TEST. It is also passed to JK_Licencja.
    ''' </summary>
    Public _Wspolpraca_Z_Optima As Boolean = True
    Public _Sprawdzac_Wersje_Optimy As Boolean = True
    ''' <summary>
    ''' In this module only passed to JK_Licencja during SQL start-up.
    ''' </summary>
    Public _Wspolpraca_Z_Subiekt As Boolean = False
    ''' <summary>
    ''' When True, start-up makes sure JK_Nakladki exists, and a failed Sprawdz_Wersje clears the
    ''' form's Tag.
    ''' </summary>
    Public _Sprawdzac_Wersje As Boolean = True
    ''' <summary>
    ''' Selects the start-up branch. True opens SQL connections from registry settings; False only
    ''' shows the parameter dialog on first run or upgrade and opens no connection.
    ''' </summary>
    Public _Czy_Jest_SQL As Boolean = True
    ''' <summary>
    ''' The fields from _Serwer down to _Serwer_SQL_CommandTimeout are overwritten from the registry
    ''' on each SQL start-up, so these initial values matter only before that.
    ''' </summary>
    Public _Serwer As String = ""
    Public _Serwer_Baza As String = ""
    Public _Serwer_Baza_Akronim As String = ""
    Public _Serwer_Konfiguracja As String = ""
    Public _Serwer_Integrated_Security As Boolean = False
    Public _Serwer_User As String = ""
    ''' <summary>
    ''' Holds the registry value after it has passed through JK_Kr, and goes into the connection
    ''' strings as is.
    ''' </summary>
    Public _Serwer_Haslo As String = ""
    ''' <summary>
    ''' Assigned to each command's CommandTimeout through implicit text-to-integer conversion, so
    ''' the stored value must be a whole number of seconds. An empty or non-numeric value throws
    ''' there and sends start-up into its connection-failure dialog.
    ''' </summary>
    Public _Serwer_SQL_CommandTimeout As String = "1800" '--> 30 min

    Public __OPT_Operator As String = ""
    Public __OPT_Haslo As String = ""
    Public __OPT_Baza As String = ""
    Public __OPT_Baza_Akronim As String = ""
    ''' <summary>
    ''' Set True once the connections open. At the end of start-up it is reset to the combined
    ''' licence and guarantee acceptance. Tabela_Dodaj_Jak_Nie_Ma and both
    ''' Tabela_Kolumna_Dodaj_Jak_Nie_Ma overloads do nothing while it is False.
    ''' </summary>
    Public _Ustanowione_Connection As Boolean = False

#End Region

#Region "Tabela na rzecz innego DBF's"

    ''' <summary>
    ''' Reads dBase IV files in the folder _strPath through the Jet OLE DB provider, where each .dbf
    ''' file acts as a table. Returns the rows as a DataTable, or Nothing after a failure.
    ''' </summary>
    Public Function Tabela_Select_DBFIV(
                               ByVal _select As String _
                             , ByVal _from As String _
                             , ByVal _filtr As String _
                             , ByVal _sortuj As String _
                             , ByVal _strPath As String _
                             , Optional ByVal _proba_Nr As Integer = 0) As DataTable
        JK_Czy_Demo_DLL("Tabela_Select_DBFIV")

        Tabela_Select_DBFIV = Nothing

        ' Example: ("*", "KLIENCI", "", "NAZWA") gives "Select * FROM KLIENCI ORDER BY NAZWA". An
        ' empty _from leaves just "Select " plus the expression.
        Dim polecenie As String = _
                    "Select " & _select _
                    & IIf(_from.Trim <> "", " FROM ", "") _
                    & _from _
                    & IIf(_filtr <> "", " WHERE " & _filtr, "") _
                    & IIf(_sortuj <> "", " ORDER BY " & _sortuj, "")

        Try
            Dim strCnn As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _strPath & ";Extended Properties=dBase IV"


            '3. Create connection to dBaseIV file.
            Using cnn As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection(strCnn)
            cnn.Open()

            '4. Create DataAdapter to get records from dbf file.
            Dim da As System.Data.OleDb.OleDbDataAdapter = New System.Data.OleDb.OleDbDataAdapter(polecenie, cnn)

            '5. Fill records into dataset.
            Dim ds As System.Data.DataSet = New System.Data.DataSet("dBaseTables")
            ' Fill copies the rows into the DataSet, so the returned table stays readable after
            ' the Using block disposes the connection.
            da.Fill(ds, "MydBase")

            Tabela_Select_DBFIV = ds.Tables("MydBase")
            End Using

            ' Cleared on success so that callers reading _Bledy_Ostatni_Komunikat see no leftover
            ' error from an earlier call; the other Tabela_ functions do the same.
            _Bledy_Ostatni_Komunikat = ""

        Catch ex As Exception
            ' Logs the first 50 characters of the statement with the exception, on every failed
            ' attempt, retries included.
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd! " & Komunikat_Podziel(Mid(polecenie, 1, 50), "|"), ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)

            ' Retries when the upper-cased message contains TIMEOUT, TIME OUT, TIME-OUT or
            ' DEADLOCK. _proba_Nr climbs 0 to 5, so a persistent timeout is tried six times and
            ' the last failure returns Nothing. No reconnect step is needed because each attempt
            ' opens its own connection.
            If _proba_Nr < 5 And (InStr(ex.Message.ToUpper, "TIMEOUT") > 0 Or InStr(ex.Message.ToUpper, "TIME OUT") > 0 Or InStr(ex.Message.ToUpper, "TIME-OUT") > 0 Or InStr(ex.Message.ToUpper, "DEADLOCK") > 0 Or InStr(ex.Message.ToUpper, "ofiara tego zakleszczenia") > 0) Then
                Tabela_Select_DBFIV = Tabela_Select_DBFIV(_select, _from, _filtr, _sortuj, _strPath, _proba_Nr + 1)
            End If
        End Try

    End Function


#End Region

#Region "Tabela"


    ''' <summary>
    ''' Runs a SELECT assembled from its parts on the base or configuration connection and returns
    ''' all rows in a new DataTable. Returns Nothing when every attempt fails or the error is not
    ''' one it retries. The parts are pasted in as SQL text, so any literals in _filtr must already
    ''' be quoted by the caller.
    ''' </summary>
    Public Function Tabela_Select(ByVal _select As String _
                                  , ByVal _from As String _
                                  , Optional ByVal _filtr As String = "" _
                                  , Optional ByVal _sortuj As String = "" _
                                  , Optional ByVal _Czy_Konfiguracja As Boolean = False _
                                  , Optional ByVal _proba_Nr As Integer = 0) As DataTable

        Tabela_Select = Nothing

        ' Example: ("Operator", "JK_Operatorzy", "Aplikacja = 'X'", "") gives "SELECT Operator
        ' FROM JK_Operatorzy WHERE Aplikacja = 'X'". An empty _from leaves a bare expression such
        ' as "SELECT GETDATE()".
        Dim polecenie As String = "SELECT " + _select.Trim() _
                                  + IIf(_from.Trim <> "", " FROM ", "") _
                                  + _from.Trim() _
                                  + IIf(_filtr.Trim() <> "", " WHERE " & _filtr.Trim(), "").ToString _
                                  + IIf(_sortuj.Trim <> "", " order by " & _sortuj.Trim, "").ToString

        Try
            Dim da As New SqlClient.SqlDataAdapter

            If _Czy_Konfiguracja Then
                da = New SqlClient.SqlDataAdapter(polecenie, Connection_Konfiguracja)
            Else
                da = New SqlClient.SqlDataAdapter(polecenie, Connection_Baza)

            End If


            Dim dtDaneToView As New DataTable
            ' Fill opens the connection itself when it finds it closed and closes it again
            ' afterwards; a connection that was already open stays open.
            da.Fill(dtDaneToView)

            Tabela_Select = dtDaneToView
            _Bledy_Ostatni_Komunikat = ""

        Catch ex As Exception

            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd! " & Komunikat_Podziel(Mid(polecenie, 1, 50), "|"), ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)

            ' A closed-connection message first reopens both connections through
            ' Ustaw_Polaczenie_SQL_NEW and then retries, while timeouts and deadlocks retry
            ' without reconnecting. Both paths pass _proba_Nr on incremented, so together they
            ' allow at most five retries.
            If _proba_Nr < 5 And InStr(ex.Message.ToUpper, "The connection's current state is closed.".ToUpper) > 0 Then
                Ustaw_Polaczenie_SQL_NEW()
                Tabela_Select = Tabela_Select(_select, _from, _filtr, _sortuj, _Czy_Konfiguracja, _proba_Nr + 1)
            Else
                If _proba_Nr < 5 And (InStr(ex.Message.ToUpper, "TIMEOUT") > 0 Or InStr(ex.Message.ToUpper, "TIME OUT") > 0 Or InStr(ex.Message.ToUpper, "TIME-OUT") > 0 Or InStr(ex.Message.ToUpper, "DEADLOCK") > 0 Or InStr(ex.Message.ToUpper, "ofiara tego zakleszczenia") > 0) Then
                    Tabela_Select = Tabela_Select(_select, _from, _filtr, _sortuj, _Czy_Konfiguracja, _proba_Nr + 1)
                End If
            End If


        End Try
    End Function

    ''' <summary>
    ''' Runs a non-query on the chosen shared command and returns ExecuteNonQuery's count, which is
    ''' -1 for statements such as CREATE TABLE. After an unrecovered failure the result is the
    ''' Integer default 0.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie(ByVal TekstPolecenia As String, Optional ByVal _Czy_Konfiguracja As Boolean = False, Optional ByVal _proba_Nr As Integer = 0) As Integer

        Try
            If _Czy_Konfiguracja Then
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie = Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteNonQuery
            Else
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie = Tabela_WykonajPolecenie_Baza_Command.ExecuteNonQuery
            End If
            _Bledy_Ostatni_Komunikat = ""

        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd! " & Komunikat_Podziel(Mid(TekstPolecenia, 1, 50), "|"), ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)

            ' Same retry rules as Tabela_Select; each retry sends the whole statement text again.
            If _proba_Nr < 5 And InStr(ex.Message.ToUpper, "The connection's current state is closed.".ToUpper) > 0 Then
                Ustaw_Polaczenie_SQL_NEW()
                Tabela_WykonajPolecenie = Tabela_WykonajPolecenie(TekstPolecenia, _Czy_Konfiguracja, _proba_Nr + 1)
            Else
                If _proba_Nr < 5 And (InStr(ex.Message.ToUpper, "TIMEOUT") > 0 Or InStr(ex.Message.ToUpper, "TIME OUT") > 0 Or InStr(ex.Message.ToUpper, "TIME-OUT") > 0 Or InStr(ex.Message.ToUpper, "DEADLOCK") > 0 Or InStr(ex.Message.ToUpper, "ofiara tego zakleszczenia") > 0) Then
                    Tabela_WykonajPolecenie = Tabela_WykonajPolecenie(TekstPolecenia, _Czy_Konfiguracja, _proba_Nr + 1)
                End If
            End If

        End Try

    End Function

    ''' <summary>
    ''' Returns the first column of the first row the statement yields. It returns Nothing when
    ''' there are no rows or after an unrecovered failure, and DBNull.Value when the value is a
    ''' database NULL.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie_Scalar(ByVal TekstPolecenia As String, ByVal _Czy_Konfiguracja As Boolean, Optional ByVal _proba_Nr As Integer = 0) As Object
        JK_Czy_Demo_DLL("Tabela_WykonajPolecenie_Scalar")

        Tabela_WykonajPolecenie_Scalar = Nothing

        Try
            If _Czy_Konfiguracja Then
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie_Scalar = Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteScalar
            Else
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie_Scalar = Tabela_WykonajPolecenie_Baza_Command.ExecuteScalar
            End If
            _Bledy_Ostatni_Komunikat = ""

        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd! " & Komunikat_Podziel(Mid(TekstPolecenia, 1, 50), "|"), ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)

            If _proba_Nr < 5 And InStr(ex.Message.ToUpper, "The connection's current state is closed.".ToUpper) > 0 Then
                Ustaw_Polaczenie_SQL_NEW()
                Tabela_WykonajPolecenie_Scalar = Tabela_WykonajPolecenie_Scalar(TekstPolecenia, _Czy_Konfiguracja, _proba_Nr + 1)
            Else
                If _proba_Nr < 5 And (InStr(ex.Message.ToUpper, "TIMEOUT") > 0 Or InStr(ex.Message.ToUpper, "TIME OUT") > 0 Or InStr(ex.Message.ToUpper, "TIME-OUT") > 0 Or InStr(ex.Message.ToUpper, "DEADLOCK") > 0 Or InStr(ex.Message.ToUpper, "ofiara tego zakleszczenia") > 0) Then
                    Tabela_WykonajPolecenie_Scalar = Tabela_WykonajPolecenie_Scalar(TekstPolecenia, _Czy_Konfiguracja, _proba_Nr + 1)
                End If
            End If

        End Try

    End Function

    ''' <summary>
    ''' Copies the statement's result into a DataTable and returns it typed as Object, so callers
    ''' must cast. Returns Nothing after an unrecovered failure.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie_ExecuteReader(ByVal TekstPolecenia As String, Optional ByVal _Czy_Konfiguracja As Boolean = False, Optional ByVal _proba_Nr As Integer = 0) As Object
        JK_Czy_Demo_DLL("Tabela_WykonajPolecenie_ExecuteReader")

        Tabela_WykonajPolecenie_ExecuteReader = Nothing

        Try
            Dim dataReader As SqlClient.SqlDataReader

            If _Czy_Konfiguracja Then
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                dataReader = Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteReader

            Else

                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                ' The base command reads with SequentialAccess; the configuration command uses the
                ' default behaviour.
                dataReader = Tabela_WykonajPolecenie_Baza_Command.ExecuteReader(CommandBehavior.SequentialAccess)
            End If

            Dim dtWynik = New System.Data.DataTable
            ' Load takes all the reader's rows and builds the table's columns from the reader's
            ' schema.
            dtWynik.Load(dataReader)
            Tabela_WykonajPolecenie_ExecuteReader = dtWynik

            _Bledy_Ostatni_Komunikat = ""

        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd! " & Komunikat_Podziel(Mid(TekstPolecenia, 1, 50), "|"), ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)

            If _proba_Nr < 5 And InStr(ex.Message.ToUpper, "The connection's current state is closed.".ToUpper) > 0 Then
                Ustaw_Polaczenie_SQL_NEW()
                Tabela_WykonajPolecenie_ExecuteReader = Tabela_WykonajPolecenie_ExecuteReader(TekstPolecenia, _Czy_Konfiguracja, _proba_Nr + 1)
            Else
                If _proba_Nr < 5 And (InStr(ex.Message.ToUpper, "TIMEOUT") > 0 Or InStr(ex.Message.ToUpper, "TIME OUT") > 0 Or InStr(ex.Message.ToUpper, "TIME-OUT") > 0 Or InStr(ex.Message.ToUpper, "DEADLOCK") > 0 Or InStr(ex.Message.ToUpper, "ofiara tego zakleszczenia") > 0) Then
                    Tabela_WykonajPolecenie_ExecuteReader = Tabela_WykonajPolecenie_ExecuteReader(TekstPolecenia, _Czy_Konfiguracja, _proba_Nr + 1)
                End If
            End If

        End Try

    End Function


    ''' <summary>
    ''' Runs a non-query and returns _Message_OK, or _Message_Blad if it throws. Unlike the
    ''' functions above, it neither logs, retries nor clears _Bledy_Ostatni_Komunikat.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie_Message(ByVal TekstPolecenia As String, ByVal _Czy_Konfiguracja As Boolean, ByVal _Message_OK As String, ByVal _Message_Blad As String) As String
        JK_Czy_Demo_DLL("Tabela_WykonajPolecenie_Message")

        Tabela_WykonajPolecenie_Message = _Message_OK

        Try
            If _Czy_Konfiguracja Then
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteNonQuery()
            Else
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie_Baza_Command.ExecuteNonQuery()
            End If

        Catch ex As Exception
            Tabela_WykonajPolecenie_Message = _Message_Blad

        End Try

    End Function

    ''' <summary>
    ''' Returns "" on success and the exception's message otherwise, with no logging or retry, so
    ''' callers test the result for emptiness.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie_Message_Ex(ByVal TekstPolecenia As String, ByVal _Czy_Konfiguracja As Boolean) As String
        JK_Czy_Demo_DLL("Tabela_WykonajPolecenie_Message_Ex")

        Tabela_WykonajPolecenie_Message_Ex = ""

        Try
            If _Czy_Konfiguracja Then
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteNonQuery()
            Else
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie_Baza_Command.ExecuteNonQuery()
            End If

        Catch ex As Exception
            Tabela_WykonajPolecenie_Message_Ex = ex.Message

        End Try

    End Function


    Public Function Tabela_WykonajPolecenie_P1(ByVal TekstPolecenia As String,
                                               ByVal _Czy_Konfiguracja As Boolean,
                                               ByVal _P1_Text As String,
                                               Optional ByVal _proba_Nr As Integer = 0) As Integer

        JK_Czy_Demo_DLL("Tabela_WykonajPolecenie_P1")

        Dim Parameter_P1 As New SqlClient.SqlParameter("@_P1_Text", SqlDbType.NText)
        Parameter_P1.Value = _P1_Text

        Try
            If _Czy_Konfiguracja Then
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = TekstPolecenia
                ' Clear removes any parameter left by an earlier call before this one is added.
                ' The new parameter then stays on the shared command after this call returns.
                Tabela_WykonajPolecenie_Konfiguracja_Command.Parameters.Clear()
                Tabela_WykonajPolecenie_Konfiguracja_Command.Parameters.Add(Parameter_P1)
                Tabela_WykonajPolecenie_P1 = Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteNonQuery
            Else
                Tabela_WykonajPolecenie_Baza_Command.CommandText = TekstPolecenia
                Tabela_WykonajPolecenie_Baza_Command.Parameters.Clear()
                Tabela_WykonajPolecenie_Baza_Command.Parameters.Add(Parameter_P1)
                Tabela_WykonajPolecenie_P1 = Tabela_WykonajPolecenie_Baza_Command.ExecuteNonQuery
            End If
            _Bledy_Ostatni_Komunikat = ""

        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd! " & Komunikat_Podziel(Mid(TekstPolecenia, 1, 50), "|"), ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)

            ' A retry builds a fresh SqlParameter in the nested call, whose Clear first removes
            ' this one, since a parameter object can belong to only one collection.
            If _proba_Nr < 5 And InStr(ex.Message.ToUpper, "The connection's current state is closed.".ToUpper) > 0 Then
                Ustaw_Polaczenie_SQL_NEW()
                Tabela_WykonajPolecenie_P1 = Tabela_WykonajPolecenie_P1(TekstPolecenia, _Czy_Konfiguracja, _P1_Text, _proba_Nr + 1)
            Else
                If _proba_Nr < 5 And (InStr(ex.Message.ToUpper, "TIMEOUT") > 0 Or InStr(ex.Message.ToUpper, "TIME OUT") > 0 Or InStr(ex.Message.ToUpper, "TIME-OUT") > 0 Or InStr(ex.Message.ToUpper, "DEADLOCK") > 0 Or InStr(ex.Message.ToUpper, "ofiara tego zakleszczenia") > 0) Then
                    Tabela_WykonajPolecenie_P1 = Tabela_WykonajPolecenie_P1(TekstPolecenia, _Czy_Konfiguracja, _P1_Text, _proba_Nr + 1)
                End If
            End If

        End Try

    End Function


#End Region

#Region "Connection"


    ''' <summary>
    ''' Records the licence details through JK_Licencja_HASP, then runs Ustal_Connection and returns
    ''' its result.
    ''' </summary>
    Public Function Ustal_Connection_HASP(ByVal _Forma_Wolajaca As Object, ByVal _Numer_HASP As String, ByVal _Numery_NIP As String, ByVal _Nazwa_BR As String,
                                         ByVal _Licencja_Data_Do As String, ByVal _Licencja_Asysta_Do As String, ByVal _Licencja_Wersja As String, ByVal _Licencja_WersjaNr As Integer,
                                          Optional test_daty_produkcji As Boolean = True) As Boolean

        JK_Licencja_HASP(_Numer_HASP, _Numery_NIP, _Nazwa_BR, _Licencja_Data_Do, _Licencja_Asysta_Do, _Licencja_Wersja, _Licencja_WersjaNr)
        Return Ustal_Connection(_Forma_Wolajaca, test_daty_produkcji, True)

    End Function

    ''' <summary>
    ''' Closes and reopens the shared connections so the Tabela_ functions can retry on them; errors
    ''' from Close are ignored because only the reopening matters. On failure it logs and calls
    ''' itself with the next attempt number. Attempts 0 to 6 run, seven in all, before it returns
    ''' False; it returns True as soon as one attempt opens every needed connection.
    ''' </summary>
    Public Function Ustaw_Polaczenie_SQL_NEW(Optional ByVal _Proba_Polaczenia As Integer = 0) As Boolean

        Try

            Try
                Connection_Baza.Close()
            Catch ex As Exception
            End Try

            Connection_Baza.Open()

            ' The configuration connection is recycled only when _Wspolpraca_Z_Optima is set,
            ' matching start-up, which opens it only then.
            If _Wspolpraca_Z_Optima Then
                Try
                    Connection_Konfiguracja.Close()
                Catch ex As Exception
                End Try

                Connection_Konfiguracja.Open()
            End If

            Ustaw_Polaczenie_SQL_NEW = True

        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd! (Ustaw_Polaczenie_SQL_NEW) Próba połączenia: " & _Proba_Polaczenia, ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)
            If _Proba_Polaczenia > 5 Then
                Ustaw_Polaczenie_SQL_NEW = False
                Exit Function
            End If
            Ustaw_Polaczenie_SQL_NEW = Ustaw_Polaczenie_SQL_NEW(_Proba_Polaczenia + 1)
        End Try
    End Function

    ''' <summary>
    ''' The programs' call form Ustal_Connection(form, simplify, licences, message); its callers pass
    ''' True for both flags, and the start-up below always shows its messages.
    ''' </summary>
    Public Function Ustal_Connection(ByVal _Forma_Wolajaca As Object, ByVal _Upraszczaj As Boolean, ByVal _Licencje_Optimy As String, ByVal _Komunikat As Boolean) As Boolean
        ' Only the form and the licence list are passed on; test_daty_produkcji takes its default
        ' True.
        Return Ustal_Connection(_Forma_Wolajaca, _Licencje_Optimy)
    End Function

    ''' <summary>
    ''' Runs the program's start-up: version checks, SQL or parameter setup, licence and
    ''' production-date checks, then licence and guarantee acceptance. The function itself returns
    ''' False on each path. Success is signalled through _Forma_Wolajaca.Tag and
    ''' _Ustanowione_Connection, which end True only when every step passed.
    ''' </summary>
    Public Function Ustal_Connection(ByVal _Forma_Wolajaca As Object, Optional ByVal _Licencje_Optimy As String = "KB;KP", Optional test_daty_produkcji As Boolean = True) As Boolean

        '-------------------------------------------- Sprawdzanie czy jest Optima
        If _Wspolpraca_Z_Optima Then
            ' A failed Sprawdz_Wersje_Optimy ends start-up before anything is read or opened,
            ' leaving Tag and _Ustanowione_Connection as they were.
            If _Sprawdzac_Wersje_Optimy Then
                If Not Sprawdz_Wersje_Optimy() Then Return False
            End If
        End If

        ' The programs' older list of additional parameters (name, default value), which nothing read:
        ' registered like MyApp_Par_Dodatkowe, so their defaults reach the registry and the options.
        If Not IsNothing(DGV_Par_Dodatkowe) Then
            For Each _Par As String() In DGV_Par_Dodatkowe
                MyApp_Par_Dodatkowe.AddNew(_Par(0), _Par(1))
            Next
        End If

        ' The running assembly's version, split into four parts for the comparisons in both
        ' branches below.
        Dim Wersja_Aplikacji_Nowa As String = My.Application.Info.Version.ToString

        Dim T_WersjaNown As String() = Wersja_Aplikacji_Nowa.Split(".")


        If _Czy_Jest_SQL Then
            '-------------------------------------------- Sprawdzanie czy jest SQL
            If JK_Rejestry.Rejestr_Czy_jest("Wersja", False) Then
                ' Reached only when an earlier start stored "Wersja". On the very first SQL start
                ' this comparison is skipped and start-up goes straight to connecting.
                Dim Wersja_Rejestry_Ostatnia As String = JK_Rejestry.Rejestr_Odczytaj("Wersja", False).ToString

                Dim T_WersjaOld As String() = Wersja_Rejestry_Ostatnia.Split(".")

                Dim Wersja_Aplikacji_Nowa_INT As String = Format(CInt(T_WersjaNown(0)), "00000") & Format(CInt(T_WersjaNown(1)), "00000") & Format(CInt(T_WersjaNown(2)), "00000") & Format(CInt(T_WersjaNown(3)), "00000")
                Dim Wersja_Rejestry_Ostatnia_INT As String = Format(CInt(T_WersjaOld(0)), "00000") & Format(CInt(T_WersjaOld(1)), "00000") & Format(CInt(T_WersjaOld(2)), "00000") & Format(CInt(T_WersjaOld(3)), "00000")

                ' On an upgrade the connection dialog must be confirmed before connecting.
                ' Cancelling it ends start-up with Tag False, and the error message is not shown
                ' when the command line is exactly AUTOINSTALL.
                If Wersja_Rejestry_Ostatnia_INT < Wersja_Aplikacji_Nowa_INT Then
                    JK_Rejestry.Rejestr_Zapisz("Pokazuj informacja o nowszych/lepszych wersjach <Tak/Nie>", "Tak", False)
                    Dim F As Form = New JK_Form_Log_Serwer
                    If F.ShowDialog() <> Windows.Forms.DialogResult.OK Then

                        If Command() <> "AUTOINSTALL" Then
                            JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Błąd", "||Bez poprawnego ustalenia połączenia z SQL dalsza praca nie jest mozliwa!", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
                        End If
                        _Forma_Wolajaca.Tag = False
                        _Ustanowione_Connection = False
                        Return False
                    Else
                        ' After the dialog is confirmed, the registry subtree "Ustawienia okien"
                        ' is removed.
                        JK_Rejestry.Rejestr_UsunRejestrTree("Ustawienia okien")
                    End If
                End If
            End If

            ' Rejestr_Odczytaj_DopiszJakNieMa writes the application folder as the LOG path when
            ' none is stored. If the stored folder does not exist, logging is pointed at the
            ' application folder instead.
            If Not System.IO.Directory.Exists(JK_Rejestry.Rejestr_Odczytaj_DopiszJakNieMa("Ścieżka do plików LOG", My.Application.Info.DirectoryPath)) Then
                JK_Bibliotekax_4.Module_LOG.LOG_Ustaw_Sciezke_Do_Pliku(My.Application.Info.DirectoryPath)
            End If


            ' The current version is stored before the connection attempt, so the next start
            ' compares against it and the upgrade dialog is not shown again even if this
            ' connection fails.
            JK_Rejestry.Rejestr_Zapisz("Wersja", My.Application.Info.Version.ToString, False)


            Try
                ' The server is the computer name, plus "\instance" when an instance is stored:
                ' "SRV" with "INST" gives "SRV\INST", and "SRV" with an empty instance gives
                ' "SRV".
                _Serwer = JK_Rejestry.Rejestr_Odczytaj("Serwer_Komputer", False) & IIf(JK_Rejestry.Rejestr_Odczytaj("Serwer_Instancja", False).ToString.Trim = "", "", "\" & JK_Rejestry.Rejestr_Odczytaj("Serwer_Instancja", False))
                _Serwer_Baza = JK_Rejestry.Rejestr_Odczytaj("Serwer_Baza", False)
                _Serwer_Baza_Akronim = JK_Rejestry.Rejestr_Odczytaj("Serwer_Baza_Akronim", False)
                _Serwer_Konfiguracja = JK_Rejestry.Rejestr_Odczytaj("Serwer_Konfiguracja", False)
                ' Only the text TRUE, in any case and ignoring surrounding spaces, selects Windows
                ' authentication; anything else uses the stored user and password.
                _Serwer_Integrated_Security = IIf(JK_Rejestry.Rejestr_Odczytaj("Serwer_Integrated_Security", False).ToString.Trim.ToUpper = "TRUE", True, False)
                _Serwer_User = JK_Rejestry.Rejestr_Odczytaj("Serwer_User", False)
                _Serwer_Haslo = JK_Kr(JK_Rejestry.Rejestr_Odczytaj("Serwer_Haslo", False), False, "")
                _Serwer_SQL_CommandTimeout = JK_Rejestry.Rejestr_Odczytaj("Serwer_SQL_CommandTimeout", False)

                __OPT_Operator = JK_Rejestry.Rejestr_Odczytaj("Nakladka_Operator", False)
                __OPT_Haslo = JK_Kr(JK_Rejestry.Rejestr_Odczytaj("Nakladka_Haslo", False), False, "")

                ' Every "CDN_" occurrence is removed from the acronym, so "CDN_Firma" becomes
                ' "Firma".
                __OPT_Baza = Replace(JK_Rejestry.Rejestr_Odczytaj("Serwer_Baza_Akronim", False), "CDN_", "")

                ' Example with Windows authentication: "Data Source=SRV\INST;Initial
                ' Catalog=BAZA;Integrated Security=True". Otherwise "user id=…;password=…" follows
                ' the catalog.
                Dim string_Connection As String = "Data Source=" & _Serwer & ";Initial Catalog=" & _Serwer_Baza & ";" & IIf(_Serwer_Integrated_Security = True, "Integrated Security=True", "user id=" & _Serwer_User & ";password=" & _Serwer_Haslo).ToString
                Connection_Baza = New System.Data.SqlClient.SqlConnection(string_Connection)
                ' Opened here and left open; the commands built below and every later Tabela_ call
                ' rely on that.
                Connection_Baza.Open()
                Tabela_WykonajPolecenie_Baza_Command = New SqlClient.SqlCommand
                Tabela_WykonajPolecenie_Baza_Command.Connection = Connection_Baza
                Tabela_WykonajPolecenie_Baza_Command.CommandTimeout = _Serwer_SQL_CommandTimeout

                Tabela_WykonajPolecenie_Baza_Command.CommandType = CommandType.Text

                If _Wspolpraca_Z_Optima Then
                    Dim string_Connection_k As String = "Data Source=" & _Serwer & ";Initial Catalog=" & _Serwer_Konfiguracja & ";" & IIf(_Serwer_Integrated_Security = True, "Integrated Security=True", "user id=" & _Serwer_User & ";password=" & _Serwer_Haslo).ToString
                    Connection_Konfiguracja = New System.Data.SqlClient.SqlConnection(string_Connection_k)
                    Connection_Konfiguracja.Open()
                    Tabela_WykonajPolecenie_Konfiguracja_Command = New SqlClient.SqlCommand
                    Tabela_WykonajPolecenie_Konfiguracja_Command.Connection = Connection_Konfiguracja
                    Tabela_WykonajPolecenie_Konfiguracja_Command.CommandTimeout = _Serwer_SQL_CommandTimeout

                    Tabela_WykonajPolecenie_Konfiguracja_Command.CommandType = CommandType.Text

                End If

                ' Tag and _Ustanowione_Connection become True once the connections are open; the
                ' checks that follow may still turn Tag back to False.
                _Forma_Wolajaca.Tag = True
                _Ustanowione_Connection = True

                JK_Licencja(_Wspolpraca_Z_Optima, _Wspolpraca_Z_Subiekt)

                If _Czy_Jest_SQL Then
                    ' JK_STAT and JK_Komunikaty are created if absent before
                    ' Module_JK_Update.Sprawdz_Komunikaty runs.
                    Tabeal_STAT()
                    Tabeal_Komunikaty()
                    Module_JK_Update.Sprawdz_Komunikaty()

                    If _Sprawdzac_Wersje Then
                        ' A failed Sprawdz_Wersje clears only Tag. _Ustanowione_Connection stays
                        ' True, so functions guarded by it keep working, while the acceptance step
                        ' below is skipped.
                        Tabeal_CDN_JK_Nakladki()
                        If Not Sprawdz_Wersje() Then
                            _Forma_Wolajaca.Tag = False
                        End If
                    End If

                End If

                ' Usage upload and the update check run here only when the whole block succeeded.
                ' After a failure they run inside the nested call, provided the user confirms new
                ' settings.
                JK_UploadFile_UzyciaAplikacji(My.Application, My.Computer, My.User)
                Call JK_Update_Start(True, _Button_Aktualizacji)


            Catch ex As Exception
                ' Any exception from the block above lands here, not only failures to open
                ' connections but also errors from the licence check, table creation or upload.
                ' Confirming the dialog reruns the whole start-up in a nested call whose result is
                ' ignored. When that call returns, this one still continues into the date and
                ' acceptance steps below, so those steps run a second time.
                JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Informacja, "Połączenie z SQL", "Połączenie z serwerem SQL NIE powiodło się.||Ustal poprawne połączenie.||" & ex.Message, "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
                Dim F As Form = New JK_Form_Log_Serwer
                If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Call Ustal_Connection(_Forma_Wolajaca, test_daty_produkcji)
                Else
                    JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Błąd", "Bez poprawnego ustalenia połączenia z SQL dalsza praca nie jest mozliwa!", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
                    _Forma_Wolajaca.Tag = False
                    _Ustanowione_Connection = False
                End If

                If Not System.IO.Directory.Exists(JK_Rejestry.Rejestr_Odczytaj_DopiszJakNieMa("Ścieżka do plików LOG", My.Application.Info.DirectoryPath)) Then
                    JK_Bibliotekax_4.Module_LOG.LOG_Ustaw_Sciezke_Do_Pliku(My.Application.Info.DirectoryPath)
                End If
            End Try
        Else
            '-------------------------------------------- Jesli apka nie ma SQL
            Dim F As Form = New JK_Form_Log_Serwer
            ' Without SQL, Tag is set True at once and is cleared only if the parameter dialog is
            ' cancelled.
            _Forma_Wolajaca.Tag = True
            _Ustanowione_Connection = True

            ' On an upgrade, or on the first start when no "Wersja" exists, the parameter dialog
            ' must be confirmed. The version is stored only after confirmation, so a cancelled
            ' dialog comes back on the next start.
            If JK_Rejestry.Rejestr_Czy_jest("Wersja", False) Then
                Dim Wersja_Rejestry_Ostatnia As String = JK_Rejestry.Rejestr_Odczytaj("Wersja", False).ToString
                Dim T_WersjaOld As String() = Wersja_Rejestry_Ostatnia.Split(".")

                Dim Wersja_Aplikacji_Nowa_INT As String = Format(CInt(T_WersjaNown(0)), "00000") & Format(CInt(T_WersjaNown(1)), "00000") & Format(CInt(T_WersjaNown(2)), "00000") & Format(CInt(T_WersjaNown(3)), "00000")
                Dim Wersja_Rejestry_Ostatnia_INT As String = Format(CInt(T_WersjaOld(0)), "00000") & Format(CInt(T_WersjaOld(1)), "00000") & Format(CInt(T_WersjaOld(2)), "00000") & Format(CInt(T_WersjaOld(3)), "00000")

                If Wersja_Rejestry_Ostatnia_INT < Wersja_Aplikacji_Nowa_INT Then

                    JK_Rejestry.Rejestr_Zapisz("Pokazuj informacja o nowszych/lepszych wersjach <Tak/Nie>", "Tak", False)
                    If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                        JK_Rejestry.Rejestr_Zapisz("Wersja", My.Application.Info.Version.ToString, False)
                    Else
                        JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Błąd", "Bez poprawnego ustalenia parametrów dalsza praca nie jest mozliwa!", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
                        _Forma_Wolajaca.Tag = False
                        _Ustanowione_Connection = False
                        Exit Function
                    End If
                End If
            Else
                If F.ShowDialog = Windows.Forms.DialogResult.OK Then
                    JK_Rejestry.Rejestr_Zapisz("Wersja", My.Application.Info.Version.ToString, False)
                Else
                    JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Błąd", "Bez poprawnego ustalenia parametrów dalsza praca nie jest mozliwa!", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
                    _Forma_Wolajaca.Tag = False
                    _Ustanowione_Connection = False
                    Exit Function
                End If
            End If

            If Not System.IO.Directory.Exists(JK_Rejestry.Rejestr_Odczytaj_DopiszJakNieMa("Ścieżka do plików LOG", My.Application.Info.DirectoryPath)) Then
                JK_Bibliotekax_4.Module_LOG.LOG_Ustaw_Sciezke_Do_Pliku(My.Application.Info.DirectoryPath)
            End If

            ' The licence check is skipped when the assembly is named JK_Serwis, compared
            ' case-insensitively.
            If My.Application.Info.AssemblyName.ToUpper <> "JK_Serwis".ToUpper Then
                JK_Licencja(False, False)
            End If

            JK_UploadFile_UzyciaAplikacji(My.Application, My.Computer, My.User)
            Call JK_Update_Start(True, _Button_Aktualizacji)
        End If

        ' Runs only while Tag is not False, so any earlier failure skips the production-date and
        ' assistance checks.
        If test_daty_produkcji Then
            If _Forma_Wolajaca.tag <> False Then
                ' When the production date fails JK_Czy_Data_Produkcji_OK, a two-button message
                ' appears, and a Cancel result sends a renewal request through JK_Wyslij_Poczte.
                ' Either way, Tag and _Ustanowione_Connection end False.
                If Not JK_Czy_Data_Produkcji_OK() Then
                    If JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Uwaga!", "|Asysta na program wygasła!|Nie masz uprawnień do używania programu w tej wersji!|Zainstaluj wcześniejszą wersję programu.||Data produkcji tej wersji: " & Format(CDate(_Licencja_Data_Produkcji), "yyyy-MM-dd") & "|Data asysty: " & _Licencja_Asysta, "Zamknij program", _Button_Ikona.ICO_Brak, "Zamów odnowienie asysty", _Button_Ikona.ICO_Brak, False, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak) = Windows.Forms.DialogResult.Cancel Then
                        JK_Wyslij_Poczte("aplikacje@producent.example", My.Application.Info.AssemblyName & " - Zamówienie odnowienia asysty.", "Witam," & JK_Poczta_CrLF & JK_Poczta_CrLF & "Zamawiam odnowienie asysty na program: " & My.Application.Info.AssemblyName & JK_Poczta_CrLF & JK_Poczta_CrLF & "Proszę o przesłanie faktury za odnowienie asysty na adres zwrotny tej poczty.", True)
                    End If
                    _Forma_Wolajaca.tag = False
                    _Ustanowione_Connection = False
                End If

                Try
                    ' Marks the assistance as expiring when its end date is less than 60 days
                    ' away; an end date 30 days from now is below Now + 60 days. An unparsable
                    ' date makes CDate throw, and the empty Catch leaves _Licencja_Asysta_Wygasa
                    ' as it was.
                    If CDate(_Licencja_Asysta) < Now.AddDays(60) Then
                        _Licencja_Asysta_Wygasa = True
                    Else
                        _Licencja_Asysta_Wygasa = False
                    End If
                Catch ex As Exception
                End Try

                If _Licencja_Asysta_Wygasa Then
                    ' Both registry keys are written only when missing, so the stored date records
                    ' the first start at which the expiry notice was due.
                    If Not JK_Rejestry.Rejestr_Czy_jest("Czy przeczytany komunikat o Asyście", False) Then
                        JK_Rejestry.Rejestr_Zapisz("Czy przeczytany komunikat o Asyście", "NIE", False)
                    End If
                    If Not JK_Rejestry.Rejestr_Czy_jest("Czy przeczytany komunikat o Asyście (data)", False) Then
                        JK_Rejestry.Rejestr_Zapisz("Czy przeczytany komunikat o Asyście (data)", Format(Now, "yyyy-MM-dd"), False)
                    End If
                    ' JK_Form_Autor is shown when the flag is not TAK, or when ten days have
                    ' passed since the stored date. Dates are compared as yyyy-MM-dd text, which
                    ' sorts like the dates themselves. For a stored day D, D + 10 sorts before
                    ' today from the eleventh day onward.
                    If JK_Rejestry.Rejestr_Odczytaj("Czy przeczytany komunikat o Asyście", False).ToString.Trim.ToUpper <> "TAK" Or Format(CDate(JK_Rejestry.Rejestr_Odczytaj("Czy przeczytany komunikat o Asyście (data)", False)).AddDays(10), "yyyy-MM-dd") < Format(Now, "yyyy-MM-dd") Then
                        JK_Rejestry.Rejestr_Zapisz("Czy przeczytany komunikat o Asyście", "NIE", False)
                        Dim F As JK_Form_Autor = New JK_Form_Autor
                        F.ShowDialog()
                    End If
                End If
            End If
        End If

        ' Acceptance runs only when every earlier step left Tag True.
        If _Forma_Wolajaca.Tag = True Then

            ' Both answers default to "Nie", which is written to the registry on first read. Only
            ' TAK, ignoring case and spaces, counts as accepted.
            Dim _Licencja_Data_Akceptacja As Boolean = (JK_Rejestry.Rejestr_Odczytaj_DopiszJakNieMa("Parametry L", "Nie").ToString.Trim.ToUpper = "TAK")
            Dim _Licencja_Gwarancja_Akceptacja As Boolean = (JK_Rejestry.Rejestr_Odczytaj_DopiszJakNieMa("Parametry G", "Nie").ToString.Trim.ToUpper = "TAK")

            ' The licence is asked again whenever it was not accepted or its date key is missing;
            ' the answer and today's date are then stored.
            If Not _Licencja_Data_Akceptacja Or Not JK_Rejestry.Rejestr_Czy_jest("Parametry L data", False) Then
                _Licencja_Data_Akceptacja = JK_Licencja_Akceptacja()
                JK_Rejestry.Rejestr_Zapisz("Parametry L", IIf(_Licencja_Data_Akceptacja, "Tak", "Nie"), False)
                JK_Rejestry.Rejestr_Zapisz("Parametry L data", Format(Now, "yyyy-MM-dd"), False)
            End If

            ' The guarantee question comes only after the licence is accepted and follows the same
            ' re-ask rule.
            If _Licencja_Data_Akceptacja = True Then
                If Not _Licencja_Gwarancja_Akceptacja Or Not JK_Rejestry.Rejestr_Czy_jest("Parametry G data", False) Then
                    _Licencja_Gwarancja_Akceptacja = JK_Gwarancja_Akceptacja()
                    JK_Rejestry.Rejestr_Zapisz("Parametry G", IIf(_Licencja_Gwarancja_Akceptacja, "Tak", "Nie"), False)
                    JK_Rejestry.Rejestr_Zapisz("Parametry G data", Format(Now, "yyyy-MM-dd"), False)
                End If
            End If

            ' Both answers must be yes: licence accepted with guarantee declined gives Tag False
            ' and _Ustanowione_Connection False.
            _Forma_Wolajaca.Tag = _Licencja_Data_Akceptacja And _Licencja_Gwarancja_Akceptacja
            _Ustanowione_Connection = _Forma_Wolajaca.Tag

        End If


        ' Only TAK in the registry turns on the new status window, and only while
        ' __Blokada_nowego_okna_statusu is False.
        If Not __Blokada_nowego_okna_statusu Then
            _Czy_Uzywac_Nowe_Okno_Statusu = (JK_Rejestry.Rejestr_Odczytaj("Czy używać nowego okna statusu <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK")

        Else
            _Czy_Uzywac_Nowe_Okno_Statusu = False
        End If

        ' Runs on every SQL start-up, whatever value Tag ended with.
        If _Czy_Jest_SQL Then
            Sprawdz_Komunikaty()
        End If

    End Function

    ''' <summary>
    ''' Tests the given server settings by rebuilding the shared connections and commands from the
    ''' arguments with a 15-second command timeout, and reports the outcome in a message. The
    ''' parameters share the names of the module's _Serwer fields and shadow them, so those fields
    ''' keep their values. Only Connection_Baza, Connection_Konfiguracja and the two commands are
    ''' replaced.
    ''' </summary>
    Public Function Ustal_Connection_TEST(ByVal _Serwer As String, ByVal _Serwer_Integrated_Security As Boolean, ByVal _Serwer_User As String, ByVal _Serwer_Haslo As String, ByVal _Serwer_Baza As String, ByVal _Serwer_Konfiguracja As String, ByVal _Czy_Komunikat_OK As Boolean, ByVal _Serwer_Baza_Akronim As String) As Boolean

        Ustal_Connection_TEST = False
        ' Cleared first, so after a failed test the module counts as disconnected. When Open
        ' throws, Connection_Baza already refers to the new, unopened connection.
        _Ustanowione_Connection = False

        Try

            Dim string_Connection As String = "Data Source=" & _Serwer & ";Initial Catalog=" & _Serwer_Baza & ";" & IIf(_Serwer_Integrated_Security = True, "Integrated Security=True", "user id=" & _Serwer_User & ";password=" & _Serwer_Haslo).ToString
            Connection_Baza = New System.Data.SqlClient.SqlConnection(string_Connection)
            Connection_Baza.Open()
            Tabela_WykonajPolecenie_Baza_Command = New SqlClient.SqlCommand
            Tabela_WykonajPolecenie_Baza_Command.Connection = Connection_Baza
            Tabela_WykonajPolecenie_Baza_Command.CommandTimeout = 15

            Tabela_WykonajPolecenie_Baza_Command.CommandType = CommandType.Text

            If _Wspolpraca_Z_Optima Then
                Dim string_Connection_k As String = "Data Source=" & _Serwer & ";Initial Catalog=" & _Serwer_Konfiguracja & ";" & IIf(_Serwer_Integrated_Security = True, "Integrated Security=True", "user id=" & _Serwer_User & ";password=" & _Serwer_Haslo).ToString
                Connection_Konfiguracja = New System.Data.SqlClient.SqlConnection(string_Connection_k)
                Connection_Konfiguracja.Open()
                Tabela_WykonajPolecenie_Konfiguracja_Command = New SqlClient.SqlCommand
                Tabela_WykonajPolecenie_Konfiguracja_Command.Connection = Connection_Konfiguracja
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandTimeout = 15

                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandType = CommandType.Text

            End If

            Ustal_Connection_TEST = True
            _Ustanowione_Connection = True

            ' The success message appears before the acronym check, so the user may see success
            ' followed by an acronym failure.
            If _Czy_Komunikat_OK Then JK_Komunikat(_Tlo.Zielony, _Ikona.ICO_Informacja, "Test połączenia SQL", "Test połączenia przebiegł pomyślnie.", "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)

            If _Wspolpraca_Z_Optima Then
                ' Looks the acronym up in Cdn.Bazy on the configuration connection, doubling
                ' quotes so that Ab'c becomes Ab''c. If the query fails, Tabela_Select returns
                ' Nothing, the Rows access throws, and the Catch reports the whole test as failed.
                Dim T As DataTable = Tabela_Select("*", "Cdn.Bazy", "Baz_Nazwa = N'" & Replace(_Serwer_Baza_Akronim, "'", "''") & "'", "", True)

                If T.Rows.Count = 0 Then

                    JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Test akronimu firmy", "Nie odnalazłem akronimu fimrmy: " & _Serwer_Baza_Akronim & "||Test NIE przebiegł pomyślnie.", "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
                    Ustal_Connection_TEST = False
                    _Ustanowione_Connection = False

                End If
            End If

        Catch ex As Exception
            JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Test połączenia SQL", "|Test połączenia NIE przebiegł pomyślnie.||" & Module_JK_Funkcje.Komunikat_Podziel(ex.Message, "|"), "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
            _Ustanowione_Connection = False
        End Try

    End Function

#End Region

#Region "Insert"
    Public Function Tabela_Insert(ByVal _tabela As String _
                                  , ByVal _kolumny As String _
                                  , ByVal _wartosci As String _
                                  , ByVal _oddaj As String _
                                  , ByVal _oddaj_ID As String _
                                  , Optional ByVal _Czy_Konfiguracja As Boolean = False _
                         , Optional ByVal _proba_Nr As Integer = 0) As Object

        Tabela_Insert = Nothing

        ' Example: ("JK_Operatorzy", "Aplikacja, Operator", "'App','Admin'", "ID", "ID") gives
        ' "INSERT INTO JK_Operatorzy (Aplikacja, Operator) VALUES ('App','Admin'); SELECT ID FROM
        ' JK_Operatorzy WHERE ID = @@IDENTITY". ExecuteScalar returns the first column of the
        ' SELECT's first row because the INSERT returns no result set.
        Dim polecenie As String = "INSERT INTO " & _tabela.Trim() & " (" & _kolumny.Trim & ") VALUES (" & _wartosci.Trim() & "); " &
       "SELECT " & _oddaj & " FROM " & _tabela & " WHERE " & _oddaj_ID & " = @@IDENTITY"

        Try
            If _Czy_Konfiguracja Then
                Tabela_WykonajPolecenie_Konfiguracja_Command.CommandText = polecenie
                Tabela_Insert = Tabela_WykonajPolecenie_Konfiguracja_Command.ExecuteScalar
            Else
                Tabela_WykonajPolecenie_Baza_Command.CommandText = polecenie
                Tabela_Insert = Tabela_WykonajPolecenie_Baza_Command.ExecuteScalar
            End If
            _Bledy_Ostatni_Komunikat = ""

        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd! " & Komunikat_Podziel(Mid(polecenie, 1, 50), "|"), ex, _Tlo.Czerwony, _Ikona.ICO_Uwaga)

            ' Retries resend the whole batch, INSERT included, under the same reconnect and
            ' timeout rules as Tabela_Select.
            If _proba_Nr < 5 And InStr(ex.Message.ToUpper, "The connection's current state is closed.".ToUpper) > 0 Then
                Ustaw_Polaczenie_SQL_NEW()
                Tabela_Insert = Tabela_Insert(_tabela, _kolumny, _wartosci, _oddaj, _oddaj_ID, _Czy_Konfiguracja, _proba_Nr + 1)
            Else
                If _proba_Nr < 5 And (InStr(ex.Message.ToUpper, "TIMEOUT") > 0 Or InStr(ex.Message.ToUpper, "TIME OUT") > 0 Or InStr(ex.Message.ToUpper, "TIME-OUT") > 0 Or InStr(ex.Message.ToUpper, "DEADLOCK") > 0 Or InStr(ex.Message.ToUpper, "ofiara tego zakleszczenia") > 0) Then
                    Tabela_Insert = Tabela_Insert(_tabela, _kolumny, _wartosci, _oddaj, _oddaj_ID, _Czy_Konfiguracja, _proba_Nr + 1)
                End If
            End If

        End Try

    End Function

#End Region

#Region "Tables"

    ''' <summary>The retry number the programs pass to Tabela_Select: _null is a first try.</summary>
    Public Enum EnumConnectionParameters_Operation
        _null = 0
    End Enum

    ''' <summary>
    ''' Result of Tabela_Dodaj_Jak_Nie_Ma. Blad_Dodawania is returned, before any query runs, when
    ''' _Ustanowione_Connection is False.
    ''' </summary>
    Public Enum Tabela_Dodaj_Jak_Nie_Ma_wynik
        Dodano_Tabele = 1
        Byla_Tabela = 2
        Blad_Dodawania = -1
    End Enum

    ''' <summary>
    ''' Result of both Tabela_Kolumna_Dodaj_Jak_Nie_Ma overloads: Dodano_Kolumne when the column was
    ''' absent, Zmieniono_Kolumne whenever it already existed, and Blad_Dodawania without a
    ''' connection.
    ''' </summary>
    Public Enum Tabela_Kolumna_Dodaj_Jak_Nie_Ma_wynik
        Dodano_Kolumne = 1
        Zmieniono_Kolumne = 2
        Blad_Dodawania = -1
    End Enum


    ''' <summary>
    ''' Creates the user table JK_Nakladki in the base database when sys.objects has no user table
    ''' with that name. An existing table is left untouched, so edits to this definition reach only
    ''' databases that lack it.
    ''' </summary>
    Public Sub Tabeal_CDN_JK_Nakladki()

        Dim T As DataTable = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Nakladki]') AND type in (N'U')", "", False)

        If T.Rows.Count = 0 Then
            Dim Tekst_SQL As String = ""
            ' These SET lines travel in the same batch as CREATE TABLE and stay in force for the
            ' shared connection's session after the batch ends.
            Tekst_SQL += "SET ANSI_NULLS ON" & vbCrLf
            Tekst_SQL += "SET QUOTED_IDENTIFIER ON" & vbCrLf
            Tekst_SQL += "CREATE TABLE [dbo].[JK_Nakladki](" & vbCrLf
            Tekst_SQL += "[JK_Nakladki_ID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
            Tekst_SQL += "[JK_Nakladki_Nazwa] [nvarchar](50) NOT NULL," & vbCrLf
            Tekst_SQL += "[JK_Nakladki_Wersja] [nvarchar](50) NOT NULL," & vbCrLf
            Tekst_SQL += "CONSTRAINT [PK_JK_Nakladki] PRIMARY KEY CLUSTERED " & vbCrLf
            Tekst_SQL += "(" & vbCrLf
            Tekst_SQL += "[JK_Nakladki_ID] Asc" & vbCrLf
            Tekst_SQL += ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & vbCrLf
            Tekst_SQL += ") ON [PRIMARY]" & vbCrLf

            ' Sent as one batch through Tabela_WykonajPolecenie, which logs any failure; the
            ' returned count is discarded.
            Call Tabela_WykonajPolecenie(Tekst_SQL, False)

        End If

    End Sub

    ''' <summary>
    ''' Same create-if-missing pattern for JK_STAT: an identity key, two nvarchar columns, a
    ''' datetime, an nvarchar(max) and an int, all NOT NULL.
    ''' </summary>
    Public Sub Tabeal_STAT()

        Dim T As DataTable = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_STAT]') AND type in (N'U')", "", False)

        If T.Rows.Count = 0 Then
            Dim Tekst_SQL As String = ""
            Tekst_SQL += "SET ANSI_NULLS ON" & vbCrLf
            Tekst_SQL += "SET QUOTED_IDENTIFIER ON" & vbCrLf
            Tekst_SQL += "CREATE TABLE [dbo].[JK_STAT](" & vbCrLf
            Tekst_SQL += "[STAT_ID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
            Tekst_SQL += "[STAT_Aplikacja] [nvarchar](50) NOT NULL," & vbCrLf
            Tekst_SQL += "[STAT_Stanowisko] [nvarchar](250) NOT NULL," & vbCrLf
            Tekst_SQL += "[STAT_Godzina] [datetime] NOT NULL," & vbCrLf
            Tekst_SQL += "[STAT_Komunikat] [nvarchar](max) NOT NULL," & vbCrLf
            Tekst_SQL += "[STAT_Status] [int] NOT NULL," & vbCrLf
            Tekst_SQL += "CONSTRAINT [PK_JK_STAT] PRIMARY KEY CLUSTERED " & vbCrLf
            Tekst_SQL += "(" & vbCrLf
            Tekst_SQL += "[STAT_ID] Asc" & vbCrLf
            Tekst_SQL += ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & vbCrLf
            Tekst_SQL += ") ON [PRIMARY]" & vbCrLf

            Call Tabela_WykonajPolecenie(Tekst_SQL, False)

        End If

    End Sub

    ''' <summary>
    ''' Same pattern for JK_Komunikaty, with the same column types as JK_STAT under its own names.
    ''' </summary>
    Public Sub Tabeal_Komunikaty()

        Dim T As DataTable = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Komunikaty]') AND type in (N'U')", "", False)

        If T.Rows.Count = 0 Then
            Dim Tekst_SQL As String = ""
            Tekst_SQL += "SET ANSI_NULLS ON" & vbCrLf
            Tekst_SQL += "SET QUOTED_IDENTIFIER ON" & vbCrLf
            Tekst_SQL += "CREATE TABLE [dbo].[JK_Komunikaty](" & vbCrLf
            Tekst_SQL += "[JK_Komunikaty_ID] [int] IDENTITY(1,1) NOT NULL," & vbCrLf
            Tekst_SQL += "[JK_Komunikaty_Aplikacja] [nvarchar](50) NOT NULL," & vbCrLf
            Tekst_SQL += "[JK_Komunikaty_Stanowisko] [nvarchar](250) NOT NULL," & vbCrLf
            Tekst_SQL += "[JK_Komunikaty_Data] [datetime] NOT NULL," & vbCrLf
            Tekst_SQL += "[JK_Komunikaty_Komunikat] [nvarchar](max) NOT NULL," & vbCrLf
            Tekst_SQL += "[JK_Komunikaty_Status] [int] NOT NULL," & vbCrLf
            Tekst_SQL += "CONSTRAINT [PK_JK_Komunikaty] PRIMARY KEY CLUSTERED " & vbCrLf
            Tekst_SQL += "(" & vbCrLf
            Tekst_SQL += "[JK_Komunikaty_ID] Asc" & vbCrLf
            Tekst_SQL += ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & vbCrLf
            Tekst_SQL += ") ON [PRIMARY]" & vbCrLf

            Call Tabela_WykonajPolecenie(Tekst_SQL, False)

        End If

    End Sub

    ''' <summary>
    ''' Makes sure JK_Operatorzy exists and holds an Admin row for the running assembly. The
    ''' existence test matches any object with that name, not only a user table.
    ''' </summary>
    Public Sub Tabela_JK_Operatorzy()

        Dim T As DataTable = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_Operatorzy]')  ", "", False)

        If T.Rows.Count = 0 Then
            Dim Tekst_SQL As String = ""
            Tekst_SQL += "CREATE TABLE [dbo].[JK_Operatorzy]( " & vbCrLf
            Tekst_SQL += "[ID] [int] IDENTITY(1,1) NOT NULL, " & vbCrLf
            Tekst_SQL += "[Aplikacja] [nvarchar](50) NOT NULL, " & vbCrLf
            Tekst_SQL += "[Operator] [nvarchar](50) NOT NULL, " & vbCrLf
            Tekst_SQL += "[Haslo] [nvarchar](50) NOT NULL, " & vbCrLf
            Tekst_SQL += "[Param_1] [bit] NULL, " & vbCrLf
            Tekst_SQL += "[ParamT_1] [nvarchar](250) NULL, " & vbCrLf
            Tekst_SQL += "[Param_2] [bit] NULL, " & vbCrLf
            Tekst_SQL += "[ParamT_2] [nvarchar](250) NULL, " & vbCrLf
            Tekst_SQL += "[Param_3] [bit] NULL, " & vbCrLf
            Tekst_SQL += "[ParamT_3] [nvarchar](250) NULL, " & vbCrLf
            Tekst_SQL += "[Param_4] [bit] NULL, " & vbCrLf
            Tekst_SQL += "[ParamT_4] [nvarchar](250) NULL, " & vbCrLf
            Tekst_SQL += "[Param_5] [bit] NULL, " & vbCrLf
            Tekst_SQL += "[ParamT_5] [nvarchar](250) NULL, " & vbCrLf
            Tekst_SQL += "[Param_6] [bit] NULL, " & vbCrLf
            Tekst_SQL += "[ParamT_6] [nvarchar](250) NULL, " & vbCrLf
            Tekst_SQL += "[Param_7] [bit] NULL, " & vbCrLf
            Tekst_SQL += "[ParamT_7] [nvarchar](250) NULL, " & vbCrLf
            Tekst_SQL += "[Param_8] [bit] NULL, " & vbCrLf
            Tekst_SQL += "[ParamT_8] [nvarchar](250) NULL, " & vbCrLf
            Tekst_SQL += "[Param_9] [bit] NULL, " & vbCrLf
            Tekst_SQL += "[ParamT_9] [nvarchar](250) NULL, " & vbCrLf

            Tekst_SQL += "CONSTRAINT [PK_Operatorzy] PRIMARY KEY CLUSTERED  " & vbCrLf
            Tekst_SQL += "( " & vbCrLf
            Tekst_SQL += "[ID] Asc " & vbCrLf
            Tekst_SQL += ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & vbCrLf
            Tekst_SQL += ") ON [PRIMARY] " & vbCrLf

            Call Tabela_WykonajPolecenie(Tekst_SQL, False)

            ' The new table gets an Admin row whose Haslo is JK_Kr("admin", True, "") and whose
            ' ParamT_1 is 'Tak'.
            Tabela_Insert("JK_Operatorzy", "Aplikacja, Operator, Haslo, ParamT_1", "'" & My.Application.Info.AssemblyName & "','Admin','" & JK_Kr("admin", True, "") & "', 'Tak'", "ID", "ID", False)

        Else

            ' When the table already exists, an Admin row is added only if none exists for this
            ' assembly's name.
            Dim T_Admin As DataTable = Tabela_Select("Operator", "JK_Operatorzy", "Aplikacja = '" & My.Application.Info.AssemblyName & "' and Operator = 'Admin' ", "", False)

            If T_Admin.Rows.Count = 0 Then
                Call Tabela_Insert("JK_Operatorzy", "Aplikacja, Operator, Haslo, ParamT_1", "'" & My.Application.Info.AssemblyName & "','Admin','" & JK_Kr("admin", True, "") & "', 'Tak'", "ID", "ID", False)
            End If

        End If

        ' Runs on every call and touches every application's Admin row: a NULL ParamT_1 becomes
        ' 'Tak'.
        Call Tabela_WykonajPolecenie("update JK_Operatorzy set ParamT_1 = 'Tak' where Operator = N'Admin' and ParamT_1 is null ", False)

    End Sub

    ''' <summary>True, gdy obiekt bazy firmy (tabela, widok, funkcja, np. "[dbo].[Widok]") istnieje.</summary>
    Public Function Tabele_Czy_Jest_Obiekt(ByVal _Obiekt As String) As Boolean
        ' Needs Connection_Baza to be open. Errors are neither logged nor retried here and reach
        ' the caller. COUNT(*) always returns a number, so CInt never sees DBNull.
        Using _Cmd As New SqlClient.SqlCommand("SELECT COUNT(*) FROM sys.objects WHERE object_id = OBJECT_ID(@Obiekt)", Connection_Baza)
            _Cmd.Parameters.AddWithValue("@Obiekt", _Obiekt)
            Return CInt(_Cmd.ExecuteScalar()) > 0
        End Using
    End Function

    ''' <summary>
    ''' Runs a SQL script file from the application folder when sys.objects shows no user table with
    ''' the given name in the chosen database.
    ''' </summary>
    Public Sub Sprawdz_Tabele(ByVal _Nazwa_Pliku_SQL As String, ByVal _Nazwa_Tabeli As String, ByVal _Czy_Konfiguracja As Boolean)

        Dim T As DataTable = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[" & Replace(_Nazwa_Tabeli, "'", "''") & "]') AND type in (N'U')", "", _Czy_Konfiguracja)

        If T.Rows.Count = 0 Then
            Dim Tekst_SQL As String = ""
            ' The path is JK_LastChar applied to the application folder with "\", followed by the
            ' file name. StreamReader honours a byte-order mark and otherwise reads UTF-8.
            Dim SR As New System.IO.StreamReader(Module_JK_Funkcje.JK_LastChar(My.Application.Info.DirectoryPath, "\") & _Nazwa_Pliku_SQL)
            Tekst_SQL = SR.ReadToEnd
            SR.Close()
            ' The whole file goes to the server as one command, so it must not contain GO
            ' separators, which only client tools understand.
            Call Tabela_WykonajPolecenie(Tekst_SQL, _Czy_Konfiguracja)

        End If

    End Sub

    ''' <summary>
    ''' Creates [_SCHEMA].[_Nazwa_Tabeli] with a single identity primary-key column when
    ''' INFORMATION_SCHEMA.COLUMNS lists no columns for it. The configuration connection is used
    ''' only when _Nazwa_Bazy = _Serwer_Konfiguracja; any other name goes to the base connection.
    ''' Since INFORMATION_SCHEMA.COLUMNS covers only the connected database, a name that matches
    ''' neither finds nothing.
    ''' </summary>
    Public Function Tabela_Dodaj_Jak_Nie_Ma(ByVal _SCHEMA As String, ByVal _Nazwa_Bazy As String, ByVal _Nazwa_Tabeli As String, ByVal _Kolumna_IDENTITY As String) As Tabela_Dodaj_Jak_Nie_Ma_wynik

        Dim SQL_Dane_DT As DataTable

        Tabela_Dodaj_Jak_Nie_Ma = Tabela_Dodaj_Jak_Nie_Ma_wynik.Blad_Dodawania

        If Not _Ustanowione_Connection Then Exit Function

        SQL_Dane_DT = Tabela_Select("*", "INFORMATION_SCHEMA.COLUMNS", "(TABLE_NAME = N'" & Replace(_Nazwa_Tabeli, "'", "''") & "') AND (TABLE_CATALOG = N'" & Replace(_Nazwa_Bazy, "'", "''") & "') AND (TABLE_SCHEMA = N'" & Replace(_SCHEMA, "'", "''") & "')", "", _Nazwa_Bazy = _Serwer_Konfiguracja)

        If SQL_Dane_DT.Rows.Count = 0 Then
            Dim Tekst_SQL As String
            Tekst_SQL = ""
            Tekst_SQL += "CREATE TABLE [" & _SCHEMA & "].[" & _Nazwa_Tabeli & "]( " & vbCrLf
            ' Example: ("dbo", "BAZA", "Zlecenia", "Zl_ID") creates [dbo].[Zlecenia] with Zl_ID
            ' int IDENTITY(1,1) NOT NULL and constraint PK_Zlecenia. The identity column name is
            ' inserted without brackets.
            Tekst_SQL += vbTab & _Kolumna_IDENTITY & " [int] IDENTITY(1,1) NOT NULL, " & vbCrLf
            Tekst_SQL += " CONSTRAINT [PK_" & _Nazwa_Tabeli & "] PRIMARY KEY CLUSTERED  " & vbCrLf
            Tekst_SQL += "( " & vbCrLf
            Tekst_SQL += "            " & _Kolumna_IDENTITY & " Asc " & vbCrLf
            Tekst_SQL += ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbCrLf
            Tekst_SQL += ") ON [PRIMARY] " & vbCrLf

            Call Tabela_WykonajPolecenie(Tekst_SQL, _Nazwa_Bazy = _Serwer_Konfiguracja)

            Return Tabela_Dodaj_Jak_Nie_Ma_wynik.Dodano_Tabele
        Else

            Return Tabela_Dodaj_Jak_Nie_Ma_wynik.Byla_Tabela

        End If

    End Function

    ''' <summary>
    ''' Adds a plain column when INFORMATION_SCHEMA.COLUMNS lacks it. When the column exists, only
    ''' its default constraint is brought in line with _Wartosc_DEFAULT; its type and nullability
    ''' are left as they are.
    ''' </summary>
    Public Function Tabela_Kolumna_Dodaj_Jak_Nie_Ma(ByVal _SCHEMA As String,
                                                    ByVal _Nazwa_Bazy As String,
                                                    ByVal _Nazwa_Tabeli As String,
                                                    ByVal _Nazwa_Kolumny As String,
                                                    ByVal _Typ_Kolumny As String,
                                                    ByVal _Czy_Mozna_NULL As Boolean,
                                                    ByVal _Wartosc_DEFAULT As String) As Tabela_Kolumna_Dodaj_Jak_Nie_Ma_wynik

        Dim SQL_Dane_DT As DataTable

        Tabela_Kolumna_Dodaj_Jak_Nie_Ma = Tabela_Kolumna_Dodaj_Jak_Nie_Ma_wynik.Blad_Dodawania

        If Not _Ustanowione_Connection Then Exit Function

        SQL_Dane_DT = Tabela_Select("*", "INFORMATION_SCHEMA.COLUMNS", "(TABLE_NAME = N'" & Replace(_Nazwa_Tabeli, "'", "''") & "') AND (TABLE_CATALOG = N'" & Replace(_Nazwa_Bazy, "'", "''") & "') AND (TABLE_SCHEMA = N'" & Replace(_SCHEMA, "'", "''") & "') and (COLUMN_NAME = '" & Replace(_Nazwa_Kolumny, "'", "''") & "') ", "", _Nazwa_Bazy = _Serwer_Konfiguracja)

        Dim _Czesci_Nazwy_Tabeli As String() = _Nazwa_Tabeli.Trim.Split(".")
        ' The part after the last dot names the default constraint, so "dbo.Zlecenia" gives
        ' "Zlecenia" and constraints are named DF_Zlecenia_<column>.
        Dim _Nazwa_Tabeli_bez_Serwera As String = _Czesci_Nazwy_Tabeli(_Czesci_Nazwy_Tabeli.Length - 1)

        If SQL_Dane_DT.Rows.Count = 0 Then
            Dim Tekst_SQL As String
            ' Example: ("dbo", "BAZA", "Zlecenia", "Status", "int", False, "0") sends, apart from
            ' extra spaces, "ALTER TABLE Zlecenia ADD Status int NOT NULL CONSTRAINT
            ' [DF_Zlecenia_Status] DEFAULT (0) ;". SQL Server rejects a NOT NULL column without a
            ' default on a table that already has rows, so pass a default in that case.
            Tekst_SQL = "ALTER TABLE " & _Nazwa_Tabeli & " ADD " & _Nazwa_Kolumny & " " & _Typ_Kolumny & IIf(_Czy_Mozna_NULL, " NULL ", " NOT NULL ") & " "

            Dim string_Default As String = IIf(_Wartosc_DEFAULT.Trim() <> "", (" CONSTRAINT [DF_" & _Nazwa_Tabeli_bez_Serwera & "_" & _Nazwa_Kolumny & "]  DEFAULT (" & _Wartosc_DEFAULT & ") "), "").ToString()

            Call Tabela_WykonajPolecenie(Tekst_SQL & string_Default & " ;", _Nazwa_Bazy = _Serwer_Konfiguracja)
            Return Tabela_Kolumna_Dodaj_Jak_Nie_Ma_wynik.Dodano_Kolumne
        Else
            Dim string_Default_old As String
            ' COLUMN_DEFAULT is DBNull for a column without a default, and VB's & turns that into
            ' an empty string.
            string_Default_old = (SQL_Dane_DT.Rows(0).Item("COLUMN_DEFAULT") & "").ToString.Trim
            'Sprawdzenie czy string_Default jest taki sam w bazie jak tutaj 
            If _Wartosc_DEFAULT.Trim <> "" Then
                ' Parentheses are stripped from both sides because the server stores defaults
                ' wrapped. Stored "((0))" against "0" compares "0" with "0", so nothing changes;
                ' against "1" it compares "0" with "1", and the constraint is replaced.
                If string_Default_old.Replace("(", "").Replace(")", "") <> _Wartosc_DEFAULT.Replace("(", "").Replace(")", "") Then
                    ' The drop uses the name DF_<table>_<column>, so it matches only a default
                    ' created under that name.
                    If string_Default_old <> "" Then
                        'Usuwanie bounda
                        Call Tabela_WykonajPolecenie("ALTER TABLE " & _Nazwa_Tabeli & "  drop constraint [DF_" & _Nazwa_Tabeli_bez_Serwera & "_" & _Nazwa_Kolumny & "] ;", _Nazwa_Bazy = _Serwer_Konfiguracja)
                    End If
                    'Dodawnaie bounada na nowo
                    Call Tabela_WykonajPolecenie("ALTER TABLE " & _Nazwa_Tabeli & "  add  constraint [DF_" & _Nazwa_Tabeli_bez_Serwera & "_" & _Nazwa_Kolumny & "]  DEFAULT " & _Wartosc_DEFAULT & " FOR [" & _Nazwa_Kolumny & "]  ;", _Nazwa_Bazy = _Serwer_Konfiguracja)
                End If
            Else
                'usuń bounda jak jest
                If string_Default_old <> "" Then
                    'Usuwanie bounda
                    Call Tabela_WykonajPolecenie("ALTER TABLE " & _Nazwa_Tabeli & "  drop constraint [DF_" & _Nazwa_Tabeli_bez_Serwera & "_" & _Nazwa_Kolumny & "] ;", _Nazwa_Bazy = _Serwer_Konfiguracja)
                End If
            End If

            ' Zmieniono_Kolumne is returned for any existing column, even when its default already
            ' matched.
            Return Tabela_Kolumna_Dodaj_Jak_Nie_Ma_wynik.Zmieniono_Kolumne

        End If

    End Function

    ''' <summary>
    ''' Overload for a persisted computed column built from _computed_column. The column is added
    ''' when missing; when present, it is always dropped and added again with the current
    ''' expression, even if unchanged.
    ''' </summary>
    Public Function Tabela_Kolumna_Dodaj_Jak_Nie_Ma(ByVal _SCHEMA As String,
                                                    ByVal _Nazwa_Bazy As String,
                                                    ByVal _Nazwa_Tabeli As String,
                                                    ByVal _Nazwa_Kolumny As String,
                                                    ByVal _Typ_Kolumny As String,
                                                    ByVal _computed_column As String) As Tabela_Kolumna_Dodaj_Jak_Nie_Ma_wynik

        Dim SQL_Dane_DT As DataTable

        Tabela_Kolumna_Dodaj_Jak_Nie_Ma = Tabela_Kolumna_Dodaj_Jak_Nie_Ma_wynik.Blad_Dodawania

        If Not _Ustanowione_Connection Then Exit Function

        SQL_Dane_DT = Tabela_Select("*", "INFORMATION_SCHEMA.COLUMNS", "(TABLE_NAME = N'" & Replace(_Nazwa_Tabeli, "'", "''") & "') AND (TABLE_CATALOG = N'" & Replace(_Nazwa_Bazy, "'", "''") & "') AND (TABLE_SCHEMA = N'" & Replace(_SCHEMA, "'", "''") & "') and (COLUMN_NAME = '" & Replace(_Nazwa_Kolumny, "'", "''") & "') ", "", _Nazwa_Bazy = _Serwer_Konfiguracja)

        Dim _Czesci_Nazwy_Tabeli As String() = _Nazwa_Tabeli.Trim.Split(".")
        Dim _Nazwa_Tabeli_bez_Serwera As String = _Czesci_Nazwy_Tabeli(_Czesci_Nazwy_Tabeli.Length - 1)

        If SQL_Dane_DT.Rows.Count = 0 Then
            Call Tabela_WykonajPolecenie("ALTER TABLE " & _Nazwa_Tabeli & " ADD " & _Nazwa_Kolumny & " AS (" & _computed_column & ") PERSISTED  ;", _Nazwa_Bazy = _Serwer_Konfiguracja)
            Return Tabela_Kolumna_Dodaj_Jak_Nie_Ma_wynik.Dodano_Kolumne
        Else
            Dim string_Default_old As String
            string_Default_old = (SQL_Dane_DT.Rows(0).Item("COLUMN_DEFAULT") & "").ToString.Trim

            ' DROP COLUMN fails while an index or constraint refers to the column.
            ' Tabela_WykonajPolecenie then only logs the error, and the ADD that follows fails
            ' because the name is still taken.
            Call Tabela_WykonajPolecenie("ALTER TABLE " & _Nazwa_Tabeli & " DROP COLUMN " & _Nazwa_Kolumny & " ;", _Nazwa_Bazy = _Serwer_Konfiguracja)
            Call Tabela_WykonajPolecenie("ALTER TABLE " & _Nazwa_Tabeli & " ADD " & _Nazwa_Kolumny & " AS (" & _computed_column & ") PERSISTED  ;", _Nazwa_Bazy = _Serwer_Konfiguracja)
            Return Tabela_Kolumna_Dodaj_Jak_Nie_Ma_wynik.Zmieniono_Kolumne

        End If

    End Function


#End Region

    Sub Dodaj_Funkcje_SQL_JK_DostepneMagTwr()

        Dim T As DataTable = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_DostepneMagTwr]')  ", "", False)

        If T.Rows.Count = 0 Then
            Dim Tekst_SQL As String = ""

            Tekst_SQL += "CREATE FUNCTION [dbo].[JK_DostepneMagTwr](@Data varchar(50), @MAG_ID int, @TWR_ID int) " & vbCrLf
            Tekst_SQL += "RETURNS TABLE with encryption" & vbCrLf
            Tekst_SQL += "AS" & vbCrLf
            Tekst_SQL += "RETURN " & vbCrLf
            Tekst_SQL += "(SELECT  CDN.Towary.Twr_TwrId as TwrId, Magazyny.Mag_MagId as MagId, CDN.Towary.Twr_Kod as Kod, CDN.TwrIlosci.TwI_Ilosc - " & vbCrLf
            Tekst_SQL += "CDN.TwrIlosci.TwI_Rezerwacje AS Dostepne, CDN.TwrIlosci.TwI_Ilosc as Ilosc, CDN.TwrIlosci.TwI_Braki as Braki, CDN.TwrIlosci.TwI_Rezerwacje as " & vbCrLf
            Tekst_SQL += "Rezerwacje, CDN.TwrIlosci.TwI_Zamowienia as Zamowienia, Magazyny.Mag_Symbol as Mag_Symbol " & vbCrLf
            Tekst_SQL += "FROM CDN.TwrIlosci INNER JOIN (SELECT TwrIlosci_1.TwI_TwrId AS IDTOWARU, TwrIlosci_1.TwI_MagId AS MAGID, MAX(TwrIlosci_1.TwI_Data) AS " & vbCrLf
            Tekst_SQL += "OSTDATA FROM CDN.TwrIlosci AS TwrIlosci_1 INNER JOIN CDN.Magazyny AS Magazyny_1 ON Magazyny_1.Mag_MagId = TwrIlosci_1.TwI_MagId WHERE " & vbCrLf
            ' @Data is converted with style 102, so it must be text in yyyy.mm.dd form. The
            ' subquery takes the latest TwI_Data up to @Data per TwI_TwrId and TwI_MagId, and
            ' joining back on that date selects that row. For rows dated days 1, 3 and 5 with
            ' @Data on day 4, the day-3 row is chosen.
            Tekst_SQL += "(TwrIlosci_1.TwI_Data <= CONVERT(DATETIME, @Data, 102) and TwrIlosci_1.TwI_TwrId=@TWR_ID) GROUP BY TwrIlosci_1.TwI_TwrId, TwrIlosci_1.TwI_MagId) " & vbCrLf
            Tekst_SQL += "AS OSTSTANY ON OSTSTANY.IDTOWARU = CDN.TwrIlosci.TwI_TwrId AND OSTSTANY.OSTDATA = CDN.TwrIlosci.TwI_Data AND OSTSTANY.MAGID = " & vbCrLf
            Tekst_SQL += "CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Magazyny AS Magazyny ON Magazyny.Mag_MagId = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Towary ON " & vbCrLf
            Tekst_SQL += "CDN.TwrIlosci.TwI_TwrId = CDN.Towary.Twr_TwrId " & vbCrLf
            Tekst_SQL += "WHERE Mag_MagId=@MAG_ID) " & vbCrLf

            Call Tabela_WykonajPolecenie(Tekst_SQL, False)

        End If

    End Sub

    Sub Dodaj_Funkcje_SQL_JK_DostepneMag()

        Dim T As DataTable = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_DostepneMag]')  ", "", False)

        If T.Rows.Count = 0 Then
            Dim Tekst_SQL As String = ""

            Tekst_SQL += "CREATE FUNCTION [dbo].[JK_DostepneMag](@Data varchar(50), @MAG_ID int) " & vbCrLf
            Tekst_SQL += "RETURNS TABLE with encryption " & vbCrLf
            Tekst_SQL += "AS " & vbCrLf
            Tekst_SQL += "Return " & vbCrLf
            Tekst_SQL += "(SELECT  CDN.Towary.Twr_TwrId as TwrId, Magazyny.Mag_MagId as MagId, CDN.Towary.Twr_Kod as Kod, CDN.TwrIlosci.TwI_Ilosc - CDN.TwrIlosci.TwI_Rezerwacje AS Dostepne, CDN.TwrIlosci.TwI_Ilosc as Ilosc, CDN.TwrIlosci.TwI_Braki as Braki, CDN.TwrIlosci.TwI_Rezerwacje as Rezerwacje, CDN.TwrIlosci.TwI_Zamowienia as Zamowienia, Magazyny.Mag_Symbol as Mag_Symbol " & vbCrLf
            Tekst_SQL += "FROM         CDN.TwrIlosci INNER JOIN (SELECT TwrIlosci_1.TwI_TwrId AS IDTOWARU, TwrIlosci_1.TwI_MagId AS MAGID, MAX(TwrIlosci_1.TwI_Data) AS OSTDATA FROM CDN.TwrIlosci AS TwrIlosci_1 INNER JOIN CDN.Magazyny AS Magazyny_1 ON Magazyny_1.Mag_MagId = TwrIlosci_1.TwI_MagId WHERE (TwrIlosci_1.TwI_Data <= CONVERT(DATETIME, @Data, 102)) GROUP BY TwrIlosci_1.TwI_TwrId, TwrIlosci_1.TwI_MagId) AS OSTSTANY ON OSTSTANY.IDTOWARU = CDN.TwrIlosci.TwI_TwrId AND OSTSTANY.OSTDATA = CDN.TwrIlosci.TwI_Data AND OSTSTANY.MAGID = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Magazyny AS Magazyny ON Magazyny.Mag_MagId = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Towary ON CDN.TwrIlosci.TwI_TwrId = CDN.Towary.Twr_TwrId " & vbCrLf
            Tekst_SQL += "WHERE Mag_MagId=@MAG_ID) " & vbCrLf

            Call Tabela_WykonajPolecenie(Tekst_SQL, False)

        End If

    End Sub

    Sub Dodaj_Funkcje_SQL_JK_DostepneNotMagTwr()

        Dim T As DataTable = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_DostepneNotMagTwr]')  ", "", False)

        If T.Rows.Count = 0 Then
            Dim Tekst_SQL As String = ""

            Tekst_SQL += "CREATE FUNCTION [dbo].[JK_DostepneNotMagTwr](@Data varchar(50), @MAG_ID int, @TWR_ID int) " & vbCrLf
            Tekst_SQL += "RETURNS TABLE with encryption " & vbCrLf
            Tekst_SQL += "AS " & vbCrLf
            Tekst_SQL += "RETURN " & vbCrLf
            Tekst_SQL += "(SELECT  CDN.Towary.Twr_TwrId as TwrId, Magazyny.Mag_MagId as MagId, CDN.Towary.Twr_Kod as Kod, CDN.TwrIlosci.TwI_Ilosc - CDN.TwrIlosci.TwI_Rezerwacje AS Dostepne, CDN.TwrIlosci.TwI_Ilosc as Ilosc, CDN.TwrIlosci.TwI_Braki as Braki, CDN.TwrIlosci.TwI_Rezerwacje as Rezerwacje, CDN.TwrIlosci.TwI_Zamowienia as Zamowienia, Magazyny.Mag_Symbol as Mag_Symbol " & vbCrLf
            Tekst_SQL += "FROM         CDN.TwrIlosci INNER JOIN (SELECT TwrIlosci_1.TwI_TwrId AS IDTOWARU, TwrIlosci_1.TwI_MagId AS MAGID, MAX(TwrIlosci_1.TwI_Data) AS OSTDATA FROM CDN.TwrIlosci AS TwrIlosci_1 INNER JOIN CDN.Magazyny AS Magazyny_1 ON Magazyny_1.Mag_MagId = TwrIlosci_1.TwI_MagId WHERE (TwrIlosci_1.TwI_Data <= CONVERT(DATETIME, @Data, 102) and TwrIlosci_1.TwI_TwrId=@TWR_ID) GROUP BY TwrIlosci_1.TwI_TwrId, TwrIlosci_1.TwI_MagId) AS OSTSTANY ON OSTSTANY.IDTOWARU = CDN.TwrIlosci.TwI_TwrId AND OSTSTANY.OSTDATA = CDN.TwrIlosci.TwI_Data AND OSTSTANY.MAGID = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Magazyny AS Magazyny ON Magazyny.Mag_MagId = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Towary ON CDN.TwrIlosci.TwI_TwrId = CDN.Towary.Twr_TwrId " & vbCrLf
            Tekst_SQL += "WHERE Mag_MagId<>@MAG_ID) " & vbCrLf

            Call Tabela_WykonajPolecenie(Tekst_SQL, False)

        End If

    End Sub

    Sub Dodaj_Funkcje_SQL_JK_DostepneTwr()

        Dim T As DataTable = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_DostepneTwr]')  ", "", False)

        If T.Rows.Count = 0 Then
            Dim Tekst_SQL As String = ""

            Tekst_SQL += "CREATE FUNCTION [dbo].[JK_DostepneTwr](@Data varchar(50), @Twr_ID int) " & vbCrLf
            Tekst_SQL += "RETURNS TABLE with encryption " & vbCrLf
            Tekst_SQL += "AS " & vbCrLf
            Tekst_SQL += "Return " & vbCrLf
            Tekst_SQL += "(SELECT  CDN.Towary.Twr_TwrId as TwrId, Magazyny.Mag_MagId as MagId, CDN.Towary.Twr_Kod as Kod, CDN.TwrIlosci.TwI_Ilosc - CDN.TwrIlosci.TwI_Rezerwacje  AS Dostepne, CDN.TwrIlosci.TwI_Ilosc as Ilosc, CDN.TwrIlosci.TwI_Braki as Braki, CDN.TwrIlosci.TwI_Rezerwacje as Rezerwacje, CDN.TwrIlosci.TwI_Zamowienia as Zamowienia, Magazyny.Mag_Symbol as Mag_Symbol " & vbCrLf
            Tekst_SQL += "FROM CDN.TwrIlosci INNER JOIN  (SELECT TwrIlosci_1.TwI_TwrId AS IDTOWARU, TwrIlosci_1.TwI_MagId AS MAGID, MAX(TwrIlosci_1.TwI_Data) AS OSTDATA FROM CDN.TwrIlosci AS TwrIlosci_1 INNER JOIN CDN.Magazyny AS Magazyny_1 ON Magazyny_1.Mag_MagId = TwrIlosci_1.TwI_MagId WHERE (TwrIlosci_1.TwI_Data <= CONVERT(DATETIME, @Data, 102))  GROUP BY TwrIlosci_1.TwI_TwrId, TwrIlosci_1.TwI_MagId) AS OSTSTANY ON OSTSTANY.IDTOWARU = CDN.TwrIlosci.TwI_TwrId AND  OSTSTANY.OSTDATA = CDN.TwrIlosci.TwI_Data AND OSTSTANY.MAGID = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Magazyny AS Magazyny ON Magazyny.Mag_MagId = CDN.TwrIlosci.TwI_MagId INNER JOIN CDN.Towary ON CDN.TwrIlosci.TwI_TwrId = CDN.Towary.Twr_TwrId " & vbCrLf
            Tekst_SQL += "WHERE TwI_TwrId=@Twr_ID) " & vbCrLf

            Call Tabela_WykonajPolecenie(Tekst_SQL, False)

        End If

    End Sub

    Sub Dodaj_Funkcje_SQL_JK_EANx()

        Dim T As DataTable = Tabela_Select("*", "sys.objects", "object_id = OBJECT_ID(N'[dbo].[JK_EAN_x]')  ", "", False)

        If T.Rows.Count = 0 Then
            Dim Tekst_SQL As String = ""

            Tekst_SQL += "CREATE  FUNCTION [dbo].[JK_EAN_x](@TwrID as int) " & vbCrLf
            Tekst_SQL += "RETURNS NVARCHAR(max) with encryption " & vbCrLf
            Tekst_SQL += "AS " & vbCrLf
            Tekst_SQL += vbTab & "BEGIN " & vbCrLf
            Tekst_SQL += vbTab & vbTab & "declare @wynik as nvarchar(max) " & vbCrLf
            Tekst_SQL += vbTab & vbTab & "set @wynik='' " & vbCrLf
            Tekst_SQL += vbTab & vbTab & "declare @TwE_EAN as nvarchar(40) " & vbCrLf
            Tekst_SQL += vbTab & vbTab & "DECLARE K CURSOR LOCAL FAST_FORWARD FOR " & vbCrLf
            Tekst_SQL += vbTab & vbTab & vbTab & "SELECT   TwE_EAN from CDN.Twrean where  TwE_TwrID =  @TwrID " & vbCrLf
            Tekst_SQL += vbTab & vbTab & "OPEN K  " & vbCrLf
            Tekst_SQL += vbTab & vbTab & vbTab & "WHILE 1=1 " & vbCrLf
            Tekst_SQL += vbTab & vbTab & vbTab & vbTab & "BEGIN " & vbCrLf
            Tekst_SQL += vbTab & vbTab & vbTab & vbTab & vbTab & "FETCH NEXT FROM K INTO @TwE_EAN " & vbCrLf
            Tekst_SQL += vbTab & vbTab & vbTab & vbTab & vbTab & "IF @@FETCH_STATUS <> 0 BREAK " & vbCrLf
            ' A comma is added only once @wynik is non-empty, so the result never starts with a
            ' comma.
            Tekst_SQL += vbTab & vbTab & vbTab & vbTab & vbTab & "if @wynik <> '' set @wynik = @wynik + ','  " & vbCrLf
            Tekst_SQL += vbTab & vbTab & vbTab & vbTab & vbTab & "set @wynik = @wynik + @TwE_EAN " & vbCrLf
            Tekst_SQL += vbTab & vbTab & vbTab & vbTab & "END " & vbCrLf
            Tekst_SQL += vbTab & vbTab & "CLOSE K " & vbCrLf
            Tekst_SQL += vbTab & vbTab & "DEALLOCATE K " & vbCrLf
            Tekst_SQL += vbTab & vbTab & "return @wynik " & vbCrLf
            Tekst_SQL += vbTab & "end " & vbCrLf

            Call Tabela_WykonajPolecenie(Tekst_SQL, False)

        End If

    End Sub

End Module
