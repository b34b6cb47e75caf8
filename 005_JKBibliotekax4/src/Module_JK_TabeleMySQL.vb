Imports System.Data
Imports MySql.Data.MySqlClient
Public Module Module_JK_TabeleMySQL

    ''' <summary>
    ''' Shared connection settings read by every function in this module: index 0 is "host:port", 1
    ''' the user name, 2 the password and 3 the database name; it must hold at least four entries
    ''' before any call, because the reads happen outside the Try and a failure there reaches the
    ''' caller.
    ''' </summary>
    Public Dane_dostepowe_MySQL() As String

    ''' <summary>
    ''' Builds the SELECT from trimmed fragments, where an empty filter or sort string leaves out
    ''' WHERE or ORDER BY, e.g. ("a, b", "t", "x &gt; 1", "") gives "SELECT a, b FROM t WHERE x &gt;
    ''' 1"; returns the filled DataTable, or Nothing after showing an error dialog.
    ''' </summary>
    Public Function Tabela_Select_MySQL(_select As String, _from As String, _filtr As String, _sortuj As String) As DataTable

        Dim _Wynik As DataTable = Nothing
        Dim _Serwer_Port As String = Dane_dostepowe_MySQL(0).ToString
        Dim _UserName As String = Dane_dostepowe_MySQL(1).ToString
        Dim _Haslo As String = Dane_dostepowe_MySQL(2).ToString
        Dim _Nazwa_SQL_Database As String = Dane_dostepowe_MySQL(3).ToString
        ' IIf returns Object, so each branch is turned back into a string with ToString before
        ' concatenation.
        Dim _SQL As String = "SELECT " & _select.Trim & " FROM " & _from.Trim & IIf(_filtr.Trim <> "", " WHERE " & _filtr.Trim, "").ToString & IIf(_sortuj.Trim <> "", " order by " & _sortuj.Trim, "").ToString
        Try
            ' Host and port are split at the last colon, so "serwer:3306" gives Server=serwer and
            ' Port= 3306; without a colon, InStrRev returns 0 and Mid gets length -1, which throws
            ' inside the Try and ends in the error dialog.
            Dim MysqlCon = New MySqlConnection("Server=" & Mid(_Serwer_Port, 1, InStrRev(_Serwer_Port, ":") - 1) & ";" & "Port= " & Mid(_Serwer_Port, InStrRev(_Serwer_Port, ":") + 1) & " ;" & "User Id=" & _UserName & ";" & "Password=" & _Haslo & ";")
            MysqlCon.Open()
            If MysqlCon.State = System.Data.ConnectionState.Open Then
                ' The connection string carries no database, so the database is selected only
                ' after the connection is open.
                MysqlCon.ChangeDatabase(_Nazwa_SQL_Database)
                Dim dataAdapter As New MySqlDataAdapter(_SQL, MysqlCon)
                Dim myDataTable As New DataTable
                dataAdapter.Fill(myDataTable)
                _Wynik = myDataTable
                MysqlCon.Close()
            Else
                JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", "Nie można połączyć się z bazą " & _Nazwa_SQL_Database & " !", "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, System.Windows.Forms.DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
            End If
        Catch ex As Exception
            ' The dialog text passed through Komunikat_Podziel contains the exception message
            ' followed by the SQL that failed.
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", Komunikat_Podziel(ex.Message & "||" & _SQL, "|"), "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, System.Windows.Forms.DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
        End Try
        ' Nothing means the connection did not open or an exception was caught, so callers must
        ' check for it before using the table.
        Return _Wynik
    End Function

    ''' <summary>
    ''' Runs one statement with no result set on a new connection and returns the affected row count
    ''' as Object, so a count of 0 stays distinct from Nothing, which signals failure.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie_MySQL(_Zapytanie As String) As Object

        Dim _Wynik As Object = Nothing
        Dim _Serwer_Port As String = Dane_dostepowe_MySQL(0).ToString
        Dim _UserName As String = Dane_dostepowe_MySQL(1).ToString
        Dim _Haslo As String = Dane_dostepowe_MySQL(2).ToString
        Dim _Nazwa_SQL_Database As String = Dane_dostepowe_MySQL(3).ToString
        Dim _SQL As String = _Zapytanie
        Try
            Dim MysqlCon = New MySqlConnection("Server=" & Mid(_Serwer_Port, 1, InStrRev(_Serwer_Port, ":") - 1) & ";" & "Port= " & Mid(_Serwer_Port, InStrRev(_Serwer_Port, ":") + 1) & " ;" & "User Id=" & _UserName & ";" & "Password=" & _Haslo & ";")
            MysqlCon.Open()
            If MysqlCon.State = System.Data.ConnectionState.Open Then
                MysqlCon.ChangeDatabase(_Nazwa_SQL_Database)
                Dim myCmd As New MySqlCommand
                myCmd.Connection = MysqlCon
                myCmd.CommandText = _SQL
                _Wynik = myCmd.ExecuteNonQuery()
                MysqlCon.Close()
            Else
                JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", "Nie można połączyć się z bazą " & _Nazwa_SQL_Database & " !", "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, System.Windows.Forms.DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
            End If
        Catch ex As Exception
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", Komunikat_Podziel(ex.Message & "||" & _SQL, "|"), "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, System.Windows.Forms.DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
        End Try
        Return _Wynik
    End Function

    ''' <summary>
    ''' Runs the statement and reads the generated id in the same command, because LAST_INSERT_ID is
    ''' scoped to the connection, and each call here opens its own connection.
    ''' </summary>
    Public Function Tabela_WykonajPolecenie_MySQL2(_Zapytanie As String) As Object

        Dim _Wynik As Object = Nothing
        Dim _Serwer_Port As String = Dane_dostepowe_MySQL(0).ToString
        Dim _UserName As String = Dane_dostepowe_MySQL(1).ToString
        Dim _Haslo As String = Dane_dostepowe_MySQL(2).ToString
        Dim _Nazwa_SQL_Database As String = Dane_dostepowe_MySQL(3).ToString
        Dim _SQL As String = _Zapytanie
        Try
            Dim MysqlCon = New MySqlConnection("Server=" & Mid(_Serwer_Port, 1, InStrRev(_Serwer_Port, ":") - 1) & ";" & "Port= " & Mid(_Serwer_Port, InStrRev(_Serwer_Port, ":") + 1) & " ;" & "User Id=" & _UserName & ";" & "Password=" & _Haslo & ";")
            MysqlCon.Open()
            If MysqlCon.State = System.Data.ConnectionState.Open Then
                MysqlCon.ChangeDatabase(_Nazwa_SQL_Database)
                Dim myCmd As New MySqlCommand
                myCmd.Connection = MysqlCon
                ' Both statements go into one command text, after the caller's statement is
                ' trimmed and passed through JK_LastChar with ";".
                myCmd.CommandText = JK_LastChar(_Zapytanie.Trim, ";") & " SELECT LAST_INSERT_ID(); "
                ' ExecuteScalar returns the first column of the first row of the first result set,
                ' which here is the SELECT's id; MySQL gives 0 when no auto-increment value was
                ' generated on this connection.
                _Wynik = myCmd.ExecuteScalar()
                MysqlCon.Close()
            Else
                JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", "Nie można połączyć się z bazą " & _Nazwa_SQL_Database & " !", "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, System.Windows.Forms.DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
            End If
        Catch ex As Exception
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", Komunikat_Podziel(ex.Message & "||" & _SQL, "|"), "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, System.Windows.Forms.DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
        End Try
        Return _Wynik
    End Function
End Module
