' Runs the library's update, version and usage-logging work. It shows pending messages once per
' run and checks the running version against a database table. It drives downloads through a
' shared status form, and two routines build a semicolon-separated log line for FTP upload.
' Downloads are event-driven: a completion handler reads the available version from
' <AssemblyName>.txt in the temp folder and, if that version is newer, wires the status form's
' Button_Piorun to Aktualizacja_Pobieranie. That download's completion rewires the button once to
' Unpaker_Pobieranie. The handlers pass state through module fields, so only one download can be
' tracked at a time, and both log builders also set the shared _Licencja_NIP.
Imports JK_Bibliotekax_4.JK_FTP
Imports JK_Bibliotekax_4.JK_Form_Status
Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.JK_Funkcje_Graficzne

Public Module Module_JK_Update


    ''' <summary>
    ''' Guards Sprawdz_Komunikaty so the message check runs at most once per process, however many
    ''' times it is called.
    ''' </summary>
    Public _Czy_Pokazano_Komunikaty As Boolean = False

    Public Sub Sprawdz_Komunikaty()
        ' The flag is set before the query runs, so a failing query or a dismissed dialog still
        ' counts as shown and is never retried.
        If _Czy_Pokazano_Komunikaty = False Then
            _Czy_Pokazano_Komunikaty = True
            ' Only the row count matters here; any row with JK_Komunikaty_Status = 0 opens the
            ' modal message form, and the form itself gets no data from this call.
            Dim Komunikaty As DataTable = Tabela_Select("JK_Komunikaty_ID", "dbo.JK_Komunikaty", "JK_Komunikaty_Status = 0", "", False, 0)
            If Komunikaty.Rows.Count > 0 Then
                Dim F_JK_Form_Komunikaty As New JK_Form_Komunikaty
                F_JK_Form_Komunikaty.ShowDialog()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Builds the licence or warranty acceptance log line and returns whatever
    ''' JK_UploadFile_AkceptacjaLicencji returns. Any exception along the way is shown in a message
    ''' box and turns into False. The three object parameters are late-bound and only need Info,
    ''' Name and OSFullName members, so the caller decides whose assembly name and version are
    ''' logged.
    ''' </summary>
    Public Function JK_Przygotuj_UploadFile_AkceptacjaLicencjiGwarancji(_Czy_Akceptacja As Boolean, _My_Application As Object, _My_Computer As Object, _My_User As Object, _Licencja_Gwarancja As String) As Boolean
        Try
            Dim _Log As String = ""

            ' Fields in order: assembly name, version, computer name, OS full name, user name and
            ' timestamp, then NIP and company name from the branch below, then the server setting
            ' and public IP. Each field ends with ";".
            _Log = _Log & _My_Application.Info.AssemblyName.Trim & ";"
            _Log = _Log & _My_Application.Info.Version.ToString.Trim & ";"
            _Log = _Log & _My_Computer.Name.ToString.Trim & ";"
            _Log = _Log & _My_Computer.Info.OSFullName.ToString.Trim & ";"
            _Log = _Log & _My_User.Name.Trim & ";"

            Dim Czas_Uzycia As String = Format(Now, "yyyy-MM-dd HH:mm:ss")

            _Log = _Log & Czas_Uzycia & ";"

            Dim Klient_NIP As DataTable = Nothing


            If _Czy_Jest_SQL Then

                If _Wspolpraca_Z_Optima Then
                    ' Sorting by Fir_Numer puts the three requested rows in a fixed order: row 0
                    ' holds the NIP value and rows 1 and 2 are joined with a space to form the
                    ' name.
                    Klient_NIP = Tabela_Select("Fir_Wartosc", "CDN.Firma", "Fir_Numer=1101 or Fir_Numer=1156 or Fir_Numer=1157", "Fir_Numer", False, 0)
                    If IsNothing(Klient_NIP) = False Then
                        If Klient_NIP.Rows.Count > 0 Then
                            ' The log gets the NIP exactly as stored, while _Licencja_NIP on the
                            ' next line has spaces and hyphens removed, e.g. "123-456 78" becomes
                            ' "12345678".
                            _Log = _Log & Klient_NIP.Rows(0).Item("Fir_Wartosc") & ";"
                            _Licencja_NIP = Klient_NIP.Rows(0).Item("Fir_Wartosc").ToString.Replace(" ", "").Replace("-", "")
                            ' Rows 1 and 2 are indexed without a count check, so a result with
                            ' fewer than three rows throws here and the Catch shows the error and
                            ' returns False.
                            _Log = _Log & CStr(Klient_NIP.Rows(1).Item("Fir_Wartosc").ToString.Trim & " " & Klient_NIP.Rows(2).Item("Fir_Wartosc")).Trim & ";"
                        End If
                    End If

                    Klient_NIP = Tabela_Select("Fir_Wartosc", "CDN.Firma", "Fir_Numer=2222", "", False, 0)
                    If IsNothing(Klient_NIP) = False Then
                        If Klient_NIP.Rows.Count > 0 Then
                        End If
                    End If

                ElseIf _Wspolpraca_Z_Subiekt Then
                    ' The first pd__Podmiot row is used. If its NIP is blank once spaces and
                    ' hyphens are removed, or the table has no rows, the newest adr__Ewid row with
                    ' adr_TypAdresu = 8 (highest adr_Id, then adr_IdWersja) supplies the NIP and
                    ' full name instead.
                    Klient_NIP = Tabela_Select("pd_LicNIP, pd_LicNazwaFirmy", "pd__Podmiot", "", "", False, 0)
                    If IsNothing(Klient_NIP) = False Then
                        If Klient_NIP.Rows.Count > 0 Then
                            If Klient_NIP.Rows(0)("pd_LicNIP").ToString.Replace(" ", "").Replace("-", "").Trim = "" Then
                                Klient_NIP = Tabela_Select("adr_NIP, adr_NazwaPelna", "adr__Ewid", "(adr_TypAdresu = 8)", "adr_Id DESC, adr_IdWersja DESC", False, 0)
                                If Klient_NIP.Rows.Count > 0 Then
                                    ' In this branch both the logged NIP and _Licencja_NIP have
                                    ' spaces and hyphens removed.
                                    _Log = _Log & Replace(Replace(CStr(Klient_NIP.Rows(0)("adr_NIP")), " ", ""), "-", "") & ";"
                                    _Licencja_NIP = Klient_NIP.Rows(0)("adr_NIP").ToString.Replace(" ", "").Replace("-", "")
                                    _Log = _Log & Klient_NIP.Rows(0)("adr_NazwaPelna").ToString.Trim & ";"
                                End If
                            Else
                                _Log = _Log & Replace(Replace(CStr(Klient_NIP.Rows(0)("pd_LicNIP")), " ", ""), "-", "") & ";"
                                _Licencja_NIP = Klient_NIP.Rows(0)("pd_LicNIP").ToString.Replace(" ", "").Replace("-", "")
                                _Log = _Log & Klient_NIP.Rows(0)("pd_LicNazwaFirmy").ToString.Trim & ";"
                            End If
                        Else
                            Klient_NIP = Tabela_Select("adr_NIP, adr_NazwaPelna", "adr__Ewid", "(adr_TypAdresu = 8)", "adr_Id DESC, adr_IdWersja DESC", False, 0)
                            If Klient_NIP.Rows.Count > 0 Then
                                _Log = _Log & Replace(Replace(CStr(Klient_NIP.Rows(0)("adr_NIP")), " ", ""), "-", "") & ";"
                                _Licencja_NIP = Klient_NIP.Rows(0)("adr_NIP").ToString.Replace(" ", "").Replace("-", "")
                                _Log = _Log & Klient_NIP.Rows(0)("adr_NazwaPelna").ToString.Trim & ";"
                            End If
                        End If
                    End If
                Else
                    ' With SQL available but neither integration flag set, NIP and name come from
                    ' the registry as they do without SQL.
                    _Log = _Log & Rejestr_Odczytaj("NIP", False) & ";" & Rejestr_Odczytaj("Nazwa", False) & ";"
                    _Licencja_NIP = Rejestr_Odczytaj("NIP", False).ToString.Replace(" ", "").Replace("-", "")
                End If
            Else
                _Log = _Log & Rejestr_Odczytaj("NIP", False) & ";" & Rejestr_Odczytaj("Nazwa", False) & ";"
                _Licencja_NIP = Rejestr_Odczytaj("NIP", False).ToString.Replace(" ", "").Replace("-", "")
            End If

            Dim Ftp_Seneder As String
            ' A missing "Serwer Licencji" setting is created as "1" before it is read, so the
            ' server field logged below is never empty on a first run.
            If Rejestr_Czy_jest("Serwer Licencji", False) = False Then
                Rejestr_Zapisz("Serwer Licencji", "1", False)
                Ftp_Seneder = "ftp://ftp.serwer1.example/"
            Else
                ' Only the values "1" to "3" map to a server address; any other stored text leaves
                ' Ftp_Seneder unassigned.
                Select Case Rejestr_Odczytaj("Serwer Licencji", False).ToString.Trim
                    Case "1"
                        Ftp_Seneder = "ftp://ftp.serwer1.example/"
                    Case "2"
                        Ftp_Seneder = "ftp://ftp.serwer2.example/"
                    Case "3"
                        Ftp_Seneder = "ftp://ftp.serwer3.example/"
                End Select

            End If

            ' The registry value itself, not the mapped address, goes into the log.
            _Log = JK_LastChar(_Log, ";") & Rejestr_Odczytaj("Serwer Licencji", False).ToString.Trim & ";"
            _Log = JK_LastChar(_Log, ";") & Pobrany_Publiczny_Adres_IP & ";"
            Return JK_UploadFile_AkceptacjaLicencji(_Czy_Akceptacja, _Log, _Licencja_Gwarancja)

        Catch ex As Exception
            Dim Blad As String = ""
            MessageBox.Show(ex.Message, "Błąd wysyłania", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Late-bound control of the caller: it is disabled while a download runs and re-enabled on
    ''' cancel, completion or error. Whatever is stored here needs an Enabled member at run time.
    ''' </summary>
    Private _Wolajacy
    ''' <summary>
    ''' Base URL for the update archive. It is joined directly to "Starsze_wersje_Aplikacji/", so it
    ''' must end with a slash.
    ''' </summary>
    Private _Serwer1 As String = ""
    ''' <summary>
    ''' Base URL for the unpacker executable, joined directly to "Instalka_7z.exe", so it must end
    ''' with a slash.
    ''' </summary>
    Private _Serwer2 As String = ""
    ''' <summary>
    ''' Single status form shared by every handler in the module; its buttons, label and description
    ''' list show download progress.
    ''' </summary>
    Private _Status As New JK_Form_Status
    Private _WebClient1 As New Net.WebClient
    Private _WebClient2 As New Net.WebClient
    Private _WebClient3 As New Net.WebClient
    ''' <summary>
    ''' Starts as the temp folder, but each accepted save dialog overwrites it with the chosen full
    ''' file path. That path is both the download target and the text reported on completion, so it
    ''' must not change while a download runs.
    ''' </summary>
    Private _Gdzie_Pobrac As String = My.Computer.FileSystem.SpecialDirectories.Temp
    ''' <summary>
    ''' True until the first archive download completes; that completion offers the unpacker once
    ''' and clears the flag.
    ''' </summary>
    Private _Unpaker As Boolean = True
    ''' <summary>
    ''' Selects the silent path in the completion handlers, where only a newer version leads to a
    ''' prompt.
    ''' </summary>
    Private _Tryb_Cichy As Boolean = False

    ''' <summary>
    ''' Returns False only when the JK_Nakladki row for this assembly records a higher version than
    ''' the running one. Otherwise it inserts or updates the row with the running version and
    ''' returns True. The stored version must have four numeric dot-separated parts; anything else
    ''' throws out of this method.
    ''' </summary>
    Public Function Sprawdz_Wersje() As Boolean
        Sprawdz_Wersje = True
        ' The name is concatenated straight into the filter, so an assembly name containing a
        ' quote would break the statement.
        Dim Sprawdz_Dopuszczalne_Wersje As DataTable = Tabela_Select("*", "JK_Nakladki", "JK_Nakladki_Nazwa='" & My.Application.Info.AssemblyName & "'", "", False, 0)
        If Sprawdz_Dopuszczalne_Wersje.Rows.Count > 0 Then
            Dim Wersja() = Sprawdz_Dopuszczalne_Wersje.Rows(0).Item("JK_Nakladki_Wersja").ToString.Split(".")
            Dim Aktualna_Wersja() = My.Application.Info.Version.ToString.Split(".")
            If Format(CInt(Wersja(0)), "00000") & Format(CInt(Wersja(1)), "00000") & Format(CInt(Wersja(2)), "00000") & Format(CInt(Wersja(3)), "00000") > Format(CInt(Aktualna_Wersja(0)), "00000") & Format(CInt(Aktualna_Wersja(1)), "00000") & Format(CInt(Aktualna_Wersja(2)), "00000") & Format(CInt(Aktualna_Wersja(3)), "00000") Then
                If JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Uwaga!", "Używasz starej wersji nakładki (" & My.Application.Info.Version.ToString & ")!||Powino się używać nakładki w wersji " & Sprawdz_Dopuszczalne_Wersje.Rows(0).Item("JK_Nakladki_Wersja") & "||Czy chcesz pobrać aktualizację?", "Tak", _Button_Ikona.ICO_OK, "Nie", _Button_Ikona.ICO_Zamknij, True, -1, DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak) = DialogResult.OK Then
                    JK_Update_Start(False, Nothing)
                    JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Uwaga!", "Po pobraniu zainstaluj nową wersję!", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
                End If
                ' The method returns False whether or not the user accepts the download, so
                ' callers can treat an outdated version as a failed check.
                Sprawdz_Wersje = False
            Else
                ' Reached when the stored version is equal to or lower than the running one, so
                ' the row always holds the highest version run so far.
                Tabela_WykonajPolecenie("UPDATE JK_Nakladki set  JK_Nakladki_Wersja='" & My.Application.Info.Version.ToString & "' where JK_Nakladki_Nazwa='" & My.Application.Info.AssemblyName & "'", False, 0)
            End If
        Else
            Tabela_WykonajPolecenie("INSERT INTO JK_Nakladki (JK_Nakladki_Nazwa, JK_Nakladki_Wersja) VALUES('" & My.Application.Info.AssemblyName & "','" & My.Application.Info.Version.ToString & "')", False, 0)
        End If

        Return Sprawdz_Wersje
    End Function

    Public Sub JK_Update_Start(ByVal Czy_Tryb_Cichy As Boolean, ByRef Button_Wolajacy As Object)

    End Sub

    Private Sub Aktualizacja_Pobieranie(sender As Object, e As EventArgs)

        If IsNothing(_Wolajacy) = False Then
            _Wolajacy.Enabled = False
        End If

        Dim Pobieranie As New SaveFileDialog
        Dim Czytanie As New System.IO.StreamReader(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & My.Application.Info.AssemblyName & ".txt")
        Dim Wersja As String = ""
        Wersja = Czytanie.ReadToEnd
        Czytanie.Close()
        Wersja = Wersja.Replace(".", "_")
        Pobieranie.FileName = My.Application.Info.AssemblyName & "_v" & Wersja & ".7z"
        Pobieranie.InitialDirectory = _Gdzie_Pobrac
        Pobieranie.Filter = "7-Zip (*.7z)|*.7z"
        ' On cancel the close button is enabled again and the action button is disabled, so the
        ' user can only close or start a new check.
        If Pobieranie.ShowDialog <> Windows.Forms.DialogResult.OK Then
            _Status.Button_Zamknij.Enabled = True
            _Status.Button_Piorun.Enabled = False
            _Status.Label1.Text = ""
            _Status.Form_Status_Dodaj_Opis_Jezyk("Pobieranie aktualizacji anulowano.")
            If IsNothing(_Wolajacy) = False Then
                _Wolajacy.Enabled = True
            End If
        Else
            _Gdzie_Pobrac = Pobieranie.FileName
            ' Closing stays disabled until WebClient2_DownloadFileCompleted re-enables it, which
            ' keeps the status form open while the download runs.
            _Status.Button_Zamknij.Enabled = False
            _Status.Button_Piorun.Enabled = False
            _Status.Label1.Text = ""
            _Status.Form_Status_Dodaj_Opis_Jezyk("Podczas pobierania można normalnie pracować na nakładce.")
            _Status.Form_Status_Dodaj_Opis_Jezyk("Pobiearanie uaktualnienia...")
            _WebClient2.DownloadFileAsync(New Uri(_Serwer1 & "Starsze_wersje_Aplikacji/" & My.Application.Info.AssemblyName & "_v" & Wersja & ".7z"), _Gdzie_Pobrac)
        End If

    End Sub


    ''' <summary>
    ''' Click handler wired only after the first archive download completes. It uses the same
    ''' dialog-and-download flow to fetch "Instalka_7z.exe" from _Serwer2 on _WebClient2, so its
    ''' completion also arrives in WebClient2_DownloadFileCompleted.
    ''' </summary>
    Private Sub Unpaker_Pobieranie(sender As Object, e As EventArgs)

        If IsNothing(_Wolajacy) = False Then
            _Wolajacy.Enabled = False
        End If

        Dim Pobieranie As New SaveFileDialog
        Pobieranie.FileName = "Instalka_7z.exe"
        Pobieranie.InitialDirectory = _Gdzie_Pobrac
        Pobieranie.Filter = "Aplikacja (*.exe)|*.exe"
        If Pobieranie.ShowDialog <> Windows.Forms.DialogResult.OK Then
            _Status.Button_Zamknij.Enabled = True
            _Status.Button_Piorun.Enabled = False
            _Status.Label1.Text = ""
            _Status.Form_Status_Dodaj_Opis_Jezyk("Pobieranie anulowano.")
            If IsNothing(_Wolajacy) = False Then
                _Wolajacy.Enabled = True
            End If
        Else
            _Gdzie_Pobrac = Pobieranie.FileName
            _Status.Button_Zamknij.Enabled = False
            _Status.Button_Piorun.Enabled = False
            _Status.Label1.Text = ""
            _Status.Form_Status_Dodaj_Opis_Jezyk("Podczas pobierania można normalnie pracować na nakładce.")
            _Status.Form_Status_Dodaj_Opis_Jezyk("Pobiearanie aplikacji do rozpakowania uaktualnienia...")
            _WebClient2.DownloadFileAsync(New Uri(_Serwer2 & "Instalka_7z.exe"), _Gdzie_Pobrac)
        End If

    End Sub

    Private Sub WebClient2_DownloadProgressChanged(sender As Object, e As Net.DownloadProgressChangedEventArgs)
    End Sub

    ''' <summary>
    ''' Shared completion handler for both _WebClient2 downloads. It reports the error or the saved
    ''' path, re-enables the close button and the caller's control, and on the first completion only
    ''' offers the unpacker download.
    ''' </summary>
    Private Sub WebClient2_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)

        If IsNothing(e.Error) = False Then
            _Status.Form_Status_Dodaj_Opis_wew(e.Error.Message, False, JK_Form_Status.Form_Status_Dodaj_Opis_Kolory.Bialy)
        Else
            _Status.Form_Status_Dodaj_Opis_wew(JK_Jezyk_Interfejsu_Oddaj("Pobrany plik zapisano w : ") & _Gdzie_Pobrac, False, JK_Form_Status.Form_Status_Dodaj_Opis_Kolory.Bialy)
        End If
        _Status.Button_Zamknij.Enabled = True
        _Status.Label1.Text = ""

        If IsNothing(_Wolajacy) = False Then
            _Wolajacy.Enabled = True
        End If

        ' Because the flag is cleared here and set nowhere else in this module, the unpacker
        ' download's own completion skips this block.
        If _Unpaker = True Then
            _Unpaker = False
            _Status.Form_Status_Dodaj_Opis_Jezyk("Czy pobrać program do rozpakowania aktualizacji?")
            _Status.Button_Zamknij.Enabled = True
            _Status.Button_Piorun.Visible = True
            _Status.Button_Piorun.Enabled = True
            _Status.Label1.Text = JK_Jezyk_Interfejsu_Oddaj("Kliknij aby ropocząć pobieranie programu")
            ' Removing Aktualizacja_Pobieranie before adding Unpaker_Pobieranie makes the next
            ' click fetch the unpacker instead of the archive again.
            RemoveHandler _Status.Button_Piorun.Click, AddressOf Aktualizacja_Pobieranie
            AddHandler _Status.Button_Piorun.Click, AddressOf Unpaker_Pobieranie
        End If

    End Sub


    ''' <summary>
    ''' Completion handler for the version check. The outcome depends only on the contents of the
    ''' temp text file, not on e.Error, so a failed download with no readable file ends in the
    ''' Catch. An empty file is reported as a connection problem or a missing update.
    ''' </summary>
    Private Sub WebClient1_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        Try
            Dim Czytanie As String = My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & My.Application.Info.AssemblyName & ".txt")
            If _Tryb_Cichy = False Then
                If Czytanie = "" Then
                    _Status.Form_Status_Dodaj_Opis_Jezyk("#CBłąd: Proszę sprawdzić połączenie z internetem, spróbować później lub brak aktualizacji.")
                    _Status.Label1.Text = ""
                    _Status.Button_Zamknij.Enabled = True
                Else

                    Dim Wersja() = Czytanie.Split(".")
                    Dim Aktualna_Wersja() = My.Application.Info.Version.ToString.Split(".")
                    ' Uses the same five-digit padded text comparison as Sprawdz_Wersje, with the
                    ' downloaded text as the available version.
                    If Format(CInt(Wersja(0)), "00000") & Format(CInt(Wersja(1)), "00000") & Format(CInt(Wersja(2)), "00000") & Format(CInt(Wersja(3)), "00000") > Format(CInt(Aktualna_Wersja(0)), "00000") & Format(CInt(Aktualna_Wersja(1)), "00000") & Format(CInt(Aktualna_Wersja(2)), "00000") & Format(CInt(Aktualna_Wersja(3)), "00000") Then
                        _Status.Form_Status_Dodaj_Opis_wew(JK_Jezyk_Interfejsu_Oddaj("Nowa wersja (") & Czytanie & JK_Jezyk_Interfejsu_Oddaj(") gotowa do pobrania!"), False, JK_Form_Status.Form_Status_Dodaj_Opis_Kolory.Bialy)
                        _Status.Button_Zamknij.Enabled = True
                        _Status.Button_Piorun.Visible = True
                        _Status.Button_Piorun.Enabled = True
                        _Status.Label1.Text = JK_Jezyk_Interfejsu_Oddaj("Kliknij aby ropocząć pobieranie aktualizacji")
                        ' The handler is removed first, so it stays attached only once on the same
                        ' status form.
                        RemoveHandler _Status.Button_Piorun.Click, AddressOf Aktualizacja_Pobieranie
                        AddHandler _Status.Button_Piorun.Click, AddressOf Aktualizacja_Pobieranie
                    Else
                        _Status.Form_Status_Dodaj_Opis_Jezyk("Posiadasz aktualną wersję!")
                        _Status.Button_Zamknij.Enabled = True
                    End If
                End If
            Else
                ' In silent mode an empty file or a current version produces no output at all.
                ' Only a newer version shows a dialog.
                If Czytanie <> "" Then
                    Dim Wersja() = Czytanie.Split(".")
                    Dim Aktualna_Wersja() = My.Application.Info.Version.ToString.Split(".")
                    If Czytanie <> "" And Format(CInt(Wersja(0)), "00000") & Format(CInt(Wersja(1)), "00000") & Format(CInt(Wersja(2)), "00000") & Format(CInt(Wersja(3)), "00000") > Format(CInt(Aktualna_Wersja(0)), "00000") & Format(CInt(Aktualna_Wersja(1)), "00000") & Format(CInt(Aktualna_Wersja(2)), "00000") & Format(CInt(Aktualna_Wersja(3)), "00000") Then
                        If JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Uwaga", "Dostępna jest now wersja (" & Czytanie & ") programu!||Pamiętaj aby zawsze używać najnowszej wersji programu.||Nową wersję możesz pobrać klikająć przycisk pobierz.", "Pobierz aktualizację", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak) = DialogResult.OK Then
                            ' A new Button that is never placed on a form is passed as the caller
                            ' argument.
                            Dim Button As New Button
                            JK_Update_Start(False, Button)
                        End If
                    End If
                End If
            End If

            If IsNothing(_Wolajacy) = False Then
                _Wolajacy.Enabled = True
            End If

        Catch ex As Exception
            ' Any exception, such as a missing file or version text without four numeric parts, is
            ' written to the status form, and the close button and caller's control are enabled
            ' again.
            Dim dd = 0
            _Status.Form_Status_Dodaj_Opis_wew(ex.Message, False, JK_Form_Status.Form_Status_Dodaj_Opis_Kolory.Bialy)
            _Status.Label1.Text = ""
            _Status.Button_Zamknij.Enabled = True
            If IsNothing(_Wolajacy) = False Then
                _Wolajacy.Enabled = True
            End If

        End Try


    End Sub

    ''' <summary>
    ''' Follows the same steps as WebClient1_DownloadFileCompleted but has no Try. A missing temp
    ''' file or malformed version text therefore throws out of this handler, and _Wolajacy is not
    ''' re-enabled.
    ''' </summary>
    Private Sub WebClient3_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)

        Dim Czytanie As String = My.Computer.FileSystem.ReadAllText(My.Computer.FileSystem.SpecialDirectories.Temp & "\" & My.Application.Info.AssemblyName & ".txt")
        If _Tryb_Cichy = False Then
            If Czytanie = "" Then
                _Status.Form_Status_Dodaj_Opis_Jezyk("#CBłąd: Proszę sprawdzić połączenie z internetem, spróbować później lub brak aktualizacji.")
                _Status.Label1.Text = ""
                _Status.Button_Zamknij.Enabled = True
            Else

                Dim Wersja() = Czytanie.Split(".")
                Dim Aktualna_Wersja() = My.Application.Info.Version.ToString.Split(".")
                If Format(CInt(Wersja(0)), "00000") & Format(CInt(Wersja(1)), "00000") & Format(CInt(Wersja(2)), "00000") & Format(CInt(Wersja(3)), "00000") > Format(CInt(Aktualna_Wersja(0)), "00000") & Format(CInt(Aktualna_Wersja(1)), "00000") & Format(CInt(Aktualna_Wersja(2)), "00000") & Format(CInt(Aktualna_Wersja(3)), "00000") Then
                    _Status.Form_Status_Dodaj_Opis_wew(JK_Jezyk_Interfejsu_Oddaj("Nowa wersja (") & Czytanie & JK_Jezyk_Interfejsu_Oddaj(") gotowa do pobrania!"), False, JK_Form_Status.Form_Status_Dodaj_Opis_Kolory.Bialy)
                    _Status.Button_Zamknij.Enabled = True
                    _Status.Button_Piorun.Visible = True
                    _Status.Button_Piorun.Enabled = True
                    _Status.Label1.Text = JK_Jezyk_Interfejsu_Oddaj("Kliknij aby ropocząć pobieranie aktualizacji")
                    RemoveHandler _Status.Button_Piorun.Click, AddressOf Aktualizacja_Pobieranie
                    AddHandler _Status.Button_Piorun.Click, AddressOf Aktualizacja_Pobieranie
                Else
                    _Status.Form_Status_Dodaj_Opis_Jezyk("Posiadasz aktualną wersję!")
                    _Status.Button_Zamknij.Enabled = True
                End If
            End If
        Else
            If Czytanie <> "" Then
                Dim Wersja() = Czytanie.Split(".")
                Dim Aktualna_Wersja() = My.Application.Info.Version.ToString.Split(".")
                If Czytanie <> "" And Format(CInt(Wersja(0)), "00000") & Format(CInt(Wersja(1)), "00000") & Format(CInt(Wersja(2)), "00000") & Format(CInt(Wersja(3)), "00000") > Format(CInt(Aktualna_Wersja(0)), "00000") & Format(CInt(Aktualna_Wersja(1)), "00000") & Format(CInt(Aktualna_Wersja(2)), "00000") & Format(CInt(Aktualna_Wersja(3)), "00000") Then
                    If JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Uwaga", "Dostępna jest now wersja (" & Czytanie & ") programu!||Pamiętaj aby zawsze używać najnowszej wersji programu.||Nową wersję możesz pobrać klikająć przycisk pobierz.", "Pobierz aktualizację", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak) = DialogResult.OK Then
                        Dim Button As New Button
                        JK_Update_Start(False, Button)
                    End If
                End If
            End If
        End If

        If IsNothing(_Wolajacy) = False Then
            _Wolajacy.Enabled = True
        End If

    End Sub


#Region "Log"

    ''' <summary>
    ''' Builds the usage log line and passes it with a timestamped file name to
    ''' FTP_Update_Uzycie_Aplikacji. Every exception is swallowed without a message, so callers
    ''' cannot tell whether anything was sent. Like the acceptance routine, it also sets the shared
    ''' _Licencja_NIP.
    ''' </summary>
    Public Sub JK_UploadFile_UzyciaAplikacji(_My_Application As Object, _My_Computer As Object, _My_User As Object)

        Try


            Dim _Log As String = ""

            _Log = _Log & _My_Application.Info.AssemblyName.Trim & ";"
            _Log = _Log & _My_Application.Info.Version.ToString.Trim & ";"
            _Log = _Log & _My_Computer.Name.ToString.Trim & ";"
            _Log = _Log & _My_Computer.Info.OSFullName.ToString.Trim & ";"
            _Log = _Log & _My_User.Name.Trim & ";"

            Dim Czas_Uzycia As String = Format(Now, "yyyy-MM-dd HH:mm:ss")

            _Log = _Log & Czas_Uzycia & ";"

            Dim Klient_NIP As DataTable = Nothing

            If _Czy_Jest_SQL Then

                If _Wspolpraca_Z_Optima Then
                    ' Same lookup as in the acceptance routine: rows ordered by Fir_Numer, with
                    ' row 0 as NIP and rows 1 and 2 as the name. Fewer than three rows throws, and
                    ' here the exception is swallowed silently.
                    Klient_NIP = Tabela_Select("Fir_Wartosc", "CDN.Firma", "Fir_Numer=1101 or Fir_Numer=1156 or Fir_Numer=1157", "Fir_Numer", False, 0)
                    If IsNothing(Klient_NIP) = False Then
                        If Klient_NIP.Rows.Count > 0 Then
                            _Log = _Log & Klient_NIP.Rows(0).Item("Fir_Wartosc") & ";"
                            _Licencja_NIP = Klient_NIP.Rows(0).Item("Fir_Wartosc").ToString.Replace(" ", "").Replace("-", "")
                            _Log = _Log & CStr(Klient_NIP.Rows(1).Item("Fir_Wartosc").ToString.Trim & " " & Klient_NIP.Rows(2).Item("Fir_Wartosc")).Trim & ";"
                        End If
                    End If

                    Klient_NIP = Tabela_Select("Fir_Wartosc", "CDN.Firma", "Fir_Numer=2222", "", False, 0)
                    If IsNothing(Klient_NIP) = False Then
                        If Klient_NIP.Rows.Count > 0 Then
                        End If
                    End If

                ElseIf _Wspolpraca_Z_Subiekt Then
                    Klient_NIP = Tabela_Select("pd_LicNIP, pd_LicNazwaFirmy", "pd__Podmiot", "", "", False, 0)
                    If IsNothing(Klient_NIP) = False Then
                        If Klient_NIP.Rows.Count > 0 Then
                            If Klient_NIP.Rows(0)("pd_LicNIP").ToString.Replace(" ", "").Replace("-", "").Trim = "" Then
                                Klient_NIP = Tabela_Select("adr_NIP, adr_NazwaPelna", "adr__Ewid", "(adr_TypAdresu = 8)", "adr_Id DESC, adr_IdWersja DESC", False, 0)
                                If Klient_NIP.Rows.Count > 0 Then
                                    _Log = _Log & Replace(Replace(CStr(Klient_NIP.Rows(0)("adr_NIP")), " ", ""), "-", "") & ";"
                                    _Licencja_NIP = Klient_NIP.Rows(0)("adr_NIP").ToString.Replace(" ", "").Replace("-", "")
                                    _Log = _Log & Klient_NIP.Rows(0)("adr_NazwaPelna").ToString.Trim & ";"
                                End If
                            Else
                                _Log = _Log & Replace(Replace(CStr(Klient_NIP.Rows(0)("pd_LicNIP")), " ", ""), "-", "") & ";"
                                _Licencja_NIP = Klient_NIP.Rows(0)("pd_LicNIP").ToString.Replace(" ", "").Replace("-", "")
                                _Log = _Log & Klient_NIP.Rows(0)("pd_LicNazwaFirmy").ToString.Trim & ";"
                            End If

                        Else
                            Klient_NIP = Tabela_Select("adr_NIP, adr_NazwaPelna", "adr__Ewid", "(adr_TypAdresu = 8)", "adr_Id DESC, adr_IdWersja DESC", False, 0)
                            If Klient_NIP.Rows.Count > 0 Then
                                _Log = _Log & Replace(Replace(CStr(Klient_NIP.Rows(0)("adr_NIP")), " ", ""), "-", "") & ";"
                                _Licencja_NIP = Klient_NIP.Rows(0)("adr_NIP").ToString.Replace(" ", "").Replace("-", "")
                                _Log = _Log & Klient_NIP.Rows(0)("adr_NazwaPelna").ToString.Trim & ";"
                            End If
                        End If
                    End If
                Else
                    _Log = _Log & Rejestr_Odczytaj("NIP", False) & ";" & Rejestr_Odczytaj("Nazwa", False) & ";"
                    _Licencja_NIP = Rejestr_Odczytaj("NIP", False).ToString.Replace(" ", "").Replace("-", "")
                End If

            Else
                ' Without SQL, the non-empty _Licencja_Numer_HASP_NIP wins over the registry NIP.
                ' When the registry has a NIP, the name prefers _Licencja_Text over the registry
                ' Nazwa (registry Nazwa first if the HASP NIP is empty). When it has none, the
                ' registry Nazwa wins over _Licencja_Text.
                Dim Nazwa_Firmy As String = ""
                If Rejestr_Czy_jest("NIP", False) Then

                    If _Licencja_Numer_HASP_NIP.Trim <> "" Then
                        _Licencja_NIP = _Licencja_Numer_HASP_NIP.Replace(" ", "").Replace("-", "").Trim
                        If _Licencja_Text.Trim <> "" Then
                            Nazwa_Firmy = _Licencja_Text
                        Else
                            If Rejestr_Czy_jest("Nazwa", False) Then
                                Nazwa_Firmy = Rejestr_Odczytaj("Nazwa", False)
                            End If
                        End If
                    Else
                        _Licencja_NIP = Rejestr_Odczytaj("NIP", False).ToString.Replace(" ", "").Replace("-", "").Trim
                        If Rejestr_Czy_jest("Nazwa", False) Then
                            Nazwa_Firmy = Rejestr_Odczytaj("Nazwa", False)
                        End If
                    End If
                Else
                    ' If the registry has no NIP and _Licencja_Numer_HASP_NIP is blank,
                    ' _Licencja_NIP keeps whatever value it already held and that value is logged.
                    If _Licencja_Numer_HASP_NIP.Trim <> "" Then
                        _Licencja_NIP = _Licencja_Numer_HASP_NIP.Replace(" ", "").Replace("-", "").Trim
                    End If
                    If Rejestr_Czy_jest("Nazwa", False) Then
                        Nazwa_Firmy = Rejestr_Odczytaj("Nazwa", False)
                    Else
                        If _Licencja_Text.Trim <> "" Then
                            Nazwa_Firmy = _Licencja_Text
                        End If
                    End If
                End If
                _Log = _Log & _Licencja_NIP & ";" & Nazwa_Firmy & ";"
            End If

            Dim _Log_Plik As String = ""

            ' The file name follows "<Assembly>_<Version>_yyyy-MM-dd_HH.mm.ss" plus ".log"; dots
            ' in the time part keep colons out of the name.
            _Log_Plik = _Log_Plik & _My_Application.Info.AssemblyName.Trim & "_"
            _Log_Plik = _Log_Plik & _My_Application.Info.Version.ToString.Trim & "_"
            _Log_Plik = _Log_Plik & Format(Now, "yyyy-MM-dd_HH.mm.ss")


            ' "1" is passed as the default for a missing "Serwer Licencji" setting.
            _Log = JK_LastChar(_Log, ";") & Rejestr_Odczytaj_DopiszJakNieMa("Serwer Licencji", "1").ToString.Trim & ";"

            'Petla na pobieranie IP
            For Petla As Integer = 0 To 9
                ' Up to ten attempts, each followed by a 100 ms pause, block the calling thread
                ' for about a second plus the call time when the address never arrives. The loop
                ' stops at the first non-blank value, and if all attempts fail an empty IP field
                ' is logged.
                If Pobrany_Publiczny_Adres_IP.Trim = "" Then
                    Pobranie_Publicznego_Adresu_IP()
                    Threading.Thread.Sleep(100)
                Else
                    Exit For
                End If
            Next
            _Log = JK_LastChar(_Log, ";") & Pobrany_Publiczny_Adres_IP & ";"

            FTP_Update_Uzycie_Aplikacji(_Log, _Log_Plik & ".log")

        Catch ex As Exception
            Dim Blad As String = ""
        End Try

    End Sub

#End Region

End Module
