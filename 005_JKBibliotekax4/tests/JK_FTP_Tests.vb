Imports System.IO
Imports JK_Bibliotekax_4

''' <summary>
''' Wysyłka na FTP (lokalny serwer FTP na porcie FTP_STANDIN_PORT, folder FTP_DIR) i pobieranie
''' ustawień Hydry (adresy serwerów wskazują ten komputer, gdzie port FTP jest zamknięty).
''' </summary>
Public Class JK_FTP_Tests

    <Fact>
    Public Sub Wyslanie_wielu_plikow_wysyla_kazdy_plik_z_maski()
        Dim _Folder As String = Path.Combine(Path.GetTempPath, "JK_FTP_" & Guid.NewGuid.ToString("N").Substring(0, 8))
        Directory.CreateDirectory(_Folder)
        ' Folder z "\" na końcu (ścieżka z Windows) to pod Mono osobna nazwa: dowiązanie do folderu.
        Process.Start("ln", "-sfn " & Path.GetFileName(_Folder) & " '" & _Folder & "\'").WaitForExit()
        Dim _Pliki() As String = {"JK_Wiele_" & Path.GetFileName(_Folder) & "_1.txt", "JK_Wiele_" & Path.GetFileName(_Folder) & "_2.txt"}
        For Each _Plik In _Pliki
            File.WriteAllText(Path.Combine(_Folder, _Plik), "treść " & _Plik)
        Next
        JK_Rejestry.Rejestr_Zapisz("Adres FTP", "ftp://127.0.0.1:" & If(Environment.GetEnvironmentVariable("FTP_STANDIN_PORT"), "2121"), False)
        JK_Rejestry.Rejestr_Zapisz("Użytkownik FTP", "jk", False)
        JK_Rejestry.Rejestr_Zapisz("Hasło FTP", "haslo", False)
        Using _Okna As New Okna_Dialogowe
            Assert.StartsWith("Eksport przebiegł pomyślnie.", JK_FTP.JK_FTP_Wyslij_Wiele_Plikow("JK_Wiele_" & Path.GetFileName(_Folder) & "_*.txt", _Folder & "\"))
        End Using
        For Each _Plik In _Pliki
            Assert.Equal("treść " & _Plik, File.ReadAllText(Path.Combine(Environment.GetEnvironmentVariable("FTP_DIR"), _Plik)))
        Next
    End Sub

    <Fact>
    Public Sub Hydra_nie_oddaje_ustawien_poprzedniego_wywolania()
        ' Ustawienia aplikacji A z poprzedniego wywołania; dla aplikacji B wszystkie trzy serwery odmawiają.
        JK_FTP_HYDRA._Hydra_Wsad_Do_Tabel = "ustawienia JK_Aplikacja_A"
        Assert.Equal("", JK_FTP_HYDRA.FTP_JK_Hydra_Grid_Pobierz_Ustawienia_Z_FTP_Bez_Okien("JK_Aplikacja_B"))

        ' Wątek poprzedniego wywołania kończy pobieranie pliku aplikacji A dopiero teraz.
        Dim _Folder As String = Path.Combine(Path.GetTempPath, "JK_Hydra_" & Guid.NewGuid.ToString("N").Substring(0, 8))
        Directory.CreateDirectory(_Folder)
        File.WriteAllText(Path.Combine(_Folder, "JK_Aplikacja_A.txt"), "ustawienia JK_Aplikacja_A")
        JK_FTP_HYDRA.BackgroundWorker_Hydra_Ustawienia1_DoWork(New ComponentModel.BackgroundWorker, New ComponentModel.DoWorkEventArgs(New Object() {1, New Uri(_Folder & "/").AbsoluteUri, "JK_Aplikacja_A.txt"}))
        Assert.Equal("", JK_FTP_HYDRA._Hydra_Wsad_Do_Tabel)
    End Sub

End Class
