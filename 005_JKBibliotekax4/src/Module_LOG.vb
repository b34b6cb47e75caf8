Imports System.IO

''' <summary>
''' Pozwala na zapisywanie wyjątków i zdarzeń w systemie do pliku LOG w którym wpisania są zawsze z Datami.
''' To narzędzie może być pomocne przy diagnozowaniu zachodzących błędów w produkcie w trakcie używania go
''' przez innych.
''' </summary>
''' <remarks></remarks>
Public Module Module_LOG

    ''' <summary>
    ''' Służy do zapisania miejsca w którym będą zapisywane plik LOG. Jest to jeden dla wszystkich programów 
    ''' używających tej biblioteki.
    ''' </summary>
    ''' <param name="_Path">Nazwa pliku na dysku lub udziale sieciowym</param>
    ''' <remarks>Użycie tej funkcji wpływa na zmianę wpisu w rejestrze pod: "Ścieżka do plików LOG"</remarks>
    Public Sub LOG_Ustaw_Sciezke_Do_Pliku(_Path As String)
        Rejestr_Zapisz("Ścieżka do plików LOG", _Path, False)
    End Sub

    Public writeFileLOG As TextWriter = Nothing
    Private writeFileLOG_Data As String = ""
    Private writeFileLOG_Path_Old As String = ""

    ''' <summary>
    ''' Funkcja służy do zamknięcia pliku LOG.
    ''' </summary>
    ''' <remarks>Funkcja jest to dla innych programów a nie przydatna w samej bibliotece ponieważ
    ''' w bibliotece jest mechanizm zamykania pliku LOG po każdym przejściu na nowy dzień.</remarks>
    Public Sub LOG_Zamknij_Plik()
        ' All exceptions are ignored, including the one raised when no file has been opened yet,
        ' so it is harmless to call this at any time.
        Try
            writeFileLOG.Flush()
            writeFileLOG.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Służy do zapisywania wyjątków i zdarzeń do dziennego pliku Log. Jeżeli program pracuje przez kilka dni plik
    ''' jest zawsze otwierany na nowo z nową nazwą w każdym dniu. A starsze pliki są zostawione na HDD.
    ''' </summary>
    ''' <param name="_Tekst">Treść do zapisania</param>
    ''' <param name="_Sciezka_Do_LOG">Ścieżka w której będzie umieszczony plik</param>
    ''' <param name="_Nazwa_Klucza_Rejestru">Nazwa klucza w rejestrze z którego zostanie wzięta ścieżka</param>
    ''' <remarks>Nazwy plików powstają: LOG_%AssemblyName%_%yyyy_MM_dd%.txt</remarks>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining Or System.Runtime.CompilerServices.MethodImplOptions.NoOptimization)>
    Public Sub LOG_Zapisz_do_LOGu(_Tekst As String, Optional _Sciezka_Do_LOG As String = "", Optional _Nazwa_Klucza_Rejestru As String = "Ścieżka do plików LOG")

        ' Sprawdza bezpiecznik do celów komercyjnych w produktach komercyjnych
        JK_Czy_Demo_DLL("LOG_Zapisz_do_LOGu")

        ' Sprawdza czy to jest pierwsze dotknięcie
        If writeFileLOG_Path_Old.Trim = "" And _Nazwa_Klucza_Rejestru.Trim.ToUpper = "Ścieżka do plików LOG".Trim.ToUpper Then writeFileLOG_Path_Old = Rejestr_Odczytaj_DopiszJakNieMa(_Nazwa_Klucza_Rejestru, JK_LastChar(My.Application.Info.DirectoryPath, "\"))
        Dim LOG_Sciezka As String = ""

        If _Sciezka_Do_LOG.Trim <> "" Then
            ' The file name is appended directly to this path, so the path has to end with a
            ' separator. Upper-casing matches the case-insensitive comparison below.
            LOG_Sciezka = JK_LastChar(_Sciezka_Do_LOG.Trim.ToUpper, "\")
        ElseIf _Nazwa_Klucza_Rejestru.Trim.ToUpper = "Ścieżka do plików LOG".Trim.ToUpper Then
            LOG_Sciezka = writeFileLOG_Path_Old
        Else
            LOG_Sciezka = Rejestr_Odczytaj_DopiszJakNieMa(_Nazwa_Klucza_Rejestru, JK_LastChar(My.Application.Info.DirectoryPath, "\"))
        End If

        ' Sprawdzamy czy program pracuje kilka dni to zmieniamy plik
        If IsNothing(writeFileLOG) Or IO.File.Exists(LOG_Sciezka & "LOG_" & My.Application.Info.AssemblyName & "_" & Format(Now, "yyyy_MM_dd") & ".txt") = False Or LOG_Sciezka.Trim.ToUpper <> writeFileLOG_Path_Old.Trim.ToUpper Then
            LOG_Zamknij_Plik()
            ' True opens the file for appending, so reopening on the same day continues the same
            ' file.
            writeFileLOG = New StreamWriter(LOG_Sciezka & "LOG_" & My.Application.Info.AssemblyName & "_" & Format(Now, "yyyy_MM_dd") & ".txt", True)
            writeFileLOG_Data = Format(Now, "yyyy-MM-dd")
        End If

        writeFileLOG.WriteLine("localhost ; " & Format(Now, "yyyy-MM-dd HH:mm:ss:fff") & " ; " & _Tekst)
        ' Flushing after every line keeps entries on disk even if LOG_Zamknij_Plik is never
        ' called.
        writeFileLOG.Flush()
    End Sub

End Module
