Imports System.Data.OleDb

Public Module JK_Wczytaj_Pliki


    ''' <summary>
    ''' Reads a CSV through the ACE OLEDB text driver, with _Path as the folder and _FileName as the
    ''' table; a progress indicator centred on _Form stays visible until the read either succeeds or
    ''' fails.
    ''' </summary>
    Function Wczytaj_plik_CSV(ByVal _Form As Form_Pusta, ByVal _Path As String, ByVal _FileName As String, ByVal _Warunek_SQL As String, ByVal _UTF8 As Boolean) As DataTable

        Dim _ProgressBar As New JK_Progress
        JK_Progres_Pokaz_Center_Form(_Form, _ProgressBar)

        Try
            Dim _Obiekt_DataTable As New DataTable

            'Build The Text Connection String
            Dim Tekst_Connection As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _Path & ";Extended Properties=""Text;HDR=Yes;IMEX=1;FORMAT=CSVDelimited" & IIf(_UTF8, ";CharacterSet=65001", "") & """"

            'Build SQL
            Dim Tekst_SQL As String = "SELECT " & IIf(_Czy_Wersja_Demo, " TOP  10 ", "") & " * FROM [" & _FileName & "] " & IIf(_Warunek_SQL.Trim <> "", " where " & _Warunek_SQL, "")


            'Create Connection
            Using Connection As OleDbConnection = New OleDbConnection(Tekst_Connection)
            Connection.Open()

            Using Command As OleDbCommand = New OleDbCommand(Tekst_SQL, Connection)

            'Create DataAdapter
            Using DataAdapter As OleDbDataAdapter = New OleDbDataAdapter(Command)

            'Fill The DataTable
            DataAdapter.Fill(_Obiekt_DataTable)

            'Close and Clean up objects
            DataAdapter.Dispose()
            Command.Dispose()
            Connection.Close()
            Connection.Dispose()
            End Using
            End Using
            End Using

            'KorektaDanych
            Wczytaj_plik_CSV_KorektaDanych(_Obiekt_DataTable)

            JK_Progres_Ukryj(_ProgressBar)
            ' Processes pending window messages so the form repaints after the indicator is
            ' hidden.
            Application.DoEvents()

            Return _Obiekt_DataTable


        Catch ex As Exception
            ' On any failure the exception text is shown and an empty DataTable is returned, so a
            ' failed read and an empty file give the same result.
            JK_Progres_Ukryj(_ProgressBar)
            JK_Komunikat(JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga, "Błąd", ex.Message, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_OK, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", JK_Funkcje_Graficzne._Button_Ikona.ICO_Brak)
            Return New DataTable
        End Try

    End Function

    Private Sub Wczytaj_plik_CSV_KorektaDanych(ByRef _DataTable As DataTable)


    End Sub


End Module
