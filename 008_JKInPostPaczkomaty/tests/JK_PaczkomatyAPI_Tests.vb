Imports JK_Bibliotekax_4
Imports JK_InPost_Paczkomaty.Module_JK_PaczkomatyAPI

''' <summary>
''' 008 przeciw zastępnikowi API InPost (stubs/InPost, uruchamianemu tu na porcie
''' INPOST_STANDIN_PORT): odpowiedzi czytane z bajtów (zmiana gabarytu), XML zamknięty (potwierdzenie
''' nadania), znaczniki klienta. Licencja ustawiona własnym wywołaniem (w DEMO 008 kieruje się do
''' piaskownicy InPost).
''' </summary>
Public Class JK_PaczkomatyAPI_Tests

    <Fact>
    Public Sub Zmiana_gabarytu_potwierdzenie_nadania_i_klient_z_odpowiedzi_API()
        Dim _Dane As String = IO.Path.Combine(IO.Path.GetTempPath, "jk_inpost_" & Guid.NewGuid.ToString("N"))
        Dim _Port As String = If(Environment.GetEnvironmentVariable("INPOST_STANDIN_PORT"), "18091")
        Dim _Stub As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "stubs", "InPost", "bin", "Release", "net48", "InPost.exe"))
        Dim _InPost As Process = Process.Start(New ProcessStartInfo("mono", """" & _Stub & """ " & _Port & " """ & _Dane & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            _InPost.StandardOutput.ReadLine()
            Module_JK_Licencja._Czy_Wersja_Demo = False
            ' Błędy bez okna statusu, które tu, bez SQL, pokazałoby komunikat.
            JK_Module1._Czy_Uzywac_Nowe_Okno_Statusu = True
            ' Login i hasło idą tylko przez adres https (_Urls); pod adresem http nikt nie słucha.
            _Url = "http://127.0.0.1:1/"
            _Urls = "http://127.0.0.1:" & _Port & "/"
            _User = "user@example.com"
            _Pass = "HASLO_API"
            Dim _Paczka As Object = JK_Paczkomaty_Paczka_Dodaj("T1", False, "", "jan@example.com", "600100200", "KRA010", "A", False)
            Assert.Equal("OK", _Paczka(0))
            Dim _Kod As String = _Paczka(1)

            Assert.Equal("OK", JK_Paczkomaty_Zmien_Gabaryt(_Kod, "B"))
            Dim _Zapisane As New Xml.XmlDocument
            _Zapisane.Load(IO.Path.Combine(_Dane, "paczkomaty.xml"))
            Assert.Equal("B", _Zapisane.SelectSingleNode("//pack/packType").InnerText)

            Dim _Potwierdzenie As Object = JK_Paczkomaty_Oddaj_Potw_Nadania(_Kod)
            Assert.IsType(Of Byte())(_Potwierdzenie)
            Assert.Contains(_Kod, Text.Encoding.ASCII.GetString(_Potwierdzenie))

            Assert.Equal({"OK", "user@example.com", "KRA010", "KRA01M"}, CType(JK_Paczkomaty_Odszukaj_Klienta("user@example.com"), ArrayList).Cast(Of String).ToArray)

            ' Serwer nie odpowiada: etykieta, opłata i status oddają błąd zamiast wyjątku.
            _Urls = "http://127.0.0.1:1/"
            Assert.Equal("ExpectationFailed", JK_Paczkomaty_Oddaj_Etykiety(_Kod, "A4", "PDF", IO.Path.GetTempPath))
            Assert.Equal("ExpectationFailed", JK_Paczkomaty_Oplac_Paczke(_Kod))
            Assert.Equal("BŁĄD", JK_Paczkomaty_Status_Przesylki(_Kod)(0))
        Finally
            _InPost.Kill()
        End Try
    End Sub

End Class
