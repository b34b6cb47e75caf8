' Connects the program to Optima and to its SQL Server company databases. JK_OPT_Wielofirmowosc
' fills a form's database combo box according to the licence level. Changing the selection reopens
' the shared Connection_Baza on the chosen database. JK_CDN_LogowanieAutomatyczne1 logs in through
' the CDNBase.Application COM object and keeps the application and login objects in the module
' fields. Wylogowanie clears those fields. JK_OPT_Dodaj_KNT_dla_VAT and the attribute helpers then
' work on Optima business objects obtained from that login or from a session.
' Sprawdz_Wersje_Optimy compares the versions of the configuration and company databases before a
' connection is set up.
Imports System.Windows.Forms

Public Module JK_Module_Optima

    ''' <summary>
    ''' Set to True only after a login ends with an empty HASPErrorDesc. A HASP error, an exception
    ''' during login, or Wylogowanie sets it back to False.
    ''' </summary>
    Public JK_CDN_LogowanieAutomatyczne_Czy_Zalogowano As Boolean = False

    ''' <summary>
    ''' Nothing in this module assigns it. The fallback calls of JK_OPT_Dodaj_KNT_dla_VAT pass it on
    ''' as the session in which the counterparty is looked up.
    ''' </summary>
    Public JK_OPT_Sesja As Object
    ''' <summary>
    ''' Holds the result of JK_OPT_Aplikacja.Login. It stays set even when the HASP check afterwards
    ''' makes the login report False.
    ''' </summary>
    Public JK_OPT_Login As Object
    Public JK_OPT_Aplikacja As Object
    ''' <summary>
    ''' Filled on the first call of JK_OPT_Uzyj_KNT_Nieokreslony_OLD and reused after that. Later
    ''' calls therefore edit the same object, whatever session they pass in.
    ''' </summary>
    Public JK_OPT_Nieokreslony As Object

#Region "Wielofirmowość"

    ''' <summary>
    ''' _Form is late-bound and must expose ComboBox_Bazy_Wielofirmowosc and SS_Dolny.
    ''' _Licencja_WersjaNr selects the behaviour. At 1 or below, the combo is disabled and holds
    ''' only the current acronym. From 2 to 998, up to that many databases are listed after the NIP
    ''' and licence checks. At 999, every active database is listed. Any exception ends in oo(), and
    ''' items added before the failure stay in the list.
    ''' </summary>
    Public Sub JK_OPT_Wielofirmowosc(_Form As Object)
        Try
            With _Form
                ' The handler is attached before any item is selected, so the SelectedIndex
                ' assignments below already run it. At level 1 or below the handler returns at
                ' once.
                AddHandler CType(.ComboBox_Bazy_Wielofirmowosc, ComboBox).SelectedIndexChanged, AddressOf ComboBox_Bazy_Wielofirmowosc_SelectedIndexChanged
                .ComboBox_Bazy_Wielofirmowosc.Enabled = _Licencja_WersjaNr > 1
                If _Licencja_WersjaNr <= 1 Then
                    ' This single item has no ";" part, unlike the items added at higher levels.
                    .ComboBox_Bazy_Wielofirmowosc.Items.Add(_Serwer_Baza_Akronim)
                    .ComboBox_Bazy_Wielofirmowosc.SelectedIndex = 0
                End If


                If _Licencja_WersjaNr > 1 Then
                    ' licencje bazy
                    .SS_Dolny.Visible = True
                    ' On a StatusStrip, Items.Add(text, image) creates a status label, which is
                    ' what the cast in this declaration relies on. A click opens JK_Licencje_Baz.
                    Dim _ToolStripStatusLabel_LicencjeBaz As ToolStripStatusLabel = .SS_Dolny.Items.Add("", My.Resources.LicencjeBaz_16x16)
                    _ToolStripStatusLabel_LicencjeBaz.ToolTipText = "Dostępne licencje baz danych (firm)."
                    AddHandler _ToolStripStatusLabel_LicencjeBaz.Click, AddressOf JK_Licencje_Baz
                    _ToolStripStatusLabel_LicencjeBaz.Name = "Licencje_Baz"

                End If

                If _Licencja_WersjaNr > 1 And _Licencja_WersjaNr < 999 Then
                    Dim _SQL_Bazy As String = ""
                    ' The batch reads Baz_Dostep of an active database into a variable. If several
                    ' rows are active, the variable keeps the value from the last row read.
                    _SQL_Bazy &= "declare @Dostep_Serwer  as nvarchar(100) " & vbNewLine
                    _SQL_Bazy &= "SELECT @Dostep_Serwer = Baz_Dostep FROM CDN.Bazy WHERE (Baz_Nieaktywna = 0)   " & vbNewLine
                    ' Drops the first four characters, keeps the text after the first comma, then
                    ' cuts it at the next comma. For example, "abcd1,SERWER,2" gives "1,SERWER,2",
                    ' then "SERWER,2", then "SERWER". If no second comma is left, the length
                    ' becomes -1, SQL Server raises an error and the method ends in its Catch.
                    _SQL_Bazy &= "set @Dostep_Serwer = substring(@Dostep_Serwer ,5,500) " & vbNewLine
                    _SQL_Bazy &= "set @Dostep_Serwer = SUBSTRING(@Dostep_Serwer,CHARINDEX(',', @Dostep_Serwer)+1,500) " & vbNewLine
                    _SQL_Bazy &= "set @Dostep_Serwer = substring(@Dostep_Serwer ,1,charindex(',',@Dostep_Serwer)-1) " & vbNewLine
                    _SQL_Bazy &= "declare @SQL as nvarchar(1000) " & vbNewLine
                    ' The Dostep column becomes "[server].[database]", for example
                    ' "[SERWER].[CDN_Firma]". The per-database NIP query below uses it as a
                    ' four-part name prefix.
                    _SQL_Bazy &= "set @sql = 'SELECT Baz_Nazwa, Baz_NazwaBazy, ''[' + @Dostep_Serwer + '].['' + Baz_NazwaBazy + '']'' as Dostep from cdn.bazy   ' " & vbNewLine
                    _SQL_Bazy &= "execute sp_executesql @Sql " & vbNewLine
                    Dim _Tabela_B As DataTable = Tabela_WykonajPolecenie_ExecuteReader(_SQL_Bazy, True)
                    ' Each DoEvents lets the form repaint during the queries. It also processes
                    ' queued user input while the list is still being built.
                    Application.DoEvents()
                    ' _Licz_Baz counts the listed databases and the loop stops when it reaches
                    ' _Licencja_WersjaNr, e.g. level 3 lists at most three.
                    Dim _Licz_Baz As Integer = 0
                    For Each _Wiersz_B As DataRow In _Tabela_B.Rows
                        Application.DoEvents()
                        ' A non-empty _Licencja_Dodatkowe_Bazy_NIPy restricts the list to
                        ' databases whose company NIP appears in that semicolon-separated list.
                        ' When it is blank, only the licence check below applies.
                        If _Licencja_Dodatkowe_Bazy_NIPy.Trim <> "" Then
                            Dim _SQL_NIP = ""
                            _SQL_NIP &= "declare @SQL as nvarchar(1000) " & vbNewLine
                            ' Runs once per database row, through the Dostep prefix, and reads the
                            ' Fir_Wartosc row whose Fir_Numer is 1101 from that database's
                            ' CDN.Firma.
                            _SQL_NIP &= "set @sql = 'SELECT Fir_Wartosc as NIP from " & _Wiersz_B("Dostep") & ".CDN.Firma where Fir_Numer=1101   ' " & vbNewLine
                            _SQL_NIP &= "execute sp_executesql @Sql " & vbNewLine
                            Dim _Tabela_T As DataTable = Tabela_WykonajPolecenie_ExecuteReader(_SQL_NIP, True)
                            ' Matching is exact, with no trimming, so a list written as "111; 222"
                            ' does not match "222". A database with no such row makes Rows(0)
                            ' throw, which ends the whole method in the Catch.
                            If Array.IndexOf(_Licencja_Dodatkowe_Bazy_NIPy.Split(";"), _Tabela_T.Rows(0)("NIP")) > -1 Then
                                ' Only a False result from Sprawdz_Licencje_Bazy admits the
                                ' database to the list.
                                If Not Sprawdz_Licencje_Bazy(_Wiersz_B("Baz_NazwaBazy"), False) Then
                                    Application.DoEvents()
                                    _Licz_Baz += 1
                                    ' Items keep the form "Baz_Nazwa;Baz_NazwaBazy". The selection
                                    ' handler uses part 1 as the catalog, and the login uses part
                                    ' 0 as the Optima acronym.
                                    .ComboBox_Bazy_Wielofirmowosc.Items.Add(_Wiersz_B("Baz_Nazwa") & ";" & _Wiersz_B("Baz_NazwaBazy"))
                                    If _Licz_Baz >= _Licencja_WersjaNr Then Exit For
                                End If
                            End If
                        Else
                            If Not Sprawdz_Licencje_Bazy(_Wiersz_B("Baz_NazwaBazy"), False) Then
                                Application.DoEvents()
                                _Licz_Baz += 1
                                .ComboBox_Bazy_Wielofirmowosc.Items.Add(_Wiersz_B("Baz_Nazwa") & ";" & _Wiersz_B("Baz_NazwaBazy"))
                                If _Licz_Baz >= _Licencja_WersjaNr Then Exit For
                            End If
                        End If
                    Next
                    Application.DoEvents()
                    ' Also called for the current _Serwer_Baza, whether or not it was listed. The
                    ' result is discarded.
                    Sprawdz_Licencje_Bazy(_Serwer_Baza, False)
                    Application.DoEvents()
                    If .ComboBox_Bazy_Wielofirmowosc.Items.Count > 0 Then
                        ' Selecting the first item runs the handler, which reconnects
                        ' Connection_Baza to that database.
                        .ComboBox_Bazy_Wielofirmowosc.SelectedIndex = 0
                    End If
                End If

                If _Licencja_WersjaNr = 999 Then
                    Application.DoEvents()
                    ' Unlimited level: active databases ordered by Baz_Nazwa, with no NIP filter,
                    ' no licence check and no item selected afterwards.
                    Dim _Tabela_B = Tabela_Select("Baz_Nazwa, Baz_NazwaBazy", "CDN.Bazy", "(Baz_Nieaktywna = 0)", "Baz_Nazwa", True)
                    For Each _Wiersz_TB As DataRow In _Tabela_B.Rows
                        Application.DoEvents()
                        .ComboBox_Bazy_Wielofirmowosc.Items.Add(_Wiersz_TB("Baz_Nazwa") & ";" & _Wiersz_TB("Baz_NazwaBazy"))
                        Application.DoEvents()
                    Next
                End If


            End With
        Catch ex As Exception
            oo()
        End Try
    End Sub


    ''' <summary>
    ''' Attached to the status label's Click without parameters. Visual Basic's relaxed delegate
    ''' conversion allows the sender and event arguments to be omitted.
    ''' </summary>
    Public Sub JK_Licencje_Baz()
        Dim Form As New JK_Form_Licencje_Baz
        Form.ShowDialog()
    End Sub

    ''' <summary>
    ''' Rebuilds the shared connection and command for the database chosen in the combo. _Serwer and
    ''' the integrated or SQL credentials stay the same; only the catalog changes. Failures are
    ''' reported through Form_Status_Dodaj_Opis and leave Connection_Baza in whatever state the
    ''' failure reached.
    ''' </summary>
    Private Sub ComboBox_Bazy_Wielofirmowosc_SelectedIndexChanged(sender As ComboBox, e As EventArgs)

        If _Licencja_WersjaNr > 1 Then
            Try
                If sender.SelectedIndex > -1 Then

                    ' For example, "Firma A;CDN_FirmaA" gives the catalog CDN_FirmaA. A text
                    ' without ";" makes index 1 throw, and the Catch reports it as a database open
                    ' error. A name containing ";" shifts the parts.
                    Dim _Tablica_1 As String() = sender.Text.Split(";")
                    Dim _Serwer_Connection_String As String = "Data Source=" & _Serwer & ";" _
                                                            & "Initial Catalog=" & _Tablica_1(1) & ";" _
                                                            & IIf(_Serwer_Integrated_Security, "Integrated Security=True", "user id=" & _Serwer_User & ";password=" & _Serwer_Haslo).ToString
                    ' Closing can fail, for example when no connection has been created yet. That
                    ' error is ignored so the switch can go on.
                    Try
                        Connection_Baza.Close()
                    Catch ex As Exception

                    End Try

                    Connection_Baza = New System.Data.SqlClient.SqlConnection(_Serwer_Connection_String)
                    Connection_Baza.Open()

                    ' A new command is bound to the new connection. Commands run through
                    ' Tabela_WykonajPolecenie_Baza_Command then target the chosen database, each
                    ' with a 15-second timeout.
                    Tabela_WykonajPolecenie_Baza_Command = New System.Data.SqlClient.SqlCommand
                    Tabela_WykonajPolecenie_Baza_Command.Connection = Connection_Baza
                    Tabela_WykonajPolecenie_Baza_Command.CommandTimeout = 15
                    Tabela_WykonajPolecenie_Baza_Command.CommandType = CommandType.Text
                    Tabeal_STAT()

                End If
            Catch ex As Exception
                If Not IsNothing(ex.InnerException) Then
                    Form_Status_Dodaj_Opis("#CBłąd otwarcia bazy! " & vbNewLine & ex.Message & vbNewLine & ex.InnerException.Message)
                Else
                    Form_Status_Dodaj_Opis("#CBłąd otwarcia bazy! " & vbNewLine & ex.Message)
                End If
            End Try
        End If
    End Sub
#End Region

#Region "Logowanie, wylogowanie"
    ''' <summary>
    ''' Returns True only when no exception escapes and HASPErrorDesc is empty afterwards. The
    ''' status text and the tree node report each outcome, and
    ''' JK_CDN_LogowanieAutomatyczne_Czy_Zalogowano mirrors the result.
    ''' </summary>
    Public Function JK_CDN_LogowanieAutomatyczne1(ByVal _Moduly As String, ByVal _ComboBox_Bazy_Wielofirmowosc As ComboBox) As Boolean
        JK_CDN_LogowanieAutomatyczne1 = False

        Form_Status_Dodaj_Opis("Rozpoczynam logowanie do Optimy.")
        Form_StatusTree_Opis_AddNew(_TN_Status.Normalny, "Rozpoczynam logowanie do Optimy.")


        Try
            Dim _Serwer_Operator_trim As String = Rejestr_Odczytaj("Nakladka_Operator")
            ' The stored password is passed through JK_Kr before it is used for Login.
            Dim _Serwer_Operator_Haslo_trim = JK_Kr(Rejestr_Odczytaj("Nakladka_Haslo"))

            Dim _Akronim As String = ""

            ' The acronym comes from part 0 of the combo text only when the licence level is above
            ' 1 and a combo box is given. Otherwise it comes from the registry. A combo text
            ' without ";" is used whole.
            If _Licencja_WersjaNr > 1 Then
                If Not IsNothing(_ComboBox_Bazy_Wielofirmowosc) Then
                    Dim _Tabela = _ComboBox_Bazy_Wielofirmowosc.Text.Split(";")
                    _Akronim = _Tabela(0)
                Else
                    _Akronim = Rejestr_Odczytaj("Serwer_Baza_Akronim")
                End If
            Else
                _Akronim = Rejestr_Odczytaj("Serwer_Baza_Akronim")
            End If

            Dim _Sciezka As String = Rejestr_Odczytaj_Sciezka_Optima()

            ' Both the process-wide current directory and the My.Computer one are set to the
            ' stored Optima path before the COM object is created. The change stays in effect
            ' after the method returns.
            System.Environment.CurrentDirectory = _Sciezka
            My.Computer.FileSystem.CurrentDirectory = _Sciezka

            ' The object is created late-bound by ProgID. If creation fails, the outer Catch logs
            ' the error and the method returns False.
            JK_OPT_Aplikacja = CreateObject("CDNBase.Application")

            If Rejestr_Czy_jest("Serwer_HASP") Then

                Dim _Serwer_HASP = Rejestr_Odczytaj("Serwer_HASP").ToString.Trim
                ' A blank stored value leaves HASPServerCommandLine at the object's own default.
                If _Serwer_HASP <> "" Then JK_OPT_Aplikacja.HASPServerCommandLine = _Serwer_HASP
            End If

            ' The caller's modules are the setting's first value.
            If Not Rejestr_Czy_jest("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>") Then Rejestr_Zapisz("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>", _Moduly & "")
            Try
                ' From here on the stored value is used, not _Moduly. It is trimmed and
                ' upper-cased but its entries are not trimmed. So "kb;ha+" sets KB and HA+, while
                ' "KB; HA" sets KB only, because " HA" matches no Case.
                Dim _Moduly_trim = Rejestr_Odczytaj("Wymagane moduły Optimy <KB;KB+;HA;HA+;KP;KH;KH+>").ToString.Trim.ToUpper

                ' An empty module list skips the flags and falls through to the three-argument
                ' Login below.
                If _Moduly_trim <> "" Then
                    Dim _Moduly_Tablica As String() = _Moduly_trim.Split(";")

                    Dim _Kasa_KP As Boolean = False
                    Dim _Kasa_KH As Boolean = False
                    Dim _Kasa_ST As Boolean = False
                    Dim _FK_FA As Boolean = False
                    Dim _Fakir_HA As Boolean = False
                    Dim _Fakir_PK As Boolean = False
                    Dim _Fakir_PK_plus As Boolean = False
                    Dim _Kadry_ANL As Boolean = False
                    Dim _Kadry_CRM As Boolean = False
                    Dim _Kadry_CRMp As Boolean = False
                    Dim _Kadry_KH_PLUS As Boolean = False
                    Dim _CDN_DET As Boolean = False
                    Dim _CDN_BIU As Boolean = False
                    Dim _CDN_SRW As Boolean = False
                    Dim _CDN_OBD As Boolean = False
                    Dim _CDN_KB As Boolean = False
                    Dim _CDN_KB_PLUS As Boolean = False
                    Dim _CDN_FHp As Boolean = False

                    ' Codes that match no Case are ignored. "MAG" and "HA" set the same flag.
                    For Each _Modul_trim As String In _Moduly_Tablica
                        Select Case _Modul_trim
                            Case "KP"
                                _Kasa_KP = True
                            Case "KH"
                                _Kasa_KH = True
                            Case "ST"
                                _Kasa_ST = True
                            Case "FA"
                                _FK_FA = True
                            Case "MAG", "HA"
                                _Fakir_HA = True
                            Case "PK"
                                _Fakir_PK = True
                            Case "PK+"
                                _Fakir_PK_plus = True
                            Case "ANL"
                                _Kadry_ANL = True
                            Case "CRM"
                                _Kadry_CRM = True
                            Case "CRM+"
                                _Kadry_CRMp = True
                            Case "KH+"
                                _Kadry_KH_PLUS = True
                            Case "DET"
                                _CDN_DET = True
                            Case "BIU"
                                _CDN_BIU = True
                            Case "SRW"
                                _CDN_SRW = True
                            Case "OBD"
                                _CDN_OBD = True
                            Case "KB"
                                _CDN_KB = True
                            Case "KB+"
                                _CDN_KB_PLUS = True
                            Case "HA+"
                                _CDN_FHp = True
                        End Select

                    Next

                    ' The flags are positional, and their order here differs from their
                    ' declaration order. It runs KP, KH, KH+, ST, FA, HA, PK, PK+, CRM, ANL, DET,
                    ' BIU, SRW, OBD, KB, KB+, HA+, CRM+, and it must stay that way.
                    JK_OPT_Login = JK_OPT_Aplikacja.Login(_Serwer_Operator_trim, _Serwer_Operator_Haslo_trim, _Akronim, _Kasa_KP, _Kasa_KH, _Kadry_KH_PLUS, _Kasa_ST, _FK_FA, _Fakir_HA, _Fakir_PK, _Fakir_PK_plus, _Kadry_CRM, _Kadry_ANL, _CDN_DET, _CDN_BIU, _CDN_SRW, _CDN_OBD, _CDN_KB, _CDN_KB_PLUS, _CDN_FHp, _Kadry_CRMp)

                    ' Leaves the Try so that the plain login below does not run a second time.
                    Exit Try
                End If

                JK_OPT_Login = JK_OPT_Aplikacja.Login(_Serwer_Operator_trim, _Serwer_Operator_Haslo_trim, _Akronim)
            Catch oEx As Exception
                If Not IsNothing(oEx.InnerException) Then
                    Form_Status_Dodaj_Opis("#CBłąd logowania do Optimy - problem z modułami - logowanie wg ustawień operatora! " & vbNewLine & oEx.Message & vbNewLine & oEx.InnerException.Message)
                    Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błąd logowania do Optimy - problem z modułami - logowanie wg ustawień operatora! " & vbNewLine & oEx.Message & vbNewLine & oEx.InnerException.Message, _TN_Poziom.Top_of_current, , _TN_Image.Uwaga, , _Tlo.Czerwony, _TN_Poziom.Top_of_current)
                Else
                    Form_Status_Dodaj_Opis("#CBłąd logowania do Optimy - problem z modułami - logowanie wg ustawień operatora! " & vbNewLine & oEx.Message)
                    Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błąd logowania do Optimy - problem z modułami - logowanie wg ustawień operatora! " & vbNewLine & oEx.Message, _TN_Poziom.Top_of_current, , _TN_Image.Uwaga, , _Tlo.Czerwony, _TN_Poziom.Top_of_current)
                End If
                JK_OPT_Login = JK_OPT_Aplikacja.Login(_Serwer_Operator_trim, _Serwer_Operator_Haslo_trim, _Akronim)
            End Try

            ' Checked even after Login returned normally. A non-empty description makes the method
            ' return False, although JK_OPT_Aplikacja and JK_OPT_Login keep their objects.
            If JK_OPT_Aplikacja.HASPErrorDesc.Trim <> "" Then
                Form_Status_Dodaj_Opis("#CHASPError (sprawdź w konfiguracji aplikacji ustawienia wymaganych modułów): " & JK_OPT_Aplikacja.HASPErrorDesc.Trim)
                Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "HASPError (sprawdź w konfiguracji aplikacji ustawienia wymaganych modułów): " & JK_OPT_Aplikacja.HASPErrorDesc.Trim, _TN_Poziom.Top_of_current, , _TN_Image.Uwaga, , _Tlo.Czerwony, _TN_Poziom.Top_of_current)
                JK_CDN_LogowanieAutomatyczne_Czy_Zalogowano = False
                Return False
            End If

            JK_CDN_LogowanieAutomatyczne1 = True

            JK_CDN_LogowanieAutomatyczne_Czy_Zalogowano = True
            Form_Status_Dodaj_Opis("Logowanie do Optimy poprawne.")
            Form_StatusTree_Opis_AddNew(_TN_Status.Normalny, "Logowanie do Optimy poprawne.", _TN_Poziom.Top_of_current, , _TN_Image.OK, , _Tlo.Zielony, _TN_Poziom.Top_of_current)
        Catch ex As Exception
            ' The function value is still False from its first line. Unlike the module-error
            ' branch, only ex.Message is reported here.
            Form_Status_Dodaj_Opis("#CBłąd logowania do Optimy! " & vbNewLine & ex.Message)
            Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błąd logowania do Optimy! " & vbNewLine & ex.Message, _TN_Poziom.Top_of_current, , _TN_Image.Uwaga, , _Tlo.Czerwony, _TN_Poziom.Top_of_current)
            JK_CDN_LogowanieAutomatyczne_Czy_Zalogowano = False
        End Try
    End Function


    ''' <summary>
    ''' Logowanie jak JK_CDN_LogowanieAutomatyczne1; obiekt aplikacji i logowania Optimy trafia do
    ''' zmiennych wołającego (_Aplikacja, _Login). Pozostałe opcje programy podają jako False/Nothing.
    ''' </summary>
    Public Function JK_CDN_Logowanie_OPT(ByVal _Moduly As String, ByVal _ComboBox_Bazy_Wielofirmowosc As ComboBox, ByRef _Aplikacja As Object, ByRef _Login As Object, Optional ByVal _Opcja_5 As Boolean = False, Optional ByVal _Opcja_6 As Object = Nothing, Optional ByVal _Opcja_7 As Boolean = False) As Boolean
        ' On failure the ByRef arguments are left untouched, so callers keep whatever objects they
        ' held before. On success they receive the same objects as the module fields.
        If Not JK_CDN_LogowanieAutomatyczne1(_Moduly, _ComboBox_Bazy_Wielofirmowosc) Then Return False
        _Aplikacja = JK_OPT_Aplikacja
        _Login = JK_OPT_Login
        Return True
    End Function

    ''' <summary>The programs call it as Wylogowanie(Nothing, False); both options leave it as it is.</summary>
    Public Sub Wylogowanie(Optional ByVal _Opcja_1 As Object = Nothing, Optional ByVal _Opcja_2 As Boolean = False)
        ' Only drops the module's references. Nothing is called on the login or application
        ' objects, and any error while writing the status is swallowed.
        Try

            JK_CDN_LogowanieAutomatyczne_Czy_Zalogowano = False
            JK_OPT_Login = Nothing
            JK_OPT_Aplikacja = Nothing

            Form_Status_Dodaj_Opis("Wylogowano z Optimy.")
            Form_StatusTree_Opis_AddNew(_TN_Status.Normalny, "Wylogowano z Optimy.", _TN_Poziom.Top_of_Top, _ikona:=_TN_Image.OK, _kolor:=_Tlo.Zielony)

        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Fills the cached !NIEOKREŚLONY! counterparty with the given NIP, name, address, phone and
    ''' e-mail, and returns it. A message box appears on every call. The cache is filled only from
    ''' the session of the first call.
    ''' </summary>
    Public Function JK_OPT_Uzyj_KNT_Nieokreslony_OLD(_JK_OPT_Sesja As Object, _czy_Dodatkowe As Boolean, _Dodatkowe As String, _NIP As String, _Nazwa As String, _KodPocztowy As String, _Miasto As String, _Ulica As String, _Telefon As String, _Email As String, Optional _Kraj As String = "Polska") As Object
        MsgBox("JK_OPT_Uzyj_KNT_Nieokreslony_OLD")

        If IsNothing(JK_OPT_Nieokreslony) Then
            JK_OPT_Nieokreslony = _JK_OPT_Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_Kod='!NIEOKREŚLONY!'")
        End If

        Dim _Podmiot = New Object
        _Podmiot = System.Type.GetType("CDNHeal.Kontrahent")
        _Podmiot = JK_OPT_Nieokreslony
        Dim _NIP_Typ As Integer = 0
        ' Spaces and dashes are removed, so "PL 123-456-78-90" becomes "PL1234567890".
        Dim _NipE As String = _NIP.Replace(" ", "").Replace("-", "").Trim

        If _NipE.Trim <> "" Then
            ' For inputs of at least ten or twelve characters, Mid keeps the last ten or twelve.
            ' "PL1234567890" gives _NipP10 "1234567890" and _NipP12 "PL1234567890".
            Dim _NipP10 As String = Mid(_NipE, JK_MAX(_NipE.Length - 9, 1))
            Dim _NipP12 As String = Mid(_NipE, JK_MAX(_NipE.Length - 11, 1))
            Dim _NIP_Poprawny10 As Integer = _Podmiot.NumerNIP.SprawdzNIP("", _NipP10)
            Dim _NIP_Poprawny12 As Integer = _Podmiot.NumerNIP.SprawdzNIP("", _NipP12)
            ' This check treats the first two characters as a country code and the rest as the
            ' number. It counts only when JK_NIP_oddaj_Kraj finds a country in the string, because
            ' otherwise the product is 0.
            Dim _NIP_Poprawny10X As Integer = _Podmiot.NumerNIP.SprawdzNIP(Mid(_NipP12, 1, 2), Mid(_NipP12, 3)) * IIf(JK_NIP_oddaj_Kraj(_NipP12) <> "", 1, 0)  'czy jest kraj w numerze

            ' The order sets precedence: a valid ten-character tail wins, then the
            ' twelve-character form, then the country-prefixed form.
            If _NIP_Poprawny10 = 1 Then
                _NIP_Typ = 1
            ElseIf _NIP_Poprawny12 = 1 Then
                _NIP_Typ = 3
            ElseIf _NIP_Poprawny10X = 1 Then
                _NIP_Typ = 2
            Else
                ' None of the forms is valid. _NIP_Typ stays 0, so the NIP field below is cleared.
                Form_Status_Dodaj_Opis("#PBłędny NIP: " & _NipE & " !|Akronimem kontrahenta będzie: !NIEOKREŚLONY!")
                Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błędny NIP: " & _NipE & " !|Akronimem kontrahenta będzie: !NIEOKREŚLONY!", _TN_Poziom.Current_Node, , _TN_Image.Uwaga, , _Tlo.Czerwony, _TN_Poziom.Top_of_current)
                _NipE = ""
            End If
            If _NIP_Typ > 0 Then
                If _NIP_Typ = 1 Then
                    _Podmiot.NipE = _NipP10
                ElseIf _NIP_Typ = 3 Then
                    _Podmiot.NipE = _NipP12
                ElseIf _NIP_Typ = 2 Then
                    ' Type 2 stores the number without its two-character prefix and puts the
                    ' prefix into NIPKraj.
                    _Podmiot.NipE = Mid(_NipP12, 3)
                    _Podmiot.NumerNIP.NipE = Mid(_NipP12, 3)
                    _Podmiot.NumerNIP.NIPKraj = Mid(_NipP12, 1, 2)

                End If
            Else
                _Podmiot.NipE = ""
            End If
        Else
            _Podmiot.NipE = ""
        End If

        ' The trimmed name is cut into 50-character pieces, and anything past 150 characters is
        ' dropped. A 120-character name fills Nazwa1 with 1-50, Nazwa2 with 51-100 and Nazwa3 with
        ' 101-120. Unused parts get "".
        _Podmiot.Nazwa1 = Mid(_Nazwa.Trim, 1, 50)
        _Podmiot.Nazwa2 = Mid(_Nazwa.Trim, 51, 50)
        _Podmiot.Nazwa3 = Mid(_Nazwa.Trim, 101, 50)

        ' Either the single Dodatkowe line or the street, postcode, city and country fields are
        ' written, never both.
        If _czy_Dodatkowe Then
            _Podmiot.Adres.Dodatkowe = _Dodatkowe.Trim
        Else
            _Podmiot.Adres.Ulica = _Ulica.Trim
            _Podmiot.Adres.KodPocztowyZKreska = _KodPocztowy.Trim
            _Podmiot.Adres.Miasto = _Miasto.Trim
            _Podmiot.Adres.Kraj = _Kraj.Trim
        End If

        _Podmiot.Telefon = _Telefon
        _Podmiot.Email = _Email
        Return _Podmiot
    End Function

    ''' <summary>
    ''' With _czy_Nieokreslony the document gets PodmiotTyp and PodID of 1, and the NIP, name and
    ''' address are written onto the document itself; its Podmiot is returned. Otherwise a new
    ''' counterparty is built in a fresh session and looked up by code in _JK_OPT_Sesja. Every
    ''' failure falls back to the first mode through a recursive call that uses the module's
    ''' JK_OPT_Login and JK_OPT_Sesja, not the arguments.
    ''' </summary>
    Public Function JK_OPT_Dodaj_KNT_dla_VAT(ByVal _JK_OPT_Login As Object, ByVal _JK_OPT_Sesja As Object, ByRef _DokumentVAT As Object, ByVal _czy_Nieokreslony As Boolean, ByVal _czy_Dodatkowe As Boolean, ByVal _Dodatkowe As String, ByVal _Akronim As String, ByVal _NIP As String, ByVal _Nazwa As String, ByVal _KodPocztowy As String, ByVal _Miasto As String, ByVal _Ulica As String, ByVal _Telefon As String, ByVal _Email As String, Optional ByVal _Kraj As String = "Polska") As Object
        Dim _Podmiot As Object = System.Type.GetType("CDNHeal.Kontrahent")

        If _czy_Nieokreslony Then
            Form_Status_Dodaj_Opis("#SUżyję kontrahenta: !NIEOKREŚLONY!")
            Form_StatusTree_Opis_AddNew(_TN_Status.Ostrzezenie, "Użyję kontrahenta: !NIEOKREŚLONY!", _TN_Poziom.Current_Node, , _TN_Image.Stopy1, , _Tlo.Szary)

            _DokumentVAT.PodmiotTyp = 1
            _DokumentVAT.PodID = 1

            Dim _NIP_Typ As Integer = 0
            Dim _NipE As String = _NIP.Replace(" ", "").Replace("-", "").Trim
            If _NipE.Trim <> "" Then
                Dim _NipP10 As String = Mid(_NipE, JK_MAX(_NipE.Length - 9, 1))
                Dim _NipP12 As String = Mid(_NipE, JK_MAX(_NipE.Length - 11, 1))

                ' Here the NIP forms are validated with the document's own KntNumerNIP object
                ' rather than a counterparty record.
                Dim _NIP_Poprawny10 As Integer = _DokumentVAT.KntNumerNIP.SprawdzNIP("", _NipP10)
                Dim _NIP_Poprawny12 As Integer = _DokumentVAT.KntNumerNIP.SprawdzNIP("", _NipP12)
                Dim _NIP_Poprawny10X As Integer = _DokumentVAT.KntNumerNIP.SprawdzNIP(Mid(_NipP12, 1, 2), Mid(_NipP12, 3)) * IIf(JK_NIP_oddaj_Kraj(_NipP12) <> "", 1, 0)         'czy jest kraj w numerze


                If _NIP_Poprawny10 = 1 Then
                    _NIP_Typ = 1
                ElseIf _NIP_Poprawny12 = 1 Then
                    _NIP_Typ = 3
                ElseIf _NIP_Poprawny10X = 1 Then
                    _NIP_Typ = 2
                Else
                    Form_Status_Dodaj_Opis("#PBłędny NIP: " & _NipE & " !|Akronimem kontrahenta będzie: !NIEOKREŚLONY!")
                    Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błędny NIP: " & _NipE & " !|Akronimem kontrahenta będzie: !NIEOKREŚLONY!", _TN_Poziom.Current_Node, , _TN_Image.Uwaga, , _Tlo.Czerwony, _TN_Poziom.Top_of_current)
                    _NipE = ""
                End If
                If _NIP_Typ > 0 Then
                    If _NIP_Typ = 1 Then
                        _DokumentVAT.NipE = _NipP10
                    ElseIf _NIP_Typ = 3 Then
                        _DokumentVAT.NipE = _NipP12
                    ElseIf _NIP_Typ = 2 Then
                        _DokumentVAT.NipE = Mid(_NipP12, 3)
                        _DokumentVAT.KntNumerNIP.NipE = Mid(_NipP12, 3)
                        _DokumentVAT.KntNumerNIP.NIPKraj = Mid(_NipP12, 1, 2)

                    End If

                Else
                    _DokumentVAT.NipE = ""
                End If
            Else
                _DokumentVAT.NipE = ""
            End If

            _DokumentVAT.Nazwa1 = Mid(_Nazwa.Trim, 1, 50)
            _DokumentVAT.Nazwa2 = Mid(_Nazwa.Trim, 51, 50)
            _DokumentVAT.Nazwa3 = Mid(_Nazwa.Trim, 101, 50)


            If _czy_Dodatkowe Then
                _DokumentVAT.KntAdres.Dodatkowe = _Dodatkowe.Trim
            Else
                _DokumentVAT.KntAdres.Ulica = _Ulica.Trim
                _DokumentVAT.KntAdres.KodPocztowyZKreska = _KodPocztowy.Trim
                _DokumentVAT.KntAdres.Miasto = _Miasto.Trim
                _DokumentVAT.KntAdres.Kraj = _Kraj.Trim
            End If
            ' Turns the current status-tree node to OK on white once the document fields are
            ' written.
            Form_StatusTree_Opis_Zmien(_TN_Status.Normalny, , _TN_Poziom.Current_Node, , _TN_Image.OK, , _Tlo.Bialy)

            _Podmiot = _DokumentVAT.Podmiot
        Else
            Dim _NipE As String = _NIP.Replace(" ", "").Replace("-", "").Trim
            Dim _NipP10 As String = Mid(_NipE, JK_MAX(_NipE.Length - 9, 1))
            Dim _NipP12 As String = Mid(_NipE, JK_MAX(_NipE.Length - 11, 1))

            ' A counterparty is attempted when there is a NIP or an acronym. `& ""` lets a Nothing
            ' acronym pass this test. With neither, the method falls back at once to the
            ' undetermined counterparty.
            If _NipE <> "" Or _Akronim & "" <> "" Then
                Try
                    ' The new record is created in this separate session. It reaches the database
                    ' only through _Sesja.Save below.
                    Dim _Sesja = _JK_OPT_Login.CreateSession

                    Dim _Podmioty = _Sesja.CreateObject("CDN.Kontrahenci")
                    ' The record with Knt_Kntid 1 serves only as the object whose NumerNIP runs
                    ' SprawdzNIP.
                    Dim _Podmiot_sprawdz = _Podmioty.Item(" Knt_Kntid = 1 ")

                    Dim _NIP_Poprawny10 = _Podmiot_sprawdz.NumerNIP.SprawdzNIP("", _NipP10)
                    Dim _NIP_Poprawny12 = _Podmiot_sprawdz.NumerNIP.SprawdzNIP("", _NipP12)
                    Dim _NIP_Poprawny10X = _Podmiot_sprawdz.NumerNIP.SprawdzNIP(Mid(_NipP12, 1, 2), Mid(_NipP12, 3)) * IIf(JK_NIP_oddaj_Kraj(_NipP12) <> "", 1, 0)
                    Dim _NIP_Typ As Integer = 0

                    If _NIP_Poprawny10 = 1 Then
                        ' AddNew runs only after a NIP form is accepted, so an invalid NIP never
                        ' creates a record.
                        _Podmiot = _Podmioty.addNew
                        _NIP_Typ = 1
                    ElseIf _NIP_Poprawny12 = 1 Then
                        _Podmiot = _Podmioty.addNew
                        _NIP_Typ = 3
                    ElseIf _NIP_Poprawny10X = 1 Then
                        _Podmiot = _Podmioty.addNew
                        _NIP_Typ = 2
                    Else
                        Form_Status_Dodaj_Opis("#CBłędny NIP: " & _NipE & " !|Akronimem kontrahenta będzie: !NIEOKREŚLONY!")
                        Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błędny NIP: " & _NipE & " !|Akronimem kontrahenta będzie: !NIEOKREŚLONY!", _TN_Poziom.Current_Node, , _TN_Image.Uwaga, , _Tlo.Czerwony, _TN_Poziom.Top_of_current)
                        _NipE = ""
                        ' The fallback result becomes _Podmiot. Because every check failed and
                        ' _NIP_Typ is 0, the blocks below are skipped and this object is returned
                        ' at the end of the method.
                        _Podmiot = JK_OPT_Dodaj_KNT_dla_VAT(JK_OPT_Login, JK_OPT_Sesja, _DokumentVAT, True, _czy_Dodatkowe, _Dodatkowe, "", _NipE, _Nazwa, _KodPocztowy, _Miasto, _Ulica, _Telefon, _Email, "Polska")
                    End If
                    ' A given acronym wins. Otherwise the accepted NIP form becomes the acronym,
                    ' and for type 2 that is the full form with its prefix. For "PL1234567890"
                    ' accepted as type 2, the acronym is "PL1234567890", NipE is "1234567890" and
                    ' NIPKraj is "PL".
                    If _Akronim.Trim <> "" Then
                        If _NIP_Poprawny10 = 1 Or _NIP_Poprawny12 = 1 Or _NIP_Poprawny10X = 1 Then
                            _Podmiot.Akronim = _Akronim
                        End If
                    Else
                        If _NIP_Typ > 0 Then
                            If _NIP_Typ = 1 Then
                                _Podmiot.Akronim = _NipP10
                            ElseIf _NIP_Typ = 3 Then
                                _Podmiot.Akronim = _NipP12
                            ElseIf _NIP_Typ = 2 Then
                                _Podmiot.Akronim = _NipP12
                            End If
                        End If
                    End If

                    If _NIP_Typ > 0 Then
                        If _NIP_Typ = 1 Then
                            _Podmiot.NipE = _NipP10
                        ElseIf _NIP_Typ = 3 Then
                            _Podmiot.NipE = _NipP12
                        ElseIf _NIP_Typ = 2 Then
                            _Podmiot.NipE = Mid(_NipP12, 3)
                            _Podmiot.NumerNIP.NipE = Mid(_NipP12, 3)
                            _Podmiot.NumerNIP.NIPKraj = Mid(_NipP12, 1, 2)
                        End If

                        _Podmiot.Finalny = 0

                        _Podmiot.Nazwa1 = Mid(_Nazwa.Trim, 1, 50)
                        _Podmiot.Nazwa2 = Mid(_Nazwa.Trim, 51, 50)
                        _Podmiot.Nazwa3 = Mid(_Nazwa.Trim, 101, 50)

                        If _czy_Dodatkowe Then
                            _Podmiot.Adres.Dodatkowe = _Dodatkowe.Trim
                        Else
                            _Podmiot.Adres.Ulica = _Ulica.Trim
                            _Podmiot.Adres.KodPocztowyZKreska = _KodPocztowy.Trim
                            _Podmiot.Adres.Miasto = _Miasto.Trim
                            _Podmiot.Adres.Kraj = _Kraj.Trim
                        End If


                        _Podmiot.Telefon = _Telefon
                        _Podmiot.Email = _Email

                        Try
                            ' The Try treats an exception from Item as "no counterparty with this
                            ' code". If one exists, it is returned from the caller's session and
                            ' the new record is never saved. Otherwise _Sesja is saved and the
                            ' lookup is repeated, so the returned object always comes from
                            ' _JK_OPT_Sesja. Quotes in the acronym are doubled for the filter.
                            Return _JK_OPT_Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_Kod='" & Replace(_Podmiot.Akronim, "'", "''") & "'")
                        Catch ex As Exception
                            _Sesja.Save()

                            Form_Status_Dodaj_Opis("#PDodano kontrahenta: " & _Nazwa.Trim & " , NIP: " & _Podmiot.NipE)
                            Form_StatusTree_Opis_AddNew(_TN_Status.Ostrzezenie, "Dodano kontrahenta: " & _Nazwa.Trim & " , NIP: " & _Podmiot.NipE, _TN_Poziom.Current_Node, , _TN_Image.OK, , _Tlo.Pomaranczowy)
                            Return _JK_OPT_Sesja.CreateObject("CDN.Kontrahenci").Item("Knt_Kod='" & Replace(_Podmiot.Akronim, "'", "''") & "'")
                        End Try
                    End If
                Catch ex As Exception
                    Form_Status_Dodaj_Opis("#PBłąd dodawania kontrahenta: " & _Nazwa.Trim & " , NIP: " & _NipE & "|Użyję kontrahenta: !NIEOKREŚLONY!")
                    Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błąd dodawania kontrahenta: " & _Nazwa.Trim & " , NIP: " & _NipE & "|Użyję kontrahenta: !NIEOKREŚLONY!", _TN_Poziom.Current_Node, , _TN_Image.Uwaga, , _Tlo.Czerwony)
                    _NIP = ""
                    Return JK_OPT_Dodaj_KNT_dla_VAT(JK_OPT_Login, JK_OPT_Sesja, _DokumentVAT, True, _czy_Dodatkowe, _Dodatkowe, "", _NipE, _Nazwa, _KodPocztowy, _Miasto, _Ulica, _Telefon, _Email, "Polska")

                End Try
            Else
                Form_Status_Dodaj_Opis("#PBłąd dodawania kontrahenta (brak NIP-u): " & _Nazwa.Trim & "|Użyję kontrahenta: !NIEOKREŚLONY!")
                Form_StatusTree_Opis_AddNew(_TN_Status.Blad, "Błąd dodawania kontrahenta (brak NIP-u): " & _Nazwa.Trim & "|Użyję kontrahenta: !NIEOKREŚLONY!", _TN_Poziom.Current_Node, , _TN_Image.Uwaga, , _Tlo.Czerwony)
                Return JK_OPT_Dodaj_KNT_dla_VAT(JK_OPT_Login, JK_OPT_Sesja, _DokumentVAT, True, _czy_Dodatkowe, _Dodatkowe, "", _NipE, _Nazwa, _KodPocztowy, _Miasto, _Ulica, _Telefon, _Email, "Polska")

            End If
        End If
        Return _Podmiot
    End Function

    ''' <summary>
    ''' Adds a document attribute by its code. The value is trimmed when stored but shown untrimmed
    ''' in the returned text. Failures are returned as text starting with "#Błąd" instead of being
    ''' thrown.
    ''' </summary>
    Public Function JK_OPT_Dodaj_Atrybut_DokumentuHA(ByRef dokumentHA As Object, kodAtr As String, wartoscATR As String) As String
        Dim atrybut As Object

        Try
            atrybut = dokumentHA.Atrybuty.AddNew
            atrybut.Kod = kodAtr
            atrybut.Wartosc = wartoscATR.Trim
            Return "             Dodano atrybut: " & kodAtr & " = " & wartoscATR
        Catch ex As Exception
            Return "#Błąd Dodaj_Atrybut_Dokumentu => " & ex.Message
        End Try
    End Function

    ''' <summary>Wywołanie programów z czwartą opcją (podają False): jak JK_OPT_Dodaj_Atrybut_DokumentuHA po kodzie.</summary>
    Public Function JK_OPT_Dodaj_Atrybut_Dokumentu(ByRef dokumentHA As Object, kodAtr As String, wartoscATR As String, Optional _Opcja_4 As Boolean = False) As String
        Return JK_OPT_Dodaj_Atrybut_DokumentuHA(dokumentHA, kodAtr, wartoscATR)
    End Function

    ''' <summary>
    ''' Overload selected by an Integer second argument. After ID is set, the success text shows the
    ''' Kod that the attribute object then reports.
    ''' </summary>
    Public Function JK_OPT_Dodaj_Atrybut_DokumentuHA(ByRef dokumentHA As Object, AtrID As Integer, wartoscATR As String) As String
        Dim atrybut As Object

        Try
            atrybut = dokumentHA.Atrybuty.AddNew
            atrybut.ID = AtrID
            atrybut.Wartosc = wartoscATR.Trim
            Return "             Dodano atrybut: " & atrybut.Kod & " = " & wartoscATR
        Catch ex As Exception
            Return "#Błąd Dodaj_Atrybut_Dokumentu => " & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Sprawdza, czy baza firmy (Serwer_Baza) jest w tej samej wersji co Optima, czyli jej baza
    ''' konfiguracyjna (Serwer_Konfiguracja); wersja obu baz to CDN.SystemCDN, SYS_ID = 3.
    ''' Ustal_Connection woła ją przed ustaleniem połączenia, więc łączy się sama wg ustawień z
    ''' rejestru. Brak ustawień, brak połączenia albo brak wersji nie blokuje (połączenie sprawdza i
    ''' zgłasza dalej Ustal_Connection): False tylko wtedy, gdy obie wersje odczytano i się różnią.
    ''' </summary>
    Public Function Sprawdz_Wersje_Optimy() As Boolean
        Dim _Komputer As String = (Rejestr_Odczytaj("Serwer_Komputer", False) & "").ToString.Trim
        Dim _Instancja As String = (Rejestr_Odczytaj("Serwer_Instancja", False) & "").ToString.Trim
        ' Index 0 is the configuration database and index 1 is the company database. The messages
        ' and the loop below depend on this order.
        Dim _Bazy As String() = {(Rejestr_Odczytaj("Serwer_Konfiguracja", False) & "").ToString.Trim, (Rejestr_Odczytaj("Serwer_Baza", False) & "").ToString.Trim}
        If _Komputer = "" Or _Bazy(0) = "" Or _Bazy(1) = "" Then Return True

        Dim _Polaczenie As New System.Data.SqlClient.SqlConnectionStringBuilder
        _Polaczenie.DataSource = _Komputer & IIf(_Instancja = "", "", "\" & _Instancja)
        ' A short five-second timeout keeps an unreachable server from stalling startup. Such a
        ' failure returns True and is left to Ustal_Connection.
        _Polaczenie.ConnectTimeout = 5
        If (Rejestr_Odczytaj("Serwer_Integrated_Security", False) & "").ToString.Trim.ToUpper = "TRUE" Then
            _Polaczenie.IntegratedSecurity = True
        Else
            _Polaczenie.UserID = (Rejestr_Odczytaj("Serwer_User", False) & "").ToString
            ' The stored password goes through JK_Kr with the extra arguments False and "".
            _Polaczenie.Password = JK_Kr(Rejestr_Odczytaj("Serwer_Haslo", False) & "", False, "")
        End If

        Dim _Wersje(1) As String
        For i As Integer = 0 To 1
            _Polaczenie.InitialCatalog = _Bazy(i)
            Try
                ' The query is parameterised, and each database gets its own connection, which
                ' Using closes before the next iteration.
                Using _Con As New System.Data.SqlClient.SqlConnection(_Polaczenie.ConnectionString), _Cmd As New System.Data.SqlClient.SqlCommand("SELECT SYS_Wartosc FROM CDN.SystemCDN WHERE SYS_ID = @SYS_ID", _Con)
                    _Cmd.Parameters.AddWithValue("@SYS_ID", 3)
                    _Con.Open()
                    ' A missing row or NULL value becomes "" through `& ""`. The check below then
                    ' returns True.
                    _Wersje(i) = (_Cmd.ExecuteScalar() & "").ToString.Trim
                End Using
            Catch ex As Exception
                Return True
            End Try
            If _Wersje(i) = "" Then Return True
        Next

        ' Porównanie liczbowe, gdy się da (np. 2023.5 i 2023.50 to ta sama wersja).
        If _Wersje(0) = _Wersje(1) Or (IsNumeric(_Wersje(0)) And IsNumeric(_Wersje(1)) AndAlso Val(_Wersje(0)) = Val(_Wersje(1))) Then Return True

        ' The message names both databases and their versions. False is returned only after the
        ' user dismisses it.
        JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Wersja Optimy", "|Baza firmy " & _Bazy(1) & " jest w wersji " & _Wersje(1) & ",|a Optima (baza konfiguracyjna " & _Bazy(0) & ") w wersji " & _Wersje(0) & ".||Zaloguj się do Optimy i wykonaj konwersję bazy firmy|albo zaktualizuj Optimę na tym komputerze.", "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
        Return False
    End Function

End Module
