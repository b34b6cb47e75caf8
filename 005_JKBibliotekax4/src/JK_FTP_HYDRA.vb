Imports Ionic
Imports System.Net

Public Module JK_FTP_HYDRA

    ''' <summary>
    ''' Holds the decoded text of the first settings file that a current worker downloads. It is
    ''' cleared at each call and returned by the fetch function, so it stays empty when every server
    ''' fails.
    ''' </summary>
    Public _Hydra_Wsad_Do_Tabel As String = ""

    ''' <summary>
    ''' Obiekty Wątków BackgroundWorker
    ''' </summary>
    Dim BackgroundWorker_Hydra_Ustawienia1 As New System.ComponentModel.BackgroundWorker
    Dim BackgroundWorker_Hydra_Ustawienia2 As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' These fields are replaced with fresh instances on each fetch. The DoWork handlers compare
    ''' their sender against them, so a worker left over from an earlier call fails that check and
    ''' cannot overwrite the result.
    ''' </summary>
    Dim BackgroundWorker_Hydra_Ustawienia3 As New System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' komunikat z statusami wątków
    ''' </summary>
    Private _Odczytane_Ustawienia() As String = {"sprawdzam ...", "sprawdzam ...", "sprawdzam ..."}

    ''' <summary>
    ''' poprawność odczytanych ustawien
    ''' </summary>
    Private _Odczytane_Ustawienia_OK As Boolean = False

    ''' <summary>
    ''' Asks three FTP servers at once for the same file and returns the first content that arrives,
    ''' or an empty string if all three fail. The caller is blocked, but window messages keep being
    ''' pumped. For example, if the primary server fails and the secondary answers, the secondary's
    ''' text is returned.
    ''' </summary>
    Public Function FTP_JK_Hydra_Grid_Pobierz_Ustawienia_Z_FTP_Bez_Okien(_Aplikacja As String) As String
        '   Pobierz ustawienia z serwera FTP 
        '   _Aplikacja to nazwa aplikacji np. JK_Fakturex_4 

        _Odczytane_Ustawienia = {"sprawdzam ...", "sprawdzam ...", "sprawdzam ..."}
        _Odczytane_Ustawienia_OK = False
        _Hydra_Wsad_Do_Tabel = ""

        BackgroundWorker_Hydra_Ustawienia1 = New System.ComponentModel.BackgroundWorker
        BackgroundWorker_Hydra_Ustawienia2 = New System.ComponentModel.BackgroundWorker
        BackgroundWorker_Hydra_Ustawienia3 = New System.ComponentModel.BackgroundWorker

        System.Windows.Forms.Application.DoEvents()

        ''''''' Ustawienia1
        AddHandler BackgroundWorker_Hydra_Ustawienia1.DoWork, AddressOf BackgroundWorker_Hydra_Ustawienia1_DoWork
        AddHandler BackgroundWorker_Hydra_Ustawienia1.RunWorkerCompleted, AddressOf BackgroundWorker_Hydra_Ustawienia1_RunWorkerCompleted

        BackgroundWorker_Hydra_Ustawienia1.RunWorkerAsync(New Object() {1, "ftp://ftp.primary.example/", _Aplikacja & ".txt"})

        ''''''' Ustawienia2
        AddHandler BackgroundWorker_Hydra_Ustawienia2.DoWork, AddressOf BackgroundWorker_Hydra_Ustawienia2_DoWork
        AddHandler BackgroundWorker_Hydra_Ustawienia2.RunWorkerCompleted, AddressOf BackgroundWorker_Hydra_Ustawienia2_RunWorkerCompleted

        BackgroundWorker_Hydra_Ustawienia2.RunWorkerAsync(New Object() {10, "ftp://ftp.secondary.example/", _Aplikacja & ".txt"})

        ''''''' Ustawienia3
        AddHandler BackgroundWorker_Hydra_Ustawienia3.DoWork, AddressOf BackgroundWorker_Hydra_Ustawienia3_DoWork
        AddHandler BackgroundWorker_Hydra_Ustawienia3.RunWorkerCompleted, AddressOf BackgroundWorker_Hydra_Ustawienia3_RunWorkerCompleted

        BackgroundWorker_Hydra_Ustawienia3.RunWorkerAsync(New Object() {100, "ftp://ftp.tertiary.example/", _Aplikacja & ".txt"})


        ' Waits while no download has succeeded and at least one worker is still running. If all
        ' three fail, the loop ends once none is busy. The only time limit is the one WebClient
        ' applies to each request.
        While (Not _Odczytane_Ustawienia_OK) And (BackgroundWorker_Hydra_Ustawienia1.IsBusy Or BackgroundWorker_Hydra_Ustawienia2.IsBusy Or BackgroundWorker_Hydra_Ustawienia3.IsBusy)
            ' DoEvents keeps the UI responsive and lets RunWorkerCompleted callbacks posted to
            ' this thread run during the wait. The 100 ms sleep limits how often the loop polls.
            System.Windows.Forms.Application.DoEvents()
            System.Threading.Thread.Sleep(100)
        End While

        System.Windows.Forms.Application.DoEvents()

        ' Clearing the fields makes any worker still downloading fail its sender check, so it
        ' exits without changing the returned text.
        BackgroundWorker_Hydra_Ustawienia1 = Nothing
        BackgroundWorker_Hydra_Ustawienia2 = Nothing
        BackgroundWorker_Hydra_Ustawienia3 = Nothing

        Return _Hydra_Wsad_Do_Tabel

    End Function

    Public Sub BackgroundWorker_Hydra_Ustawienia1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

        Try
            Dim WebClient_ As New Net.WebClient

            WebClient_.Credentials = New Net.NetworkCredential("ftp_user", "<password>")
            ' Any network error or missing file throws here and lands in the Catch, where the
            ' slot's error text is written.
            Dim Odczytane_Dane As Byte() = WebClient_.DownloadData(e.Argument(1) & e.Argument(2))
            ' Stops a worker whose field has been cleared or replaced, so a late download from an
            ' abandoned call cannot overwrite the result.
            If sender IsNot BackgroundWorker_Hydra_Ustawienia1 Then Exit Sub
            ' The bytes are decoded with the system's default code page, not with UTF-8.
            _Hydra_Wsad_Do_Tabel = Text.Encoding.Default.GetString(Odczytane_Dane, 0, Odczytane_Dane.Length)

            ' Setting this flag ends the wait loop in the fetch function and makes the completion
            ' handlers mark the other workers as interrupted.
            _Odczytane_Ustawienia_OK = True

            Select Case e.Argument(0)
                Case 1
                    _Odczytane_Ustawienia(0) = "OK"
                Case 10
                    _Odczytane_Ustawienia(1) = "OK"
                Case 100
                    _Odczytane_Ustawienia(2) = "OK"

            End Select

        Catch ex As Exception
            ' A failure only writes the slot's error text and leaves the success flag alone, so
            ' the fetch keeps waiting for the remaining servers.
            Select Case e.Argument(0)
                Case 1
                    _Odczytane_Ustawienia(0) = "Błąd lub brak ustawień."
                Case 10
                    _Odczytane_Ustawienia(1) = "Błąd lub brak ustawień."
                Case 100
                    _Odczytane_Ustawienia(2) = "Błąd lub brak ustawień."

            End Select
        End Try

    End Sub

    ''' <summary>
    ''' Runs after this worker ends. If any download succeeded, each worker still busy gets its
    ''' status set to the interrupted text and is asked to cancel. The text is written before
    ''' CancelAsync, so it stays even if that call throws. Each step has its own Try, so a field
    ''' that has been cleared does not stop the remaining checks.
    ''' </summary>
    Public Sub BackgroundWorker_Hydra_Ustawienia1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)

        If _Odczytane_Ustawienia_OK Then
            Try
                If BackgroundWorker_Hydra_Ustawienia1.IsBusy Then
                    _Odczytane_Ustawienia(0) = "przerwano"
                    BackgroundWorker_Hydra_Ustawienia1.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Hydra_Ustawienia2.IsBusy Then
                    _Odczytane_Ustawienia(1) = "przerwano"
                    BackgroundWorker_Hydra_Ustawienia2.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Hydra_Ustawienia3.IsBusy Then
                    _Odczytane_Ustawienia(2) = "przerwano"
                    BackgroundWorker_Hydra_Ustawienia3.CancelAsync()
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the first worker, but it checks itself against the second field. The slot it
    ''' writes still comes from the tag argument, not from which handler runs.
    ''' </summary>
    Public Sub BackgroundWorker_Hydra_Ustawienia2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

        Try
            Dim WebClient_ As New Net.WebClient

            WebClient_.Credentials = New Net.NetworkCredential("ftp_user", "<password>")
            Dim Odczytane_Dane As Byte() = WebClient_.DownloadData(e.Argument(1) & e.Argument(2))
            ' The check is against this handler's own field, so only the worker started for the
            ' current call can publish its text.
            If sender IsNot BackgroundWorker_Hydra_Ustawienia2 Then Exit Sub
            _Hydra_Wsad_Do_Tabel = Text.Encoding.Default.GetString(Odczytane_Dane, 0, Odczytane_Dane.Length)

            _Odczytane_Ustawienia_OK = True

            Select Case e.Argument(0)
                Case 1
                    _Odczytane_Ustawienia(0) = "OK"
                Case 10
                    _Odczytane_Ustawienia(1) = "OK"
                Case 100
                    _Odczytane_Ustawienia(2) = "OK"
            End Select

        Catch ex As Exception

            Select Case e.Argument(0)
                Case 1
                    _Odczytane_Ustawienia(0) = "Błąd lub brak ustawień."
                Case 10
                    _Odczytane_Ustawienia(1) = "Błąd lub brak ustawień."
                Case 100
                    _Odczytane_Ustawienia(2) = "Błąd lub brak ustawień."
            End Select

        End Try


    End Sub

    ''' <summary>
    ''' Same interrupt-and-cancel sweep over all three workers as the first completion handler,
    ''' triggered when the second worker ends.
    ''' </summary>
    Public Sub BackgroundWorker_Hydra_Ustawienia2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)

        If _Odczytane_Ustawienia_OK Then
            Try
                If BackgroundWorker_Hydra_Ustawienia1.IsBusy Then
                    _Odczytane_Ustawienia(0) = "przerwano"
                    BackgroundWorker_Hydra_Ustawienia1.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Hydra_Ustawienia2.IsBusy Then
                    _Odczytane_Ustawienia(1) = "przerwano"
                    BackgroundWorker_Hydra_Ustawienia2.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Hydra_Ustawienia3.IsBusy Then
                    _Odczytane_Ustawienia(2) = "przerwano"
                    BackgroundWorker_Hydra_Ustawienia3.CancelAsync()
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Third copy of the download routine, bound to the third field. Whichever of the three writes
    ''' the shared text last wins, but the wait loop usually ends at the first success.
    ''' </summary>
    Public Sub BackgroundWorker_Hydra_Ustawienia3_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

        Try
            Dim WebClient_ As New Net.WebClient

            WebClient_.Credentials = New Net.NetworkCredential("ftp_user", "<password>")

            Dim Odczytane_Dane As Byte() = WebClient_.DownloadData(e.Argument(1) & e.Argument(2))
            ' Guards against a replaced or cleared third field, as in the other two handlers.
            If sender IsNot BackgroundWorker_Hydra_Ustawienia3 Then Exit Sub
            _Hydra_Wsad_Do_Tabel = Text.Encoding.Default.GetString(Odczytane_Dane, 0, Odczytane_Dane.Length)

            _Odczytane_Ustawienia_OK = True

            Select Case e.Argument(0)
                Case 1
                    _Odczytane_Ustawienia(0) = "OK"
                Case 10
                    _Odczytane_Ustawienia(1) = "OK"
                Case 100
                    _Odczytane_Ustawienia(2) = "OK"

            End Select

        Catch ex As Exception
            Select Case e.Argument(0)
                Case 1
                    _Odczytane_Ustawienia(0) = "Błąd lub brak ustawień."
                Case 10
                    _Odczytane_Ustawienia(1) = "Błąd lub brak ustawień."
                Case 100
                    _Odczytane_Ustawienia(2) = "Błąd lub brak ustawień."
            End Select

        End Try

    End Sub

    ''' <summary>
    ''' The third worker's completion runs the same sweep. A single success is enough for any of the
    ''' three handlers to mark the others as interrupted.
    ''' </summary>
    Public Sub BackgroundWorker_Hydra_Ustawienia3_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)

        If _Odczytane_Ustawienia_OK Then
            Try
                If BackgroundWorker_Hydra_Ustawienia1.IsBusy Then
                    _Odczytane_Ustawienia(0) = "przerwano"
                    BackgroundWorker_Hydra_Ustawienia1.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Hydra_Ustawienia2.IsBusy Then
                    _Odczytane_Ustawienia(1) = "przerwano"
                    BackgroundWorker_Hydra_Ustawienia2.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Hydra_Ustawienia3.IsBusy Then
                    _Odczytane_Ustawienia(2) = "przerwano"
                    BackgroundWorker_Hydra_Ustawienia3.CancelAsync()
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub

End Module
