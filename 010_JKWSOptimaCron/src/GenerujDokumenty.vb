Imports System.IO
Imports JK_Bibliotekax_4

Public Module GenerujDokumenty
    ''' <summary>
    ''' Holds the application for the current login only: Logowanie_Do_Optimy replaces it with a new
    ''' instance each time and Wylogowanie_Z_Optimy sets it back to Nothing.
    ''' </summary>
    Public OPTApplication As New CDNBase.Application
    Public Login As CDNBase.ILogin
    ''' <summary>
    ''' Set by Logowanie_Do_Optimy. The operation functions create their COM objects through it and
    ''' call Save on it. Wylogowanie_Z_Optimy does not clear it.
    ''' </summary>
    Public Sesja As CDNBase.AdoSession
    Public writeFileLOG As TextWriter
    ''' <summary>
    ''' Callers decide success by comparing a reply with this exact text, so Return_OK and the
    ''' success path of dekoduj_dane2 must return it unchanged.
    ''' </summary>
    Public _Odp_OK As String = "{""success"":true,""results"":{""error"":""""},""totalcount"":0}"
    ''' <summary>
    ''' It starts equal to _Odp_OK and is overwritten with the result of every nested decode step.
    ''' </summary>
    Public _Last_Error As String = "{""success"":true,""results"":{""error"":""""},""totalcount"":0}" 'uesywane skrótowo dla sprawdzania czy udało się wykonać funkcje?
    ''' <summary>
    ''' Looks up the JK_Session row for the key and logs in with the user, password and database
    ''' stored there. 'CDN_' is removed from the database name, so CDN_Firma1 is passed as Firma1.
    ''' Returns _Odp_OK or an error JSON string.
    ''' </summary>
    Function Logowanie_Do_Optimy(ByVal _Funkcja_Wolajaca As String, ByVal _KEY As String) As String
        _writeFileLOG(_Funkcja_Wolajaca & " _KEY:=" & Left(_KEY, 4) & "...")
        Try
            ' Apostrophes in the key are doubled because the key is concatenated into the WHERE
            ' text, so O'x is searched as 'O''x'.
            Dim _JK_Session As DataTable = Tabela_Select("*", "JK_Session", "JK_Session_KEY='" & Replace(_KEY, "'", "''") & "'", "", True, 0)
            If _JK_Session.Rows.Count > 0 Then
                'logowanie do optimy
                OPTApplication = New CDNBase.Application
                OPTApplication.LockApp(257 + 256, 5000)
                Login = OPTApplication.Login(_JK_Session.Rows(0)("JK_Session_User"), _JK_Session.Rows(0)("JK_Session_Pass"), Replace(_JK_Session.Rows(0)("JK_Session_Baza"), "CDN_", ""))
                Sesja = Login.CreateSession() 'zalogowanie do firmy i zwrocenie sesji
                Return Return_OK()
            Else
                Return Return_Blad("Sesja wygasła.")
            End If
        Catch ex As Exception
            ' Releases the lock taken above even when login failed before any session existed.
            Wylogowanie_Z_Optimy()
            Return Return_Blad("BŁĄD logowania do Optimy! " & ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Can be called twice or before any login: with OPTApplication already Nothing, UnlockApp
    ''' throws and the empty Catch absorbs it.
    ''' </summary>
    Public Sub Wylogowanie_Z_Optimy()
        Try
            Login = Nothing
            OPTApplication.UnlockApp()
            OPTApplication = Nothing
        Catch ex As Exception
            'jeżeli nic nie było to trudno
        End Try
    End Sub

#Region "_JSON_TEXT"
    Public Function Return_OK() As String
        _writeFileLOG(_Odp_OK)
        Return _Odp_OK
    End Function
    ''' <summary>
    ''' Opens, appends one line and closes the file on every call, so nothing stays open between
    ''' calls. The date in the file name starts a new file each day.
    ''' </summary>
    Public Sub _writeFileLOG(ByVal _par As String)
        '       Write to the file.
        writeFileLOG = New StreamWriter("c:\JK_WS_Optima_Cron_" & Format(Now, "yyyy_MM_dd") & ".log", True)
        writeFileLOG.WriteLine("localhost ; " & Format(Now, "yyyy-MM-dd HH:mm:ss:fff") & " ; " & _par)
        writeFileLOG.Flush()
        writeFileLOG.Close()
    End Sub
    ''' <summary>
    ''' Logs the raw text, but the returned text has apostrophes and double quotes
    ''' backslash-escaped, so a"b is returned as a\"b.
    ''' </summary>
    Public Function Return_Blad(ByVal _Tekst As String) As String
        _writeFileLOG("{""success"":false,""results"":{""error"":""" & _Tekst & """},""totalcount"":0}")
        Return "{""success"":false,""results"":{""error"":""" & _Tekst.Replace("'", "\'").Replace("""", "\""") & """},""totalcount"":0}"
    End Function
    ''' <summary>
    ''' _JSON is inserted verbatim as the results value, so it must already be valid JSON.
    ''' </summary>
    Public Function Return_OK_Tekst(ByVal _JSON As String) As String
        _writeFileLOG("{""success"":true,""results"":" & _JSON & ",""totalcount"":0}")
        Return "{""success"":true,""results"":" & _JSON & ",""totalcount"":0}"
    End Function
    ''' <summary>
    ''' Rows are {level, name, value} arrays. dekoduj_dane assigns a new list on each call, so a
    ''' list returned earlier is unaffected by a later decode.
    ''' </summary>
    Dim pom_tbl As Object = New ArrayList
    ''' <summary>
    ''' Returns the filled ArrayList or an error JSON string, as Object. For blank input no Return
    ''' is reached and the result is Nothing.
    ''' </summary>
    Public Function dekoduj_dane(ByVal jsonText As String)
        'dekoduj dane przeslane z JavaScript
        pom_tbl = New ArrayList
        If jsonText.Trim <> "" Then
            Try
                Dim _Parser As New Json.JsonTextParser()
                Dim _Obiekt_JSON As Json.JsonObject = _Parser.Parse(jsonText)
                Dim _Kolekcja_JSON As New Json.JsonObjectCollection
                _Kolekcja_JSON.Add(_Obiekt_JSON)
                Dim _Element_Glowny As Object = _Kolekcja_JSON(0)
                ' The names of each top-level array element get its 1-based position, padded to
                ' six digits, plus two underscores. Key x of the third element becomes 000003__x.
                If _Element_Glowny.GetType.Name = "JsonArrayCollection" Then
                    Dim _poziom As Integer = 0
                    For Each el In _Element_Glowny
                        _poziom += 1
                        _Last_Error = dekoduj_dane2(el, Format(_poziom, "000000") & "__", 0)
                        If _Last_Error <> _Odp_OK Then
                            Return _Last_Error
                        End If
                    Next
                Else
                    _Last_Error = dekoduj_dane2(_Element_Glowny, "", 0)
                    If _Last_Error <> _Odp_OK Then
                        Return _Last_Error
                    End If
                End If
                Return pom_tbl
            Catch ex As Exception
                Return Return_Blad(ex.Message)
            End Try
        End If
    End Function
    ''' <summary>
    ''' Adds a row per scalar and recurses into nested containers with the container's name plus '_'
    ''' added to the prefix and the level increased by one. {"a":{"b":1},"c":"x"} yields (1, a_b, 1)
    ''' and (0, c, x).
    ''' </summary>
    Private Function dekoduj_dane2(ByVal _Kolekcja As Object, ByVal _name As String, ByVal _poziom As Integer) As String
        Try
            For i As Integer = 0 To (_Kolekcja.count - 1)
                Select Case _Kolekcja(i).GetType.Name
                    Case "JsonStringValue"
                        pom_tbl.Add({_poziom, _name & _Kolekcja(i).name, _Kolekcja(i).value})
                    Case "JsonBooleanValue"
                        pom_tbl.Add({_poziom, _name & _Kolekcja(i).name, IIf(IsNothing(_Kolekcja(i).value), "", _Kolekcja(i).value)})
                    Case "JsonNumericValue"
                        pom_tbl.Add({_poziom, _name & _Kolekcja(i).name, _Kolekcja(i).value})
                    Case "JsonArrayCollection"
                        ' Empty arrays add no rows and are not entered.
                        If _Kolekcja(i).count > 0 Then
                            ' The prefix is restored after the recursion so the sibling keys that
                            ' follow keep the parent's prefix.
                            Dim _nameOLD = _name
                            _name = _name & _Kolekcja(i).name
                            If _name.Trim <> "" Then _name = _name & "_"
                            _Last_Error = dekoduj_dane2(_Kolekcja(i), _name, _poziom + 1)
                            If _Last_Error <> _Odp_OK Then Return _Last_Error
                            _name = _nameOLD
                        End If
                    Case "JsonObjectCollection"
                        Dim _nameOLD = _name
                        _name = _name & _Kolekcja(i).name
                        If _name.Trim <> "" Then _name = _name & "_"
                        _Last_Error = dekoduj_dane2(_Kolekcja(i), _name, _poziom + 1)
                        If _Last_Error <> _Odp_OK Then Return _Last_Error
                        _name = _nameOLD
                    ' Any other node type stops the whole decode with an error naming that type.
                    Case Else
                        Return Return_Blad("Nie obsługiwany typ danych: " & _Kolekcja(i).GetType.Name)
                End Select
            Next
            Return _Odp_OK
        Catch ex As Exception
            Return Return_Blad(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Returns the value of the first row whose name matches, ignoring case and outer spaces. If
    ''' nothing matches, it returns the error JSON in place of a value.
    ''' </summary>
    Public Function _Oddaj_z_pom_dane_z_JSON(ByVal _Szukane As String, ByVal pom_dane_z_JSON As ArrayList) As String
        Try
            Dim _Odp As String = ""
            For Each el In pom_dane_z_JSON
                If _Szukane.Trim.ToUpper = el(1).ToString.Trim.ToUpper Then
                    _Odp = el(2)
                    Return _Odp
                End If
            Next
            Return Return_Blad("Brak pola: " & _Szukane & " w JSON.")
        Catch ex As Exception
            Return Return_Blad(ex.Message)
        End Try
    End Function
#End Region
End Module
