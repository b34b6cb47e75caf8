Imports System.ComponentModel
Imports System.Net

''' <summary>
''' Module-level fields carry all state between the launcher methods and the worker handlers. A
''' second call started while an earlier one is still waiting replaces the workers and resets the
''' shared result of that earlier call.
''' </summary>
Public Module JK_FTP2

#Region "SOLLAZO Funkcje FTP w Module"

    ' Funkcje Pobieranie Listy licencji z FTP
    ' wartość funkcji Pobierz_Liste_Licencji_z_FTP_Lista
    Public Pobierz_Liste_Licencji_z_FTP_Lista As New ArrayList

    ' Zezwolenie na Thread
    Private BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1 As New BackgroundWorker
    ''' <summary>
    ''' There is one worker for each of the three servers in the listing lookup. Each call creates
    ''' them again, so the handlers attached here are not reused.
    ''' </summary>
    Private BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2 As New BackgroundWorker
    Private BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3 As New BackgroundWorker
    ''' <summary>
    ''' The wait loop and the completed handlers read this flag. While it is False, the caller keeps
    ''' waiting until none of the three workers is busy.
    ''' </summary>
    Private _Odczytane_Pobierz_Liste_Licencji_z_FTP_OK As Boolean = False

    ''' <summary>
    ''' Queries three FTP servers in parallel for their directory listings and collects every file
    ''' name containing _NIP into Pobierz_Liste_Licencji_z_FTP_Lista. It blocks the caller until the
    ''' wait loop ends, and the caller reads the result from that list after this returns.
    ''' </summary>
    Public Sub Pobierz_Liste_Licencji_z_FTP(_NIP As String)
        ' The list is replaced before any worker starts. Names from an earlier call cannot mix in,
        ' and all three workers lock the same object because it is not swapped while they run.
        Pobierz_Liste_Licencji_z_FTP_Lista = New ArrayList
        ' Zezwolenie na Thread
        BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1 = New BackgroundWorker
        BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2 = New BackgroundWorker
        BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3 = New BackgroundWorker
        ' Directory FTP Get Names of files, NIP_, search NIP for No 1 FTP
        AddHandler BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1.DoWork, AddressOf BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1_DoWork
        AddHandler BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1.RunWorkerCompleted, AddressOf BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1_RunWorkerCompleted
        ' Index 0 of the argument array is the server's base URI and index 1 is the NIP to search
        ' for; the DoWork handlers read them by these positions. The other two workers get the
        ' same layout with their own server.
        BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1.RunWorkerAsync(New String() {"ftp://ftp.mirror-one.example/", _NIP})
        ' Directory FTP Get Names of files, NIP_, search NIP for No 2 FTP
        AddHandler BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2.DoWork, AddressOf BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2_DoWork
        AddHandler BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2.RunWorkerCompleted, AddressOf BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2_RunWorkerCompleted
        BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2.RunWorkerAsync(New String() {"ftp://ftp.mirror-two.example/", _NIP})
        ' Directory FTP Get Names of files, NIP_, search NIP for No 3 FTP
        AddHandler BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3.DoWork, AddressOf BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3_DoWork
        AddHandler BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3.RunWorkerCompleted, AddressOf BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3_RunWorkerCompleted
        BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3.RunWorkerAsync(New String() {"ftp://ftp.mirror-three.example/", _NIP})
        Do While ((_Odczytane_Pobierz_Liste_Licencji_z_FTP_OK = False) And ((BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1.IsBusy = True) Or (BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2.IsBusy = True) Or (BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3.IsBusy = True)))
            ' When called from the UI thread, DoEvents keeps pumping messages while the caller
            ' waits. RunWorkerCompleted callbacks, which run on that thread, can then fire and the
            ' window stays responsive.
            Application.DoEvents()
            ' Polls every 100 ms instead of spinning, so the wait costs little CPU.
            Threading.Thread.Sleep(100)
        Loop
        ' One more pump lets completion callbacks already queued run while the worker fields still
        ' point at the workers they inspect.
        Application.DoEvents()
        ' Zezwolenie na Thread
        BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1 = Nothing
        BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2 = Nothing
        BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3 = Nothing
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread. It asks the server at e.Argument(0) for a plain directory
    ''' listing and adds each listed name that contains e.Argument(1) to the shared list.
    ''' </summary>
    Public Sub BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1_DoWork(sender As Object, e As DoWorkEventArgs)
        Try
            Dim request As FtpWebRequest = WebRequest.Create(New Uri(e.Argument(0)))
            request.UsePassive = True
            ' Bounds the GetResponse wait to 2000 ms, so an unreachable server ends this worker
            ' with an exception after about two seconds.
            request.Timeout = 2000
            ' ListDirectory returns bare entry names, one per line, which the loop below reads.
            request.Method = WebRequestMethods.Ftp.ListDirectory
            request.Credentials = New NetworkCredential("<FTP_USER>", "<FTP_PASSWORD>")
            Dim response As FtpWebResponse = request.GetResponse()
            Dim responseStream As IO.Stream = response.GetResponseStream()
            Dim _Wynik As String = ""
            Using reader As New IO.StreamReader(responseStream)
                ' Peek returns -1 at the end of the stream, so every line of the listing is read
                ' once.
                Do While reader.Peek <> -1
                    _Wynik = reader.ReadLine
                    ' This is a plain substring test. With NIP "123", the name "123_App.txt"
                    ' matches, and so would any other name containing those digits anywhere.
                    If InStr(_Wynik, e.Argument(1)) > 0 Then
                        ' All three workers add to the same list at the same time. The lock makes
                        ' the IndexOf check and the Add one step, so when two servers both list
                        ' "123_App.txt" it is stored only once.
                        SyncLock Pobierz_Liste_Licencji_z_FTP_Lista
                            If Pobierz_Liste_Licencji_z_FTP_Lista.IndexOf(_Wynik) = -1 Then
                                Pobierz_Liste_Licencji_z_FTP_Lista.Add(_Wynik)
                            End If
                        End SyncLock
                    End If
                Loop
            End Using
        Catch ex As Exception
            ' Any failure, such as a timeout, login error or missing directory, ends this server's
            ' part. Names already added before the failure stay in the list.
            oo()
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as the first listing worker, for the second server. Keep the two in
    ''' step when changing either.
    ''' </summary>
    Public Sub BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2_DoWork(sender As Object, e As DoWorkEventArgs)
        Try
            ' Directory FTP Get Names of files, NIP_, search NIP
            Dim request As FtpWebRequest = WebRequest.Create(New Uri(e.Argument(0)))
            request.UsePassive = True
            request.Timeout = 2000
            request.Method = WebRequestMethods.Ftp.ListDirectory
            request.Credentials = New NetworkCredential("<FTP_USER>", "<FTP_PASSWORD>")
            Dim response As FtpWebResponse = request.GetResponse()
            Dim responseStream As IO.Stream = response.GetResponseStream()
            Dim _Wynik As String = ""
            Using reader As New IO.StreamReader(responseStream)
                Do While reader.Peek <> -1
                    _Wynik = reader.ReadLine
                    If InStr(_Wynik, e.Argument(1)) > 0 Then
                        SyncLock Pobierz_Liste_Licencji_z_FTP_Lista
                            If Pobierz_Liste_Licencji_z_FTP_Lista.IndexOf(_Wynik) = -1 Then
                                Pobierz_Liste_Licencji_z_FTP_Lista.Add(_Wynik)
                            End If
                        End SyncLock
                    End If
                Loop
            End Using
        Catch ex As Exception
            oo()
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as the first listing worker, for the third server.
    ''' </summary>
    Public Sub BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3_DoWork(sender As Object, e As DoWorkEventArgs)
        Try
            ' Directory FTP Get Names of files, NIP_, search NIP
            Dim request As FtpWebRequest = WebRequest.Create(New Uri(e.Argument(0)))
            request.UsePassive = True
            request.Timeout = 2000
            request.Method = WebRequestMethods.Ftp.ListDirectory
            request.Credentials = New NetworkCredential("<FTP_USER>", "<FTP_PASSWORD>")
            Dim response As FtpWebResponse = request.GetResponse()
            Dim responseStream As IO.Stream = response.GetResponseStream()
            Dim _Wynik As String = ""
            Using reader As New IO.StreamReader(responseStream)
                Do While reader.Peek <> -1
                    _Wynik = reader.ReadLine
                    If InStr(_Wynik, e.Argument(1)) > 0 Then
                        SyncLock Pobierz_Liste_Licencji_z_FTP_Lista
                            If Pobierz_Liste_Licencji_z_FTP_Lista.IndexOf(_Wynik) = -1 Then
                                Pobierz_Liste_Licencji_z_FTP_Lista.Add(_Wynik)
                            End If
                        End SyncLock
                    End If
                Loop
            End Using
        Catch ex As Exception
            oo()
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the first listing worker ends. Only when the flag is True does it ask every
    ''' still-busy worker to stop. CancelAsync only sets CancellationPending on the worker.
    ''' </summary>
    Public Sub BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        If _Odczytane_Pobierz_Liste_Licencji_z_FTP_OK = True Then
            Try
                If BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1.IsBusy = True Then
                    BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
            ' Each worker is handled in its own Try, so an exception from one worker's IsBusy or
            ' CancelAsync does not skip the others.
            Try
                If BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2.IsBusy = True Then
                    BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
            Try
                If BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3.IsBusy = True Then
                    BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the first worker's completion handler, triggered when the second worker
    ''' ends.
    ''' </summary>
    Public Sub BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        If _Odczytane_Pobierz_Liste_Licencji_z_FTP_OK = True Then
            Try
                If BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1.IsBusy = True Then
                    BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
            Try
                If BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2.IsBusy = True Then
                    BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
            Try
                If BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3.IsBusy = True Then
                    BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the first worker's completion handler, triggered when the third worker
    ''' ends.
    ''' </summary>
    Public Sub BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        If _Odczytane_Pobierz_Liste_Licencji_z_FTP_OK = True Then
            Try
                If BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1.IsBusy = True Then
                    BackgroundWorker_Pobierz_Liste_Licencji_z_FTP1.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
            Try
                If BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2.IsBusy = True Then
                    BackgroundWorker_Pobierz_Liste_Licencji_z_FTP2.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
            Try
                If BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3.IsBusy = True Then
                    BackgroundWorker_Pobierz_Liste_Licencji_z_FTP3.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
        End If
    End Sub

    ' wartość funkcji FTP_Odczytaj_Licencje_Aplikacji
    Private BackgroundWorker_FTP_Odczytaj_Licencje1 As New BackgroundWorker
    ''' <summary>
    ''' These are the workers for the single-file lookup, one per server, recreated on every call
    ''' just like the listing workers.
    ''' </summary>
    Private BackgroundWorker_FTP_Odczytaj_Licencje2 As New BackgroundWorker
    Private BackgroundWorker_FTP_Odczytaj_Licencje3 As New BackgroundWorker
    ''' <summary>
    ''' Holds the shared answer of the file lookup. An empty string means no server has answered
    ''' yet, and that is also what the function returns when none does.
    ''' </summary>
    Private FTP_Odczytaj_Licencje_OK As String = ""

    ''' <summary>
    ''' Downloads the file "&lt;NIP&gt;_&lt;Aplikacja&gt;.txt" from three servers in parallel and
    ''' returns the first line of whichever download stores text first. For example, NIP "123" and
    ''' Aplikacja "App" request "123_App.txt" from each server.
    ''' </summary>
    Public Function FTP_Odczytaj_Licencje_Aplikacji(_NIP As String, _Aplikacja As String) As String

        ' Cleared before starting, so a value left over from an earlier call cannot end the wait
        ' loop at once.
        FTP_Odczytaj_Licencje_OK = ""

        ' Zezwolenie na Thread
        BackgroundWorker_FTP_Odczytaj_Licencje1 = New BackgroundWorker
        BackgroundWorker_FTP_Odczytaj_Licencje2 = New BackgroundWorker
        BackgroundWorker_FTP_Odczytaj_Licencje3 = New BackgroundWorker

        ' Metoda FTP_Odczytaj_Licencje_Aplikacji1
        AddHandler BackgroundWorker_FTP_Odczytaj_Licencje1.DoWork, AddressOf BackgroundWorker_FTP_Odczytaj_Licencje1_DoWork
        AddHandler BackgroundWorker_FTP_Odczytaj_Licencje1.RunWorkerCompleted, AddressOf BackgroundWorker_FTP_Odczytaj_Licencje1_RunWorkerCompleted
        ' Index 1 is the base URI and index 2 is the file name. DoWork joins them by plain
        ' concatenation, so the base must end with "/".
        BackgroundWorker_FTP_Odczytaj_Licencje1.RunWorkerAsync(New Object() {1, "ftp://ftp.mirror-one.example/", _NIP & "_" & _Aplikacja & ".txt"})
        ' Metoda FTP_Odczytaj_Licencje_Aplikacji2
        AddHandler BackgroundWorker_FTP_Odczytaj_Licencje2.DoWork, AddressOf BackgroundWorker_FTP_Odczytaj_Licencje2_DoWork
        AddHandler BackgroundWorker_FTP_Odczytaj_Licencje2.RunWorkerCompleted, AddressOf BackgroundWorker_FTP_Odczytaj_Licencje2_RunWorkerCompleted
        BackgroundWorker_FTP_Odczytaj_Licencje2.RunWorkerAsync(New Object() {10, "ftp://ftp.mirror-two.example/", _NIP & "_" & _Aplikacja & ".txt"})
        ' Metoda FTP_Odczytaj_Licencje_Aplikacji3
        AddHandler BackgroundWorker_FTP_Odczytaj_Licencje3.DoWork, AddressOf BackgroundWorker_FTP_Odczytaj_Licencje3_DoWork
        AddHandler BackgroundWorker_FTP_Odczytaj_Licencje3.RunWorkerCompleted, AddressOf BackgroundWorker_FTP_Odczytaj_Licencje3_RunWorkerCompleted
        BackgroundWorker_FTP_Odczytaj_Licencje3.RunWorkerAsync(New Object() {100, "ftp://ftp.mirror-three.example/", _NIP & "_" & _Aplikacja & ".txt"})

        ' Czekanie na koniec Proces
        Do While (FTP_Odczytaj_Licencje_OK = "") And ((BackgroundWorker_FTP_Odczytaj_Licencje1.IsBusy = True) Or (BackgroundWorker_FTP_Odczytaj_Licencje2.IsBusy = True) Or (BackgroundWorker_FTP_Odczytaj_Licencje3.IsBusy = True))
            ' The loop exits as soon as any worker has stored a non-empty text, or once all three
            ' workers have finished without one.
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        Loop
        ' Zezwolenie na Thread
        Application.DoEvents()
        ' Clears the worker references after the wait, in the same way as the listing lookup.
        BackgroundWorker_FTP_Odczytaj_Licencje1 = Nothing
        BackgroundWorker_FTP_Odczytaj_Licencje2 = Nothing
        BackgroundWorker_FTP_Odczytaj_Licencje3 = Nothing

        ' TO AND TO END : Result Funkcja
        Return FTP_Odczytaj_Licencje_OK

    End Function

    ''' <summary>
    ''' Runs on a thread-pool thread. WebClient sees the ftp scheme in the URI, logs in with the
    ''' given credentials and reads the whole file into memory.
    ''' </summary>
    Public Sub BackgroundWorker_FTP_Odczytaj_Licencje1_DoWork(sender As Object, e As DoWorkEventArgs)
        Try
            Dim _Pobrane_Bajty As Byte()
            Dim wc As New WebClient
            wc.Credentials = New NetworkCredential("<FTP_USER>", "<FTP_PASSWORD>")
            ' A missing file or an unreachable server throws here. The empty Catch then leaves the
            ' shared value unchanged, so another server can still supply the answer.
            _Pobrane_Bajty = wc.DownloadData(e.Argument(1) & e.Argument(2))
            ' Decodes the downloaded bytes as UTF-8 text.
            Dim _Wynik_Txt As String = System.Text.Encoding.UTF8.GetString(_Pobrane_Bajty, 0, _Pobrane_Bajty.Length)
            ' vbNewLine is CR followed by LF, so this test only finds files with Windows line
            ' endings.
            If InStr(_Wynik_Txt, vbNewLine) > 0 Then
                ' Keeps only the text before the first CR. For example, "ABC" CR LF "DEF" becomes
                ' "ABC". A file with LF-only line endings skips this branch and is stored whole.
                FTP_Odczytaj_Licencje_OK = _Wynik_Txt.Split(vbCr)(0)
            Else
                ' A file without a CR LF is stored as it is. An empty file stores "", which does
                ' not count as an answer, so the wait goes on.
                FTP_Odczytaj_Licencje_OK = _Wynik_Txt
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as the first download worker, for the second server. Whichever worker
    ''' writes last overwrites the shared value.
    ''' </summary>
    Public Sub BackgroundWorker_FTP_Odczytaj_Licencje2_DoWork(sender As Object, e As DoWorkEventArgs)
        Try
            Dim _Pobrane_Bajty As Byte()
            Dim wc As New WebClient
            wc.Credentials = New NetworkCredential("<FTP_USER>", "<FTP_PASSWORD>")
            _Pobrane_Bajty = wc.DownloadData(e.Argument(1) & e.Argument(2))
            Dim _Wynik_Txt As String = System.Text.Encoding.UTF8.GetString(_Pobrane_Bajty, 0, _Pobrane_Bajty.Length)
            If InStr(_Wynik_Txt, vbNewLine) > 0 Then
                FTP_Odczytaj_Licencje_OK = _Wynik_Txt.Split(vbCr)(0)
            Else
                FTP_Odczytaj_Licencje_OK = _Wynik_Txt
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as the first download worker, for the third server.
    ''' </summary>
    Public Sub BackgroundWorker_FTP_Odczytaj_Licencje3_DoWork(sender As Object, e As DoWorkEventArgs)
        Try
            Dim _Pobrane_Bajty As Byte()
            Dim wc As New WebClient
            wc.Credentials = New NetworkCredential("<FTP_USER>", "<FTP_PASSWORD>")
            _Pobrane_Bajty = wc.DownloadData(e.Argument(1) & e.Argument(2))
            Dim _Wynik_Txt As String = System.Text.Encoding.UTF8.GetString(_Pobrane_Bajty, 0, _Pobrane_Bajty.Length)
            If InStr(_Wynik_Txt, vbNewLine) > 0 Then
                FTP_Odczytaj_Licencje_OK = _Wynik_Txt.Split(vbCr)(0)
            Else
                FTP_Odczytaj_Licencje_OK = _Wynik_Txt
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the first download worker ends. Once a non-empty answer exists, it asks any worker
    ''' still busy to cancel, each in its own Try so one failure does not skip the rest.
    ''' </summary>
    Public Sub BackgroundWorker_FTP_Odczytaj_Licencje1_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        If FTP_Odczytaj_Licencje_OK <> "" Then
            Try
                If BackgroundWorker_FTP_Odczytaj_Licencje1.IsBusy = True Then
                    BackgroundWorker_FTP_Odczytaj_Licencje1.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
            Try
                If BackgroundWorker_FTP_Odczytaj_Licencje2.IsBusy = True Then
                    BackgroundWorker_FTP_Odczytaj_Licencje2.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
            Try
                If BackgroundWorker_FTP_Odczytaj_Licencje3.IsBusy = True Then
                    BackgroundWorker_FTP_Odczytaj_Licencje3.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the first download worker's completion handler, triggered when the second
    ''' worker ends.
    ''' </summary>
    Public Sub BackgroundWorker_FTP_Odczytaj_Licencje2_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        If FTP_Odczytaj_Licencje_OK <> "" Then
            Try
                If BackgroundWorker_FTP_Odczytaj_Licencje1.IsBusy = True Then
                    BackgroundWorker_FTP_Odczytaj_Licencje1.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
            Try
                If BackgroundWorker_FTP_Odczytaj_Licencje2.IsBusy = True Then
                    BackgroundWorker_FTP_Odczytaj_Licencje2.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
            Try
                If BackgroundWorker_FTP_Odczytaj_Licencje3.IsBusy = True Then
                    BackgroundWorker_FTP_Odczytaj_Licencje3.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the first download worker's completion handler, triggered when the third
    ''' worker ends.
    ''' </summary>
    Public Sub BackgroundWorker_FTP_Odczytaj_Licencje3_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs)
        If FTP_Odczytaj_Licencje_OK <> "" Then
            Try
                If BackgroundWorker_FTP_Odczytaj_Licencje1.IsBusy = True Then
                    BackgroundWorker_FTP_Odczytaj_Licencje1.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
            Try
                If BackgroundWorker_FTP_Odczytaj_Licencje2.IsBusy = True Then
                    BackgroundWorker_FTP_Odczytaj_Licencje2.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
            Try
                If BackgroundWorker_FTP_Odczytaj_Licencje3.IsBusy = True Then
                    BackgroundWorker_FTP_Odczytaj_Licencje3.CancelAsync()
                End If
            Catch ExS As Exception
            End Try
        End If
    End Sub
#End Region

End Module
