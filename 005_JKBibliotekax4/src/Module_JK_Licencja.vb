''' <summary>
''' Manages the application's license state held in public module fields. JK_Licencja decides
''' whether stored registry parameters are still current or a fresh license must be fetched. A fetch
''' goes either through JK_FTP.FTP_Licencja with the company NIP read from Optima, Subiekt or the
''' registry, or, when JK_Licencja_HASP ran first, through the HASP values it stored. The same two
''' stored-text layouts, one split by ';' and one by '#', are parsed into those fields by several
''' routines. The other routines only read the fields: option bits, demo checks, build date against
''' support end, acceptance dialogs, the support-ending mail and the daily usage upload.
''' </summary>
Public Module Module_JK_Licencja

    ''' <summary>
    ''' Compared with Now by JK_UploadFile_UzyciaAplikacji_Timer. It is set here only when the
    ''' registry key is missing, so on a later start it keeps its default value until the 100-day
    ''' guard resets it.
    ''' </summary>
    Public _Data_ostatniego_uruchomienia_Aplikacji As Date

    'Licencja---------------------------------
    Public _Czy_Wersja_Demo As Boolean = True
    ''' <summary>
    ''' Counts JK_Czy_Demo_DLL calls made while in demo mode; it is reset each time the notice form
    ''' is shown.
    ''' </summary>
    Dim Licz_DEMO As Integer = 0
    ''' <summary>
    ''' Becomes True at the end of JK_Licencja or on the first JK_Czy_Demo_DLL call. While it is
    ''' False, JK_Czy_Data_Produkcji_OK may still show the support notice.
    ''' </summary>
    Private _Czy_Wersja_Demo_sprawdzono As Boolean = False
    ''' <summary>
    ''' Only written in this module; JK_Czy_Demo_DLL sets it to False when it shows the demo notice.
    ''' </summary>
    Public _Czy_Sprawdzac As Boolean = True

    'nr od czego zaczyna sprawdzać, opcje sprawdzające od lewej strony liczby
    Public Function JK_Licencja_Oddaj_Opcje(_Numer_Opcji As Integer, _Ile_Jest_W_Sumie_Opcji As Integer) As Boolean
        ' Writes 10000 + _Licencja_WersjaNr in binary and reads one character counted from the
        ' left of its last _Ile_Jest_W_Sumie_Opcji bits. The added 10000 keeps the string at 14
        ' bits or more. For number 5 the string is "10011100010101". With 4 options, option 1
        ' reads character 11 ('0', False) and option 2 reads character 12 ('1', True).
        Try
            ' Option number 0 or below gives a start position that makes Mid throw. A number above
            ' the option count makes Mid return "", which cannot convert to Integer. Both cases
            ' end in the catch and return False.
            Dim _Znakpion As Integer = Mid(Convert.ToString(10000 + _Licencja_WersjaNr, 2), Len(Convert.ToString(10000 + _Licencja_WersjaNr, 2)) - (_Ile_Jest_W_Sumie_Opcji) + _Numer_Opcji, 1)
            JK_Licencja_Oddaj_Opcje = IIf(_Znakpion = 1, True, False)
        Catch ex As Exception
            JK_Licencja_Oddaj_Opcje = False
        End Try
    End Function

    Public Sub JK_UploadFile_UzyciaAplikacji_Timer()

        ' Seeds the registry with the current time on the first run, so no upload happens that
        ' day.
        If Not JK_Rejestry.Rejestr_Czy_jest("Data ostatniego uruchomienia", False) Then
            _Data_ostatniego_uruchomienia_Aplikacji = Now
            JK_Rejestry.Rejestr_Zapisz("Data ostatniego uruchomienia", Format(_Data_ostatniego_uruchomienia_Aplikacji, "yyyy-MM-dd HH:mm:ss"), False)
        End If

        ' A value more than 100 days old, including the Date default, is replaced by Now. The
        ' same-day test below then skips the upload on this call.
        If _Data_ostatniego_uruchomienia_Aplikacji < Now.AddDays(-100) Then
            _Data_ostatniego_uruchomienia_Aplikacji = Now
        End If

        ' yyyy-MM-dd strings sort in date order, so this is true only once the calendar day has
        ' changed. Saving Now afterwards limits the upload to once per day.
        If Format(_Data_ostatniego_uruchomienia_Aplikacji, "yyyy-MM-dd") < Format(Now, "yyyy-MM-dd") Then
            JK_UploadFile_UzyciaAplikacji(My.Application, My.Computer, My.User)
            _Data_ostatniego_uruchomienia_Aplikacji = Now
            JK_Rejestry.Rejestr_Zapisz("Data ostatniego uruchomienia", Format(_Data_ostatniego_uruchomienia_Aplikacji, "yyyy-MM-dd HH:mm:ss"), False)
        End If

    End Sub


    Public Function JK_Licencja_Akceptacja() As Boolean

        ' Shows the license agreement RTF from resources. Both answers are reported through the
        ' upload helper, but only OK can return True, and then only as that helper's result.
        Dim _Form As JK_Form_Licencja
        _Form = New JK_Form_Licencja
        _Form.TSSLabel.Text = "GarlaTo_WS_Optima "
        _Form.RichTextBox1.Rtf = My.Resources.JK_Umowa_Licencyjna1

        If _Form.ShowDialog = Windows.Forms.DialogResult.OK Then

            Return JK_Przygotuj_UploadFile_AkceptacjaLicencjiGwarancji(True, My.Application, My.Computer, My.User, "Licencji")

        Else

            Call JK_Przygotuj_UploadFile_AkceptacjaLicencjiGwarancji(False, My.Application, My.Computer, My.User, "Licencji")
            Return False
        End If

    End Function

    Public Function JK_Gwarancja_Akceptacja() As Boolean
        ' Same flow as JK_Licencja_Akceptacja, but with the warranty text and "Gwarancji" as the
        ' kind passed to the helper.
        Dim _Form As JK_Form_Licencja
        _Form = New JK_Form_Licencja
        _Form.RichTextBox1.Rtf = My.Resources.JK_Warunki_Gwarancji1

        If _Form.ShowDialog = Windows.Forms.DialogResult.OK Then

            Return JK_Przygotuj_UploadFile_AkceptacjaLicencjiGwarancji(True, My.Application, My.Computer, My.User, "Gwarancji")

        Else

            Call JK_Przygotuj_UploadFile_AkceptacjaLicencjiGwarancji(False, My.Application, My.Computer, My.User, "Gwarancji")
            Return False
        End If
    End Function

    'wybierz z licencji numer HASP i zapamiętaj w zmiennej zewnętrznej, wtedy sprawdzaj czy licencja równa się z licencją na nip
    'z rejestru. Jeżeli się nie zgadza pobieraj licencję.

    Public _Licencja_Dodatkowe_Bazy_NIPy As String = "1234567890;0111111110"
    Public _Licencja_Text As String = "Wersja NIE jest zarejestrowana !"
    Public _Licencja_Data As String = "DEMO"
    Public _Licencja_Wersja As String = "DEMO"
    Public _Licencja_NIP As String = ""
    ''' <summary>
    ''' Integer field initialised from a string literal; VB converts "0" to 0.
    ''' </summary>
    Public _Licencja_WersjaNr As Integer = "0"
    Public _Licencja_Asysta As String = "DEMO"
    Public _Licencja_Asysta_Wygasla As Boolean = True
    ''' <summary>
    ''' Starts True and is not changed in this module. It picks the "wygasa" wording in the support
    ''' mail.
    ''' </summary>
    Public _Licencja_Asysta_Wygasa As Boolean = True
    ''' <summary>
    ''' Filled by JK_Czy_Data_Produkcji_OK with the build time read from the executable's header.
    ''' </summary>
    Public _Licencja_Data_Produkcji As String = "" 'pobiera data skompilowania programu czyli tego exe
    ''' <summary>
    ''' An empty value means no HASP data was supplied. JK_Licencja and Sprawdz_Licencje_Bazy then
    ''' use the FTP download instead of the HASP values.
    ''' </summary>
    Public _Licencja_Numer_HASP As String = ""
    Public _Licencja_Numer_HASP_Zgodny As Boolean = False
    Public _Licencja_Numer_HASP_NIP As String = ""
    Public _Licencja_Wersja_HASP As String = "DEMO"
    ''' <summary>
    ''' Holds the HASP version number as text. JK_Licencja copies it into the Integer
    ''' _Licencja_WersjaNr, so it must hold digits by then.
    ''' </summary>
    Public _Licencja_WersjaNr_HASP As String = "DEMO"
    ''' <summary>
    ''' When True, JK_Licencja fetches the license even if the stored parameters are current, and
    ''' JK_Czy_Demo re-runs JK_Licencja.
    ''' </summary>
    Public _Wymus_Pobranie_Licencji As Boolean = False


    Private BackgroundWorker_Licencja1 As New System.ComponentModel.BackgroundWorker
    Private BackgroundWorker_Licencja2 As New System.ComponentModel.BackgroundWorker
    Private BackgroundWorker_Licencja3 As New System.ComponentModel.BackgroundWorker

    Public Sub JK_Licencja_HASP(_Numer_HASP As String, _Numery_NIP As String, _Nazwa_BR As String, _Licencja_Data_Do As String, _Licencja_Asysta_Do As String, _Licencja_Wersja As String, _Licencja_WersjaNr As Integer)
        ' The _Licencja_Wersja and _Licencja_WersjaNr parameters hide the module fields of the
        ' same name, so only the _HASP copies change here. JK_Licencja copies them into the main
        ' fields later, and only when it decides to fetch.
        _Licencja_Numer_HASP = _Numer_HASP
        _Licencja_Numer_HASP_NIP = _Numery_NIP
        _Licencja_Text = _Nazwa_BR
        _Licencja_Data = _Licencja_Data_Do
        _Licencja_Asysta = _Licencja_Asysta_Do
        ' Clears the expired flag without checking the date; JK_Licencja recomputes it from the
        ' date when it applies the HASP data.
        _Licencja_Asysta_Wygasla = False
        _Licencja_Wersja_HASP = _Licencja_Wersja
        _Licencja_WersjaNr_HASP = _Licencja_WersjaNr
    End Sub


    'Sprawdzam datę produkcji czyli tą wyciągniętą z pliku exe
    Public Function JK_Czy_Data_Produkcji_OK() As Boolean

        Dim JK_Form_Autor As JK_Form_Autor
        Dim JK_Form_Autor1 As JK_Form_Autor

        Try

            ' An empty or DEMO support value skips the check and returns True.
            If (_Licencja_Asysta.Trim <> "") And (_Licencja_Asysta.Trim <> "DEMO") Then

                _Licencja_Data_Produkcji = Data_Produkcji()
                ' Both values are cut to their first 10 characters and parsed with CDate. The
                ' build time therefore has to begin with its date in the current culture's format.
                ' Any parse failure ends in the catch, which shows the same notice and returns
                ' False.
                If Format(CDate(Mid(_Licencja_Data_Produkcji.Trim, 1, 10)), "yyyy-MM-dd") <= Format(CDate(Mid(_Licencja_Asysta.Trim, 1, 10)), "yyyy-MM-dd") Then
                    JK_Czy_Data_Produkcji_OK = True
                Else
                    ' The notice appears only before the license check has finished, so it does
                    ' not pop up again once JK_Licencja has run.
                    If Not _Czy_Wersja_Demo_sprawdzono Then

                        If Not JK_Rejestry.Rejestr_Czy_jest("Czy przeczytany komunikat o Asyście", False) Then
                            JK_Rejestry.Rejestr_Zapisz("Czy przeczytany komunikat o Asyście", "NIE", False)
                        End If

                        ' The date key is written only when absent, so later calls do not move the
                        ' 10-day window forward.
                        If Not JK_Rejestry.Rejestr_Czy_jest("Czy przeczytany komunikat o Asyście (data)", False) Then
                            JK_Rejestry.Rejestr_Zapisz("Czy przeczytany komunikat o Asyście (data)", Format(Now, "yyyy-MM-dd"), False)
                        End If

                        ' Shows the notice if the read flag is not "TAK", or if 10 days have
                        ' passed since the stored date. With a stored date D, that means from day
                        ' D+11 on. The flag is reset to "NIE" before the form opens.
                        If JK_Rejestry.Rejestr_Odczytaj("Czy przeczytany komunikat o Asyście", False).ToString.Trim.ToUpper <> "TAK" Or Format(CDate(JK_Rejestry.Rejestr_Odczytaj("Czy przeczytany komunikat o Asyście (data)", False)).AddDays(10), "yyyy-MM-dd") < Format(Now, "yyyy-MM-dd") Then

                            JK_Rejestry.Rejestr_Zapisz("Czy przeczytany komunikat o Asyście", "NIE", False)
                            JK_Form_Autor1 = New JK_Form_Autor
                            JK_Form_Autor1.ShowDialog()

                        End If
                    End If

                    JK_Czy_Data_Produkcji_OK = False
                End If

            Else
                JK_Czy_Data_Produkcji_OK = True
            End If
        Catch ex As Exception

            If Not _Czy_Wersja_Demo_sprawdzono Then

                If Not JK_Rejestry.Rejestr_Czy_jest("Czy przeczytany komunikat o Asyście", False) Then
                    JK_Rejestry.Rejestr_Zapisz("Czy przeczytany komunikat o Asyście", "NIE", False)
                End If

                If Not JK_Rejestry.Rejestr_Czy_jest("Czy przeczytany komunikat o Asyście (data)", False) Then
                    JK_Rejestry.Rejestr_Zapisz("Czy przeczytany komunikat o Asyście (data)", Format(Now, "yyyy-MM-dd"), False)
                End If

                If JK_Rejestry.Rejestr_Odczytaj("Czy przeczytany komunikat o Asyście", False).ToString.Trim.ToUpper <> "TAK" Or Format(CDate(JK_Rejestry.Rejestr_Odczytaj("Czy przeczytany komunikat o Asyście (data)", False)).AddDays(10), "yyyy-MM-dd") < Format(Now, "yyyy-MM-dd") Then

                    JK_Rejestry.Rejestr_Zapisz("Czy przeczytany komunikat o Asyście", "NIE", False)
                    JK_Form_Autor = New JK_Form_Autor
                    JK_Form_Autor.ShowDialog()

                End If
            End If

            Return False
        End Try

    End Function


    Private Function Data_Produkcji() As String

        ' The first 2048 bytes cover the DOS and PE headers of a normal executable.
        Dim data() As Byte = New Byte(0 To 2047) {}

        Dim s As System.IO.Stream = Nothing

        Try
            ' Opens the running executable's own .exe file; the backslash test avoids doubling the
            ' separator.
            s = New System.IO.FileStream(My.Application.Info.DirectoryPath & IIf(Right(My.Application.Info.DirectoryPath, 1) = "\", "", "\") & My.Application.Info.AssemblyName & ".exe", System.IO.FileMode.Open, System.IO.FileAccess.Read)
            s.Read(data, 0, 2048)
        Finally
            If s IsNot Nothing Then s.Close()
        End Try

        ' Bytes 60..63 of an executable hold the PE header offset. The linker time stamp sits 8
        ' bytes after it, behind the 4-byte signature and the Machine and NumberOfSections fields.
        ' An offset beyond the buffer makes ToInt32 throw, and the caller catches it.
        Dim i As Integer = BitConverter.ToInt32(data, 60)
        Dim secondsSince1970 As Integer = BitConverter.ToInt32(data, i + 8)

        Dim dt As New DateTime(1970, 1, 1, 0, 0, 0)
        dt = dt.AddSeconds(secondsSince1970)
        ' Adds only the whole hours of the local UTC offset; any minutes in the offset are
        ' dropped.
        dt = dt.AddHours(TimeZone.CurrentTimeZone.GetUtcOffset(dt).Hours)

        ' The DateTime is converted to a String in the current culture's format.
        Return dt

    End Function

    Public Sub JK_Licencja(Wspolpraca_Z_Optima As Boolean, Wspolpraca_Z_Subiekt As Boolean)

        JK_Rejestry.Rejestr_Zapisz("Ścieżka do programu", My.Application.Info.DirectoryPath, False)

        ' With no Parametry3 stamp, the stored parameter keys are deleted. Parametry1 is then
        ' missing, which forces a fetch below; Parametry3 is written at the end of this routine.
        If Not JK_Rejestry.Rejestr_Czy_jest("Parametry3", False) Then
            JK_Rejestry.Rejestr_Usun("Parametry")
            JK_Rejestry.Rejestr_Usun("Parametry1")
            JK_Rejestry.Rejestr_Usun("Parametry2")
        End If

        Dim _Pobierz_Odpowiedzi As Boolean = False


        'sprawdzamy ogólnie czy program się nie przeterminował całkowicie, a takie właściwości to tylko się sprawdzają po hasle
        If JK_Rejestry.Rejestr_Czy_jest("Parametry1", False) Then

            ' These are plain string comparisons against today's yyyy-MM-dd. A value such as
            ' "DEMO" starts with a letter that sorts after any digit, so it never counts as
            ' expired here.
            Dim _Data_prawa = _Licencja_Data.Trim < Format(CDate(Now.Date), "yyyy-MM-dd")
            Dim _Data_asysta = _Licencja_Asysta.Trim < Format(CDate(Now.Date), "yyyy-MM-dd")

            If (_Data_prawa Or _Data_asysta) Then
                _Pobierz_Odpowiedzi = True
            Else

                If Not JK_Rejestry.Rejestr_Czy_jest("Parametry", False) Then
                    _Pobierz_Odpowiedzi = True
                Else

                    ' The text from the "Parametry" key goes through JK_Kr and is then parsed in
                    ' one of two layouts.
                    Dim Param2 = JK_Kr(JK_Rejestry.Rejestr_Odczytaj("Parametry", False), False, "DLL")
                    If InStr(Param2, ";") <> 0 Then
                        ' In the ';' layout the version is the text before ';', and its number is
                        ' whatever follows the first space, so "PRO 3" gives 3. A version with no
                        ' space makes CInt parse the whole string.
                        _Licencja_Wersja = Mid(Param2, 1, InStr(Param2, ";") - 1)
                        _Licencja_WersjaNr = CInt(Mid(_Licencja_Wersja, InStr(_Licencja_Wersja, " ") + 1))
                        ' The text is the part after ';' minus its last 11 characters, which hold
                        ' a separator and the 10-character date. A 30-character tail gives a
                        ' 19-character text.
                        _Licencja_Text = Mid(Param2, InStr(Param2, ";") + 1, Len(Mid(Param2, InStr(Param2, ";") + 1)) - 11)
                        _Licencja_Data = Mid(Param2, Len(Param2) - 10)
                        ' Both dates take the string's last 11 characters, so in this layout they
                        ' end up equal unless Param2 has trailing spaces.
                        _Licencja_Asysta = Mid(Param2, Len(Param2.Trim) - 10)

                    Else
                        ' In the '#' layout, field 0 may be just a name with no number. The else
                        ' branch then falls back to STANDARD with number 0.
                        If InStr(Param2.Split("#")(0), " ") > 0 Then
                            _Licencja_Wersja = Param2.Split("#")(0).Split(" ")(0).Trim
                            _Licencja_WersjaNr = CInt(Param2.Split("#")(0).Split(" ")(1).Trim)
                        Else
                            _Licencja_Wersja = "STANDARD"
                            _Licencja_WersjaNr = 0
                        End If

                        _Licencja_Text = Param2.Split("#")(1)
                        _Licencja_Data = Param2.Split("#")(2)
                        ' Field 3 is not read here; field 4 is the support date.
                        _Licencja_Asysta = Param2.Split("#")(4)

                    End If


                    If _Licencja_Data.Trim < Format(CDate(Now.Date), "yyyy-MM-dd") Then
                        _Licencja_Text = "Licencja wygasła! Program w wersji DEMO!"
                    End If

                    _Licencja_Asysta_Wygasla = False
                    ' When support has expired, the date is replaced by text. The CDate below then
                    ' fails on that text, and its catch requests a download.
                    If _Licencja_Asysta < Format(CDate(Now.Date), "yyyy-MM-dd") Then
                        _Licencja_Asysta = "Asysta wygasła!"
                        _Licencja_Asysta_Wygasla = True
                    End If

                    'sprawdzamy tylko datę bo sprawdzanie nip-u było i rejestry zostały skasowane
                    Try
                        ' Any date earlier than the current moment, or any value CDate cannot
                        ' parse, triggers a fetch.
                        If CDate(_Licencja_Data) < Now Or CDate(_Licencja_Asysta) < Now Then
                            _Pobierz_Odpowiedzi = True
                        End If
                    Catch ex As Exception
                        _Pobierz_Odpowiedzi = True
                    End Try

                End If

            End If
        Else
            _Pobierz_Odpowiedzi = True
        End If

        ' CurrentState is read with True as the second argument, unlike the other keys here.
        If Not JK_Rejestry.Rejestr_Czy_jest("CurrentState", True) Then
            _Pobierz_Odpowiedzi = True
        Else
            Try
                ' Characters 8..15 of the JK_Kr output are taken as a yyyyMMdd number and
                ' reformatted with "####-##-##" into a date. The license is fetched again once 5
                ' days have passed since that date. Missing or bad text also leads to a fetch
                ' through the catch.
                If CDate(Format(CInt(Mid(JK_Kr(JK_Rejestry.Rejestr_Odczytaj("CurrentState", True), False, "DLL"), 8, 8)), "####-##-##")).AddDays(5) <= Now Then
                    _Pobierz_Odpowiedzi = True
                End If
            Catch ex As Exception
                _Pobierz_Odpowiedzi = True
            End Try
        End If


        If _Pobierz_Odpowiedzi = True Or _Wymus_Pobranie_Licencji = True Then

            Try
                Dim _Tekst As String = ""
                Dim dt As DataTable = Nothing

                If _Czy_Jest_SQL Then

                    If Wspolpraca_Z_Optima = True Then

                        ' Reads the company value for Fir_Numer 1101, 1156 or 1157, sorted by
                        ' number, so the lowest number present supplies the NIP. Spaces and
                        ' hyphens are stripped before use.
                        dt = Tabela_Select_DLL("Fir_Wartosc", "CDN.Firma", "Fir_Numer=1101 or Fir_Numer=1156 or Fir_Numer=1157", "Fir_Numer", False, 0)
                        If Not IsNothing(dt) Then
                            If dt.Rows.Count > 0 Then
                                _Tekst &= Replace(Replace(CStr(dt.Rows(0).Item("Fir_Wartosc")), "-", ""), " ", "")
                                _Licencja_NIP = dt.Rows(0).Item("Fir_Wartosc").ToString.Replace(" ", "").Replace("-", "")
                            End If
                        End If

                        dt = Tabela_Select_DLL("Fir_Wartosc", "CDN.Firma", "Fir_Numer=2222", "", False, 0)

                        If Not IsNothing(dt) Then
                            If dt.Rows.Count > 0 Then
                            End If
                        End If

                    ElseIf Wspolpraca_Z_Subiekt = True Then
                        ' For Subiekt, the license NIP field is used first. If it is blank, or
                        ' there are no rows, the newest address record of type 8 is used instead.
                        ' A Nothing result there throws and is handled by the outer catch.
                        dt = Tabela_Select_DLL("pd_LicNIP", "pd__Podmiot", "", "", False, 0)

                        If Not IsNothing(dt) Then
                            If dt.Rows.Count > 0 Then
                                If dt.Rows(0).Item("pd_LicNIP").ToString.Replace(" ", "").Replace("-", "").Trim = "" Then
                                    dt = Tabela_Select_DLL("adr_NIP", "adr__Ewid", "(adr_TypAdresu = 8)", "adr_Id DESC, adr_IdWersja DESC", False, 0)
                                    If dt.Rows.Count > 0 Then
                                        _Tekst &= Replace(Replace(CStr(dt.Rows(0).Item("adr_NIP")), "-", ""), " ", "")
                                        _Licencja_NIP = dt.Rows(0).Item("adr_NIP").ToString.Replace(" ", "").Replace("-", "")
                                    End If
                                Else
                                    _Tekst &= Replace(Replace(CStr(dt.Rows(0).Item("pd_LicNIP")), "-", ""), " ", "")
                                    _Licencja_NIP = dt.Rows(0).Item("pd_LicNIP").ToString.Replace(" ", "").Replace("-", "")
                                End If
                            Else
                                dt = Tabela_Select_DLL("adr_NIP", "adr__Ewid", "(adr_TypAdresu = 8)", "adr_Id DESC, adr_IdWersja DESC", False, 0)
                                If dt.Rows.Count > 0 Then
                                    _Tekst &= Replace(Replace(CStr(dt.Rows(0).Item("adr_NIP")), "-", ""), " ", "")
                                    _Licencja_NIP = dt.Rows(0).Item("adr_NIP").ToString.Replace(" ", "").Replace("-", "")
                                End If
                            End If
                        End If

                    Else
                        ' With no ERP link, or with no SQL, the NIP comes from the registry key
                        ' "NIP".
                        _Tekst &= Replace(Replace(JK_Rejestry.Rejestr_Odczytaj("NIP", False), "-", ""), " ", "")
                        _Licencja_NIP = JK_Rejestry.Rejestr_Odczytaj("NIP", False).ToString.Replace(" ", "").Replace("-", "")
                    End If

                Else
                    _Tekst &= Replace(Replace(JK_Rejestry.Rejestr_Odczytaj("NIP", False), "-", ""), " ", "")
                    _Licencja_NIP = JK_Rejestry.Rejestr_Odczytaj("NIP", False).ToString.Replace(" ", "").Replace("-", "")
                End If


                'czy był numer HASP jeżeli tak to sprawdź numery NIP z licencji HASP jeżeli niei to sprawdż NIP i pobieraj licencję
                If _Licencja_Numer_HASP = "" Then
                    ' Without HASP data the stripped NIP goes to the download helper; its Boolean
                    ' result is not used here.
                    Call JK_FTP.FTP_Licencja(_Tekst, True)
                Else

                    ' The HASP path applies the same string-date expiry tests as the
                    ' stored-parameter path. Here it keeps the date and appends the expiry text to
                    ' it.
                    If _Licencja_Data.Trim < Format(CDate(Now.Date), "yyyy-MM-dd") Then
                        _Licencja_Text = "Licencja wygasła! Program w wersji DEMO!"
                    End If

                    _Licencja_Asysta_Wygasla = False
                    If _Licencja_Asysta.Trim < Format(CDate(Now.Date), "yyyy-MM-dd") Then
                        _Licencja_Asysta = _Licencja_Asysta.Trim & " Asysta wygasła!"
                        _Licencja_Asysta_Wygasla = True
                        'cos jest nie tak, po numerze BR z NIP nie należy nie sprawdzam jak jest ilość stanowisk
                    End If

                    'zapis Hasp -- przerobione zwykli będą używali zwykłych kluczy, asysta i tak co roku przedłużana a data licencji do 3333
                    _Licencja_Wersja = _Licencja_Wersja_HASP 'zapis Hasp
                    _Licencja_WersjaNr = _Licencja_WersjaNr_HASP


                End If

            Catch ex As Exception
                '---------------------------

                If Not JK_Rejestry.Rejestr_Czy_jest("Parametry", False) Then
                    ' If fetching fails and nothing is stored, the module falls back to the DEMO
                    ' defaults. If parameters are stored, they are parsed again instead.
                    _Licencja_Wersja = "DEMO"
                    _Licencja_WersjaNr = 0
                    _Licencja_Text = "Wersja NIE jest zarejestrowana !"
                    _Licencja_Data = "DEMO"
                    _Licencja_Asysta = "DEMO"
                    _Licencja_Asysta_Wygasla = False
                Else
                    If _Licencja_Numer_HASP = "" Then
                        Przetlumacz_Licencje()
                    Else

                        If _Licencja_Data.Trim < Format(CDate(Now.Date), "yyyy-MM-dd") Then
                            _Licencja_Text = "Licencja wygasła! Program w wersji DEMO!"
                        End If

                        _Licencja_Asysta_Wygasla = False
                        If _Licencja_Asysta.Trim < Format(CDate(Now.Date), "yyyy-MM-dd") Then
                            _Licencja_Asysta = "Asysta wygasła!"
                            _Licencja_Asysta_Wygasla = True
                            'cos jest nie tak, po numerze BR z NIP nie należy nie sprawdzam jak jest ilość stanowisk
                        End If

                        'zapis Hasp -- przerobione zwykli będą używali zwykłych kluczy, asysta i tak co roku przedłużana a data licencji do 3333
                        _Licencja_Wersja = _Licencja_Wersja_HASP 'zapis Hasp
                        _Licencja_WersjaNr = _Licencja_WersjaNr_HASP


                    End If

                End If
            End Try
            '-------
        End If

        ' The stamp stops the next start from wiping the stored parameters.
        JK_Rejestry.Rejestr_Zapisz("Parametry3", Now.ToString, False)

        _Czy_Wersja_Demo_sprawdzono = True
        ' Demo mode depends only on the version name being exactly "DEMO", not on the dates.
        _Czy_Wersja_Demo = (_Licencja_Wersja = "DEMO")

        Try
            ' The appended expiry text is removed before parsing. A value holding only "Asysta
            ' wygasła!" or "DEMO" makes CDate throw, so no mail is sent. Otherwise the mail goes
            ' out when support ends within 60 days.
            If CDate(_Licencja_Asysta.Replace(" Asysta wygasła!", "").Trim) < Now.AddDays(60) Then
                ' The default of 1900-01-01 makes the first mail go out at once. After that, the
                ' mail repeats at most every 10 days, based on the date saved below.
                If Format(CDate(JK_Rejestry.Rejestr_Odczytaj_DopiszJakNieMa("Data wysyłki poczty o kończącej się asyście", "1900-01-01").ToString.Trim).AddDays(10), "yyyy-MM-dd") <= Format(Now, "yyyy-MM-dd") Then

                    Dim _Tekst As String = ""
                    _Tekst = "Witam," & vbCrLf & vbCrLf & "Ta poczta została wysłana do Ciebie ponieważ asysta na program " & My.Application.Info.AssemblyName & IIf(_Licencja_Asysta_Wygasa, " wygasa ", IIf(_Licencja_Asysta_Wygasla = True, " wygasła ", "")) & "dnia " & _Licencja_Asysta & vbCrLf & vbCrLf
                    Dim _Tekst1 = "Po wygaśnięciu asysty nie będzie możliwości darmowej aktualizacji aplikacji do nowszej wersji!" & vbCrLf
                    If Module_JK_Tabele._Wspolpraca_Z_Optima Then
                        _Tekst1 &= "Aplikacja może przestać działać z nowszymi wersjami Optimy." & vbCrLf
                    End If
                    If Module_JK_Tabele._Wspolpraca_Z_Subiekt Then
                        _Tekst1 &= "Aplikacja może przestać działać z nowszymi wersjami Subiekta." & vbCrLf
                    End If
                    _Tekst &= _Tekst1 & vbCrLf & "Aby zamówić przedłużenie asysty na kolejny okres, proszę odpowiedzieć zwrotną pocztą na adres biuro@firma.example ," & vbCrLf & vbCrLf & "a w treści dopisać:" & vbCrLf & " Zamawiam przedłużenie asysty na program " & My.Application.Info.AssemblyName & ", mój NIP: " & _Licencja_NIP & vbCrLf & vbCrLf & vbCrLf & "Z poważaniem" & vbCrLf & "GarlaTo Jan Nowak" & vbCrLf

                    ' Recipients come from a registry key with line breaks removed; the subject
                    ' uses the same flag-based wording as the body.
                    JK_Wyslij_PoczteSMTP("", JK_Rejestry.Rejestr_Odczytaj("Akresy e-mail dla powiadomień o asyście", False).ToString.Replace(vbCr, "").Replace(vbLf, ""), "", "Asysta na " & My.Application.Info.AssemblyName & IIf(_Licencja_Asysta_Wygasa, " wygasa!", IIf(_Licencja_Asysta_Wygasla = True, " wygasła!", "")), _Tekst, False, False, Nothing, True)
                    JK_Rejestry.Rejestr_Zapisz("Data wysyłki poczty o kończącej się asyście", Format(Now, "yyyy-MM-dd"), False)
                End If
            End If
        Catch ex As Exception
            oo()
        End Try

    End Sub
    'Sprawdz jaką ma datę terminarz lub Asystę zależnie od rodzaju podanej aplikacji
    Public Function Sprawdz_Licencje_Bazy(Baz_NazwaBazy As String, Optional _Wydluzyc_czas_pokazania_okna_pobierania_liczencji As Boolean = True) As Boolean

        Dim _Select = "SELECT Fir_Wartosc FROM CDN.Firma WHERE (Fir_Numer = 1101)"

        Dim da As SqlClient.SqlDataAdapter
        Dim con As SqlClient.SqlConnection
        Try
            ' Builds a connection to the named database on the module's server, using Windows or
            ' SQL authentication as configured.
            Dim strTempConString As String = "Data Source=" & _Serwer & ";Initial Catalog=" & Baz_NazwaBazy & ";" & IIf(_Serwer_Integrated_Security = True, "Integrated Security=True", "user id=" & _Serwer_User & ";password=" & _Serwer_Haslo).ToString
            con = New SqlClient.SqlConnection(strTempConString)

            con.Open()

            Dim cmd As New SqlClient.SqlCommand
            cmd.Connection = con
            cmd.CommandTimeout = 15
            cmd.CommandType = CommandType.Text


            da = New SqlClient.SqlDataAdapter(_Select, con)
            Dim dh As New DataTable
            da.Fill(dh)

            _Bledy_Ostatni_Komunikat = ""

            If _Licencja_Numer_HASP.Trim = "" Then
                ' Without HASP data, returns the download helper's answer for the NIP in Fir_Numer
                ' 1101.
                Return JK_FTP.FTP_Licencja(dh.Rows(0).Item("Fir_Wartosc").ToString.Trim.Replace("-", "").Replace(" ", ""), _Wydluzyc_czas_pokazania_okna_pobierania_liczencji)

            Else
                'sprawdzam czy NIP licencjobiorcy jest w systemie BR --- czyli jednego z jej nipów
                Return InStr(_Licencja_Numer_HASP_NIP, dh.Rows(0).Item("Fir_Wartosc").ToString.Trim.Replace("-", "").Replace(" ", "")) <= 0

            End If

        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd! " & Komunikat_Podziel(Mid(_Select, 1, 50), "|"), ex, JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
            ' Any failure, including an empty result where Rows(0) throws, is reported and returns
            ' False.
            Return False
        End Try

    End Function

    Public Function Przetlumacz_Licencje_Aplikacja(Optional Aplikacja As String = "") As String()

        ' Reads the Parameters key of another application, or of this one when no name is given,
        ' and returns its fields without touching module state.
        Dim _Param_Rejestr As String = JK_Rejestry.Rejestr_Odczytaj_Aplikacja("Parametry", IIf(Aplikacja = "", My.Application.Info.AssemblyName, Aplikacja)) & ""

        If _Param_Rejestr.Trim <> "" Then

            ' Result slots: 0 version, 1 version number, 2 text, 3 license date, 4 support date or
            ' its status text, 5 expired flag, 6 original support date. Non-string values are
            ' stored as their string forms.
            Dim _Param As String() = {"", "", "", "", "", "", ""}
            Dim _Param2 = JK_Kr(_Param_Rejestr, False, "DLL")
            If InStr(_Param2, "#") = 0 Then
                If InStr(_Param2, ";") <> 0 Then
                    _Param(0) = Mid(_Param2, 1, InStr(_Param2, ";") - 1)
                    ' The number is parsed from the module's current _Licencja_Wersja, not from
                    ' the version just read.
                    _Param(1) = CInt(Mid(_Licencja_Wersja, InStr(_Licencja_Wersja, " ") + 1))
                    _Param(2) = Mid(_Param2, InStr(_Param2, ";") + 1, Len(Mid(_Param2, InStr(_Param2, ";") + 1)) - 11)
                Else
                    _Param(0) = "STANDARD"
                    _Param(1) = 0
                    _Param(2) = Mid(_Param2, 1, Len(_Param2) - 11)
                End If
                ' Mid from Len-10 returns the last 11 characters. For a 40-character string that
                ' is characters 30..40; the comparisons trim the leading separator.
                _Param(3) = Mid(_Param2, Len(_Param2) - 10)

                If _Param(3).Trim < Format(CDate(Now.Date), "yyyy-MM-dd") Then
                    _Param(2) = "Licencja wygasła! Program w wersji DEMO!"
                End If

                ' The ';' layout carries no support date, so DEMO with a False flag is returned
                ' and slot 6 stays empty.
                _Param(4) = "DEMO"
                _Param(5) = False
            Else

                Dim _ParamX = _Param2.Split("#")

                Try
                    _Param(0) = _ParamX(0)
                    _Param(1) = CInt(Mid(_Licencja_Wersja, InStr(_Licencja_Wersja, " ") + 1))
                Catch ex As Exception
                    _Param(0) = "STANDARD"
                    _Param(1) = 0
                End Try

                _Param(2) = _ParamX(1)
                _Param(3) = _ParamX(2)

                If _Param(3).Trim < Format(CDate(Now.Date), "yyyy-MM-dd") Then
                    _Param(2) = "Licencja wygasła! Program w wersji DEMO!"
                End If

                _Param(4) = _ParamX(4)
                _Param(5) = False


                ' Slot 6 keeps the raw support date because slot 4 is overwritten with the expiry
                ' text when support has run out.
                _Param(6) = _ParamX(4)
                If _Param(4).Trim < Format(CDate(Now.Date), "yyyy-MM-dd") Then
                    _Param(6) = _ParamX(4)
                    _Param(4) = "Asysta wygasła!"
                    _Param(5) = True
                End If

            End If

            Return _Param

        Else
            ' Without stored parameters, a DEMO array of seven values is returned; 0 and False
            ' become "0" and "False".
            Return {"DEMO", 0, "DEMO", "DEMO", "DEMO", False, "DEMO"}
        End If

    End Function

    ''' <summary>
    ''' Parses the stored "Parametry" text into the module fields. JK_Licencja uses it as the
    ''' fallback when a fetch fails.
    ''' </summary>
    Public Sub Przetlumacz_Licencje()

        Dim _Param = JK_Kr(JK_Rejestry.Rejestr_Odczytaj("Parametry", False), False, "DLL")

        If InStr(_Param, "#") = 0 Then
            If InStr(_Param, ";") <> 0 Then
                _Licencja_Wersja = Mid(_Param, 1, InStr(_Param, ";") - 1)
                _Licencja_WersjaNr = CInt(Mid(_Licencja_Wersja, InStr(_Licencja_Wersja, " ") + 1))
                _Licencja_Text = Mid(_Param, InStr(_Param, ";") + 1, Len(Mid(_Param, InStr(_Param, ";") + 1)) - 11)
            Else
                _Licencja_Wersja = "STANDARD"
                _Licencja_WersjaNr = 0
                ' With neither '#' nor ';', the whole text except its 11-character date tail
                ' becomes the text, under version STANDARD.
                _Licencja_Text = Mid(_Param, 1, Len(_Param) - 11)
            End If
            _Licencja_Data = Mid(_Param, Len(_Param) - 10)

            If _Licencja_Data.Trim < Format(CDate(Now.Date), "yyyy-MM-dd") Then
                _Licencja_Text = "Licencja wygasła! Program w wersji DEMO!"
            End If


            ' The older layouts have no support date, so support is marked DEMO and not expired.
            _Licencja_Asysta = "DEMO"
            _Licencja_Asysta_Wygasla = False

        Else
            'Nazwa firmy #123456789101 Lista1 Komputer 1 stanowiska #2013-03-07#201303021358#2015-01-02
            '0          #1                              #2          #3              #4              #5
            Dim _Param1 = _Param.Split("#")

            Try
                _Licencja_Wersja = _Param1(0)
                ' Version field 0 may lack a space-separated number; the catch then falls back to
                ' STANDARD and 0.
                _Licencja_WersjaNr = CInt(Mid(_Licencja_Wersja, InStr(_Licencja_Wersja, " ") + 1))
            Catch ex As Exception
                _Licencja_Wersja = "STANDARD"
                _Licencja_WersjaNr = 0
            End Try

            _Licencja_Text = _Param1(1)
            _Licencja_Data = _Param1(2)

            If _Licencja_Data.Trim < Format(CDate(Now.Date), "yyyy-MM-dd") Then
                _Licencja_Text = "Licencja wygasła! Program w wersji DEMO!"
            End If

            _Licencja_Asysta = _Param1(4)
            _Licencja_Asysta_Wygasla = False


            If _Licencja_Asysta.Trim < Format(CDate(Now.Date), "yyyy-MM-dd") Then
                ' Unlike JK_Licencja's stored-parameter path, this keeps the date and appends the
                ' expiry text, so the mail check can still parse it.
                _Licencja_Asysta = _Licencja_Asysta & " Asysta wygasła!"
                _Licencja_Asysta_Wygasla = True
            End If


        End If

    End Sub

    ''' <summary>
    ''' Applies the same two-layout parsing to a text passed in by the caller and returns it in the
    ''' seven-slot array layout.
    ''' </summary>
    Public Function Przetlumacz_Licencje_Tablica_Danych(_Tekst_Licencji As String) As String()
        Dim _Param3 As String() = {"", "", "", "", "", "", ""}
        Dim _Param2 As String() = {"", "", "", "", "", "", ""} 'plus 1bo tablice liczą od 0 z w bazie Nr_Wersji liczy od 1

        Dim _Param = _Tekst_Licencji
        If InStr(_Param, "#") = 0 Then
            If InStr(_Param, ";") <> 0 Then
                _Param2(0) = Mid(_Param, 1, InStr(_Param, ";") - 1)
                ' Here the number is parsed from the version just read in slot 0.
                _Param2(1) = CInt(Mid(_Param2(0), InStr(_Param2(0), " ") + 1))
                _Param2(2) = Mid(_Param, InStr(_Param, ";") + 1, Len(Mid(_Param, InStr(_Param, ";") + 1)) - 11)

            Else
                _Param2(0) = "STANDARD"
                _Param2(1) = 0
                _Param2(2) = Mid(_Param, 1, Len(_Param) - 11)
            End If

            _Param2(3) = Mid(_Param, Len(_Param) - 10)

            If _Param2(3).Trim < Format(CDate(Now.Date), "yyyy-MM-dd") Then
                _Param2(2) = "Licencja wygasła! Program w wersji DEMO!"
            End If

            _Param2(4) = "DEMO"
            _Param2(5) = False
        Else

            Dim _Param1 = _Param.Split("#")

            'Naprawiam tablicę ponieważ od grudnia 2015 roku nie odsyła się wersji programu
            Try
                _Param2(0) = _Param1(0)
                _Param2(1) = CInt(Mid(_Param2(0), InStr(_Param2(0), " ") + 1))
            Catch ex As Exception
                _Param2(0) = "STANDARD"
                _Param2(1) = 0
            End Try

            _Param2(2) = _Param1(1)
            _Param2(3) = _Param1(2)

            If _Param2(3).Trim < Format(CDate(Now.Date), "yyyy-MM-dd") Then
                _Param2(2) = "Licencja wygasła! Program w wersji DEMO!"
            End If

            _Param2(4) = _Param1(4)
            _Param2(5) = False

            ' Slot 6 keeps the original support date before slot 4 may be replaced with the expiry
            ' text.
            _Param2(6) = _Param1(4)

            If _Param2(4).Trim < Format(CDate(Now.Date), "yyyy-MM-dd") Then
                _Param2(6) = _Param1(4)
                _Param2(4) = "Asysta wygasła!"
                _Param2(5) = True
            End If

            '-----------

        End If

        Return _Param2

    End Function


    Public Function JK_Czy_Demo() As Boolean

        ' A pending forced fetch runs the full license check first, with the module's current ERP
        ' link flags.
        If _Wymus_Pobranie_Licencji = True Then
            MsgBox("JK_Czy_Demo")
            JK_Licencja(_Wspolpraca_Z_Optima, _Wspolpraca_Z_Subiekt)
        End If

        ' "DEMO" is handled first; any other value counts as demo when its string sorts before
        ' today's yyyy-MM-dd.
        If _Licencja_Data = "DEMO" Then

            JK_Czy_Demo = True

        Else

            Try
                JK_Czy_Demo = _Licencja_Data.Trim < Format(CDate(Now.Date), "yyyy-MM-dd")
            Catch ex As Exception
                JK_Czy_Demo = True
            End Try
        End If


        Dim JK_Form_Autor As JK_Form_Autor

        ' The notice form is opened on top of other windows and blocks until closed.
        If JK_Czy_Demo = True Then
            JK_Form_Autor = New JK_Form_Autor
            JK_Form_Autor.TopMost = True
            JK_Form_Autor.ShowDialog()
        End If

        _Czy_Wersja_Demo = JK_Czy_Demo

    End Function

    Public Function JK_Czy_Demo_DLL(_cos) As Boolean

        ' In demo mode, every call increments the counter. The notice shows on the 7th call, after
        ' which the counter resets, so it repeats every 7 calls.
        If _Czy_Wersja_Demo = True Then

            If Licz_DEMO > 5 Then
                Licz_DEMO = 0
                _Czy_Sprawdzac = False
                Dim JK_Form_Autor As New JK_Form_Autor
                JK_Form_Autor.TopMost = True
                JK_Form_Autor.ShowDialog()

                _Czy_Sprawdzac = False
            Else
                Licz_DEMO += 1
            End If

        End If

        ' Only the first call checks here, and only if JK_Licencja has not already set the flag; a
        ' demo result then runs JK_Czy_Demo.
        If _Czy_Wersja_Demo_sprawdzono = False Then
            _Czy_Wersja_Demo_sprawdzono = True

            If _Czy_Wersja_Demo = True Then
                JK_Czy_Demo()
            End If

        End If


    End Function


    'Tabela_Select_Adres-------------------------------------------------------------------------
    Private Function Tabela_Select_DLL(_select As String, _from As String, _filtr As String, _sortuj As String, _Czy_Konfiguracja As Boolean, Optional _proba_Nr As Integer = 0) As DataTable

        Dim dt As DataTable = Nothing
        ' Builds a SELECT from its parts; WHERE and ORDER BY are added only when their text is not
        ' blank.
        Dim Query As String = "SELECT " & _select.Trim & " FROM " & _from.Trim & IIf(_filtr.Trim <> "", " WHERE " & _filtr.Trim, "").ToString & IIf(_sortuj.Trim <> "", " order by " & _sortuj.Trim, "").ToString

        Try

            Dim da As SqlClient.SqlDataAdapter
            If _Czy_Konfiguracja = True Then
                da = New SqlClient.SqlDataAdapter(Query, Connection_Konfiguracja)
            Else
                ' SqlDataAdapter.Fill opens a closed connection and closes it again after the
                ' read.
                da = New SqlClient.SqlDataAdapter(Query, Connection_Baza)
            End If

            Dim dh As New DataTable
            da.Fill(dh)

            dt = dh
            _Bledy_Ostatni_Komunikat = ""

        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("#CBłąd! " & Komunikat_Podziel(Mid(Query, 1, 50), "|"), ex, JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
            ' Timeouts and deadlocks are retried recursively while the attempt number is below 5,
            ' so there are up to 6 attempts. Other errors, or a last failed attempt, return
            ' Nothing.
            If _proba_Nr < 5 And (InStr(ex.Message.ToUpper, "TIMEOUT") > 0 Or InStr(ex.Message.ToUpper, "TIME OUT") > 0 Or InStr(ex.Message.ToUpper, "TIME-OUT") > 0 Or InStr(ex.Message.ToUpper, "DEADLOCK") > 0 Or InStr(ex.Message.ToUpper, "ofiara tego zakleszczenia") > 0) Then
                'To próbuj ponownie
                dt = Tabela_Select_DLL(_select, _from, _filtr, _sortuj, _Czy_Konfiguracja, _proba_Nr + 1)
            End If
        End Try

        Return dt
    End Function
End Module
