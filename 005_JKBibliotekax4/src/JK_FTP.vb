Imports System.Net

Public Module JK_FTP

    ''' <summary>
    ''' Names collected from the directory listings of all three servers, each name kept once. It is
    ''' replaced with a new list at every Pobierz_Liste_Plikow_FTP call, and Nowsza_Lepsza_Wersje
    ''' searches whatever this list holds at the moment it is called, so it finds nothing until a
    ''' listing has finished.
    ''' </summary>
    Public Lista_Aplikacji_Na_FTP As New ArrayList
    ''' <summary>
    ''' The unnumbered pair holds the combined result; the pairs ending in 1, 2 and 3 belong to the
    ''' first, second and third server worker. "Lepsza" counts archives with the same first three
    ''' version parts and a higher fourth part; "Nowsza" counts archives whose first three parts are
    ''' higher.
    ''' </summary>
    Dim Dirlist_APL_Lepsza As Integer = 0
    Dim Dirlist_APL_Nowsza As Integer = 0
    Dim Dirlist_APL_Lepsza1 As Integer = 0
    Dim Dirlist_APL_Nowsza1 As Integer = 0
    Dim Dirlist_APL_Lepsza2 As Integer = 0
    Dim Dirlist_APL_Nowsza2 As Integer = 0
    Dim Dirlist_APL_Lepsza3 As Integer = 0
    Dim Dirlist_APL_Nowsza3 As Integer = 0


    ''' <summary>
    ''' One worker per server for the directory listing. Pobierz_Liste_Plikow_FTP replaces these
    ''' with new instances on every call, and the completion handlers read the fields, so they
    ''' always check the workers of the latest call.
    ''' </summary>
    Private BackgroundWorker_Dirlist1 As New ComponentModel.BackgroundWorker
    Private BackgroundWorker_Dirlist2 As New ComponentModel.BackgroundWorker
    Private BackgroundWorker_Dirlist3 As New ComponentModel.BackgroundWorker

    Private _Godzina_Startu_Pobierz_Liste_Plikow_FTP As DateTime = Now
    ''' <summary>
    ''' Starts one directory listing per server in parallel, then blocks the caller until all three
    ''' workers are idle or the 30 second limit passes. The workers fill Lista_Aplikacji_Na_FTP and
    ''' their own counters, and the last completion handler to run merges the counters and may show
    ''' the dialog about older versions. If the limit passes first, the workers keep running and
    ''' that handler still runs later.
    ''' </summary>
    Public Sub Pobierz_Liste_Plikow_FTP()
        _Godzina_Startu_Pobierz_Liste_Plikow_FTP = Now
        Lista_Aplikacji_Na_FTP = New ArrayList


        ' DoWork only ever increments the counters, so they must start at zero here or counts from
        ' an earlier call would be added to the new ones.
        Dirlist_APL_Lepsza = 0
        Dirlist_APL_Nowsza = 0
        Dirlist_APL_Lepsza1 = 0
        Dirlist_APL_Nowsza1 = 0
        Dirlist_APL_Lepsza2 = 0
        Dirlist_APL_Nowsza2 = 0
        Dirlist_APL_Lepsza3 = 0
        Dirlist_APL_Nowsza3 = 0

        ' New instances are needed because AddHandler on a reused worker would attach the same
        ' handler again, and each run would then execute DoWork and the completion handler more
        ' than once.
        BackgroundWorker_Dirlist1 = New ComponentModel.BackgroundWorker
        BackgroundWorker_Dirlist2 = New ComponentModel.BackgroundWorker
        BackgroundWorker_Dirlist3 = New ComponentModel.BackgroundWorker

        AddHandler BackgroundWorker_Dirlist1.DoWork, AddressOf BackgroundWorker_Dirlist1_DoWork
        AddHandler BackgroundWorker_Dirlist1.RunWorkerCompleted, AddressOf BackgroundWorker_Dirlist1_RunWorkerCompleted
        ' The argument is a one-element string array, and DoWork reads the directory URI from
        ' e.Argument(0). The three calls differ only in the server and in which worker and
        ' handlers they use.
        BackgroundWorker_Dirlist1.RunWorkerAsync(New String() {"ftp://ftp.server1.example/Aplikacje/Starsze_wersje_Aplikacji/"})

        AddHandler BackgroundWorker_Dirlist2.DoWork, AddressOf BackgroundWorker_Dirlist2_DoWork
        AddHandler BackgroundWorker_Dirlist2.RunWorkerCompleted, AddressOf BackgroundWorker_Dirlist2_RunWorkerCompleted
        BackgroundWorker_Dirlist2.RunWorkerAsync(New String() {"ftp://ftp.server2.example/Aplikacje/Starsze_wersje_Aplikacji/"})

        AddHandler BackgroundWorker_Dirlist3.DoWork, AddressOf BackgroundWorker_Dirlist3_DoWork
        AddHandler BackgroundWorker_Dirlist3.RunWorkerCompleted, AddressOf BackgroundWorker_Dirlist3_RunWorkerCompleted
        BackgroundWorker_Dirlist3.RunWorkerAsync(New String() {"ftp://ftp.server3.example/Aplikacje/Starsze_wersje_Aplikacji/"})

        ' Application.DoEvents keeps the window responsive and, when this runs on the UI thread,
        ' lets the RunWorkerCompleted handlers run inside the loop. With a 100 ms sleep per pass,
        ' the loop exits once every worker is idle or once DateDiff reports more than 30 whole
        ' seconds, which is about 31 seconds after the start.
        While (BackgroundWorker_Dirlist1.IsBusy Or BackgroundWorker_Dirlist2.IsBusy Or BackgroundWorker_Dirlist3.IsBusy) = True
            Application.DoEvents()
            System.Threading.Thread.Sleep(100)
            If DateDiff(DateInterval.Second, _Godzina_Startu_Pobierz_Liste_Plikow_FTP, Now) > 30 Then Exit While
        End While


    End Sub

    ''' <summary>
    ''' Lists one server directory anonymously. For every name not yet listed, it adds the name to
    ''' the shared list. For every archive that belongs to this assembly, it compares the archive's
    ''' version with the running version and increments the counters ending in 1.
    ''' </summary>
    Public Sub BackgroundWorker_Dirlist1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try


            ' ListDirectory returns bare file names, one per line. Passive mode is used, and the
            ' 2000 ms timeout applies to getting the response. A connection or login failure
            ' throws here and goes straight to the catch, leaving the counters at zero.
            Dim request As Net.FtpWebRequest = Net.WebRequest.Create(New Uri(e.Argument(0)))
            request.UsePassive = True
            request.Timeout = 2000
            request.Method = Net.WebRequestMethods.Ftp.ListDirectory
            request.Credentials = New System.Net.NetworkCredential("anonymous", "")
            Dim response As Net.FtpWebResponse = request.GetResponse()
            Dim responseStream As IO.Stream = response.GetResponseStream()
            Dim linia_tekstu_z_pliku1 As String = ""
            Dim wersja_aplikacja As String = Format(My.Application.Info.Version.Major, "0000") & Format(My.Application.Info.Version.Minor, "0000") & Format(My.Application.Info.Version.Build, "0000") & Format(My.Application.Info.Version.Revision, "0000")
            Using reader As New IO.StreamReader(responseStream)
                While reader.Peek <> -1
                    linia_tekstu_z_pliku1 = reader.ReadLine()

                    ' All three workers add to this same list. The IndexOf check keeps each name
                    ' once, so the list ends up as the union of the three listings.
                    If Lista_Aplikacji_Na_FTP.IndexOf(linia_tekstu_z_pliku1) = -1 Then
                        Lista_Aplikacji_Na_FTP.Add(linia_tekstu_z_pliku1)
                    End If

                    ' A name counts only if it contains ".7z" and the assembly name followed by
                    ' "_v". InStrRev returning a value above zero here just means the text was
                    ' found somewhere in the name.
                    If (InStrRev(linia_tekstu_z_pliku1, ".7z") > 0 And InStr(linia_tekstu_z_pliku1, My.Application.Info.AssemblyName.Trim & "_v") > 0) Then

                        ' Removing the prefix and the extension leaves the underscore-separated
                        ' parts. For example, "App_v1_2_3_7.7z" gives "1_2_3_7" and then
                        ' "0001000200030007". Exactly four numeric parts are expected: fewer
                        ' parts, or a part CInt cannot read, throws. The catch then ends the
                        ' listing for this server, keeping whatever was counted before that line.
                        Dim _wersja_pliku As String = linia_tekstu_z_pliku1.Replace(My.Application.Info.AssemblyName.Trim & "_v", "").Replace(".7z", "")
                        Dim _wersja_split As String() = _wersja_pliku.Split("_")
                        Dim wersja_pliku As String = Format(CInt(_wersja_split(0)), "0000") & Format(CInt(_wersja_split(1)), "0000") & Format(CInt(_wersja_split(2)), "0000") & Format(CInt(_wersja_split(3)), "0000")

                        ' Worked example: the running version "0001000200030004" and the file
                        ' "0001000200030007" share the first 12 characters, and "0004" < "0007",
                        ' so this counts as a better build of the same version.
                        If Mid(wersja_aplikacja, 1, 12) = Mid(wersja_pliku, 1, 12) And Mid(wersja_aplikacja, 13, 4) < Mid(wersja_pliku, 13, 4) Then
                            Dirlist_APL_Lepsza1 += 1
                        End If

                        If Mid(wersja_aplikacja, 1, 12) < Mid(wersja_pliku, 1, 12) Then
                            Dirlist_APL_Nowsza1 += 1
                        End If
                    End If
                End While
            End Using
        Catch EX As Exception
            ' Any exception, including a timeout, a refused login or a badly formed archive name,
            ' ends this server's scan at that point. It then calls oo, and the worker completes
            ' normally.
            oo()
        End Try
    End Sub

    ''' <summary>
    ''' Same listing and comparison as the first worker, but it increments the counters ending in 2.
    ''' The three DoWork bodies must be changed together to keep them consistent.
    ''' </summary>
    Public Sub BackgroundWorker_Dirlist2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim request As Net.FtpWebRequest = Net.WebRequest.Create(New Uri(e.Argument(0)))
            request.UsePassive = True
            request.Timeout = 2000
            request.Method = Net.WebRequestMethods.Ftp.ListDirectory
            request.Credentials = New System.Net.NetworkCredential("anonymous", "")
            Dim response As Net.FtpWebResponse = request.GetResponse()
            Dim responseStream As IO.Stream = response.GetResponseStream()
            Dim linia_tekstu_z_pliku1 As String = ""
            Dim wersja_aplikacja As String = Format(My.Application.Info.Version.Major, "0000") & Format(My.Application.Info.Version.Minor, "0000") & Format(My.Application.Info.Version.Build, "0000") & Format(My.Application.Info.Version.Revision, "0000")
            Using reader As New IO.StreamReader(responseStream)
                While reader.Peek <> -1
                    linia_tekstu_z_pliku1 = reader.ReadLine()

                    If Lista_Aplikacji_Na_FTP.IndexOf(linia_tekstu_z_pliku1) = -1 Then
                        Lista_Aplikacji_Na_FTP.Add(linia_tekstu_z_pliku1)
                    End If

                    If (InStrRev(linia_tekstu_z_pliku1, ".7z") > 0 And InStr(linia_tekstu_z_pliku1, My.Application.Info.AssemblyName.Trim & "_v") > 0) Then

                        Dim _wersja_pliku As String = linia_tekstu_z_pliku1.Replace(My.Application.Info.AssemblyName.Trim & "_v", "").Replace(".7z", "")
                        Dim _wersja_split As String() = _wersja_pliku.Split("_")
                        Dim wersja_pliku As String = Format(CInt(_wersja_split(0)), "0000") & Format(CInt(_wersja_split(1)), "0000") & Format(CInt(_wersja_split(2)), "0000") & Format(CInt(_wersja_split(3)), "0000")

                        If Mid(wersja_aplikacja, 1, 12) = Mid(wersja_pliku, 1, 12) And Mid(wersja_aplikacja, 13, 4) < Mid(wersja_pliku, 13, 4) Then
                            Dirlist_APL_Lepsza2 += 1
                        End If

                        If Mid(wersja_aplikacja, 1, 12) < Mid(wersja_pliku, 1, 12) Then
                            Dirlist_APL_Nowsza2 += 1
                        End If
                    End If
                End While
            End Using
        Catch EX As Exception
            oo()
        End Try

    End Sub

    ''' <summary>
    ''' Same listing and comparison as the first worker, but it increments the counters ending in 3.
    ''' </summary>
    Public Sub BackgroundWorker_Dirlist3_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim request As Net.FtpWebRequest = Net.WebRequest.Create(New Uri(e.Argument(0)))
            request.UsePassive = True
            request.Timeout = 2000
            request.Method = Net.WebRequestMethods.Ftp.ListDirectory
            request.Credentials = New System.Net.NetworkCredential("anonymous", "")
            Dim response As Net.FtpWebResponse = request.GetResponse()
            Dim responseStream As IO.Stream = response.GetResponseStream()
            Dim linia_tekstu_z_pliku1 As String = ""
            Dim wersja_aplikacja As String = Format(My.Application.Info.Version.Major, "0000") & Format(My.Application.Info.Version.Minor, "0000") & Format(My.Application.Info.Version.Build, "0000") & Format(My.Application.Info.Version.Revision, "0000")
            Using reader As New IO.StreamReader(responseStream)
                While reader.Peek <> -1
                    linia_tekstu_z_pliku1 = reader.ReadLine()

                    If Lista_Aplikacji_Na_FTP.IndexOf(linia_tekstu_z_pliku1) = -1 Then
                        Lista_Aplikacji_Na_FTP.Add(linia_tekstu_z_pliku1)
                    End If

                    If (InStrRev(linia_tekstu_z_pliku1, ".7z") > 0 And InStr(linia_tekstu_z_pliku1, My.Application.Info.AssemblyName.Trim & "_v") > 0) Then

                        Dim _wersja_pliku As String = linia_tekstu_z_pliku1.Replace(My.Application.Info.AssemblyName.Trim & "_v", "").Replace(".7z", "")
                        Dim _wersja_split As String() = _wersja_pliku.Split("_")
                        Dim wersja_pliku As String = Format(CInt(_wersja_split(0)), "0000") & Format(CInt(_wersja_split(1)), "0000") & Format(CInt(_wersja_split(2)), "0000") & Format(CInt(_wersja_split(3)), "0000")

                        If Mid(wersja_aplikacja, 1, 12) = Mid(wersja_pliku, 1, 12) And Mid(wersja_aplikacja, 13, 4) < Mid(wersja_pliku, 13, 4) Then
                            Dirlist_APL_Lepsza3 += 1
                        End If

                        If Mid(wersja_aplikacja, 1, 12) < Mid(wersja_pliku, 1, 12) Then
                            Dirlist_APL_Nowsza3 += 1
                        End If
                    End If
                End While
            End Using
        Catch EX As Exception
            oo()
        End Try
    End Sub

    ''' <summary>
    ''' Only acts when all three workers are idle. A worker's own IsBusy is already false when its
    ''' completion handler runs, so normally only the handler that runs last passes this check. It
    ''' keeps the largest count of each kind across the three servers rather than the sum. For
    ''' example, per-server "Lepsza" counts of 2, 3 and 0 give 3.
    ''' </summary>
    Public Sub BackgroundWorker_Dirlist1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If BackgroundWorker_Dirlist1.IsBusy = False And BackgroundWorker_Dirlist2.IsBusy = False And BackgroundWorker_Dirlist3.IsBusy = False Then
            Dirlist_APL_Lepsza = Dirlist_APL_Lepsza1
            If Dirlist_APL_Lepsza < Dirlist_APL_Lepsza2 Then Dirlist_APL_Lepsza = Dirlist_APL_Lepsza2
            If Dirlist_APL_Lepsza < Dirlist_APL_Lepsza3 Then Dirlist_APL_Lepsza = Dirlist_APL_Lepsza3
            Dirlist_APL_Nowsza = Dirlist_APL_Nowsza1
            If Dirlist_APL_Nowsza < Dirlist_APL_Nowsza2 Then Dirlist_APL_Nowsza = Dirlist_APL_Nowsza2
            If Dirlist_APL_Nowsza < Dirlist_APL_Nowsza3 Then Dirlist_APL_Nowsza = Dirlist_APL_Nowsza3

            ' The dialog opens only when at least one better or newer archive was found. The
            ' message includes only the counts that are above zero.
            If (Dirlist_APL_Lepsza > 0 Or Dirlist_APL_Nowsza > 0) Then
                If JK_Komunikat(_Tlo.Szary, _Ikona.ICO_Informacja, "", "|Używasz starej wersji aplikacji!|" & IIf(Dirlist_APL_Lepsza > 0, "|jest " & Dirlist_APL_Lepsza & " lepszych wersji", "") & IIf(Dirlist_APL_Nowsza > 0, "|jest " & Dirlist_APL_Nowsza & " nowszych wersji", "") & ".", "Otwórz stronę pobierania", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Zamknij, True, -1, DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak) = DialogResult.OK Then
                    ' Choosing OK stores "Nie" for this setting. The license functions read this
                    ' same setting before calling Pobierz_Liste_Plikow_FTP, so the version check
                    ' stops running on later starts. Any failure to open the download page is
                    ' ignored.
                    Rejestr_Zapisz("Pokazuj informacja o nowszych/lepszych wersjach <Tak/Nie>", "Nie", False)
                    Try
                        Process.Start("http://download.server1.example")
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same merge and dialog as the first worker's completion handler. Whichever of the three
    ''' handlers runs last does the work.
    ''' </summary>
    Public Sub BackgroundWorker_Dirlist2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If BackgroundWorker_Dirlist1.IsBusy = False And BackgroundWorker_Dirlist2.IsBusy = False And BackgroundWorker_Dirlist3.IsBusy = False Then
            Dirlist_APL_Lepsza = Dirlist_APL_Lepsza1
            If Dirlist_APL_Lepsza < Dirlist_APL_Lepsza2 Then Dirlist_APL_Lepsza = Dirlist_APL_Lepsza2
            If Dirlist_APL_Lepsza < Dirlist_APL_Lepsza3 Then Dirlist_APL_Lepsza = Dirlist_APL_Lepsza3
            Dirlist_APL_Nowsza = Dirlist_APL_Nowsza1
            If Dirlist_APL_Nowsza < Dirlist_APL_Nowsza2 Then Dirlist_APL_Nowsza = Dirlist_APL_Nowsza2
            If Dirlist_APL_Nowsza < Dirlist_APL_Nowsza3 Then Dirlist_APL_Nowsza = Dirlist_APL_Nowsza3
            If (Dirlist_APL_Lepsza > 0 Or Dirlist_APL_Nowsza > 0) Then
                If JK_Komunikat(_Tlo.Szary, _Ikona.ICO_Informacja, "", "|Używasz starej wersji aplikacji!|" & IIf(Dirlist_APL_Lepsza > 0, "|jest " & Dirlist_APL_Lepsza & " lepszych wersji", "") & IIf(Dirlist_APL_Nowsza > 0, "|jest " & Dirlist_APL_Nowsza & " nowszych wersji", "") & ".", "Otwórz stronę pobierania", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Zamknij, True, -1, DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak) = DialogResult.OK Then
                    Rejestr_Zapisz("Pokazuj informacja o nowszych/lepszych wersjach <Tak/Nie>", "Nie", False)
                    Try
                        Process.Start("http://download.server1.example")
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same merge and dialog as the first worker's completion handler, for the third worker.
    ''' </summary>
    Public Sub BackgroundWorker_Dirlist3_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If BackgroundWorker_Dirlist1.IsBusy = False And BackgroundWorker_Dirlist2.IsBusy = False And BackgroundWorker_Dirlist3.IsBusy = False Then
            Dirlist_APL_Lepsza = Dirlist_APL_Lepsza1
            If Dirlist_APL_Lepsza < Dirlist_APL_Lepsza2 Then Dirlist_APL_Lepsza = Dirlist_APL_Lepsza2
            If Dirlist_APL_Lepsza < Dirlist_APL_Lepsza3 Then Dirlist_APL_Lepsza = Dirlist_APL_Lepsza3
            Dirlist_APL_Nowsza = Dirlist_APL_Nowsza1
            If Dirlist_APL_Nowsza < Dirlist_APL_Nowsza2 Then Dirlist_APL_Nowsza = Dirlist_APL_Nowsza2
            If Dirlist_APL_Nowsza < Dirlist_APL_Nowsza3 Then Dirlist_APL_Nowsza = Dirlist_APL_Nowsza3
            If (Dirlist_APL_Lepsza > 0 Or Dirlist_APL_Nowsza > 0) Then
                If JK_Komunikat(_Tlo.Szary, _Ikona.ICO_Informacja, "", "|Używasz starej wersji aplikacji!|" & IIf(Dirlist_APL_Lepsza > 0, "|jest " & Dirlist_APL_Lepsza & " lepszych wersji", "") & IIf(Dirlist_APL_Nowsza > 0, "|jest " & Dirlist_APL_Nowsza & " nowszych wersji", "") & ".", "Otwórz stronę pobierania", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Zamknij, True, -1, DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak) = DialogResult.OK Then
                    Rejestr_Zapisz("Pokazuj informacja o nowszych/lepszych wersjach <Tak/Nie>", "Nie", False)
                    Try
                        Process.Start("http://download.server1.example")
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Searches Lista_Aplikacji_Na_FTP for archives named after _Nazwa_Aplikacji, comparing each
    ''' against _Obecna_Wersja, which is given with underscores such as "1_2_3_4". It returns two
    ''' phrases joined by "#": the first says whether a better version (same first three parts,
    ''' higher fourth) exists, and the second whether a newer one exists. Each phrase names a dotted
    ''' version when one was found.
    ''' </summary>
    Public Function Nowsza_Lepsza_Wersje(ByVal _Nazwa_Aplikacji As String, ByVal _Obecna_Wersja As String) As String

        Dim Lepsza_Wersja As String = ""
        Dim Nowsza_Wersja As String = ""

        _Obecna_Wersja = _Obecna_Wersja.ToUpper

        If _Obecna_Wersja.Trim = "" Then
            _Obecna_Wersja = Format(0, "0000") & Format(0, "0000") & Format(0, "0000") & Format(0, "0000")
        Else
            ' Missing parts are padded with zeros. For example, "2_1" becomes "0002000100000000".
            ' With five or more parts no branch matches and the value stays empty. An empty string
            ' compares lower than any found version, so every matching archive then counts as
            ' newer. A part that CInt cannot read throws out of this function.
            Dim _Wersja_Obecna1 As String() = _Obecna_Wersja.Split("_")
            _Obecna_Wersja = ""
            If _Wersja_Obecna1.Length = 1 Then
                _Obecna_Wersja = Format(CInt(_Wersja_Obecna1(0)), "0000") & Format(0, "0000") & Format(0, "0000") & Format(0, "0000")
            ElseIf _Wersja_Obecna1.Length = 2 Then
                _Obecna_Wersja = Format(CInt(_Wersja_Obecna1(0)), "0000") & Format(CInt(_Wersja_Obecna1(1)), "0000") & Format(0, "0000") & Format(0, "0000")
            ElseIf _Wersja_Obecna1.Length = 3 Then
                _Obecna_Wersja = Format(CInt(_Wersja_Obecna1(0)), "0000") & Format(CInt(_Wersja_Obecna1(1)), "0000") & Format(CInt(_Wersja_Obecna1(2)), "0000") & Format(0, "0000")
            ElseIf _Wersja_Obecna1.Length = 4 Then
                _Obecna_Wersja = Format(CInt(_Wersja_Obecna1(0)), "0000") & Format(CInt(_Wersja_Obecna1(1)), "0000") & Format(CInt(_Wersja_Obecna1(2)), "0000") & Format(CInt(_Wersja_Obecna1(3)), "0000")
            End If
        End If

        _Nazwa_Aplikacji = _Nazwa_Aplikacji.ToUpper

        ' The match on the name prefix ignores case. If no listing has been run, or it found
        ' nothing, the array is empty and both halves of the result say "Brak".
        Dim _lista As Object = Array.FindAll(Lista_Aplikacji_Na_FTP.ToArray(), Function(x) x.ToUpper.StartsWith(_Nazwa_Aplikacji.ToUpper))

        ' Sorting and then reversing gives descending string order. Each match below overwrites
        ' its result variable, so the version reported is the one from the last match in this
        ' order, not the first.
        Array.Sort(_lista)
        Array.Reverse(_lista)

        For Each _Nazwa_Aplikacji_Na_FTP As String In _lista
            _Nazwa_Aplikacji_Na_FTP = _Nazwa_Aplikacji_Na_FTP.ToUpper
            ' Everything has been uppercased, so the extension and the "_V" marker are searched in
            ' uppercase.
            If InStrRev(_Nazwa_Aplikacji_Na_FTP, ".7Z") > 0 And InStrRev(_Nazwa_Aplikacji_Na_FTP, _Nazwa_Aplikacji.Trim & "_V") > 0 Then
                Try
                    ' Example: for the name "APP", the entry "APP_V1_2_3_7.7Z" becomes "1_2_3_7".
                    ' It is split on "_" and padded the same way as the current version, so both
                    ' are 16-digit strings.
                    Dim _wersja_pliku As String = Replace(Replace(_Nazwa_Aplikacji_Na_FTP, _Nazwa_Aplikacji.Trim & "_V", ""), ".7Z", "")
                    Dim _wersja_znalezionego_pliku_podzielona As String() = _wersja_pliku.Split("_")
                    Dim _wersja_znalezionego_pliku As String = ""
                    If _wersja_znalezionego_pliku_podzielona.Length = 1 Then
                        _wersja_znalezionego_pliku = Format(CInt(_wersja_znalezionego_pliku_podzielona(0)), "0000") & Format(0, "0000") & Format(0, "0000") & Format(0, "0000")
                    ElseIf _wersja_znalezionego_pliku_podzielona.Length = 2 Then
                        _wersja_znalezionego_pliku = Format(CInt(_wersja_znalezionego_pliku_podzielona(0)), "0000") & Format(CInt(_wersja_znalezionego_pliku_podzielona(1)), "0000") & Format(0, "0000") & Format(0, "0000")
                    ElseIf _wersja_znalezionego_pliku_podzielona.Length = 3 Then
                        _wersja_znalezionego_pliku = Format(CInt(_wersja_znalezionego_pliku_podzielona(0)), "0000") & Format(CInt(_wersja_znalezionego_pliku_podzielona(1)), "0000") & Format(CInt(_wersja_znalezionego_pliku_podzielona(2)), "0000") & Format(0, "0000")
                    ElseIf _wersja_znalezionego_pliku_podzielona.Length = 4 Then
                        _wersja_znalezionego_pliku = Format(CInt(_wersja_znalezionego_pliku_podzielona(0)), "0000") & Format(CInt(_wersja_znalezionego_pliku_podzielona(1)), "0000") & Format(CInt(_wersja_znalezionego_pliku_podzielona(2)), "0000") & Format(CInt(_wersja_znalezionego_pliku_podzielona(3)), "0000")
                    End If

                    ' Better: the first 12 digits are equal and the last four are higher, which is
                    ' the same rule the listing workers use.
                    If Mid(_Obecna_Wersja, 1, 12) = Mid(_wersja_znalezionego_pliku, 1, 12) And Mid(_Obecna_Wersja, 13, 4) < Mid(_wersja_znalezionego_pliku, 13, 4) Then
                        Try
                            If _wersja_znalezionego_pliku_podzielona.Length = 1 Then
                                Lepsza_Wersja = Format(CInt(_wersja_znalezionego_pliku_podzielona(0)), "###0") & "." & Format(0, "###0") & "." & Format(0, "###0") & "." & Format(0, "###0")
                            ElseIf _wersja_znalezionego_pliku_podzielona.Length = 2 Then
                                Lepsza_Wersja = Format(CInt(_wersja_znalezionego_pliku_podzielona(0)), "###0") & "." & Format(CInt(_wersja_znalezionego_pliku_podzielona(1)), "###0") & "." & Format(0, "###0") & "." & Format(0, "###0")
                            ElseIf _wersja_znalezionego_pliku_podzielona.Length = 3 Then
                                Lepsza_Wersja = Format(CInt(_wersja_znalezionego_pliku_podzielona(0)), "###0") & "." & Format(CInt(_wersja_znalezionego_pliku_podzielona(1)), "###0") & "." & Format(CInt(_wersja_znalezionego_pliku_podzielona(2)), "###0") & "." & Format(0, "###0")
                            ElseIf _wersja_znalezionego_pliku_podzielona.Length = 4 Then
                                Lepsza_Wersja = Format(CInt(_wersja_znalezionego_pliku_podzielona(0)), "###0") & "." & Format(CInt(_wersja_znalezionego_pliku_podzielona(1)), "###0") & "." & Format(CInt(_wersja_znalezionego_pliku_podzielona(2)), "###0") & "." & Format(CInt(_wersja_znalezionego_pliku_podzielona(3)), "###0")
                            End If
                        Catch ex As Exception
                            oo()
                        End Try
                    End If

                    ' Newer: the first 12 digits of the archive compare higher than those of the
                    ' current version, whatever the fourth part is.
                    If Mid(_Obecna_Wersja, 1, 12) < Mid(_wersja_znalezionego_pliku, 1, 12) Then
                        Try
                            If _wersja_znalezionego_pliku_podzielona.Length = 1 Then
                                Nowsza_Wersja = Format(CInt(_wersja_znalezionego_pliku_podzielona(0)), "###0") & "." & Format(0, "###0") & "." & Format(0, "###0") & "." & Format(0, "###0")
                            ElseIf _wersja_znalezionego_pliku_podzielona.Length = 2 Then
                                Nowsza_Wersja = Format(CInt(_wersja_znalezionego_pliku_podzielona(0)), "###0") & "." & Format(CInt(_wersja_znalezionego_pliku_podzielona(1)), "###0") & "." & Format(0, "###0") & "." & Format(0, "###0")
                            ElseIf _wersja_znalezionego_pliku_podzielona.Length = 3 Then
                                Nowsza_Wersja = Format(CInt(_wersja_znalezionego_pliku_podzielona(0)), "###0") & "." & Format(CInt(_wersja_znalezionego_pliku_podzielona(1)), "###0") & "." & Format(CInt(_wersja_znalezionego_pliku_podzielona(2)), "###0") & "." & Format(0, "###0")
                            ElseIf _wersja_znalezionego_pliku_podzielona.Length = 4 Then
                                Nowsza_Wersja = Format(CInt(_wersja_znalezionego_pliku_podzielona(0)), "###0") & "." & Format(CInt(_wersja_znalezionego_pliku_podzielona(1)), "###0") & "." & Format(CInt(_wersja_znalezionego_pliku_podzielona(2)), "###0") & "." & Format(CInt(_wersja_znalezionego_pliku_podzielona(3)), "###0")
                            End If
                        Catch ex As Exception
                            oo()
                        End Try
                    End If

                Catch ex As Exception
                    ' A part that CInt cannot read, or an unexpected number of parts, lands here.
                    ' After oo, the loop moves on to the next entry.
                    oo()
                End Try

            End If

        Next

        Dim _Tekst As String = ""
        If Lepsza_Wersja.Trim = "" Then
            _Tekst &= "Brak lepszej wersji."
        Else
            _Tekst &= "Jest lepsza wersja: " & Lepsza_Wersja
        End If

        _Tekst &= "#"
        If Nowsza_Wersja.Trim = "" Then
            _Tekst &= "Brak nowszej wersji."
        Else
            _Tekst &= "Jest nowsza wersja: " & Nowsza_Wersja
        End If

        Return _Tekst


    End Function


    ''' <summary>
    ''' State for the parallel upload of the usage text. _Update_Uzycie_Aplikacji_OK is public and
    ''' is set to True by whichever upload worker finishes first.
    ''' </summary>
    Private _Godzina_Startu_FTP_Update_Uzycie_Aplikacji As DateTime = Now
    Public _Update_Uzycie_Aplikacji_OK As Boolean = False
    Private BackgroundWorker_Update_Uzycie_Aplikacji1 As New ComponentModel.BackgroundWorker
    Private BackgroundWorker_Update_Uzycie_Aplikacji2 As New ComponentModel.BackgroundWorker
    Private BackgroundWorker_Update_Uzycie_Aplikacji3 As New ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Uploads _Tekst as a file named _Aplikacja to the root of each of the three servers at once.
    ''' It waits until one upload succeeds, all three workers stop, or about 30 seconds pass.
    ''' Nothing is returned, so callers must read _Update_Uzycie_Aplikacji_OK to learn whether any
    ''' upload succeeded.
    ''' </summary>
    Public Sub FTP_Update_Uzycie_Aplikacji(ByVal _Tekst As String, ByVal _Aplikacja As String)
        _Godzina_Startu_FTP_Update_Uzycie_Aplikacji = Now
        ' The flag must be cleared before any worker starts, because every DoWork sets it and the
        ' wait loop stops as soon as it is True.
        _Update_Uzycie_Aplikacji_OK = False
        BackgroundWorker_Update_Uzycie_Aplikacji1 = New ComponentModel.BackgroundWorker
        BackgroundWorker_Update_Uzycie_Aplikacji2 = New ComponentModel.BackgroundWorker
        BackgroundWorker_Update_Uzycie_Aplikacji3 = New ComponentModel.BackgroundWorker
        AddHandler BackgroundWorker_Update_Uzycie_Aplikacji1.DoWork, AddressOf BackgroundWorker_Update_Uzycie_Aplikacji1_DoWork
        AddHandler BackgroundWorker_Update_Uzycie_Aplikacji1.RunWorkerCompleted, AddressOf BackgroundWorker_Update_Uzycie_Aplikacji1_RunWorkerCompleted
        ' Each argument array holds a tag (1, 10 or 100), the target URI and the text. These
        ' upload workers read only the URI and the text.
        BackgroundWorker_Update_Uzycie_Aplikacji1.RunWorkerAsync(New Object() {1, "ftp://ftp.server1.example/" & _Aplikacja, _Tekst})

        AddHandler BackgroundWorker_Update_Uzycie_Aplikacji2.DoWork, AddressOf BackgroundWorker_Update_Uzycie_Aplikacji2_DoWork
        AddHandler BackgroundWorker_Update_Uzycie_Aplikacji2.RunWorkerCompleted, AddressOf BackgroundWorker_Update_Uzycie_Aplikacji2_RunWorkerCompleted
        BackgroundWorker_Update_Uzycie_Aplikacji2.RunWorkerAsync(New Object() {10, "ftp://ftp.server2.example/" & _Aplikacja, _Tekst})

        AddHandler BackgroundWorker_Update_Uzycie_Aplikacji3.DoWork, AddressOf BackgroundWorker_Update_Uzycie_Aplikacji3_DoWork
        AddHandler BackgroundWorker_Update_Uzycie_Aplikacji3.RunWorkerCompleted, AddressOf BackgroundWorker_Update_Uzycie_Aplikacji3_RunWorkerCompleted
        BackgroundWorker_Update_Uzycie_Aplikacji3.RunWorkerAsync(New Object() {100, "ftp://ftp.server3.example/" & _Aplikacja, _Tekst})

        ' Stops waiting at the first success, even while other uploads are still running. It also
        ' stops when every worker is idle or after more than 30 whole seconds.
        While _Update_Uzycie_Aplikacji_OK = False And (BackgroundWorker_Update_Uzycie_Aplikacji1.IsBusy Or BackgroundWorker_Update_Uzycie_Aplikacji2.IsBusy Or BackgroundWorker_Update_Uzycie_Aplikacji3.IsBusy) = True
            System.Threading.Thread.Sleep(100)
            Application.DoEvents()
            If DateDiff(DateInterval.Second, _Godzina_Startu_FTP_Update_Uzycie_Aplikacji, Now) > 30 Then Exit While
        End While


    End Sub
    ''' <summary>
    ''' Uploads the text as a file with fixed upload credentials. Every exception is swallowed, so
    ''' the only sign of failure is that the shared flag stays False.
    ''' </summary>
    Private Sub BackgroundWorker_Update_Uzycie_Aplikacji1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim _Request As Net.FtpWebRequest
            Dim _File As IO.Stream
            Dim _FileBinary() As Byte

            _Request = Net.WebRequest.Create(New Uri(e.Argument(1)))
            _Request.Credentials = New Net.NetworkCredential("<FTP_UPLOAD_USER>", "<FTP_UPLOAD_PASSWORD>")
            ' UseBinary = False selects the ASCII transfer type. The 2000 ms timeout applies to
            ' the request, and passive mode is used.
            _Request.KeepAlive = True
            _Request.Timeout = 2000
            _Request.UsePassive = True
            _Request.Method = Net.WebRequestMethods.Ftp.UploadFile
            _Request.UseBinary = False
            ' ContentLength is the number of characters. This equals the byte count because the
            ' loop below writes one byte per character.
            _Request.ContentLength = e.Argument(2).Length

            ' For empty text the array has no elements and the loop does not run, so an empty file
            ' is uploaded.
            ReDim _FileBinary(e.Argument(2).Length - 1)
            For CharPos As Integer = 1 To e.Argument(2).Length()
                ' Asc gives the character's code in the system ANSI code page. The value must fit
                ' in a Byte: a character whose code is above 255 makes the assignment throw, and
                ' the upload is abandoned without any message.
                _FileBinary(CharPos - 1) = Asc(Mid(e.Argument(2), CharPos, 1))
            Next

            ' The transfer starts when the request stream is opened, and closing the stream ends
            ' the upload of this file.
            _File = _Request.GetRequestStream()

            _File.Write(_FileBinary, 0, e.Argument(2).Length())
            _File.Close()
            _File.Dispose()

            ' The flag is set only after the write and close have both completed. All three
            ' workers share this one flag, so any single success counts as success for the whole
            ' call.
            _Update_Uzycie_Aplikacji_OK = True

        Catch EX As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Once any upload has succeeded, it asks any worker still running to stop. Each request is
    ''' wrapped in its own Try, so an exception from one does not skip the other two.
    ''' </summary>
    Private Sub BackgroundWorker_Update_Uzycie_Aplikacji1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If _Update_Uzycie_Aplikacji_OK = True Then
            Try
                If BackgroundWorker_Update_Uzycie_Aplikacji1.IsBusy = True Then
                    BackgroundWorker_Update_Uzycie_Aplikacji1.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Update_Uzycie_Aplikacji2.IsBusy = True Then
                    BackgroundWorker_Update_Uzycie_Aplikacji2.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Update_Uzycie_Aplikacji3.IsBusy = True Then
                    BackgroundWorker_Update_Uzycie_Aplikacji3.CancelAsync()
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub
    ''' <summary>
    ''' Same upload as the first worker, aimed at the second server's URI.
    ''' </summary>
    Private Sub BackgroundWorker_Update_Uzycie_Aplikacji2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim _Request As Net.FtpWebRequest
            Dim _File As IO.Stream
            Dim _FileBinary() As Byte

            _Request = Net.WebRequest.Create(New Uri(e.Argument(1)))
            _Request.Credentials = New Net.NetworkCredential("<FTP_UPLOAD_USER>", "<FTP_UPLOAD_PASSWORD>")
            _Request.KeepAlive = True
            _Request.Timeout = 2000
            _Request.UsePassive = True
            _Request.Method = Net.WebRequestMethods.Ftp.UploadFile
            _Request.UseBinary = False
            _Request.ContentLength = e.Argument(2).Length

            ReDim _FileBinary(e.Argument(2).Length - 1)
            For CharPos As Integer = 1 To e.Argument(2).Length()
                _FileBinary(CharPos - 1) = Asc(Mid(e.Argument(2), CharPos, 1))
            Next

            _File = _Request.GetRequestStream()

            _File.Write(_FileBinary, 0, e.Argument(2).Length())
            _File.Close()
            _File.Dispose()

            _Update_Uzycie_Aplikacji_OK = True

        Catch EX As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same handling as the first worker's completion handler: after a success, it asks the
    ''' remaining workers to stop.
    ''' </summary>
    Private Sub BackgroundWorker_Update_Uzycie_Aplikacji2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If _Update_Uzycie_Aplikacji_OK = True Then
            Try
                If BackgroundWorker_Update_Uzycie_Aplikacji1.IsBusy = True Then
                    BackgroundWorker_Update_Uzycie_Aplikacji1.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Update_Uzycie_Aplikacji2.IsBusy = True Then
                    BackgroundWorker_Update_Uzycie_Aplikacji2.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Update_Uzycie_Aplikacji3.IsBusy = True Then
                    BackgroundWorker_Update_Uzycie_Aplikacji3.CancelAsync()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same upload as the first worker, aimed at the third server's URI.
    ''' </summary>
    Private Sub BackgroundWorker_Update_Uzycie_Aplikacji3_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim _Request As Net.FtpWebRequest
            Dim _File As IO.Stream
            Dim _FileBinary() As Byte

            _Request = Net.WebRequest.Create(New Uri(e.Argument(1)))
            _Request.Credentials = New Net.NetworkCredential("<FTP_UPLOAD_USER>", "<FTP_UPLOAD_PASSWORD>")
            _Request.KeepAlive = True
            _Request.Timeout = 2000
            _Request.UsePassive = True
            _Request.Method = Net.WebRequestMethods.Ftp.UploadFile
            _Request.UseBinary = False
            _Request.ContentLength = e.Argument(2).Length

            ReDim _FileBinary(e.Argument(2).Length - 1)
            For CharPos As Integer = 1 To e.Argument(2).Length()
                _FileBinary(CharPos - 1) = Asc(Mid(e.Argument(2), CharPos, 1))
            Next

            _File = _Request.GetRequestStream()

            _File.Write(_FileBinary, 0, e.Argument(2).Length())
            _File.Close()
            _File.Dispose()

            _Update_Uzycie_Aplikacji_OK = True

        Catch EX As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same handling as the first worker's completion handler, for the third worker.
    ''' </summary>
    Private Sub BackgroundWorker_Update_Uzycie_Aplikacji3_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If _Update_Uzycie_Aplikacji_OK = True Then
            Try
                If BackgroundWorker_Update_Uzycie_Aplikacji1.IsBusy = True Then
                    BackgroundWorker_Update_Uzycie_Aplikacji1.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Update_Uzycie_Aplikacji2.IsBusy = True Then
                    BackgroundWorker_Update_Uzycie_Aplikacji2.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Update_Uzycie_Aplikacji3.IsBusy = True Then
                    BackgroundWorker_Update_Uzycie_Aplikacji3.CancelAsync()
                End If
            Catch ex As Exception

            End Try

        End If
    End Sub


    ''' <summary>
    ''' State for uploading the license acceptance or refusal text. _Update_AkceptacjaLicencji_OK is
    ''' set by whichever of the three workers succeeds first.
    ''' </summary>
    Public _Update_AkceptacjaLicencji_OK As Boolean = False
    Private _Godzina_Startu_JK_UploadFile_AkceptacjaLicencji As DateTime = Now
    Private BackgroundWorker_Update_AkceptacjaLicencji1 As New ComponentModel.BackgroundWorker
    Private BackgroundWorker_Update_AkceptacjaLicencji2 As New ComponentModel.BackgroundWorker
    Private BackgroundWorker_Update_AkceptacjaLicencji3 As New ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Uploads _Tekst to all three servers under a file name that records whether the license was
    ''' accepted or refused. It blocks until one upload succeeds, all workers stop, or about 30
    ''' seconds pass. It returns True only if at least one upload completed before the wait ended.
    ''' </summary>
    Public Function JK_UploadFile_AkceptacjaLicencji(ByVal _Czy_Akceptacja As Boolean, ByVal _Tekst As String, ByVal _Licencja_Gwarancja As String) As Boolean

        _Godzina_Startu_JK_UploadFile_AkceptacjaLicencji = Now
        _Update_AkceptacjaLicencji_OK = False
        BackgroundWorker_Update_AkceptacjaLicencji1 = New ComponentModel.BackgroundWorker
        BackgroundWorker_Update_AkceptacjaLicencji2 = New ComponentModel.BackgroundWorker
        BackgroundWorker_Update_AkceptacjaLicencji3 = New ComponentModel.BackgroundWorker
        ' The timestamp goes into the file name down to the second. This keeps repeated calls from
        ' writing the same file, unless two calls happen within the same second.
        Dim _Znacznik_Czasu As String = Format(Now, "yyyyMMdd_HHmmss")

        AddHandler BackgroundWorker_Update_AkceptacjaLicencji1.DoWork, AddressOf BackgroundWorker_Update_AkceptacjaLicencji1_DoWork
        AddHandler BackgroundWorker_Update_AkceptacjaLicencji1.RunWorkerCompleted, AddressOf BackgroundWorker_Update_AkceptacjaLicencji1_RunWorkerCompleted
        ' The file name is built as: the module's _Licencja_NIP, then "_Akceptacja" or "_Odmowa",
        ' then "_" plus _Licencja_Gwarancja, "_" plus the assembly name, "_" plus the timestamp,
        ' and ".txt". The three calls differ only in the server and the tag.
        BackgroundWorker_Update_AkceptacjaLicencji1.RunWorkerAsync(New Object() {1, "ftp://ftp.server1.example/" & _Licencja_NIP & IIf(_Czy_Akceptacja = True, "_Akceptacja", "_Odmowa") & "_" & _Licencja_Gwarancja & "_" & My.Application.Info.AssemblyName.Trim & "_" & _Znacznik_Czasu & ".txt", _Tekst})

        AddHandler BackgroundWorker_Update_AkceptacjaLicencji2.DoWork, AddressOf BackgroundWorker_Update_AkceptacjaLicencji2_DoWork
        AddHandler BackgroundWorker_Update_AkceptacjaLicencji2.RunWorkerCompleted, AddressOf BackgroundWorker_Update_AkceptacjaLicencji2_RunWorkerCompleted
        BackgroundWorker_Update_AkceptacjaLicencji2.RunWorkerAsync(New Object() {10, "ftp://ftp.server2.example/" & _Licencja_NIP & IIf(_Czy_Akceptacja = True, "_Akceptacja", "_Odmowa") & "_" & _Licencja_Gwarancja & "_" & My.Application.Info.AssemblyName.Trim & "_" & _Znacznik_Czasu & ".txt", _Tekst})

        AddHandler BackgroundWorker_Update_AkceptacjaLicencji3.DoWork, AddressOf BackgroundWorker_Update_AkceptacjaLicencji3_DoWork
        AddHandler BackgroundWorker_Update_AkceptacjaLicencji3.RunWorkerCompleted, AddressOf BackgroundWorker_Update_AkceptacjaLicencji3_RunWorkerCompleted
        BackgroundWorker_Update_AkceptacjaLicencji3.RunWorkerAsync(New Object() {100, "ftp://ftp.server3.example/" & _Licencja_NIP & IIf(_Czy_Akceptacja = True, "_Akceptacja", "_Odmowa") & "_" & _Licencja_Gwarancja & "_" & My.Application.Info.AssemblyName.Trim & "_" & _Znacznik_Czasu & ".txt", _Tekst})

        ' Same wait rule as the usage upload: it stops at the first success, when all workers are
        ' idle, or after more than 30 seconds.
        While _Update_AkceptacjaLicencji_OK = False And (BackgroundWorker_Update_AkceptacjaLicencji1.IsBusy Or BackgroundWorker_Update_AkceptacjaLicencji2.IsBusy Or BackgroundWorker_Update_AkceptacjaLicencji3.IsBusy) = True
            System.Threading.Thread.Sleep(100)
            Application.DoEvents()
            If DateDiff(DateInterval.Second, _Godzina_Startu_JK_UploadFile_AkceptacjaLicencji, Now) > 30 Then Exit While
        End While
        ' Workers still running after a timeout keep going. When they complete, their handlers
        ' find these fields set to Nothing, and the Try blocks in the handlers absorb the
        ' resulting exception.
        BackgroundWorker_Update_AkceptacjaLicencji1 = Nothing
        BackgroundWorker_Update_AkceptacjaLicencji2 = Nothing
        BackgroundWorker_Update_AkceptacjaLicencji3 = Nothing


        ' A worker that succeeds after the wait has ended still sets the flag, but this return
        ' value has already been decided.
        Return _Update_AkceptacjaLicencji_OK


    End Function
    ''' <summary>
    ''' Same upload steps as the usage workers, but success sets _Update_AkceptacjaLicencji_OK.
    ''' </summary>
    Private Sub BackgroundWorker_Update_AkceptacjaLicencji1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim _Request As Net.FtpWebRequest
            Dim _File As IO.Stream
            Dim _FileBinary() As Byte

            _Request = Net.WebRequest.Create(New Uri(e.Argument(1)))
            _Request.Credentials = New Net.NetworkCredential("<FTP_UPLOAD_USER>", "<FTP_UPLOAD_PASSWORD>")
            _Request.UsePassive = True
            _Request.KeepAlive = True
            _Request.Timeout = 2000
            _Request.Method = Net.WebRequestMethods.Ftp.UploadFile
            _Request.UseBinary = False
            _Request.ContentLength = e.Argument(2).Length

            ReDim _FileBinary(e.Argument(2).Length - 1)
            For CharPos As Integer = 1 To e.Argument(2).Length()
                _FileBinary(CharPos - 1) = Asc(Mid(e.Argument(2), CharPos, 1))
            Next

            _File = _Request.GetRequestStream()

            _File.Write(_FileBinary, 0, e.Argument(2).Length())
            _File.Close()
            _File.Dispose()

            _Update_AkceptacjaLicencji_OK = True

        Catch EX As Exception

        End Try
    End Sub
    ''' <summary>
    ''' After any success, it asks the workers still running to stop. Each check is inside its own
    ''' Try, which also covers the fields having been set to Nothing.
    ''' </summary>
    Private Sub BackgroundWorker_Update_AkceptacjaLicencji1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If _Update_AkceptacjaLicencji_OK = True Then
            Try
                If BackgroundWorker_Update_AkceptacjaLicencji1.IsBusy = True Then
                    BackgroundWorker_Update_AkceptacjaLicencji1.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Update_AkceptacjaLicencji2.IsBusy = True Then BackgroundWorker_Update_AkceptacjaLicencji2.CancelAsync()
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Update_AkceptacjaLicencji3.IsBusy = True Then BackgroundWorker_Update_AkceptacjaLicencji3.CancelAsync()
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same upload as the first acceptance worker, aimed at the second server.
    ''' </summary>
    Private Sub BackgroundWorker_Update_AkceptacjaLicencji2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim _Request As Net.FtpWebRequest
            Dim _File As IO.Stream
            Dim _FileBinary() As Byte

            _Request = Net.WebRequest.Create(New Uri(e.Argument(1)))
            _Request.Credentials = New Net.NetworkCredential("<FTP_UPLOAD_USER>", "<FTP_UPLOAD_PASSWORD>")
            _Request.UsePassive = True
            _Request.KeepAlive = True
            _Request.Timeout = 2000
            _Request.Method = Net.WebRequestMethods.Ftp.UploadFile
            _Request.UseBinary = False
            _Request.ContentLength = e.Argument(2).Length

            ReDim _FileBinary(e.Argument(2).Length - 1)
            For CharPos As Integer = 1 To e.Argument(2).Length()
                _FileBinary(CharPos - 1) = Asc(Mid(e.Argument(2), CharPos, 1))
            Next

            _File = _Request.GetRequestStream()

            _File.Write(_FileBinary, 0, e.Argument(2).Length())
            _File.Close()
            _File.Dispose()

            _Update_AkceptacjaLicencji_OK = True

        Catch EX As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same handling as the first acceptance worker's completion handler.
    ''' </summary>
    Private Sub BackgroundWorker_Update_AkceptacjaLicencji2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If _Update_AkceptacjaLicencji_OK = True Then
            Try
                If BackgroundWorker_Update_AkceptacjaLicencji1.IsBusy = True Then BackgroundWorker_Update_AkceptacjaLicencji1.CancelAsync()
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Update_AkceptacjaLicencji2.IsBusy = True Then BackgroundWorker_Update_AkceptacjaLicencji2.CancelAsync()
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Update_AkceptacjaLicencji3.IsBusy = True Then BackgroundWorker_Update_AkceptacjaLicencji3.CancelAsync()
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same upload as the first acceptance worker, aimed at the third server.
    ''' </summary>
    Private Sub BackgroundWorker_Update_AkceptacjaLicencji3_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim _Request As Net.FtpWebRequest
            Dim _File As IO.Stream
            Dim _FileBinary() As Byte

            _Request = Net.WebRequest.Create(New Uri(e.Argument(1)))
            _Request.Credentials = New Net.NetworkCredential("<FTP_UPLOAD_USER>", "<FTP_UPLOAD_PASSWORD>")
            _Request.UsePassive = True
            _Request.KeepAlive = True
            _Request.Timeout = 2000
            _Request.Method = Net.WebRequestMethods.Ftp.UploadFile
            _Request.UseBinary = False
            _Request.ContentLength = e.Argument(2).Length

            ReDim _FileBinary(e.Argument(2).Length - 1)
            For CharPos As Integer = 1 To e.Argument(2).Length()
                _FileBinary(CharPos - 1) = Asc(Mid(e.Argument(2), CharPos, 1))
            Next

            _File = _Request.GetRequestStream()

            _File.Write(_FileBinary, 0, e.Argument(2).Length())
            _File.Close()
            _File.Dispose()

            _Update_AkceptacjaLicencji_OK = True

        Catch EX As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same handling as the first acceptance worker's completion handler, for the third worker.
    ''' </summary>
    Private Sub BackgroundWorker_Update_AkceptacjaLicencji3_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If _Update_AkceptacjaLicencji_OK = True Then
            Try
                If BackgroundWorker_Update_AkceptacjaLicencji1.IsBusy = True Then BackgroundWorker_Update_AkceptacjaLicencji1.CancelAsync()
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Update_AkceptacjaLicencji2.IsBusy = True Then BackgroundWorker_Update_AkceptacjaLicencji2.CancelAsync()
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Update_AkceptacjaLicencji3.IsBusy = True Then BackgroundWorker_Update_AkceptacjaLicencji3.CancelAsync()
            Catch ex As Exception

            End Try
        End If
    End Sub


    ''' <summary>
    ''' Makes the version check run at most once per process, no matter how many times the license
    ''' functions are called.
    ''' </summary>
    Public _Czy_Pokazano_Informacje_O_NowychLepszych_Wersjach As Boolean = False




    ''' <summary>
    ''' Holds either the fetched address or, prefixed with "Rej ", the last value saved under
    ''' "Ostatni IP". It is empty when neither is available. The prefix lets readers tell a saved
    ''' value from one fetched in this run.
    ''' </summary>
    Public Pobrany_Publiczny_Adres_IP As String = ""
    Private BackgroundWorker_Publiczny_IP As New ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Sets the saved fallback value at once, then starts the lookup in the background without
    ''' waiting for it. Code that reads Pobrany_Publiczny_Adres_IP soon after this call usually gets
    ''' the fallback value.
    ''' </summary>
    Public Sub Pobranie_Publicznego_Adresu_IP()

        If Rejestr_Czy_jest("Ostatni IP", False) = True Then
            Pobrany_Publiczny_Adres_IP = "Rej " & Rejestr_Odczytaj("Ostatni IP", False)
        Else
            Pobrany_Publiczny_Adres_IP = ""
        End If

        ' A new worker on each call keeps the handlers from being attached twice to the same
        ' instance.
        BackgroundWorker_Publiczny_IP = New ComponentModel.BackgroundWorker
        AddHandler BackgroundWorker_Publiczny_IP.DoWork, AddressOf BackgroundWorker_Publiczny_IP_DoWork
        AddHandler BackgroundWorker_Publiczny_IP.RunWorkerCompleted, AddressOf BackgroundWorker_Publiczny_IP_RunWorkerCompleted
        BackgroundWorker_Publiczny_IP.RunWorkerAsync()

    End Sub
    ''' <summary>
    ''' Downloads the lookup page and cuts the address out of it. On success it replaces
    ''' Pobrany_Publiczny_Adres_IP and saves the value under "Ostatni IP" for the next fallback.
    ''' </summary>
    Public Sub BackgroundWorker_Publiczny_IP_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim _WebClient As New Net.WebClient
            _WebClient.Credentials = New Net.NetworkCredential("anonymous", "")
            Dim Result As String = _WebClient.DownloadString(New Uri("http://whoami.server1.example/"))
            ' The address is the text between the first "ip" and the next "ip". For a body of the
            ' form "ip VALUE ip", the first Mid leaves " VALUE ip" and the second leaves " VALUE
            ' ", which is trimmed to "VALUE". If there is no second "ip", Mid gets a negative
            ' length and throws, which sends control to the fallback.
            Result = Mid(Result, InStr(Result, "ip") + 2)
            Result = Mid(Result, 1, InStr(Result, "ip") - 1).Trim
            Pobrany_Publiczny_Adres_IP = Result
            Rejestr_Zapisz("Ostatni IP", Pobrany_Publiczny_Adres_IP, False)
        Catch EX As Exception
            ' On any failure the value falls back to the saved address with the "Rej " prefix, or
            ' to empty if nothing was saved.
            If Rejestr_Czy_jest("Ostatni IP", False) = True Then
                Pobrany_Publiczny_Adres_IP = "Rej " & Rejestr_Odczytaj("Ostatni IP", False)
            Else
                Pobrany_Publiczny_Adres_IP = ""
            End If
        End Try


    End Sub
    ''' <summary>
    ''' Nothing is left to do here because DoWork writes the field and the saved setting itself.
    ''' </summary>
    Public Sub BackgroundWorker_Publiczny_IP_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)

    End Sub


    ''' <summary>
    ''' These workers and status fields are shared by FTP_Licencja and FTP_Licencja_Bez_Okien. Slots
    ''' 0, 1 and 2 of _Odczytane_Licencje belong to the workers tagged 1, 10 and 100. Each slot
    ''' starts as "sprawdzam ..." and is later set to "OK", an error text or "przerwano".
    ''' _Odczytane_Licencje_OK becomes True when any worker has read and stored a license.
    ''' </summary>
    Private BackgroundWorker_Licencja1 As New ComponentModel.BackgroundWorker
    Private BackgroundWorker_Licencja2 As New ComponentModel.BackgroundWorker
    Private BackgroundWorker_Licencja3 As New ComponentModel.BackgroundWorker
    Private _Odczytane_Licencje As String() = {"sprawdzam ...", "sprawdzam ...", "sprawdzam ..."}
    Private _Odczytane_Licencje_OK As Boolean = False
    Private _Godzina_Startu_FTP_Licencja_Bez_Okien As DateTime = Now
    ''' <summary>
    ''' Fetches the license file "_NIP_Aplikacja.txt" from the three servers at once, without
    ''' showing any window, and waits up to about 30 seconds. It also starts the IP lookup and, once
    ''' per process, the version check. The return value is inverted: True means no server delivered
    ''' a license, and False means one did.
    ''' </summary>
    Public Function FTP_Licencja_Bez_Okien(ByVal _NIP As String, ByVal _Aplikacja As String, Optional ByVal _Wydluzyc_czas_pokazania_okna_pobierania_liczencji As Boolean = True) As Boolean

        _Godzina_Startu_FTP_Licencja_Bez_Okien = Now
        _Odczytane_Licencje = {"sprawdzam ...", "sprawdzam ...", "sprawdzam ..."}
        _Odczytane_Licencje_OK = False
        BackgroundWorker_Licencja1 = New ComponentModel.BackgroundWorker
        BackgroundWorker_Licencja2 = New ComponentModel.BackgroundWorker
        BackgroundWorker_Licencja3 = New ComponentModel.BackgroundWorker

        Application.DoEvents()

        ' The IP lookup is started before the license workers and runs alongside them without
        ' being awaited.
        Pobranie_Publicznego_Adresu_IP()

        AddHandler BackgroundWorker_Licencja1.DoWork, AddressOf BackgroundWorker_Licencja1_DoWork
        AddHandler BackgroundWorker_Licencja1.RunWorkerCompleted, AddressOf BackgroundWorker_Licencja1_RunWorkerCompleted
        ' The base URI and the file name are passed separately, and the license DoWork joins them.
        ' The file name is the NIP, "_", the application name and ".txt".
        BackgroundWorker_Licencja1.RunWorkerAsync(New Object() {1, "ftp://ftp.server1.example/", _NIP & "_" & _Aplikacja & ".txt"})

        AddHandler BackgroundWorker_Licencja2.DoWork, AddressOf BackgroundWorker_Licencja2_DoWork
        AddHandler BackgroundWorker_Licencja2.RunWorkerCompleted, AddressOf BackgroundWorker_Licencja2_RunWorkerCompleted
        BackgroundWorker_Licencja2.RunWorkerAsync(New Object() {10, "ftp://ftp.server2.example/", _NIP & "_" & _Aplikacja & ".txt"})

        AddHandler BackgroundWorker_Licencja3.DoWork, AddressOf BackgroundWorker_Licencja3_DoWork
        AddHandler BackgroundWorker_Licencja3.RunWorkerCompleted, AddressOf BackgroundWorker_Licencja3_RunWorkerCompleted
        BackgroundWorker_Licencja3.RunWorkerAsync(New Object() {100, "ftp://ftp.server3.example/", _NIP & "_" & _Aplikacja & ".txt"})

        ' Waits until one license has been read and stored, every worker is idle, or more than 30
        ' seconds have passed.
        While _Odczytane_Licencje_OK = False And (BackgroundWorker_Licencja1.IsBusy Or BackgroundWorker_Licencja2.IsBusy Or BackgroundWorker_Licencja3.IsBusy) = True
            Application.DoEvents()
            System.Threading.Thread.Sleep(100)
            If DateDiff(DateInterval.Second, _Godzina_Startu_FTP_Licencja_Bez_Okien, Now) > 30 Then Exit While

        End While
        Application.DoEvents()


        ' Workers still running when the wait ends may complete later. Their completion handlers
        ' then find these fields set to Nothing, which the Try blocks absorb.
        BackgroundWorker_Licencja1 = Nothing
        BackgroundWorker_Licencja2 = Nothing
        BackgroundWorker_Licencja3 = Nothing
        Application.DoEvents()

        ' The once-per-process flag is set before the check runs, so even a failed or skipped
        ' check is not repeated in this process.
        If _Czy_Pokazano_Informacje_O_NowychLepszych_Wersjach = False Then
            _Czy_Pokazano_Informacje_O_NowychLepszych_Wersjach = True
            ' Reading the setting with a default of "Tak" creates it when it is missing, so the
            ' check runs until the user chooses OK in the version dialog, which stores "Nie".
            ' Pobierz_Liste_Plikow_FTP can block here for up to about 30 more seconds.
            If Rejestr_Odczytaj_DopiszJakNieMa("Pokazuj informacja o nowszych/lepszych wersjach <Tak/Nie>", "Tak").ToString.Trim.ToUpper = "TAK" Then
                Pobierz_Liste_Plikow_FTP()
            End If
        End If

        ' When the optional flag is True, the call is held for 3000 ms on failure or 500 ms on
        ' success before it returns.
        If _Odczytane_Licencje_OK = False Then
            Application.DoEvents()
            If _Wydluzyc_czas_pokazania_okna_pobierania_liczencji = True Then
                System.Threading.Thread.Sleep(3000)
            End If
            Return True
        Else
            Application.DoEvents()
            If _Wydluzyc_czas_pokazania_okna_pobierania_liczencji = True Then System.Threading.Thread.Sleep(500)
            Return False
        End If


    End Function


    Private _Godzina_Startu_FTP_Licencja As DateTime = Now
    ''' <summary>
    ''' Does the same as FTP_Licencja_Bez_Okien, but shows JK_Form_Licencje with a status line for
    ''' each server and a seconds countdown. The license file name is _Tekst, "_", the assembly name
    ''' and ".txt". It returns True when no server delivered a license and False when one did.
    ''' </summary>
    Public Function FTP_Licencja(ByVal _Tekst As String, Optional ByVal _Wydluzyc_czas_pokazania_okna_pobierania_liczencji As Boolean = True) As Boolean
        _Godzina_Startu_FTP_Licencja = Now
        _Odczytane_Licencje = {"sprawdzam ...", "sprawdzam ...", "sprawdzam ..."}
        _Odczytane_Licencje_OK = False
        BackgroundWorker_Licencja1 = New ComponentModel.BackgroundWorker
        BackgroundWorker_Licencja2 = New ComponentModel.BackgroundWorker
        BackgroundWorker_Licencja3 = New ComponentModel.BackgroundWorker
        ' The form is shown modelessly, and DoEvents plus Refresh let it draw before the waiting
        ' loop starts.
        Dim _Form_Licencje As New JK_Form_Licencje
        _Form_Licencje.Show()
        Application.DoEvents()
        _Form_Licencje.Refresh()
        Application.DoEvents()

        Pobranie_Publicznego_Adresu_IP()

        AddHandler BackgroundWorker_Licencja1.DoWork, AddressOf BackgroundWorker_Licencja1_DoWork
        AddHandler BackgroundWorker_Licencja1.RunWorkerCompleted, AddressOf BackgroundWorker_Licencja1_RunWorkerCompleted
        ' Same three parallel downloads as FTP_Licencja_Bez_Okien, with the assembly name in place
        ' of the _Aplikacja argument.
        BackgroundWorker_Licencja1.RunWorkerAsync(New Object() {1, "ftp://ftp.server1.example/", _Tekst & "_" & My.Application.Info.AssemblyName.Trim & ".txt"})

        AddHandler BackgroundWorker_Licencja2.DoWork, AddressOf BackgroundWorker_Licencja2_DoWork
        AddHandler BackgroundWorker_Licencja2.RunWorkerCompleted, AddressOf BackgroundWorker_Licencja2_RunWorkerCompleted
        BackgroundWorker_Licencja2.RunWorkerAsync(New Object() {10, "ftp://ftp.server2.example/", _Tekst & "_" & My.Application.Info.AssemblyName.Trim & ".txt"})

        AddHandler BackgroundWorker_Licencja3.DoWork, AddressOf BackgroundWorker_Licencja3_DoWork
        AddHandler BackgroundWorker_Licencja3.RunWorkerCompleted, AddressOf BackgroundWorker_Licencja3_RunWorkerCompleted
        BackgroundWorker_Licencja3.RunWorkerAsync(New Object() {100, "ftp://ftp.server3.example/", _Tekst & "_" & My.Application.Info.AssemblyName.Trim & ".txt"})

        ' Each pass through the loop checks the 30 second limit first, then updates the countdown
        ' and the label, and sleeps for 100 ms.
        While _Odczytane_Licencje_OK = False And (BackgroundWorker_Licencja1.IsBusy Or BackgroundWorker_Licencja2.IsBusy Or BackgroundWorker_Licencja3.IsBusy) = True
            If DateDiff(DateInterval.Second, _Godzina_Startu_FTP_Licencja, Now) > 30 Then Exit While

            ' A slot is overwritten only while it still starts with "sprawdzam ...", so results
            ' set by the workers are kept. Example: 12 seconds after the start the slot reads
            ' "sprawdzam ...(18)".
            If Mid(_Odczytane_Licencje(0), 1, "sprawdzam ...".Length) = "sprawdzam ..." Then _Odczytane_Licencje(0) = "sprawdzam ...(" & 30 - DateDiff(DateInterval.Second, _Godzina_Startu_FTP_Licencja, Now) & ")"
            If Mid(_Odczytane_Licencje(1), 1, "sprawdzam ...".Length) = "sprawdzam ..." Then _Odczytane_Licencje(1) = "sprawdzam ...(" & 30 - DateDiff(DateInterval.Second, _Godzina_Startu_FTP_Licencja, Now) & ")"
            If Mid(_Odczytane_Licencje(2), 1, "sprawdzam ...".Length) = "sprawdzam ..." Then _Odczytane_Licencje(2) = "sprawdzam ...(" & 30 - DateDiff(DateInterval.Second, _Godzina_Startu_FTP_Licencja, Now) & ")"
            _Form_Licencje.JK_ProgressBar1.Refresh()

            ' The label shows the NIP and one line per server with the current slot text.
            _Form_Licencje.Label1.Text = "Sprawdzanie licencji (NIP: " & _Tekst & ") ..." & vbNewLine & "serwer: server1.example : " & _Odczytane_Licencje(0) & vbNewLine & "serwer: server2.example : " & _Odczytane_Licencje(1) & vbNewLine & "serwer: server3.example : " & _Odczytane_Licencje(2)
            Application.DoEvents()
            _Form_Licencje.Label1.Refresh()
            Application.DoEvents()
            System.Threading.Thread.Sleep(100)
        End While
        ' The label is written once more after the loop so it shows the final result of each
        ' server, which the loop may not have displayed.
        _Form_Licencje.Label1.Text = "Sprawdzanie licencji (NIP: " & _Tekst & ") ..." & vbNewLine & "serwer: server1.example : " & _Odczytane_Licencje(0) & vbNewLine & "serwer: server2.example : " & _Odczytane_Licencje(1) & vbNewLine & "serwer: server3.example : " & _Odczytane_Licencje(2)
        _Form_Licencje.Label1.Refresh()
        Application.DoEvents()

        BackgroundWorker_Licencja1 = Nothing
        BackgroundWorker_Licencja2 = Nothing
        BackgroundWorker_Licencja3 = Nothing
        ' The progress bar is hidden before the possibly long version check, so the form no longer
        ' looks busy.
        _Form_Licencje.JK_ProgressBar1.Visible = False
        Application.DoEvents()

        If _Czy_Pokazano_Informacje_O_NowychLepszych_Wersjach = False Then
            _Czy_Pokazano_Informacje_O_NowychLepszych_Wersjach = True
            If Rejestr_Odczytaj_DopiszJakNieMa("Pokazuj informacja o nowszych/lepszych wersjach <Tak/Nie>", "Tak").ToString.Trim.ToUpper = "TAK" Then
                Pobierz_Liste_Plikow_FTP()
            End If
        End If

        ' When no license was read, the form reports that the license will be read from the
        ' computer and stays open for 3 seconds if the flag is set. The function then returns True
        ' so the caller can use its own local path.
        If _Odczytane_Licencje_OK = False Then
            _Form_Licencje.Label1.Text &= vbNewLine & vbNewLine & "odczytuję licencję z komputera..."
            _Form_Licencje.Refresh()
            Application.DoEvents()

            If _Wydluzyc_czas_pokazania_okna_pobierania_liczencji = True Then

                System.Threading.Thread.Sleep(3000)
            End If

            _Form_Licencje.Close()
            Return True
        Else
            ' Shows _Licencja_Text, _Licencja_Wersja and _Licencja_Data as they stand after the
            ' successful worker has run Przetlumacz_Licencje.
            _Form_Licencje.Label1.Text = "Licencja udzielona dla: " & vbNewLine & vbNewLine & _Licencja_Text & vbNewLine & vbNewLine & _Licencja_Wersja & " do: " & _Licencja_Data

            _Form_Licencje.Refresh()
            Application.DoEvents()
            If _Wydluzyc_czas_pokazania_okna_pobierania_liczencji = True Then

                System.Threading.Thread.Sleep(500)
            End If
            _Form_Licencje.Close()
            Return False
        End If


    End Function
    ''' <summary>
    ''' Downloads the license file and stores its first line (through JK_Kr) and its second line,
    ''' plus a read time and a state value, all saved with Rejestr_Zapisz. It then runs
    ''' Przetlumacz_Licencje and marks success. Any exception marks this server's slot with the
    ''' error text instead.
    ''' </summary>
    Public Sub BackgroundWorker_Licencja1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim WC As New System.Net.WebClient()
            WC.Credentials = New Net.NetworkCredential("<FTP_LICENSE_USER>", "<FTP_LICENSE_PASSWORD>")
            ' WebClient is used to download over the FTP URI, built from the base URI and the file
            ' name, and it returns the whole file as bytes.
            Dim Dane() As Byte = WC.DownloadData(e.Argument(1) & e.Argument(2))
            ' Encoding.Default decodes the bytes with the system code page, so the file is
            ' expected in that encoding.
            Dim Odczytano As String = System.Text.Encoding.Default.GetString(Dane, 0, Dane.Length)
            ' Only the text before the first line break is passed through JK_Kr and saved as
            ' "Parametry".
            Rejestr_Zapisz("Parametry", JK_Kr(Odczytano.Split(vbCrLf)(0).Trim, True, "DLL"), False)


            ' Extracts the second line. Example: "A" CR LF "B" CR LF "C". InStr finds CR at
            ' position 2, so Mid from 3 gives LF "B" CR LF "C". The next CR is at position 3, so
            ' Mid(1, 2) gives LF "B", which Trim reduces to "B". With a single line and no line
            ' break, this step is skipped and the earlier value stays.
            If InStr(Odczytano, vbCrLf) > 0 Then
                Odczytano = Mid(Odczytano, InStr(Odczytano, vbCrLf) + 1)
                If InStr(Odczytano, vbCrLf) > 0 Then Odczytano = Mid(Odczytano, 1, InStr(Odczytano, vbCrLf) - 1)
                _Licencja_Dodatkowe_Bazy_NIPy = Odczytano.Trim
                Rejestr_Zapisz("Parametry_Dodatkowe_Bazy_NIPy", _Licencja_Dodatkowe_Bazy_NIPy, False)
            End If


            ' Every setting is written and Przetlumacz_Licencje has run before the success flag is
            ' set, so a caller that stops waiting on the flag finds the stored data complete.
            Rejestr_Zapisz("Parametry1", JK_Kr(Now.ToString, True, "DLL"), False)
            Przetlumacz_Licencje()
            Rejestr_Zapisz("CurrentState", JK_Kr(Mid(Rnd(1.9283747E+08F).ToString, 1, 7) & Format(Now, "yyyyMMddHHmmss") & Rnd(1.9283747E+17F).ToString, True, "DLL"), True)
            _Odczytane_Licencje_OK = True
            ' The tag chooses the status slot: 1 is slot 0, 10 is slot 1 and 100 is slot 2.
            Select Case e.Argument(0)
                Case 1
                    _Odczytane_Licencje(0) = "OK"
                Case 10
                    _Odczytane_Licencje(1) = "OK"
                Case 100
                    _Odczytane_Licencje(2) = "OK"
            End Select
        Catch ex As Exception
            ' Every failure, whether in the download, in decoding or in a later step, sets the
            ' same text. A download that succeeds but fails during storage is therefore reported
            ' as an error or missing license.
            Select Case e.Argument(0)
                Case 1
                    _Odczytane_Licencje(0) = "Błąd lub brak licencji."
                Case 10
                    _Odczytane_Licencje(1) = "Błąd lub brak licencji."
                Case 100
                    _Odczytane_Licencje(2) = "Błąd lub brak licencji."
            End Select
        End Try
    End Sub
    ''' <summary>
    ''' Once any license has been read, it marks each worker still running as "przerwano" and asks
    ''' it to stop. Each step is in its own Try, which also covers the fields having been set to
    ''' Nothing.
    ''' </summary>
    Public Sub BackgroundWorker_Licencja1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If _Odczytane_Licencje_OK = True Then
            Try
                If BackgroundWorker_Licencja1.IsBusy = True Then
                    _Odczytane_Licencje(0) = "przerwano"
                    BackgroundWorker_Licencja1.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Licencja2.IsBusy = True Then
                    _Odczytane_Licencje(1) = "przerwano"
                    BackgroundWorker_Licencja2.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Licencja3.IsBusy = True Then
                    _Odczytane_Licencje(2) = "przerwano"
                    BackgroundWorker_Licencja3.CancelAsync()
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub
    ''' <summary>
    ''' Same download and storage as the first license worker. The tag in the argument still decides
    ''' which status slot it writes.
    ''' </summary>
    Public Sub BackgroundWorker_Licencja2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim WC As New System.Net.WebClient()
            WC.Credentials = New Net.NetworkCredential("<FTP_LICENSE_USER>", "<FTP_LICENSE_PASSWORD>")
            Dim Dane() As Byte = WC.DownloadData(e.Argument(1) & e.Argument(2))
            Dim Odczytano As String = System.Text.Encoding.Default.GetString(Dane, 0, Dane.Length)
            Rejestr_Zapisz("Parametry", JK_Kr(Odczytano.Split(vbCrLf)(0).Trim, True, "DLL"), False)

            If InStr(Odczytano, vbCrLf) > 0 Then
                Odczytano = Mid(Odczytano, InStr(Odczytano, vbCrLf) + 1)
                If InStr(Odczytano, vbCrLf) > 0 Then Odczytano = Mid(Odczytano, 1, InStr(Odczytano, vbCrLf) - 1)
                _Licencja_Dodatkowe_Bazy_NIPy = Odczytano.Trim
                Rejestr_Zapisz("Parametry_Dodatkowe_Bazy_NIPy", _Licencja_Dodatkowe_Bazy_NIPy, False)
            End If
            Rejestr_Zapisz("Parametry1", JK_Kr(Now.ToString, True, "DLL"), False)
            Przetlumacz_Licencje()
            Rejestr_Zapisz("CurrentState", JK_Kr(Mid(Rnd(1.9283747E+08F).ToString, 1, 7) & Format(Now, "yyyyMMddHHmmss") & Rnd(1.9283747E+17F).ToString, True, "DLL"), True)
            _Odczytane_Licencje_OK = True
            Select Case e.Argument(0)
                Case 1
                    _Odczytane_Licencje(0) = "OK"
                Case 10
                    _Odczytane_Licencje(1) = "OK"
                Case 100
                    _Odczytane_Licencje(2) = "OK"
            End Select
        Catch ex As Exception
            Select Case e.Argument(0)
                Case 1
                    _Odczytane_Licencje(0) = "Błąd lub brak licencji."
                Case 10
                    _Odczytane_Licencje(1) = "Błąd lub brak licencji."
                Case 100
                    _Odczytane_Licencje(2) = "Błąd lub brak licencji."
            End Select
        End Try
    End Sub
    ''' <summary>
    ''' Same handling as the first license worker's completion handler.
    ''' </summary>
    Public Sub BackgroundWorker_Licencja2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If _Odczytane_Licencje_OK = True Then
            Try
                If BackgroundWorker_Licencja1.IsBusy = True Then
                    _Odczytane_Licencje(0) = "przerwano"
                    BackgroundWorker_Licencja1.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Licencja2.IsBusy = True Then
                    _Odczytane_Licencje(1) = "przerwano"
                    BackgroundWorker_Licencja2.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Licencja3.IsBusy = True Then
                    _Odczytane_Licencje(2) = "przerwano"
                    BackgroundWorker_Licencja3.CancelAsync()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Same download and storage as the first license worker, for the third server.
    ''' </summary>
    Public Sub BackgroundWorker_Licencja3_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        Try
            Dim WC As New System.Net.WebClient()
            WC.Credentials = New Net.NetworkCredential("<FTP_LICENSE_USER>", "<FTP_LICENSE_PASSWORD>")
            Dim Dane() As Byte = WC.DownloadData(e.Argument(1) & e.Argument(2))
            Dim Odczytano As String = System.Text.Encoding.Default.GetString(Dane, 0, Dane.Length)
            Rejestr_Zapisz("Parametry", JK_Kr(Odczytano.Split(vbCrLf)(0).Trim, True, "DLL"), False)

            If InStr(Odczytano, vbCrLf) > 0 Then
                Odczytano = Mid(Odczytano, InStr(Odczytano, vbCrLf) + 1)
                If InStr(Odczytano, vbCrLf) > 0 Then Odczytano = Mid(Odczytano, 1, InStr(Odczytano, vbCrLf) - 1)
                _Licencja_Dodatkowe_Bazy_NIPy = Odczytano.Trim
                Rejestr_Zapisz("Parametry_Dodatkowe_Bazy_NIPy", _Licencja_Dodatkowe_Bazy_NIPy, False)
            End If
            Rejestr_Zapisz("Parametry1", JK_Kr(Now.ToString, True, "DLL"), False)
            Przetlumacz_Licencje()
            Rejestr_Zapisz("CurrentState", JK_Kr(Mid(Rnd(1.9283747E+08F).ToString, 1, 7) & Format(Now, "yyyyMMddHHmmss") & Rnd(1.9283747E+17F).ToString, True, "DLL"), True)

            _Odczytane_Licencje_OK = True
            Select Case e.Argument(0)
                Case 1
                    _Odczytane_Licencje(0) = "OK"
                Case 10
                    _Odczytane_Licencje(1) = "OK"
                Case 100
                    _Odczytane_Licencje(2) = "OK"
            End Select
        Catch ex As Exception
            Select Case e.Argument(0)
                Case 1
                    _Odczytane_Licencje(0) = "Błąd lub brak licencji."
                Case 10
                    _Odczytane_Licencje(1) = "Błąd lub brak licencji."
                Case 100
                    _Odczytane_Licencje(2) = "Błąd lub brak licencji."
            End Select
        End Try
    End Sub
    ''' <summary>
    ''' Same handling as the first license worker's completion handler, for the third worker.
    ''' </summary>
    Public Sub BackgroundWorker_Licencja3_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        If _Odczytane_Licencje_OK = True Then
            Try
                If BackgroundWorker_Licencja1.IsBusy = True Then
                    _Odczytane_Licencje(0) = "przerwano"
                    BackgroundWorker_Licencja1.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Licencja2.IsBusy = True Then
                    _Odczytane_Licencje(1) = "przerwano"
                    BackgroundWorker_Licencja2.CancelAsync()
                End If
            Catch ex As Exception

            End Try
            Try
                If BackgroundWorker_Licencja3.IsBusy = True Then
                    _Odczytane_Licencje(2) = "przerwano"
                    BackgroundWorker_Licencja3.CancelAsync()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Uploads every file in _folder_plikow_do_wyslania that matches the mask. It uses the server
    ''' address, user, password and mode stored in the settings. After each successful upload it can
    ''' move the file to the sent folder, and each result is reported to the status form, the tray
    ''' icon and the log. The return value is the most recent error message if any file failed,
    ''' otherwise the most recent success message, or "Brak danych do eksportu." when nothing
    ''' matched.
    ''' </summary>
    Public Function JK_FTP_Wyslij_Wiele_Plikow(_maska_plikow_do_wyslania As String, _folder_plikow_do_wyslania As String, Optional ByVal _NotifyIcon As NotifyIcon = Nothing, Optional ByVal _zapisz_do_Statusu As Boolean = False, Optional ByVal _folder_plikow_wyslanych As String = "", Optional ByVal _Sciezka_Pliku_LOG As String = "") As String
        JK_Czy_Demo_DLL("JK_FTP_Wyslij_Wiele_Plikow")
        Dim _Komunikat_Bledu As String = "Błąd wysyłki na FTP"
        ' Settings that are missing are created with the value "xxx". The server address is joined
        ' directly to each file name, so after JK_LastChar it must end with the path separator.
        Dim _FTP_Server As String = JK_LastChar(Rejestr_Odczytaj_DopiszJakNieMa("Adres FTP", "xxx").ToString.Trim, "/")
        Dim ftpUsername As String = Rejestr_Odczytaj_DopiszJakNieMa("Użytkownik FTP", "xxx").ToString.Trim()
        Dim ftpPassword As String = Rejestr_Odczytaj_DopiszJakNieMa("Hasło FTP", "xxx").ToString.Trim
        ' Passive mode is used unless "FTP active" is set to "TAK", ignoring case.
        Dim _Pasywny_FTP As Boolean = IIf(Rejestr_Odczytaj_DopiszJakNieMa("FTP active <Tak/Nie>", "Nie").ToString.Trim.ToUpper = "TAK", False, True)

        Dim Folder_Do_Wyslania = JK_LastChar(_folder_plikow_do_wyslania, "\")
        Dim Folder_Wyslane = JK_LastChar(_folder_plikow_wyslanych, "\")
        Dim Pliki_Do_Wyslania As String()
        ' GetFiles applies the trimmed mask, for example "*.csv", only to the top level of the
        ' folder. When nothing matches, the else branch reports an empty export.
        Pliki_Do_Wyslania = System.IO.Directory.GetFiles(Folder_Do_Wyslania, _maska_plikow_do_wyslania.Trim)
        If Pliki_Do_Wyslania.Length > 0 Then
            For Each _Nazwa_Pliku_Do_Wyslania As String In Pliki_Do_Wyslania
                ' Only the file name after the last backslash is kept. It is used both for the
                ' remote name and for rebuilding the local and sent paths.
                _Nazwa_Pliku_Do_Wyslania = Mid(_Nazwa_Pliku_Do_Wyslania, InStrRev(_Nazwa_Pliku_Do_Wyslania, "\") + 1)

                Dim _Komunikat As String = "Eksport przebiegł pomyślnie."
                Try
                    Dim request As FtpWebRequest = FtpWebRequest.Create(_FTP_Server & _Nazwa_Pliku_Do_Wyslania)
                    request.Credentials = New NetworkCredential(ftpUsername, ftpPassword)
                    request.Method = WebRequestMethods.Ftp.UploadFile
                    request.Timeout = 10000
                    request.Proxy = Nothing
                    request.UsePassive = _Pasywny_FTP
                    ' Each file is read fully into memory and sent as a single write. The upload
                    ' timeout is 10 seconds.
                    Dim _FileBinary As Byte() = System.IO.File.ReadAllBytes(Folder_Do_Wyslania & _Nazwa_Pliku_Do_Wyslania)
                    Dim _File As IO.Stream = request.GetRequestStream()
                    _File.Write(_FileBinary, 0, _FileBinary.Length)
                    _File.Close()
                    _File.Dispose()
                    ' The file is moved only after the upload has finished, with overwrite on, and
                    ' only when a sent folder was given. Otherwise the file stays where it is and
                    ' matches again on the next call.
                    If _folder_plikow_wyslanych.Trim <> "" Then
                        FileIO.FileSystem.MoveFile(Folder_Do_Wyslania & _Nazwa_Pliku_Do_Wyslania, _
                                        Folder_Wyslane & _Nazwa_Pliku_Do_Wyslania, True)
                    End If
                    _Komunikat &= " [" & _Nazwa_Pliku_Do_Wyslania & "]"
                    ' The status text starts with a marker: "#Z" for a success, "#C" for an error
                    ' and "#S" for nothing to send.
                    If _zapisz_do_Statusu = True Then Form_Status_Dodaj_Opis("#ZZakończono eksport danych. " & _Komunikat, False)
                    If IsNothing(_NotifyIcon) = False Then
                        _NotifyIcon.ShowBalloonTip(1500, My.Application.Info.AssemblyName, "Zakończono eksport danych." & vbCrLf & vbCrLf & _Komunikat, ToolTipIcon.Info)
                    End If
                    LOG_Zapisz_do_LOGu(Format(Now, "yyyy-MM-dd HH:mm:ss") & " ; Zakończono eksport danych." & _Komunikat, "", "Ścieżka do plików LOG")
                    ' Once an error has been recorded, later successes do not replace it. Example:
                    ' if files a, b and c are sent and b fails, the call returns the error for b
                    ' even though c succeeded.
                    If Mid(_Komunikat_Bledu, 1, 2) <> "#C" Then _Komunikat_Bledu = _Komunikat

                Catch exc As Exception
                    _Komunikat = "Eksport z błędami! [" & _Nazwa_Pliku_Do_Wyslania & "] " & vbNewLine & exc.Message
                    If _zapisz_do_Statusu = True Then Form_Status_Dodaj_Opis("#C" & _Komunikat, False)
                    If IsNothing(_NotifyIcon) = False Then
                        ' The error balloon is requested with a 150000 ms timeout, against 1500 ms
                        ' for a success.
                        _NotifyIcon.ShowBalloonTip(150000, My.Application.Info.AssemblyName, "Zakończono eksport danych." & vbCrLf & vbCrLf & _Komunikat, ToolTipIcon.Info)
                    End If
                    LOG_Zapisz_do_LOGu(Format(Now, "yyyy-MM-dd HH:mm:ss") & " ; Zakończono eksport danych." & _Komunikat, "", "Ścieżka do plików LOG")
                    _Komunikat_Bledu = "#C" & _Komunikat
                End Try

            Next
        Else
            If _zapisz_do_Statusu = True Then Form_Status_Dodaj_Opis("#SZakończono eksport danych. Brak danych do eksportu.", False)
            If IsNothing(_NotifyIcon) = False Then
                _NotifyIcon.ShowBalloonTip(1500, My.Application.Info.AssemblyName, "Zakończono eksport danych." & vbCrLf & vbCrLf & "Brak danych do eksportu.", ToolTipIcon.Info)
            End If
            LOG_Zapisz_do_LOGu(Format(Now, "yyyy-MM-dd HH:mm:ss") & " ; Zakończono eksport danych.Brak danych do eksportu.", "", "Ścieżka do plików LOG")
            Return "Brak danych do eksportu."
        End If
        Return _Komunikat_Bledu
    End Function

    ''' <summary>
    ''' Works like JK_FTP_Wyslij_Wiele_Plikow, but uploads only the first file that GetFiles returns
    ''' for the mask. GetFiles does not guarantee any order, so when several files match, the one
    ''' chosen is not defined. The return value is that file's success or error message, or the
    ''' no-data text.
    ''' </summary>
    Public Function JK_FTP_Wyslij_Plik(_maska_plikow_do_wyslania As String, _folder_plikow_do_wyslania As String, Optional ByVal _NotifyIcon As NotifyIcon = Nothing, Optional ByVal _zapisz_do_Statusu As Boolean = False, Optional ByVal _folder_plikow_wyslanych As String = "", Optional ByVal _Sciezka_Pliku_LOG As String = "") As String
        JK_Czy_Demo_DLL("JK_FTP_Wyslij_Plik")
        Dim _Komunikat_Bledu As String = "Błąd wysyłki na FTP"
        Dim _FTP_Server As String = JK_LastChar(Rejestr_Odczytaj_DopiszJakNieMa("Adres FTP", "xxx").ToString.Trim, "/")
        Dim ftpUsername As String = Rejestr_Odczytaj_DopiszJakNieMa("Użytkownik FTP", "xxx").ToString.Trim()
        Dim ftpPassword As String = Rejestr_Odczytaj_DopiszJakNieMa("Hasło FTP", "xxx").ToString.Trim
        Dim _Pasywny_FTP As Boolean = IIf(Rejestr_Odczytaj_DopiszJakNieMa("FTP active <Tak/Nie>", "Nie").ToString.Trim.ToUpper = "TAK", False, True)

        Dim Folder_Do_Wyslania = JK_LastChar(_folder_plikow_do_wyslania, "\")
        Dim Folder_Wyslane = JK_LastChar(_folder_plikow_wyslanych, "\")
        Dim Pliki_Do_Wyslania As String()
        Pliki_Do_Wyslania = System.IO.Directory.GetFiles(Folder_Do_Wyslania, _maska_plikow_do_wyslania.Trim)
        If Pliki_Do_Wyslania.Length > 0 Then
            For Each _Nazwa_Pliku_Do_Wyslania As String In Pliki_Do_Wyslania
                _Nazwa_Pliku_Do_Wyslania = Mid(_Nazwa_Pliku_Do_Wyslania, InStrRev(_Nazwa_Pliku_Do_Wyslania, "\") + 1)

                Dim _Komunikat As String = "Eksport na FTP przebiegł pomyślnie."
                Try
                    Dim request As FtpWebRequest = FtpWebRequest.Create(_FTP_Server & _Nazwa_Pliku_Do_Wyslania)
                    request.Credentials = New NetworkCredential(ftpUsername, ftpPassword)
                    request.Method = WebRequestMethods.Ftp.UploadFile
                    request.Timeout = 10000
                    request.Proxy = Nothing
                    request.UsePassive = _Pasywny_FTP
                    Dim _FileBinary As Byte() = System.IO.File.ReadAllBytes(Folder_Do_Wyslania & _Nazwa_Pliku_Do_Wyslania)
                    Dim _File As IO.Stream = request.GetRequestStream()
                    _File.Write(_FileBinary, 0, _FileBinary.Length)
                    _File.Close()
                    _File.Dispose()
                    If _folder_plikow_wyslanych.Trim <> "" Then
                        FileIO.FileSystem.MoveFile(Folder_Do_Wyslania & _Nazwa_Pliku_Do_Wyslania, _
                                        Folder_Wyslane & _Nazwa_Pliku_Do_Wyslania, True)
                    End If
                    _Komunikat &= " [" & _Nazwa_Pliku_Do_Wyslania & "]"
                    If _zapisz_do_Statusu = True Then Form_Status_Dodaj_Opis("#ZZakończono eksport danych. " & _Komunikat, False)
                    If IsNothing(_NotifyIcon) = False Then
                        _NotifyIcon.ShowBalloonTip(1500, My.Application.Info.AssemblyName, "Zakończono eksport danych." & vbCrLf & vbCrLf & _Komunikat, ToolTipIcon.Info)
                    End If
                    LOG_Zapisz_do_LOGu(Format(Now, "yyyy-MM-dd HH:mm:ss") & " ; Zakończono eksport danych." & _Komunikat, "", "Ścieżka do plików LOG")
                    ' Only one file is handled, so its message is returned directly. No earlier
                    ' error needs to be kept.
                    _Komunikat_Bledu = _Komunikat

                Catch exc As Exception
                    _Komunikat = "Eksport z błędami! [" & _Nazwa_Pliku_Do_Wyslania & "] " & vbNewLine & exc.Message
                    If _zapisz_do_Statusu = True Then Form_Status_Dodaj_Opis("#C" & _Komunikat, False)
                    If IsNothing(_NotifyIcon) = False Then
                        _NotifyIcon.ShowBalloonTip(150000, My.Application.Info.AssemblyName, "Zakończono eksport danych." & vbCrLf & vbCrLf & _Komunikat, ToolTipIcon.Info)
                    End If
                    LOG_Zapisz_do_LOGu(Format(Now, "yyyy-MM-dd HH:mm:ss") & " ; Zakończono eksport danych." & _Komunikat, "", "Ścieżka do plików LOG")
                    _Komunikat_Bledu = "#C" & _Komunikat
                End Try
                ' Leaves the loop after the first file whether its upload succeeded or failed. The
                ' other matching files are left for later calls.
                Exit For

            Next
        Else
            If _zapisz_do_Statusu = True Then Form_Status_Dodaj_Opis("#SZakończono eksport danych. Brak danych do eksportu.", False)
            If IsNothing(_NotifyIcon) = False Then
                _NotifyIcon.ShowBalloonTip(1500, My.Application.Info.AssemblyName, "Zakończono eksport danych." & vbCrLf & vbCrLf & "Brak danych do eksportu.", ToolTipIcon.Info)
            End If
            LOG_Zapisz_do_LOGu(Format(Now, "yyyy-MM-dd HH:mm:ss") & " ; Zakończono eksport danych.Brak danych do eksportu.", "", "Ścieżka do plików LOG")
            Return "Brak danych do eksportu."
        End If
        Return _Komunikat_Bledu
    End Function

End Module
