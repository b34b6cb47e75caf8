Imports System.IO
Imports JK_Bibliotekax_4

Partial Public Module GenerujDokumenty
    ''' <summary>
    ''' Nothing passes. Otherwise the text must contain no '#' and no double quote, because the
    ''' values are joined into a '#'-separated argument line where either character would split or
    ''' regroup fields.
    ''' </summary>
    Private Function Pole_Wydruku_Poprawne(ByVal _Pole As String) As Boolean
        Return _Pole Is Nothing OrElse (_Pole.IndexOf("#"c) < 0 AndAlso _Pole.IndexOf(""""c) < 0)
    End Function

    ''' <summary>
    ''' The name must also be a bare file name: no invalid characters, not . or .., and no directory
    ''' part. It becomes part of the output file name and the returned URL.
    ''' </summary>
    Private Function Nazwa_Wydruku_Poprawna(ByVal _Nazwa As String) As Boolean
        If _Nazwa Is Nothing Then Return True
        If Not Pole_Wydruku_Poprawne(_Nazwa) Then Return False
        If _Nazwa.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then Return False
        If _Nazwa.Trim = "." OrElse _Nazwa.Trim = ".." Then Return False
        Return Path.GetFileName(_Nazwa) = _Nazwa
    End Function

    ''' <summary>
    ''' Checks the key against JK_Session without an Optima login, then runs LANLEVIK.exe. Exit code
    ''' 0 returns &lt;Adres serwera&gt;/Wydruki/&lt;key&gt;_&lt;name&gt;, and any other code returns
    ''' an error.
    ''' </summary>
    Public Function JK_Wydruk_Generuj(ByVal _Wydruk_Filtr As String, ByVal _Wydruk_TYP As String, ByVal _Wydruk_ID As String, ByVal _Wydruk_Nazwa As String, ByVal _KEY As String) As String
        Try
            Dim _JK_Session As DataTable = Tabela_Select("*", "JK_Session", "JK_Session_KEY='" & Replace(_KEY, "'", "''") & "'", "", True, 0)
            If _JK_Session.Rows.Count > 0 Then
                If Not Nazwa_Wydruku_Poprawna(_Wydruk_Nazwa) Then
                    Return Return_Blad("Niepoprawna nazwa wydruku!")
                End If
                If Not (Pole_Wydruku_Poprawne(_Wydruk_Filtr) AndAlso Pole_Wydruku_Poprawne(_Wydruk_TYP) AndAlso Pole_Wydruku_Poprawne(_Wydruk_ID) AndAlso Pole_Wydruku_Poprawne(_KEY)) Then
                    Return Return_Blad("Niepoprawne parametry wydruku!")
                End If
                Dim _Proces As New Process
                _Proces.StartInfo.FileName = JK_LastChar(CStr(JK_Rejestry.Rejestr_Odczytaj("Scieżka do LANLEVIK.exe", False)), "\") & "LANLEVIK.exe"
                ' The filter is wrapped as select '<filter>' with apostrophes doubled, so a'b
                ' becomes select 'a''b'. The output name is the key, an underscore and the report
                ' name.
                Dim _Argumenty As String = "#select '" & _Wydruk_Filtr.Replace("'", "''") & "'#   #LANLEVIK#   #   #" & _Wydruk_TYP & "#" & _Wydruk_ID & "#   #" & _KEY & "_" & _Wydruk_Nazwa & "#    #    #    #    #    #    #    #    #    #"
                _Proces.StartInfo.Arguments = _Argumenty
                _Proces.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                _Proces.Start()
                ' Blocks until the process ends so that its exit code can decide the reply.
                _Proces.WaitForExit()
                If _Proces.ExitCode = 0 Then
                    _Proces.Close()
                    Return Return_OK_Tekst("{""File"":""" & JK_Rejestry.Rejestr_Odczytaj("Adres serwera", False) & "/Wydruki/" & _KEY & "_" & _Wydruk_Nazwa & """}")
                Else
                    _Proces.Close()
                    Return Return_Blad("Błąd generowania PDF!")
                End If
            Else
                Return Return_Blad("Bład odszukania sesji!")
            End If
        Catch ex As Exception
            Return Return_Blad("Błąd generowania PDF! (" & ex.Message & ")")
        End Try
    End Function
End Module
