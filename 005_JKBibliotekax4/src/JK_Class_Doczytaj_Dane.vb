Imports System.Data.OleDb
Imports System.Threading
Imports System.Windows.Forms


Public Class JK_Module_Doczytaj_Dane_Class

    ''' <summary>
    ''' Runs the polling loop off the UI thread; each instance has one worker, so a JK_Doczytaj_Dane
    ''' call made while it is busy is ignored.
    ''' </summary>
    Private WithEvents BackgroundWorker1 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' Key used to read the last row's ID from the grid's DataSource; the DataProperty field below
    ''' is the column name written into the SQL filter.
    ''' </summary>
    Private _JK_Grid_Kolumna_Index As String = ""
    Private _JK_Grid_Kolumna_Index_DataProperty As String = ""

    ''' <summary>
    ''' Highest ID already loaded, read from the last row of the grid's source, so it relies on that
    ''' row holding the largest ID; only rows with a greater ID are fetched.
    ''' </summary>
    Private _Ostatnie_ID As Long = 0
    Private _Wolajacy As DataGridView = Nothing

    Private _Zapytanie_SQL_Select As String
    Private _Zapytanie_SQL_From As String
    Private _Zapytanie_SQL_Where As String
    Private _Zapytanie_SQL_Sort As String

    ''' <summary>
    ''' Late-bound progress control; the handler only needs Visible and Value on it and skips it
    ''' when Nothing.
    ''' </summary>
    Public _Formant_Wskaznik_Progress As Object = Nothing


    ''' <summary>
    ''' Stores the grid and query pieces for the worker and starts it, then returns at once; rows
    ''' arrive later on the UI thread.
    ''' </summary>
    Sub JK_Doczytaj_Dane(ByRef Wolajacy As DataGridView, JK_Grid_Kolumna_Index As String, JK_Grid_Kolumna_Index_DataProperty As String, Zapytanie_SQL_Select As String, Zapytanie_SQL_From As String, Zapytanie_SQL_Where As String, Zapytanie_SQL_Sort As String)

        If BackgroundWorker1.IsBusy Then Exit Sub

        _Wolajacy = Wolajacy
        _JK_Grid_Kolumna_Index_DataProperty = JK_Grid_Kolumna_Index_DataProperty
        _JK_Grid_Kolumna_Index = JK_Grid_Kolumna_Index

        _Zapytanie_SQL_Select = Zapytanie_SQL_Select
        _Zapytanie_SQL_From = Zapytanie_SQL_From
        _Zapytanie_SQL_Where = Zapytanie_SQL_Where
        _Zapytanie_SQL_Sort = Zapytanie_SQL_Sort

        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        If Not BackgroundWorker1.IsBusy Then
            BackgroundWorker1.RunWorkerAsync()
        End If

    End Sub


    ''' <summary>
    ''' Runs on the UI thread: a negative percentage hides the indicator, and any other value shows
    ''' it and sets its Value.
    ''' </summary>
    Private Sub BackgroundWorker1_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        If IsNothing(_Formant_Wskaznik_Progress) = False Then

            If e.ProgressPercentage < 0 Then
                _Formant_Wskaznik_Progress.Visible = False
            Else
                If _Formant_Wskaznik_Progress.Visible = False Then _Formant_Wskaznik_Progress.Visible = True
                _Formant_Wskaznik_Progress.Value = e.ProgressPercentage
            End If

        End If
    End Sub

    ''' <summary>
    ''' Polls until cancelled: each pass reads the last loaded ID, fetches up to 50 newer rows and
    ''' appends them, so the grid fills in batches and keeps picking up rows added later.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        While True
            If BackgroundWorker1.CancellationPending = True Then
                e.Cancel = True
                Exit While
            Else

                ' DataSource belongs to the UI thread, so the last ID is read through a blocking
                ' Invoke; an empty source starts again from 0.
                _Wolajacy.Invoke(New MethodInvoker(Sub()
                                                       If _Wolajacy.DataSource.Rows.Count > 0 Then
                                                           _Ostatnie_ID = _Wolajacy.DataSource.Rows(_Wolajacy.DataSource.Rows.Count - 1).Item(_JK_Grid_Kolumna_Index)
                                                       Else
                                                           _Ostatnie_ID = 0
                                                       End If
                                                   End Sub))

                Dim _Element As Integer = 0
                Dim _Data_Table As New DataTable
                ' Example: Where "Aktywny=1", DataProperty "ID" and last ID 120 give "Aktywny=1
                ' and (ID>120)" with " top(50) " before the Select; an empty Where gives only
                ' "(ID>120)".
                _Data_Table = JK_Bibliotekax_4.Tabela_Select(" top(50) " & _Zapytanie_SQL_Select, _Zapytanie_SQL_From, _Zapytanie_SQL_Where & IIf(_Zapytanie_SQL_Where = "", "", " and ") & "(" & _JK_Grid_Kolumna_Index_DataProperty & ">" & _Ostatnie_ID & ")", _JK_Grid_Kolumna_Index_DataProperty, False, 0)

                For _Element = 0 To _Data_Table.Rows.Count - 1

                    ' Invoke waits for the UI thread, so _Element still holds the current index
                    ' when the lambda runs.
                    _Wolajacy.Invoke(New MethodInvoker(Sub() _Wolajacy.DataSource.Rows.Add(_Data_Table.Rows(_Element).ItemArray)))
                    Thread.Sleep(10)

                Next

                ' Pause between passes; with no new rows, the loop queries again about every 50
                ' ms.
                Thread.Sleep(50)

            End If
        End While


    End Sub

    ''' <summary>
    ''' Requests cancellation, which the loop sees only at the start of its next pass, so a batch in
    ''' progress still finishes; _Ostatnie_ID is then taken again from the grid's last row.
    ''' </summary>
    Sub JK_Doczytaj_Dane_Przerwij()

        BackgroundWorker1.WorkerSupportsCancellation = True
        If BackgroundWorker1.WorkerSupportsCancellation Then
            BackgroundWorker1.CancelAsync()
        End If

        _Ostatnie_ID = 0

        If Not IsNothing(_Wolajacy) Then

            If Not IsNothing(_Wolajacy.DataSource) Then
                If _Wolajacy.DataSource.Rows.Count > 0 Then
                    _Ostatnie_ID = _Wolajacy.DataSource.Rows(_Wolajacy.DataSource.Rows.Count - 1).Item(_JK_Grid_Kolumna_Index)
                Else
                    _Ostatnie_ID = 0
                End If
            End If


        End If

    End Sub

End Class

''' <summary>
''' Synchronous variants that append to a DataTable; they share one module-level last ID, which each
''' call recomputes from the table before fetching.
''' </summary>
Public Module JK_Module_Doczytaj_Dane

    Private _Ostatnie_ID As Long = 0


    ''' <summary>
    ''' With _ile = -1 the Where is used without the ID filter, so every matching row is appended
    ''' again; otherwise, for example, _ile 20 and last ID 40 give " top(20) " and "(ID&gt;40)".
    ''' </summary>
    Sub JK_Doczytaj_Dane2(ByVal Forma_Wolajaca As Object, ByRef Tabela_Danych As DataTable, Pole_ID As String, ByVal Zapytanie_SQL_Select As String, ByVal Zapytanie_SQL_From As String, ByVal Zapytanie_SQL_Where As String, ByVal Zapytanie_SQL_Sort As String, _ile As Integer)


        If Tabela_Danych.Rows.Count > 0 Then
            _Ostatnie_ID = Tabela_Danych.Rows(Tabela_Danych.Rows.Count - 1).Item(Pole_ID)
        Else
            _Ostatnie_ID = 0
        End If

        Dim _Element As Integer = 0

        Dim _dane As DataTable

        If _ile = -1 Then
            _dane = Tabela_Select(Zapytanie_SQL_Select, Zapytanie_SQL_From, Zapytanie_SQL_Where, Pole_ID, False, 0)
        Else
            _dane = Tabela_Select(" top(" & _ile & ") " & Zapytanie_SQL_Select, Zapytanie_SQL_From, Zapytanie_SQL_Where & IIf(Zapytanie_SQL_Where = "", "", " and ") & "(" & Pole_ID & ">" & _Ostatnie_ID & ")", Pole_ID, False, 0)
        End If

        For _Element = 0 To _dane.Rows.Count - 1

            Tabela_Danych.Rows.Add(_dane.Rows(_Element).ItemArray)

        Next

    End Sub


    ''' <summary>
    ''' For _ile other than -1, " top(n) " is prefixed and "(Pole_ID&gt;last)" is appended directly
    ''' to the end with no "where" or "and", so the text must end where a condition can follow.
    ''' </summary>
    Sub JK_Doczytaj_Dane2(ByVal Forma_Wolajaca As Object, ByRef Tabela_Danych As DataTable, Pole_ID As String, ByVal Zapytanie_SQL As String, _ile As Integer)
        If Tabela_Danych.Rows.Count > 0 Then
            _Ostatnie_ID = Tabela_Danych.Rows(Tabela_Danych.Rows.Count - 1).Item(Pole_ID)
        Else
            _Ostatnie_ID = 0
        End If

        Dim _Element As Integer = 0

        Dim _dane As DataTable

        If _ile = -1 Then
            _dane = Tabela_WykonajPolecenie_ExecuteReader(Zapytanie_SQL, False, 0)
        Else
            _dane = Tabela_WykonajPolecenie_ExecuteReader(" top(" & _ile & ") " & Zapytanie_SQL & "(" & Pole_ID & ">" & _Ostatnie_ID & ")", False, 0)
        End If

        For _Element = 0 To _dane.Rows.Count - 1

            Tabela_Danych.Rows.Add(_dane.Rows(_Element).ItemArray)

        Next
    End Sub



    ''' <summary>
    ''' Clears the rows and resets the shared last ID; when _Licencja_Data is "DEMO", it does
    ''' neither.
    ''' </summary>
    Sub JK_Doczytaj_Dane_Wyczysc_Tabele(ByRef Tabela_Danych As DataTable)
        If _Licencja_Data = "DEMO" Then
            Exit Sub
        End If
        Tabela_Danych.Rows.Clear()
        _Ostatnie_ID = 0
    End Sub


End Module
