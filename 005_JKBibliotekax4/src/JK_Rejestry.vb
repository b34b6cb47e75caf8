' Stores and reads application settings in the Windows registry under a per-application key: a
' root name followed by the assembly name, placed under HKEY_CURRENT_USER or, when
' JK_Rejestry_CurrentUser is False, under HKEY_LOCAL_MACHINE\SOFTWARE. Most public methods first
' build a hive and subkey path, then turn the hive into a base key through Oddaj_ParentKeyHive and
' open the subkey. The mode flag must therefore be set before any call and kept, because the two
' hives hold separate data. Most failures are absorbed in Try blocks and reported through return
' values: False for writes and checks, an empty string for reads, an empty array for listings.
' Beside settings, the module manages the machine-wide Run entry for the executable, exports the
' settings tree to a .reg file, locates an external program's install folder and adds the
' application folder to the system PATH.
Imports Microsoft.Win32

Public Module JK_Rejestry

    ''' <summary>
    ''' Root key name shared by the settings paths; in CurrentUser mode it sits directly under
    ''' HKEY_CURRENT_USER, otherwise under HKEY_LOCAL_MACHINE\SOFTWARE. The export header and the
    ''' fixed GUID key repeat the same literal instead of reading this field, so a rename must
    ''' change them too.
    ''' </summary>
    Private JK_Rejestry_Path As String = "GarlaTo"
    ''' <summary>
    ''' Selects the hive for every method that consults it, read afresh on each call, so flipping it
    ''' between calls switches to a separate store whose values the other hive does not see. Writing
    ''' under HKEY_LOCAL_MACHINE usually needs elevated rights.
    ''' </summary>
    Public JK_Rejestry_CurrentUser As Boolean = True

    ''' <summary>
    ''' Lists the subkey names directly under the root key, one per application keeping settings
    ''' there; each name can be passed as Aplikacja to Rejestr_Odczytaj_Aplikacja. Unlike the
    ''' settings methods, no assembly name is appended here.
    ''' </summary>
    Public Function Rejestr_Oddaj_Aplikacje() As String()
        Dim ZwracanaWartosc() As String
        Dim hive As RegistryHive
        Dim regkey As String = ""
        If JK_Rejestry_CurrentUser = True Then
            hive = RegistryHive.CurrentUser
            regkey = JK_Rejestry_Path
        Else
            hive = RegistryHive.LocalMachine
            regkey = "SOFTWARE\" & JK_Rejestry_Path
        End If
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey)
            ' A missing root key makes OpenSubKey return Nothing, so this call throws and the
            ' catch returns an empty array instead of Nothing; callers can loop over the result
            ' without a null check.
            ZwracanaWartosc = ThisKey.GetSubKeyNames
        Catch ex As Exception
            ReDim ZwracanaWartosc(-1)
        End Try
        Return ZwracanaWartosc
    End Function


    ''' <summary>
    ''' Registers the executable for automatic start by writing a value named after the assembly
    ''' into the machine-wide Run key. This key is under HKEY_LOCAL_MACHINE whatever
    ''' JK_Rejestry_CurrentUser says, so without write access there the call returns False.
    ''' </summary>
    Public Function Rejestr_Run_Dodaj() As Boolean
        Dim ZwracanaWartosc As Boolean
        Dim hive As RegistryHive
        Dim regkey As String = ""
        hive = RegistryHive.LocalMachine
        regkey = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)
            ' OpenSubKey returns Nothing rather than throwing when the key is absent, so the key
            ' is created on demand before the value is written.
            If ThisKey Is Nothing Then ThisKey = _ParentKeyHive.CreateSubKey(regkey)
            ' The data is the program folder passed through JK_LastChar with a backslash, then the
            ' assembly name plus .exe; the assembly name is also the value name that
            ' Rejestr_Run_Usun and Rejestr_Run_Czy_jest look up.
            ThisKey.SetValue(My.Application.Info.AssemblyName, JK_LastChar(My.Application.Info.DirectoryPath, "\") & My.Application.Info.AssemblyName & ".exe")
            ZwracanaWartosc = True
        Catch ex As Exception
            ZwracanaWartosc = False
        End Try
        Return ZwracanaWartosc
    End Function

    ''' <summary>
    ''' Removes the Run entry written by Rejestr_Run_Dodaj. No return type is declared, so callers
    ''' receive the Boolean as Object.
    ''' </summary>
    Public Function Rejestr_Run_Usun()
        Dim ZwracanaWartosc As Boolean
        Dim hive As RegistryHive
        Dim regkey As String = ""
        hive = RegistryHive.LocalMachine
        regkey = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)
            If ThisKey Is Nothing Then ThisKey = _ParentKeyHive.CreateSubKey(regkey)
            ' DeleteValue with one argument throws when the value does not exist, so removing an
            ' entry that is already gone returns False, as does missing write permission.
            ThisKey.DeleteValue(My.Application.Info.AssemblyName)
            ZwracanaWartosc = True
        Catch ex As Exception
            ZwracanaWartosc = False
        End Try
        Return ZwracanaWartosc
    End Function

    ''' <summary>
    ''' Reports whether the Run entry exists. The key is opened writable, so a user without write
    ''' access to HKEY_LOCAL_MACHINE gets False even when the entry is there.
    ''' </summary>
    Public Function Rejestr_Run_Czy_jest() As Boolean
        Dim ZwracanaWartosc As Boolean
        Dim hive As RegistryHive
        Dim regkey As String = ""
        hive = RegistryHive.LocalMachine
        regkey = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)
            ' GetValueKind throws when the value does not exist on Windows; Mono's registry
            ' returns Unknown instead, so the value itself is checked as well.
            Dim Value As Object = ThisKey.GetValueKind(My.Application.Info.AssemblyName)
            ZwracanaWartosc = Not IsNothing(ThisKey.GetValue(My.Application.Info.AssemblyName))
        Catch ex As Exception
            ZwracanaWartosc = False
        End Try
        Return ZwracanaWartosc
    End Function

    ''' <summary>
    ''' Deletes one value from this application's settings key. A missing key leaves _ThisKey as
    ''' Nothing and a missing value makes DeleteValue throw; both end as False.
    ''' </summary>
    Public Function Rejestr_Usun(ValueName As String) As Boolean
        Dim ZwracanaWartosc As Boolean
        Dim hive As RegistryHive
        Dim regkey As String = ""
        If JK_Rejestry_CurrentUser = True Then
            hive = RegistryHive.CurrentUser
            regkey = JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
        Else
            hive = RegistryHive.LocalMachine
            regkey = "SOFTWARE\" & JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
        End If
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim _ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)
            _ThisKey.DeleteValue(ValueName)
            ZwracanaWartosc = True
        Catch ex As Exception
            ZwracanaWartosc = False
        End Try
        Return ZwracanaWartosc
    End Function

    ''' <summary>
    ''' Deletes a value from a subkey below this application's key; RegistryPath is appended after a
    ''' backslash, so Grid opens root\AssemblyName\Grid. The True argument makes a missing value
    ''' throw, which is reported as False.
    ''' </summary>
    Public Function Rejestr_UsunRejestr(RegistryPath As String, ValueName As String) As Boolean
        Dim ZwracanaWartosc As Boolean
        Dim hive As RegistryHive
        Dim regkey As String = ""
        If JK_Rejestry_CurrentUser = True Then
            hive = RegistryHive.CurrentUser
            regkey = JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
        Else
            hive = RegistryHive.LocalMachine
            regkey = "SOFTWARE\" & JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
        End If
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim _ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey & "\" & RegistryPath, True)
            _ThisKey.DeleteValue(ValueName, True)
            ZwracanaWartosc = True
        Catch ex As Exception
            ZwracanaWartosc = False
        End Try
        Return ZwracanaWartosc
    End Function

    ''' <summary>
    ''' Removes a whole subkey, with all nested keys and values, below this application's key;
    ''' RegistryPath is relative to that key. The True argument makes a missing subkey throw, which
    ''' is reported as False.
    ''' </summary>
    Public Function Rejestr_UsunRejestrTree(RegistryPath As String) As Boolean
        Dim ZwracanaWartosc As Boolean
        Dim hive As RegistryHive
        Dim regkey As String = ""
        If JK_Rejestry_CurrentUser = True Then
            hive = RegistryHive.CurrentUser
            regkey = JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
        Else
            hive = RegistryHive.LocalMachine
            regkey = "SOFTWARE\" & JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
        End If
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim _ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)
            _ThisKey.DeleteSubKeyTree(RegistryPath, True)
            ZwracanaWartosc = True
        Catch ex As Exception
            ZwracanaWartosc = False
        End Try
        Return ZwracanaWartosc
    End Function

    ''' <summary>
    ''' Writes one setting. Normally the target is root\AssemblyName in the hive chosen by
    ''' JK_Rejestry_CurrentUser; with SprawdzDataOstatniejLicencji set it is a fixed key under
    ''' HKEY_LOCAL_MACHINE that Rejestr_Odczytaj, Rejestr_OdczytajPath and Rejestr_Czy_jest also
    ''' reach when given the same flag.
    ''' </summary>
    Public Function Rejestr_Zapisz(ValueName As String, Value As Object, Optional SprawdzDataOstatniejLicencji As Boolean = False) As Boolean
        Dim ZwracanaWartosc As Boolean
        Dim hive As RegistryHive
        Dim regkey As String = ""
        If SprawdzDataOstatniejLicencji = False Then
            If JK_Rejestry_CurrentUser = True Then
                hive = RegistryHive.CurrentUser
                regkey = JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
            Else
                hive = RegistryHive.LocalMachine
                regkey = "SOFTWARE\" & JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
            End If
        Else
            hive = RegistryHive.LocalMachine
            ' The last segment is a GUID string, not the assembly name, so this key stays the same
            ' when the executable is renamed.
            regkey = "SOFTWARE\GarlaTo\" & System.Reflection.Assembly.GetExecutingAssembly().GetType().GUID.ToString()
        End If
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)
            ' CreateSubKey builds any missing intermediate keys, so the first save also creates
            ' the root and application keys. SetValue picks the registry kind from the runtime
            ' type, e.g. a String becomes a string value and an Integer a DWORD; a Nothing value
            ' throws and yields False.
            If ThisKey Is Nothing Then ThisKey = _ParentKeyHive.CreateSubKey(regkey, RegistryKeyPermissionCheck.ReadWriteSubTree)
            ThisKey.SetValue(ValueName, Value)
            ZwracanaWartosc = True
        Catch ex As Exception
            ZwracanaWartosc = False
        End Try
        Return ZwracanaWartosc
    End Function

    ''' <summary>
    ''' Same as Rejestr_Zapisz with Path appended below the application key; Path Grid\Columns
    ''' writes to root\AssemblyName\Grid\Columns, created in full when absent.
    ''' </summary>
    Public Function Rejestr_ZapiszPath(Path As String, ValueName As String, Value As Object, Optional SprawdzDataOstatniejLicencji As Boolean = False) As Boolean
        Dim ZwracanaWartosc As Boolean
        Dim hive As RegistryHive
        Dim regkey As String = ""
        If SprawdzDataOstatniejLicencji = False Then
            If JK_Rejestry_CurrentUser = True Then
                hive = RegistryHive.CurrentUser
                regkey = JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName & "\" & Path
            Else
                hive = RegistryHive.LocalMachine
                regkey = "SOFTWARE\" & JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName & "\" & Path
            End If
        Else
            hive = RegistryHive.LocalMachine
            regkey = "SOFTWARE\GarlaTo\" & System.Reflection.Assembly.GetExecutingAssembly().GetType().GUID.ToString()
        End If
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)
            If ThisKey Is Nothing Then ThisKey = _ParentKeyHive.CreateSubKey(regkey, RegistryKeyPermissionCheck.ReadWriteSubTree)
            ThisKey.SetValue(ValueName, Value)
            ZwracanaWartosc = True
        Catch ex As Exception
            ZwracanaWartosc = False
        End Try
        Return ZwracanaWartosc
    End Function

    ''' <summary>
    ''' Reads a value from another application's settings key, named as returned by
    ''' Rejestr_Oddaj_Aplikacje. A missing key throws and gives an empty string, while a missing
    ''' value in an existing key gives Nothing, so callers must handle both.
    ''' </summary>
    Public Function Rejestr_Odczytaj_Aplikacja(ValueName As String, Aplikacja As String) As Object
        Dim ZwracanaWartosc As Object
        Dim hive As RegistryHive
        Dim regkey As String = ""
        If JK_Rejestry_CurrentUser = True Then
            hive = RegistryHive.CurrentUser
            regkey = JK_Rejestry_Path & "\" & Aplikacja
        Else
            hive = RegistryHive.LocalMachine
            regkey = "SOFTWARE\" & JK_Rejestry_Path & "\" & Aplikacja
        End If
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            ' Opened writable, so read-only access to the key also ends in the empty-string
            ' fallback.
            Dim ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)
            ZwracanaWartosc = ThisKey.GetValue(ValueName)
        Catch ex As Exception
            ZwracanaWartosc = ""
        End Try
        Return ZwracanaWartosc
    End Function

    ''' <summary>
    ''' Reads one setting from the key that Rejestr_Zapisz writes with the same flag. Results split
    ''' the same way: Nothing for a missing value, an empty string for a missing or inaccessible
    ''' key, otherwise the stored object with its registry type, e.g. Integer for a DWORD.
    ''' </summary>
    Public Function Rejestr_Odczytaj(ValueName As String, Optional SprawdzDataOstatniejLicencji As Boolean = False) As Object
        Dim ZwracanaWartosc As Object
        Dim hive As RegistryHive
        Dim regkey As String = ""
        If SprawdzDataOstatniejLicencji = False Then
            If JK_Rejestry_CurrentUser = True Then
                hive = RegistryHive.CurrentUser
                regkey = JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
            Else
                hive = RegistryHive.LocalMachine
                regkey = "SOFTWARE\" & JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
            End If
        Else
            hive = RegistryHive.LocalMachine
            regkey = "SOFTWARE\GarlaTo\" & System.Reflection.Assembly.GetExecutingAssembly().GetType().GUID.ToString()
        End If
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)
            ZwracanaWartosc = ThisKey.GetValue(ValueName)
        Catch ex As Exception
            ZwracanaWartosc = ""
        End Try
        Return ZwracanaWartosc
    End Function

    ''' <summary>
    ''' Exports this application's settings tree as .reg text through a save dialog, then shows a
    ''' confirmation. The text is built before the dialog opens; on Cancel it is dropped and nothing
    ''' is written. Only CurrentUser mode produces an export.
    ''' </summary>
    Public Sub Rejestr_Eksportuj_Do_Pliku()
        If JK_Rejestry_CurrentUser = True Then
            Dim hive As RegistryHive
            Dim regkey As String
            hive = RegistryHive.CurrentUser
            regkey = JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName

            Dim reg_save As SaveFileDialog

            Dim reg_tekst As String = "Windows Registry Editor Version 5.00" & vbCrLf
            reg_tekst = reg_tekst & vbCrLf
            ' Header for the top key; the root literal and HKEY_CURRENT_USER must match
            ' JK_Rejestry_Path and the hive in regkey, or the file describes a different key from
            ' the one read.
            reg_tekst = reg_tekst & "[HKEY_CURRENT_USER" & "\" & "GarlaTo" & "\" & My.Application.Info.AssemblyName.Trim & "]" & vbCrLf
            ' The path is passed without its closing bracket so the helper can append subkey names
            ' before adding one; subkey Grid yields the header
            ' [HKEY_CURRENT_USER\root\AssemblyName\Grid].
            Rejestr_Eksportuj_Do_Pliku_pom(reg_tekst, "[HKEY_CURRENT_USER" & "\" & "GarlaTo" & "\" & My.Application.Info.AssemblyName.Trim(), hive, regkey)

            reg_save = New SaveFileDialog
            reg_save.DefaultExt = "*.reg"
            reg_save.Filter = "Plik REG *.reg|*.reg|Wszystkie pliki (*.*)|*.*"
            reg_save.FileName = "Kopia ustawień " & My.Application.Info.AssemblyName

            If reg_save.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Not inside a Try, so an I/O error while writing the chosen file propagates to
                ' the caller.
                Using reg_oFile As IO.StreamWriter = New IO.StreamWriter(reg_save.FileName)
                    reg_oFile.Write(reg_tekst)
                    reg_oFile.Flush()
                    reg_oFile.Close()
                End Using
                JK_Komunikat(_Tlo.Zielony, _Ikona.ICO_Informacja, "", "||Zapisano plik: " & reg_save.FileName, "", _Button_Ikona.ICO_OK, "", _Button_Ikona.ICO_Brak, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
            End If
        Else
            oo()
        End If

    End Sub

    ''' <summary>
    ''' Appends the values and then the subkeys of one key to reg_tekst, passed ByRef so every
    ''' recursion level extends the same string. reg_path is the display path without a closing
    ''' bracket and _SubKeyName the real subkey path; both grow by the same segment on each call,
    ''' keeping each header aligned with the key read beneath it.
    ''' </summary>
    Private Sub Rejestr_Eksportuj_Do_Pliku_pom(ByRef reg_tekst As String, reg_path As String, _ParentKeyHive As RegistryHive, _SubKeyName As String)
        Try
            Dim ParentKeyHive As RegistryKey = Oddaj_ParentKeyHive(_ParentKeyHive)
            Dim ThisKey As RegistryKey = ParentKeyHive.OpenSubKey(_SubKeyName, True)

            Dim RegValueNames() As String = ThisKey.GetValueNames

            Dim reg_key__ As String
            For Each reg_key__ In RegValueNames
                ' Each value is written as a quoted string through ToString, whatever its registry
                ' kind, with embedded quotes doubled; a DWORD named Size holding 5 becomes "Size"
                ' = "5".
                reg_tekst = reg_tekst & """" & reg_key__ & """ = """ & ThisKey.GetValue(reg_key__).ToString.Replace("""", """""") & """" & vbCrLf
            Next

            Dim RegSubKeyNames() As String = ThisKey.GetSubKeyNames

            Dim reg_subkey__ As String
            For Each reg_subkey__ In RegSubKeyNames
                ' A blank line separates each subkey section, and the recursion writes that
                ' subkey's values right after its header, so nested keys come out depth-first: A,
                ' A\B, then C.
                reg_tekst = reg_tekst & vbCrLf
                Dim reg_subpath As String = reg_path & "\" & reg_subkey__
                reg_tekst = reg_tekst & reg_subpath & "]" & vbCrLf
                Rejestr_Eksportuj_Do_Pliku_pom(reg_tekst, reg_subpath, _ParentKeyHive, _SubKeyName & "\" & reg_subkey__)
            Next

        Catch ex As Exception
            oo()
        End Try

    End Sub

    ''' <summary>
    ''' Reads a value from a subkey of the application key, the read counterpart of
    ''' Rejestr_ZapiszPath, with the same Nothing versus empty-string results as Rejestr_Odczytaj.
    ''' </summary>
    Public Function Rejestr_OdczytajPath(Path As String, ValueName As String, Optional SprawdzDataOstatniejLicencji As Boolean = False) As Object
        Dim ZwracanaWartosc As Object
        Dim hive As RegistryHive
        Dim regkey As String = ""
        If SprawdzDataOstatniejLicencji = False Then
            If JK_Rejestry_CurrentUser = True Then
                hive = RegistryHive.CurrentUser
                regkey = JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName & "\" & Path
            Else
                hive = RegistryHive.LocalMachine
                regkey = "SOFTWARE\" & JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName & "\" & Path
            End If
        Else
            hive = RegistryHive.LocalMachine
            regkey = "SOFTWARE\GarlaTo\" & System.Reflection.Assembly.GetExecutingAssembly().GetType().GUID.ToString()
        End If
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)
            ZwracanaWartosc = ThisKey.GetValue(ValueName)
        Catch ex As Exception
            ZwracanaWartosc = ""
        End Try
        Return ZwracanaWartosc
    End Function

    ''' <summary>
    ''' Reads a value at a path given from the hive root, with no root name or assembly name
    ''' prefixed, e.g. Software\Other\Settings. Failures return an empty string; a missing value in
    ''' an existing key returns Nothing.
    ''' </summary>
    Public Function Rejestr_Odczytaj_FullPath(ParentKeyHive As RegistryHive, Path As String, ValueName As String) As Object
        Dim ZwracanaWartosc As Object
        Dim regkey As String = ""
        ParentKeyHive = RegistryHive.CurrentUser
        regkey = Path
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(ParentKeyHive)
            Dim ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)
            ZwracanaWartosc = ThisKey.GetValue(ValueName)
        Catch ex As Exception
            ZwracanaWartosc = ""
        End Try
        Return ZwracanaWartosc
    End Function

    ''' <summary>
    ''' Returns True only when the key opens writable and the value reads back as non-Nothing; a
    ''' missing key, a missing value or missing write access all give False.
    ''' </summary>
    Public Function Rejestr_Czy_jest(ValueName As String, Optional SprawdzDataOstatniejLicencji As Boolean = False) As Boolean
        Dim ZwracanaWartosc As Boolean
        Dim hive As RegistryHive
        Dim regkey As String = ""
        If SprawdzDataOstatniejLicencji = False Then
            If JK_Rejestry_CurrentUser = True Then
                hive = RegistryHive.CurrentUser
                regkey = JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
            Else
                hive = RegistryHive.LocalMachine
                regkey = "SOFTWARE\" & JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
            End If
        Else
            hive = RegistryHive.LocalMachine
            regkey = "SOFTWARE\GarlaTo\" & System.Reflection.Assembly.GetExecutingAssembly().GetType().GUID.ToString()
        End If
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)
            Dim Value As Object = ThisKey.GetValueKind(ValueName)
            ZwracanaWartosc = Not IsNothing(ThisKey.GetValue(ValueName))
        Catch ex As Exception
            ZwracanaWartosc = False
        End Try
        Return ZwracanaWartosc
    End Function

    ''' <summary>
    ''' Returns a setting, first storing Value as its default when the setting is absent. A missing
    ''' value in an existing key goes through the If branch; a missing key makes GetValue throw, and
    ''' the catch writes the default, which also creates the key. In both cases Value is returned
    ''' whether or not that write succeeded.
    ''' </summary>
    Public Function Rejestr_Odczytaj_DopiszJakNieMa(ValueName As String, Value As Object) As Object
        Dim ZwracanaWartosc As Object
        Dim hive As RegistryHive
        Dim regkey As String = ""
        If JK_Rejestry_CurrentUser = True Then
            hive = RegistryHive.CurrentUser
            regkey = JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
        Else
            hive = RegistryHive.LocalMachine
            regkey = "SOFTWARE\" & JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
        End If
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)
            Dim _Kod As Object = ThisKey.GetValue(ValueName)
            If IsNothing(_Kod) = True Then
                Rejestr_Zapisz(ValueName, Value)
                ZwracanaWartosc = Value
            Else
                ZwracanaWartosc = ThisKey.GetValue(ValueName)
            End If
        Catch ex As Exception
            Rejestr_Zapisz(ValueName, Value)
            ZwracanaWartosc = Value
        End Try
        Return ZwracanaWartosc
    End Function

    ''' <summary>
    ''' Same default-on-first-read pattern as Rejestr_Odczytaj_DopiszJakNieMa, applied to subkey
    ''' Path below the application key and written through Rejestr_ZapiszPath.
    ''' </summary>
    Public Function Rejestr_OdczytajPath_DopiszJakNieMa(Path As String, ValueName As String, Value As Object) As Object
        Dim ZwracanaWartosc As Object
        Dim hive As RegistryHive
        Dim regkey As String = ""
        If JK_Rejestry_CurrentUser = True Then
            hive = RegistryHive.CurrentUser
            regkey = JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName & "\" & Path
        Else
            hive = RegistryHive.LocalMachine
            regkey = "SOFTWARE\" & JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName & "\" & Path
        End If
        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)
            Dim _Kod As Object = ThisKey.GetValue(ValueName)
            If IsNothing(_Kod) = True Then
                Rejestr_ZapiszPath(Path, ValueName, Value)
                ZwracanaWartosc = Value
            Else
                ZwracanaWartosc = ThisKey.GetValue(ValueName)
            End If
        Catch ex As Exception
            Rejestr_ZapiszPath(Path, ValueName, Value)
            ZwracanaWartosc = Value
        End Try
        Return ZwracanaWartosc
    End Function
    ''' <summary>
    ''' Writes Value only when opening the application key raises an exception; OpenSubKey reports
    ''' an absent key by returning Nothing, which does not enter the catch. The function returns
    ''' True whenever it returns, and an exception raised inside the catch escapes to the caller.
    ''' </summary>
    Public Function Rejestr_CzyJest_DopiszJakNieMa(ValueName As String, Value As Object) As Boolean
        Dim hive As RegistryHive
        Dim regkey As String = ""
        If JK_Rejestry_CurrentUser = True Then
            hive = RegistryHive.CurrentUser
            regkey = JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
        Else
            hive = RegistryHive.LocalMachine
            regkey = "SOFTWARE\" & JK_Rejestry_Path & "\" & My.Application.Info.AssemblyName
        End If
        Dim ZwracanaWartosc As Boolean = True

        Try
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)

        Catch ex As Exception
            Dim _ParentKeyHive As RegistryKey
            _ParentKeyHive = Oddaj_ParentKeyHive(hive)
            Dim ThisKey As RegistryKey = _ParentKeyHive.OpenSubKey(regkey, True)
            If ThisKey Is Nothing Then ThisKey = _ParentKeyHive.CreateSubKey(regkey)
            ThisKey.SetValue(ValueName, Value)
        End Try
        Return ZwracanaWartosc
    End Function

    ''' <summary>
    ''' Maps a RegistryHive value to the matching static base key of Registry. Any other value
    ''' returns Nothing, and the caller's next OpenSubKey then throws, which the surrounding Try
    ''' turns into that method's failure result.
    ''' </summary>
    Private Function Oddaj_ParentKeyHive(ParentKeyHive As RegistryHive) As RegistryKey
        Dim _ParentKeyHive As RegistryKey = Nothing
        Select Case ParentKeyHive
            Case RegistryHive.ClassesRoot
                _ParentKeyHive = Registry.ClassesRoot
            Case RegistryHive.CurrentConfig
                _ParentKeyHive = Registry.CurrentConfig
            Case RegistryHive.CurrentUser
                _ParentKeyHive = Registry.CurrentUser
            Case RegistryHive.LocalMachine
                _ParentKeyHive = Registry.LocalMachine
            Case RegistryHive.PerformanceData
                _ParentKeyHive = Registry.PerformanceData
            Case RegistryHive.Users
                _ParentKeyHive = Registry.Users
        End Select
        Return _ParentKeyHive
    End Function

    ''' <summary>
    ''' Resolves the install folder of an external program in order: a cached setting in this
    ''' application's key, then a path value in a vendor key under HKEY_LOCAL_MACHINE, then the same
    ''' key in the 32-bit view Wow6432Node, and finally a prompt. A value found in the registry or
    ''' entered by the user is cached through Rejestr_Zapisz, so later calls stop at the first step.
    ''' </summary>
    Public Function Rejestr_Odczytaj_Sciezka_Optima() As String
        Dim Rejestr_Sciezka_Optima As String = ""
        If Rejestr_Czy_jest("Ścieżka do Optimy") = True Then
            Rejestr_Sciezka_Optima = Rejestr_Odczytaj("Ścieżka do Optimy").ToString.Trim
        Else
            Dim ParentKeyHive As RegistryHive
            ParentKeyHive = RegistryHive.LocalMachine
            Try
                Dim RegistryPath As String
                Dim _ParentKeyHive As RegistryKey
                Dim ThisKey As RegistryKey
                RegistryPath = "SOFTWARE\CDN\TargetDir\"

                _ParentKeyHive = Oddaj_ParentKeyHive(ParentKeyHive)
                ThisKey = _ParentKeyHive.OpenSubKey(RegistryPath, True)

                ' GetValue returns Object; a missing value assigns Nothing, which Rejestr_Zapisz
                ' cannot store, and a missing key throws so the 32-bit view is tried next.
                Rejestr_Sciezka_Optima = ThisKey.GetValue("path")
                Rejestr_Zapisz("Ścieżka do Optimy", Rejestr_Sciezka_Optima)
            Catch ex As Exception
                Try
                    Dim RegistryPath As String
                    Dim _ParentKeyHive As RegistryKey
                    Dim ThisKey As RegistryKey
                    RegistryPath = "SOFTWARE\Wow6432Node\CDN\TargetDir\"
                    _ParentKeyHive = Oddaj_ParentKeyHive(ParentKeyHive)
                    ThisKey = _ParentKeyHive.OpenSubKey(RegistryPath, True)

                    Rejestr_Sciezka_Optima = ThisKey.GetValue("path")
                    Rejestr_Zapisz("Ścieżka do Optimy", Rejestr_Sciezka_Optima)
                Catch exx As Exception

                End Try
            End Try
        End If

        ' VB string comparison treats Nothing as equal to "", so both an absent and an empty
        ' result reach the prompt.
        If Rejestr_Sciezka_Optima = "" Then
            ' The loop ends only through Exit Do after an existing folder is confirmed; Cancel
            ' closes the form and the next pass opens a new one, so the prompt repeats until a
            ' valid folder is given.
            Do
                Dim Form_Wprowadz = New JK_Form_Wprowadz
                Form_Wprowadz.Label.Text = "Podaj ścieżkę do Optimy"
                Form_Wprowadz.TextBox.Text = "C:\Program Files (x86)\Comarch ERP Optima"
                ' Width is the label width plus 50 pixels so the prompt text fits in the form.
                Form_Wprowadz.Width = Form_Wprowadz.Label.Width + 50
                Form_Wprowadz.Height = Form_Wprowadz.Height + 25
                Form_Wprowadz.Refresh()
                Application.DoEvents()
                If Form_Wprowadz.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Only a folder that exists is accepted and cached; otherwise an error message
                    ' names the rejected path and the loop asks again.
                    If IO.Directory.Exists(Form_Wprowadz.TextBox.Text) = True Then
                        Rejestr_Sciezka_Optima = Form_Wprowadz.TextBox.Text
                        Rejestr_Zapisz("Ścieżka do Optimy", Form_Wprowadz.TextBox.Text)
                        Form_Wprowadz.Close()
                        Exit Do
                    Else
                        JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Błąd", "Brak katalogu: " & Form_Wprowadz.TextBox.Text, "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
                    End If
                Else
                    Form_Wprowadz.Close()
                End If
            Loop
        End If
        Rejestr_Sciezka_Optima = JK_LastChar(Rejestr_Sciezka_Optima, "\")
        Return Rejestr_Sciezka_Optima
    End Function

    ''' <summary>
    ''' Adds the program folder to the machine-wide PATH stored under Session Manager\Environment,
    ''' which requires write access to HKEY_LOCAL_MACHINE. Nothing changes when the folder text
    ''' already occurs in PATH; otherwise the list is rebuilt and written back. Any failure, such as
    ''' missing rights or a missing path value, is reported in an error message instead.
    ''' </summary>
    Public Sub Rejestr_Dopisz_PATH()
        Try
            Dim RegKey As RegistryKey
            Dim RegKeyValue As RegistryKey
            RegKey = Registry.LocalMachine
            RegKeyValue = RegKey.OpenSubKey("SYSTEM\CurrentControlSet\Control\Session Manager\Environment\", True)
            Dim ObjKeyValue = RegKeyValue.GetValue("path")

            Dim NazwaAplikacji As String = My.Application.Info.AssemblyName
            Dim tabPATH() As String = ObjKeyValue.ToString.Split(";")
            Dim KatalogAplikacji As String = My.Application.Info.DirectoryPath

            ' InStr is a substring test, so a folder that is a prefix of a longer PATH entry also
            ' counts as present.
            If InStr(ObjKeyValue, KatalogAplikacji) = 0 Then
                Dim Value_ As String = ""
                ' The rebuild drops empty entries and every entry containing the assembly name.
                ' PATH C:\A;;C:\Old\App;C:\B with assembly App installed in D:\New becomes
                ' C:\A;C:\B; and then D:\New\; is appended.
                For Each tabpath___ In tabPATH
                    If tabpath___ = "" Then Continue For
                    If InStr(tabpath___, NazwaAplikacji) = 0 Then
                        Value_ = Value_ & tabpath___ & ";"
                    End If
                Next
                If InStr(Value_, NazwaAplikacji) = 0 Then
                    Value_ = Value_ & KatalogAplikacji & "\" & ";"
                End If
                ' The rebuilt string replaces the whole value and keeps its trailing semicolon.
                RegKeyValue.SetValue("path", Value_)
                JK_Komunikat(_Tlo.Zielony, _Ikona.ICO_Informacja, "Informacja", "Udało się ustawić ścieżkę dostępu do aplikacji!||Aby dokończyć wprowadzanie zmian należy ponownie uruchomić komputer.|Można tą czynność wykonać później.||Po ponownym uruchomieniu komputera, można uruchamiać aplikację z wiersza poleceń!|wpisując " & NazwaAplikacji & " i naciskając Enter", "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
            End If
        Catch ex As Exception
            JK_Komunikat(_Tlo.Czerwony, _Ikona.ICO_Uwaga, "Błąd", "Nie udało się ustawić ściezki dostępu do aplikacji!||Nie będzie możliwości uruchomienia aplikacji z wiersza poleceń.||" & Komunikat_Podziel(ex.Message, "|"), "", _Button_Ikona.ICO_Brak, "", _Button_Ikona.ICO_OK, True, -1, Windows.Forms.DialogResult.OK, -1, "", _Button_Ikona.ICO_Brak)
        End Try
    End Sub


End Module
