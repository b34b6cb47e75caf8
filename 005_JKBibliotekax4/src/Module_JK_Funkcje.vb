Public Module Module_JK_Funkcje

    ''' <summary>
    ''' Parametry dodatkowe programu (rejestrowane przez AddNew, edytowane w "Opcje programu" okna Form_Pusta).
    ''' </summary>
    Public MyApp_Par_Dodatkowe As New JK_Struktury.MyApp_Par_Dodatkowe_Class

    ''' <summary>
    ''' Punkt zaczepienia dla debuggera w blokach Catch; nic nie robi.
    ''' </summary>
    Public Sub oo()
    End Sub

    ''' <summary>
    ''' Zwraca _Domyslna gdy wartość jest Nothing lub DBNull, w przeciwnym razie samą wartość.
    ''' </summary>
    Public Function JK_Null(ByVal _Wartosc As Object, ByVal _Domyslna As Object) As Object
        If IsNothing(_Wartosc) OrElse IsDBNull(_Wartosc) Then Return _Domyslna
        Return _Wartosc
    End Function

    ''' <summary>
    ''' Zwraca _Domyslna gdy wartość jest Nothing, DBNull lub pustym tekstem (np. pusta komórka tabeli), w przeciwnym razie samą wartość.
    ''' </summary>
    Public Function JK_Nothing(ByVal _Wartosc As Object, ByVal _Domyslna As Object) As Object
        If IsNothing(_Wartosc) OrElse IsDBNull(_Wartosc) OrElse _Wartosc.ToString = "" Then Return _Domyslna
        Return _Wartosc
    End Function

    Public Function JK_MIN(ByVal _A As Integer, ByVal _B As Integer) As Integer
        Return IIf(_A < _B, _A, _B)
    End Function

    ''' <summary>
    ''' Odtwarza komunikat głosowy (dźwięk WAV z zasobów programu); _Czekaj = True czeka do końca odtwarzania.
    ''' </summary>
    Public Sub JK_Powiedz_Co(ByVal _Dzwiek As System.IO.Stream, Optional ByVal _Czekaj As Boolean = True)
        Dim _Odtwarzacz As New System.Media.SoundPlayer(_Dzwiek)
        If _Czekaj Then _Odtwarzacz.PlaySync() Else _Odtwarzacz.Play()
    End Sub

    ''' <summary>
    ''' Sygnalizuje pracę programu: True - kursor oczekiwania (np. na czas importu), False - zwykły kursor.
    ''' </summary>
    Public Sub JK_Powiedz(ByVal _Pracuje As Boolean)
        Cursor.Current = If(_Pracuje, Cursors.WaitCursor, Cursors.Default)
    End Sub

    ''' <summary>
    ''' Notatka programisty o miejscu do poprawienia; w programie tylko zapis do wyjścia diagnostycznego.
    ''' </summary>
    Public Sub JK_Stop(ByVal _Tekst As String)
        Debug.WriteLine("JK_Stop: " & _Tekst)
    End Sub

    ''' <summary>
    ''' True - okno statusu pokazuje także informacje techniczne (np. dane pobrane z serwisów).
    ''' </summary>
    Public Czy_w_statusie_pokazywac_informacje_techniczne As Boolean = False

    ''' <summary>
    ''' Data i czas lokalny ze znacznika czasu Unix (sekundy od 1970-01-01 UTC), np. 1700000000 daje 14.11.2023 23:13:20 w czasie polskim.
    ''' </summary>
    Public Function JK_UnixTimestamp_to_DateTime(ByVal _Znacznik As Object) As Date
        Return New Date(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc).AddSeconds(Val(_Znacznik & "")).ToLocalTime
    End Function

    ''' <summary>
    ''' Znacznik czasu Unix (sekundy od 1970-01-01 UTC) dla daty i czasu lokalnego.
    ''' </summary>
    Public Function JK_DateTime_to_UnixTimestamp(ByVal _Data As Date) As Long
        Return CLng((DateTime.SpecifyKind(_Data, DateTimeKind.Local).ToUniversalTime - New Date(1970, 1, 1, 0, 0, 0, DateTimeKind.Utc)).TotalSeconds)
    End Function

    ''' <summary>
    ''' Zamienia znaki zapisane w tekście z serwisu jako sekwencje \uXXXX (np. "Wys\u0142ane") na znaki ("Wysłane").
    ''' </summary>
    Public Function JK_Konwertuj_znaki_UTF8_to_Win(ByVal _Tekst As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(_Tekst & "", "\\u([0-9a-fA-F]{4})", Function(m) ChrW(Convert.ToInt32(m.Groups(1).Value, 16)))
    End Function

    Public Function JK_MAX(ByVal _A As Double, ByVal _B As Double) As Double
        Return IIf(_A > _B, _A, _B)
    End Function

    ''' <summary>
    ''' Dopisuje _Znak na końcu tekstu, jeżeli tekst nim się nie kończy, np. ("C:\Dane", "\") daje "C:\Dane\".
    ''' </summary>
    Public Function JK_LastChar(ByVal _Tekst As String, ByVal _Znak As String) As String
        _Tekst = _Tekst & ""
        If _Tekst.EndsWith(_Znak) Then Return _Tekst
        Return _Tekst & _Znak
    End Function

    ''' <summary>
    ''' Zwraca "" dla pustego tekstu (także NULL z bazy), inaczej tekst z separatorem: dopisanym po nim
    ''' (do sklejania list: "a" -> "a,"), a bez _Dodaj_Separator przed nim (do sklejania części nazwy:
    ''' "Sp. z o.o." -> " Sp. z o.o.").
    ''' </summary>
    Public Function JK_Czy_Puste(ByVal _Tekst As Object, ByVal _Separator As String, Optional ByVal _Dodaj_Separator As Boolean = False) As String
        If (_Tekst & "").Trim = "" Then Return ""
        Return IIf(_Dodaj_Separator, _Tekst & _Separator, _Separator & _Tekst)
    End Function

    ''' <summary>Data w zapisie Clarion: liczba dni od 28.12.1800 (1.01.1801 = 4).</summary>
    Public Function JK_Data_to_Data_Clarion(ByVal _Data As Date) As Integer
        Return (_Data.Date - #12/28/1800#).Days
    End Function

    ''' <summary>
    ''' Dzieli długi tekst komunikatu na linie najwyżej 80 znaków, wstawiając _Separator w miejscu spacji.
    ''' </summary>
    Public Function Komunikat_Podziel(ByVal _Tekst As String, ByVal _Separator As String) As String
        Dim _Wynik As New System.Text.StringBuilder
        Dim _Linia As Integer = 0
        For Each _Slowo As String In (_Tekst & "").Split(" "c)
            If _Linia > 0 AndAlso _Linia + _Slowo.Length + 1 > 80 Then
                _Wynik.Append(_Separator)
                _Linia = 0
            ElseIf _Wynik.Length > 0 Then
                _Wynik.Append(" ")
                _Linia += 1
            End If
            _Wynik.Append(_Slowo)
            If _Slowo.Contains(_Separator) Then
                _Linia = _Slowo.Length - _Slowo.LastIndexOf(_Separator) - _Separator.Length
            Else
                _Linia += _Slowo.Length
            End If
        Next
        Return _Wynik.ToString
    End Function

    ''' <summary>
    ''' Zostawia w numerze NIP tylko litery i cyfry ("PL 123-456-32-18" -> "PL1234563218").
    ''' </summary>
    Public Function JK_NIP_usun_znaki(ByVal _NIP As String) As String
        Return New String((_NIP & "").Where(Function(c) Char.IsLetterOrDigit(c)).ToArray)
    End Function

    ''' <summary>
    ''' Zwraca dwuliterowy prefiks kraju z początku numeru NIP, albo "" gdy go nie ma.
    ''' </summary>
    Public Function JK_NIP_oddaj_Kraj(ByVal _NIP As String) As String
        Dim _N As String = JK_NIP_usun_znaki(_NIP).ToUpper
        If _N.Length > 2 AndAlso Char.IsLetter(_N(0)) AndAlso Char.IsLetter(_N(1)) Then Return _N.Substring(0, 2)
        Return ""
    End Function

    ''' <summary>
    ''' Odwracalne szyfrowanie wartości zapisywanych w rejestrze (hasła itp.).
    ''' _Szyfruj = True szyfruje tekst do Base64, False odszyfrowuje; _Klucz dobiera klucz ("" - domyślny).
    ''' Tekst, którego nie da się odszyfrować, daje "".
    ''' </summary>
    Public Function JK_Kr(ByVal _Tekst As String, Optional ByVal _Szyfruj As Boolean = False, Optional ByVal _Klucz As String = "") As String
        If (_Tekst & "") = "" Then Return ""
        Try
            Dim _Bajty() As Byte = If(_Szyfruj, System.Text.Encoding.UTF8.GetBytes(_Tekst), Convert.FromBase64String(_Tekst))
            Dim _K() As Byte = System.Security.Cryptography.SHA256.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes("JK_Bibliotekax_4" & _Klucz))
            For i As Integer = 0 To _Bajty.Length - 1
                _Bajty(i) = _Bajty(i) Xor _K(i Mod _K.Length) Xor CByte(i Mod 251)
            Next
            Return If(_Szyfruj, Convert.ToBase64String(_Bajty), System.Text.Encoding.UTF8.GetString(_Bajty))
        Catch ex As Exception
            Return ""
        End Try
    End Function

End Module
