Imports System.Reflection
Imports JK_Bibliotekax_4

''' <summary>
''' Wysyłka i wydruki 009: plik kuriera GLS, etykiety EAN na drukarce etykiet (przez zastępnik
''' "cmd" z stubs/cmd na PATH, wydruki w katalogu WYDRUKI_STANDIN_DIR), generowanie brakującego EAN,
''' etykiety BarTender (stubs/BarTender).
''' </summary>
Partial Public Class JK_Magazyn_Tests

    ''' <summary>
    ''' Resolves the repository root as five parent steps above the test base directory; the stubs
    ''' folder and the InPost stub executable are located under it.
    ''' </summary>
    Private Shared ReadOnly _Repozytorium As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", ".."))

    ''' <summary>Katalog "drukarek" zastępników (pusty) z zastępnikami programów drukujących na PATH.</summary>
    Private Shared Function Drukarki() As String
        ' A fresh folder per call, named with a hyphen-free GUID, so output files from earlier or
        ' other tests are never read back by mistake.
        Dim _Katalog As String = IO.Path.Combine(IO.Path.GetTempPath, "jk_wydruki_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(_Katalog)
        ' The environment variable is process-wide, so the most recent call to Drukarki decides
        ' where the stubs write for every test that runs after it.
        Environment.SetEnvironmentVariable("WYDRUKI_STANDIN_DIR", _Katalog)
        Dim _Sciezka As String = Environment.GetEnvironmentVariable("PATH")
        ' The cmd and AcroRd32 stub folders are put at the front of PATH so they are found before
        ' any other program of the same name.
        For Each _Zastepnik In {"cmd", "AcroRd32"}
            Dim _Folder As String = IO.Path.Combine(_Repozytorium, "stubs", _Zastepnik)
            ' The folder is prepended only when it is not already the first entry or a middle
            ' entry, so repeated calls do not keep lengthening PATH.
            If Not _Sciezka.StartsWith(_Folder & IO.Path.PathSeparator) AndAlso Not _Sciezka.Contains(IO.Path.PathSeparator & _Folder & IO.Path.PathSeparator) Then _Sciezka = _Folder & IO.Path.PathSeparator & _Sciezka
        Next
        Environment.SetEnvironmentVariable("PATH", _Sciezka)
        ' Callers read printed output from files inside this folder named after the configured
        ' printer, such as "zebra" or "ZEBRA".
        Return _Katalog
    End Function

    ''' <summary>Wybiera w tabeli pozycji wiersz towaru i klika przycisk wydruku etykiety EAN.</summary>
    Private Shared Sub Drukuj_Etykiete(_Forma As Global.JK_Magazyn.JK_Magazyn, _Elementy As DataGridView, _TwrID As Integer, Optional _Przycisk As String = "Button_Drukuj_EAN")
        ' Clearing first leaves only the requested row selected when the button acts on the grid
        ' selection.
        _Elementy.ClearSelection()
        ' First throws if no row carries that TwrID, so a missing position fails here rather than
        ' printing another row.
        _Elementy.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("DGV_WZ_ELEM_TwrID").Value) = _TwrID).Selected = True
        ' Lets the selection-change handlers run before the button's Enabled state is checked.
        Application.DoEvents()
        Dim _Button = Kontrolka(Of Button)(_Forma, _Przycisk)
        ' PerformClick does nothing on a disabled button, so without this assertion a disabled
        ' button would give a silent no-op and a confusing failure later.
        Assert.True(_Button.Enabled)
        _Button.PerformClick()
        ' Processes the messages queued by the click before the caller reads the printer output or
        ' the database.
        Application.DoEvents()
    End Sub

    ''' <summary>Dokument RO/1 z odbiorcą, formą płatności i atrybutami dostawy (Allegro).</summary>
    Private Shared Sub Dane_Wysylki(_Paczkomat As String)
        ' Replaces every payment form with one row whose id 1 is referenced by the header, sets
        ' the recipient and document 1 data, gives item 1 a weight of 7 kg and adds the delivery
        ' attributes. _Paczkomat is concatenated into the SQL, so it must not contain a single
        ' quote.
        Sql(_Firma, "DELETE FROM CDN.FormyPlatnosci; INSERT INTO CDN.FormyPlatnosci (FPl_FPlId, FPl_Nazwa) VALUES (1, 'przelew'); " &
            "UPDATE CDN.TraNag SET TrN_OdbNazwa1 = 'Jan Żółkiewski', TrN_OdbUlica = 'Długa', TrN_OdbNrDomu = '5', TrN_OdbNrLokalu = '3', TrN_OdbKodPocztowy = '90-001', TrN_OdbMiasto = 'Łódź', " &
            "TrN_OdbTelefon = '+48 600-100-200', TrN_OdbEmail = 'jan@example.com', TrN_NumerObcy = 'ALG-77', TrN_FPlId = 1, TrN_RazemBruttoWal = 115.5, TrN_DataDok = '2026-12-01' WHERE TrN_TrNID = 1; " &
            "UPDATE CDN.Towary SET Twr_WagaKG = 7 WHERE Twr_TwrId = 1; " &
            "INSERT INTO CDN.DokAtrybuty (DAt_TrNID, DAt_Kod, DAt_WartoscTxt) VALUES (1, 'Allegro_Paczkomat', '" & _Paczkomat & "'), (1, 'ALLEGRO_IDFORMPLAT', 'F-1'), " &
            "(1, 'Allegro_Dostawa', 'Przesyłka kurierska GLS'), (1, 'Allegro_FPL_Gotowka', 'pobranie')")
    End Sub

    ''' <summary>Zbiera RO/1, zapisuje i zamyka dokument (przy obsłudze wysyłek po nim idzie wysyłka).</summary>
    Private Shared Sub Zbierz_I_Zamknij(_Forma As Global.JK_Magazyn.JK_Magazyn)
        ' Scans EAN 5900000000011 (item 1) with quantity 4, then saves and closes. The close is
        ' the step that starts shipping when shipping support is set to "Tak".
        Dim _Elementy = Otworz(_Forma, 0)
        Wpisz(_Elementy, "5900000000011;4" & vbCr)
        Kontrolka(Of Button)(_Forma, "Button_Zapis_Dokumentu").PerformClick()
        Application.DoEvents()
        Kontrolka(Of Button)(_Forma, "Button_Zamknij_Dokument").PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Zamknięcie dokumentu z paczkomatem w atrybucie RO wysyła paczkę przez 008 do zastępnika API InPost
    ''' (stubs/InPost, uruchamianego tu na porcie INPOST_STANDIN_PORT): utworzona, opłacona, etykieta
    ''' zapisana i wydrukowana (zastępnik cmd), status odczytany; nieznany paczkomat albo złe
    ''' hasło są zgłoszone w oknie statusu, bez paczki.
    ''' </summary>
    <Theory>
    <InlineData("WAW22A", "HASLO_API", "")>
    <InlineData("XXX99", "HASLO_API", "Błąd generowania paczki: 20261200000 => BŁĄD BoxMachineNotFound")>
    <InlineData("WAW22A", "zle", "Błąd generowania paczki: 20261200000 => BŁĄD InvalidLogin")>
    Public Sub Zamkniecie_dokumentu_z_paczkomatem_wysyla_paczke_InPost(_Paczkomat As String, _Haslo As String, _Blad As String)
        ' The Optima folder and its ETYKIETY subfolder sit inside the printer folder. The
        ' configured labels folder is relative and resolves against it after the current directory
        ' is changed.
        Dim _Wydruki As String = Drukarki()
        Dim _Optima As String = IO.Path.Combine(_Wydruki, "optima")
        IO.Directory.CreateDirectory(IO.Path.Combine(_Optima, "ETYKIETY"))
        ' Uses port 18091 unless INPOST_STANDIN_PORT overrides it. The same value is passed to the
        ' stub and written into both API addresses.
        Dim _Port As String = If(Environment.GetEnvironmentVariable("INPOST_STANDIN_PORT"), "18091")
        ' The stub receives the port and the printer folder as arguments; paczkomaty.xml is later
        ' read from that folder. Standard output is redirected so the next line can wait on it.
        Dim _InPost As Process = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(_Repozytorium, "stubs", "InPost", "bin", "Release", "net48", "InPost.exe") & """ " & _Port & " """ & _Wydruki & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            ' Blocks until the stub prints its first line, before the application is started and
            ' sends requests to it.
            _InPost.StandardOutput.ReadLine()
            ' Both API addresses point at the local stub over plain http. Account data comes from
            ' the "1 konto" entries because the combined entry is "BRAK". Labels are in Epl2
            ' format and are sent to the printer named "ZEBRA\\".
            Using _Okna As New Okna_Dialogowe, _Forma = Zaloguj(Uruchom(True, New Dictionary(Of String, String) From {{"Ścieżka do Optimy", _Optima},
                    {"Czy jest obsługa wysyłek <Tak/Nie>", "Tak"}, {"Czy używamy InPost <Tak/Nie>", "Tak"}, {"Wersja testowa InPost <Tak/Nie>", "Nie"},
                    {"Adres API InPost", "http://127.0.0.1:" & _Port & "/"}, {"Adres API InPost (https)", "http://127.0.0.1:" & _Port & "/"},
                    {"Login:hasło:IDsprzedającego; dla InPost (BRAK = dane z 1 konto)", "BRAK"}, {"1 konto - Login InPost", "user@example.com"}, {"1 konto - Hasło InPost", _Haslo},
                    {"1 konto - Identyfikator Allegro dla InPost", ""}, {"Czy generować tylko paczkę InPost <Tak/Nie>", "Nie"}, {"Pozostawiaj okno statusu zawsze otwarte <Tak/Nie>", "Tak"},
                    {"Etykieta Format Pliku <PDF / Epl2>", "Epl2"}, {"Scieżka do folderu wydruków", "ETYKIETY"}, {"Drukarka dla etykiet InPost", "ZEBRA\\"}}))
                ' The Paczkomat attribute is "Paczkomat " followed by the locker code; the success
                ' case expects only the code in boxMachineName.
                Dane_Wysylki("Paczkomat " & _Paczkomat)
                ' Folder wydruków jest względny: w folderze Optimy, bieżącym po zalogowaniu do niej.
                Environment.CurrentDirectory = _Optima
                Zbierz_I_Zamknij(_Forma)
                ' Status messages are read in insertion order and trimmed, so the assertions below
                ' match whole messages without padding.
                Dim _Statusy As String() = Wiersze(_Firma, "SELECT STAT_Komunikat FROM JK_STAT ORDER BY STAT_ID").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString.Trim).ToArray
                Dim _Dane As New Xml.XmlDocument
                ' Loaded in every case, so the stub must write paczkomaty.xml even when it rejects
                ' the request.
                _Dane.Load(IO.Path.Combine(_Wydruki, "paczkomaty.xml"))
                Dim _Paczki = _Dane.SelectNodes("//pack").Cast(Of Xml.XmlElement).ToArray
                ' In the error cases no pack may exist, and a status line must start with the
                ' expected error. StartsWith allows extra text after the error code.
                If _Blad <> "" Then
                    Assert.Empty(_Paczki)
                    Assert.Contains(_Statusy, Function(t) t.StartsWith(_Blad))
                Else
                    Dim _Paczka = Assert.Single(_Paczki)
                    Dim _Kod As String = _Paczka("packcode").InnerText
                    ' The phone "+48 600-100-200" must reach the API as "600100200", without the
                    ' country prefix or dashes. The email comes from the recipient and customerRef
                    ' from the order reference.
                    Assert.Equal({"WAW22A", "A", "jan@example.com", "600100200", "20261200000", "1", "Prepared"}, {"boxMachineName", "packType", "addresseeEmail", "phoneNum", "customerRef", "paid", "status"}.Select(Function(n) _Paczka(n).InnerText).ToArray)
                    ' Etykieta EPL2 zapisana w folderze wydruków i skopiowana na drukarkę etykiet.
                    Dim _Etykieta As String = IO.File.ReadAllText(IO.Path.Combine(_Optima, "ETYKIETY", _Kod & ".Epl2"))
                    Assert.Contains(_Kod, _Etykieta)
                    ' The printer file must match the saved label byte for byte, showing the saved
                    ' file was copied unchanged to the label printer.
                    Assert.Equal(_Etykieta, IO.File.ReadAllText(IO.Path.Combine(_Wydruki, "ZEBRA")))
                    Assert.Contains("Status paczki: " & _Kod & " => Gotowa do wysyłki", _Statusy)
                    Assert.Contains("Paczka do zamówienie : 20261200000 została wygenerowana.", _Statusy)
                End If
            End Using
        Finally
            ' In Finally, so the stub process is stopped even when an assertion fails; otherwise
            ' it would keep the port for the next case.
            _InPost.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Each case sets one encoding option to "Tak"; the file is decoded to match it.
    ''' </summary>
    <Theory>
    <InlineData("Windows-1250 <Tak/Nie>")>
    <InlineData("UTF-8 + Base64 <Tak/Nie>")>
    Public Sub Zamkniecie_dokumentu_z_dostawa_kurierska_zapisuje_plik_GLS_z_iloscia_paczek(_Kodowanie As String)
        ' Unique export folder, so the ALG-77.txt found later can only come from this run.
        Dim _Katalog As String = IO.Path.Combine(IO.Path.GetTempPath, "jk_gls_" & Guid.NewGuid.ToString("N"))
        IO.Directory.CreateDirectory(_Katalog)
        Using _Okna As New Okna_Dialogowe, _Forma = Zaloguj(Uruchom(True, New Dictionary(Of String, String) From {{"Czy jest obsługa wysyłek <Tak/Nie>", "Tak"}, {"Czy używamy InPost <Tak/Nie>", "Tak"},
                {"Scieżka do folderu eksportu plików GLS", _Katalog}, {"Stała ilość Paczek GLS (1 paczka) <Tak/Nie>", "Nie"}, {"Waga paczki [kg]", "10"},
                {_Kodowanie, "Tak"}}))
            Dane_Wysylki("Kurier GLS")
            ' Overrides the 7 kg set by Dane_Wysylki, so the proposed count is worked out from 4.9
            ' kg per unit.
            Sql(_Firma, "UPDATE CDN.Towary SET Twr_WagaKG = 4.9 WHERE Twr_TwrId = 1")
            ' Okno ilości paczek: proponuje ilość z wagi (4 x 4,9 kg = 19,6 kg po 10 kg = 2), operator wybiera 5.
            Dim _Proponowana As Decimal = 0
            ' The entry is reset and read back, so the Shown handler is attached to the object
            ' held after the reset.
            Forma("Ilosc_Paczek") = Nothing
            Dim _Okno = Forma("Ilosc_Paczek")
            ' The handler records the proposed count, replaces it with 5 and confirms.
            ' AcceptButton must be a Button, or the CType throws.
            AddHandler _Okno.Shown, Sub()
                                        Dim _Ilosc = _Okno.Controls.OfType(Of NumericUpDown).First
                                        _Proponowana = _Ilosc.Value
                                        _Ilosc.Value = 5
                                        CType(_Okno.AcceptButton, Button).PerformClick()
                                    End Sub
            Zbierz_I_Zamknij(_Forma)
            ' 4 units x 4.9 kg = 19.6 kg; at 10 kg per parcel that rounds up to 2 parcels. The
            ' written file must still carry the operator's 5.
            Assert.Equal(2D, _Proponowana)
            Dim _Plik As String = IO.Path.Combine(_Katalog, "ALG-77.txt")
            ' The Windows-1250 case is read with code page 1250. In the other case the whole file
            ' is Base64 text of UTF-8 bytes.
            Dim _Tekst As String = If(_Kodowanie.StartsWith("Windows"), IO.File.ReadAllText(_Plik, Text.Encoding.GetEncoding(1250)), Text.Encoding.UTF8.GetString(Convert.FromBase64String(IO.File.ReadAllText(_Plik))))
            ' Line endings of either style become "|". ".50" is cut to ".5" so either rendering of
            ' 115.5 compares equal. The file is named after TrN_NumerObcy, and the address joins
            ' the house and flat numbers with " / ".
            Assert.Equal("[1]|giNazwa=Jan Żółkiewski|giKontakt=jan@example.com|giTelefon=+48 600-100-200|giAdres=Długa 5 / 3|giKod =90-001|giMiasto =Łódź|giKraj =PL|giReferencje=Zam: ALG-77|giLiczbaPaczek = 5|giCODKwota =115.5",
                         _Tekst.Replace(vbCrLf, "|").Replace(vbLf, "|").Replace(".50", ".5"))
        End Using
    End Sub

    <Fact>
    Public Sub Etykieta_EAN_na_drukarce_etykiet_z_szablonu_generuje_brakujacy_EAN_w_towarze_EAN_towaru_i_pozycji()
        ' The printer file "zebra" is created in this folder by the cmd stub.
        Dim _Wydruki As String = Drukarki()
        Using _Okna As New Okna_Dialogowe, _Forma = Zaloguj(Uruchom(False, New Dictionary(Of String, String) From {{"Wydruk etykiet na ZEBRA <Tak/Nie>", "Tak"},
                {"Ścieżka do etykiet", IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "etykiety")}, {"Nazwa etykiet", "Etykieta1.txt"}, {"Ścieżka do drukarki ZEBRA", "zebra"},
                {"Czy ogonki", "Nie"}, {"Czekaj między etykietami (w milisekundach)", "10"}}))
            ' Towar C bez EAN na RO/1; najwyższy EAN wewnętrzny (zaczynający się od 2) to 2000000000046.
            Sql(_Firma, "INSERT INTO CDN.Towary (Twr_TwrId, Twr_Kod, Twr_Nazwa, Twr_EAN, Twr_JM, Twr_Typ, Twr_Produkt, Twr_Kategoria, Twr_Opis, Twr_SWW) VALUES (5, 'C', 'Żółta łódź gęśla', '', 'szt.', 1, 0, 'KAT', 'Opis', ''); " &
                "INSERT INTO CDN.TwrEan (TwE_TwrID, TwE_EAN, TwE_JM) VALUES (2, '2000000000046', 'szt.'); " &
                "INSERT INTO CDN.TraElem (TrE_TrEID, TrE_TrNId, TrE_Lp, TrE_TwrId, TrE_TwrKod, TrE_TwrNazwa, TrE_TwrEAN, TrE_IloscJM, TrE_Jm) VALUES (5, 1, 4, 5, 'C', 'Żółta łódź gęśla', '', 1, 'szt.')")
            ' Printing for item 5, which has an empty EAN, must first create an EAN. The highest
            ' internal EAN 2000000000046 gives body 200000000005. Odd places sum to 2, even places
            ' sum to 5, and 5 x 3 gives 15; 2 + 15 = 17, so the check digit is (10 - 7) mod 10 =
            ' 3, giving 2000000000053.
            Drukuj_Etykiete(_Forma, Otworz(_Forma, 0), 5)
            ' The new EAN must be stored on the item, added to CDN.TwrEan as the default code for
            ' "szt.", and copied into the document position.
            Assert.Equal({"2000000000053"}, Wiersze(_Firma, "SELECT Twr_EAN FROM CDN.Towary WHERE Twr_TwrId = 5").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray)
            Assert.Equal({"2000000000053:1:szt."}, Wiersze(_Firma, "SELECT TwE_EAN, TwE_Domyslny, TwE_JM FROM CDN.TwrEan WHERE TwE_TwrID = 5").Rows.Cast(Of DataRow).Select(Function(r) r(0) & ":" & r(1) & ":" & r(2)).ToArray)
            Assert.Equal({"2000000000053"}, Wiersze(_Firma, "SELECT TrE_TwrEAN FROM CDN.TraElem WHERE TrE_TwrId = 5").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray)
            ' Wydruk: szablon wypełniony, polskie litery zamienione na łacińskie, kod kreskowy nowego EAN.
            Dim _Etykieta As String = IO.File.ReadAllText(IO.Path.Combine(_Wydruki, "zebra"))
            ' "Czy ogonki" is "Nie", so the printed name has Polish letters replaced with Latin
            ' ones.
            Assert.Contains("^FD Zolta lodz gesla^FS", _Etykieta)
            Assert.Contains("^FDC KAT^FS", _Etykieta)
            Assert.Contains("^FD2000000000053^FS", _Etykieta)
            ' No placeholder marked with @@ may be left unreplaced in the printed template.
            Assert.DoesNotContain("@@", _Etykieta)
        End Using
    End Sub

    ''' <summary>
    ''' Szablon: nazwa łamana na trzy wiersze po słowach i wyśrodkowana, opis cięty co szerokość
    ''' wiersza, atrybuty towaru wstawione, nieznane usunięte, polskie litery w kodzie drukarki;
    ''' towar z EAN drukuje jedną etykietę z tym EAN.
    ''' </summary>
    <Fact>
    Public Sub Szablon_etykiety_wypelniony_nazwa_w_wierszach_opis_atrybuty_i_polskie_litery()
        Dim _Wydruki As String = Drukarki()
        Dim _Szablony As String = IO.Path.Combine(_Wydruki, "szablony")
        IO.Directory.CreateDirectory(_Szablony)
        ' The fields cover name lines, description chunks, an item attribute, an unknown
        ' attribute, a position attribute and a sample EAN that must be replaced.
        IO.File.WriteAllText(IO.Path.Combine(_Szablony, "T.txt"), "[@@n@@|@@n2@@|@@n3@@][@@o@@|@@o2@@|@@o3@@][@@T_ATR_KOLOR_ATR_T@@][@@T_ATR_BRAK_ATR_T@@][@@E_ATR_PARTIA_ATR_E@@][1234567890128]")
        Using _Okna As New Okna_Dialogowe, _Forma = Zaloguj(Uruchom(False, New Dictionary(Of String, String) From {{"Wydruk etykiet na ZEBRA <Tak/Nie>", "Tak"},
                {"Ścieżka do etykiet", _Szablony}, {"Nazwa etykiet", "T.txt"}, {"Ścieżka do drukarki ZEBRA", "zebra"}, {"Czy ogonki", "Tak"}, {"Ile znaków w lini", "10"}, {"Czekaj między etykietami (w milisekundach)", "10"}}))
            ' Towar 1 stoi w pozycji 5 dokumentu; atrybut pozycji 1 należy do innej pozycji.
            Sql(_Firma, "UPDATE CDN.Towary SET Twr_Nazwa = 'Ąb Łódź wielka skrzynia', Twr_Opis = 'abcdefghijABCDEFGHIJxyz', Twr_SWW = '' WHERE Twr_TwrId = 1; UPDATE CDN.TraElem SET TrE_TrEID = 5 WHERE TrE_TrEID = 1; " &
                "DELETE FROM CDN.DefAtrybuty; DELETE FROM CDN.TraElemAtr; INSERT INTO CDN.DefAtrybuty (DeA_DeAId, DeA_Kod, DeA_Typ, DeA_Format) VALUES (1, 'KOLOR', 1, 1), (2, 'PARTIA', 1, 1); " &
                "INSERT INTO CDN.TwrAtrybuty (TwA_TwrId, TwA_DeAId, TwA_WartoscTxt) VALUES (1, 1, 'czerwony'); INSERT INTO CDN.TraElemAtr (TrA_TrEId, TrA_DeAId, TrA_Wartosc) VALUES (5, 2, 'P-7'), (1, 2, 'obca')")
            Dim _Elementy = Otworz(_Forma, 0)
            Drukuj_Etykiete(_Forma, _Elementy, 1)
            ' Drukarka dostaje bajty kodu Mazovia (Ą = 8F, Ł = 9C, ó = A2, ź = A6), każdy znak jednym bajtem, bez BOM.
            Dim _Etykieta As String = Text.Encoding.GetEncoding(28591).GetString(IO.File.ReadAllBytes(IO.Path.Combine(_Wydruki, "zebra")))
            ' With 10 characters per line, each name line gets (10 - length) \ 2 leading spaces:
            ' "Ąb Łódź" (7) gets 1, "wielka" (6) gets 2 and "skrzynia" (8) gets 1. The description
            ' is cut every 10 characters. The unknown attribute becomes empty, and the template's
            ' sample EAN becomes item 1's EAN.
            Assert.Equal("[ " & ChrW(&H8F) & "b " & ChrW(&H9C) & ChrW(&HA2) & "d" & ChrW(&HA6) & "|  wielka| skrzynia][abcdefghij|ABCDEFGHIJ|xyz][czerwony][][P-7][5900000000011]", _Etykieta)
        End Using
    End Sub

    ''' <summary>Etykieta kartonu: towar i atrybuty pozycji z wierszy dokumentu (pozycja 3 to towar 1).</summary>
    <Fact>
    Public Sub Etykieta_kartonu_z_atrybutami_pozycji_dokumentu()
        Dim _Wydruki As String = Drukarki()
        ' The carton template is written straight into the printer folder, which is also
        ' configured as the labels path.
        IO.File.WriteAllText(IO.Path.Combine(_Wydruki, "K.txt"), "[@@k@@][@@E_ATR_PARTIA_ATR_E@@]")
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(False, New Dictionary(Of String, String) From {{"Ścieżka do etykiet", _Wydruki}, {"Nazwa etykiety Karton", "K.txt"},
                {"Ścieżka do drukarki ZEBRA", "zebra"}, {"Ile znaków w lini", "10"}, {"Czekaj między etykietami (w milisekundach)", "10"}})
            ' A magazine row links document 1, position 3 and item 1. Position 3 carries PARTIA
            ' 'P-7', and position 1 carries a different value that must not be picked up.
            Sql(_Firma, "INSERT INTO dbo.JK_Magazyn_Elem (JK_Mag_Elem_DokID, JK_Mag_Elem_ElemID, JK_Mag_Elem_TwrID, JK_Mag_Elem_Ilosc_Dok) VALUES (1, 3, 1, 4); UPDATE CDN.Towary SET Twr_SWW = '', Twr_Opis = '' WHERE Twr_TwrId = 1; DELETE FROM CDN.DefAtrybuty; DELETE FROM CDN.TraElemAtr; " &
                "INSERT INTO CDN.DefAtrybuty (DeA_DeAId, DeA_Kod, DeA_Typ, DeA_Format) VALUES (2, 'PARTIA', 1, 1); INSERT INTO CDN.TraElemAtr (TrA_TrEId, TrA_DeAId, TrA_Wartosc) VALUES (3, 2, 'P-7'), (1, 2, 'obca')")
            ' Called through reflection as a public shared method with arguments (1, 1), without
            ' logging in first.
            GetType(Global.JK_Magazyn.JK_Magazyn).Assembly.GetType("JK_Magazyn.Module_ZEBRA").GetMethod("ZEBRA_Drukuj_Karton").Invoke(Nothing, {1, 1})
            ' @@k@@ becomes item code "A", and the attribute comes from position 3.
            Assert.Equal("[A][P-7]", IO.File.ReadAllText(IO.Path.Combine(_Wydruki, "zebra")))
        End Using
    End Sub

    <Fact>
    Public Sub Etykieta_BarTender_z_wybranego_szablonu_z_polami_nazwanymi()
        ' The output file is deleted first; File.Delete does not fail when the file is absent, so
        ' the check reads only lines from this run.
        Dim _Wydruki As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BarTender_Wydruki.txt")
        IO.File.Delete(_Wydruki)
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(False, New Dictionary(Of String, String) From {{"Wydruk etykiet na ZEBRA <Tak/Nie>", "Nie"}, {"Adres na etykiecie", "Firma Łódź"},
                {"Dokument 1 maska", "WZ%"}, {"Dokument 2 maska", "WZ%"}})
            ' The number is changed before logging in so the document matches the "WZ%" masks.
            Sql(_Firma, "UPDATE CDN.TraNag SET TrN_NumerPelny = 'WZ/1/2026', TrN_NumerString = 'WZ/1/2026' WHERE TrN_TrNID = 1")
            Zaloguj(_Forma)
            ' Otwarcie dokumentu WZ wybiera szablon (bez atrybutu rodzaju etykiety: etykieta_1 z numerem artykułu).
            Drukuj_Etykiete(_Forma, Otworz(_Forma, 0), 1)
            ' Expects exactly one line: the chosen template, then name=value fields separated by
            ' "; ", with the configured address kept in Polish letters.
            Assert.Equal({"etykieta_1.btw; nr_art=NR ART. ; adres=Firma Łódź; ean=5900000000011; nazwa=Towar A; kod=A"}, IO.File.ReadAllLines(_Wydruki))
        End Using
    End Sub

    ''' <summary>
    ''' Twelve digits in, the same digits plus the EAN-13 check digit out.
    ''' </summary>
    <Theory>
    <InlineData("200000000001", "2000000000015")>
    <InlineData("590123412345", "5901234123457")>
    <InlineData("978020137962", "9780201379624")>
    <InlineData("400638133393", "4006381333931")>
    Public Sub Cyfra_kontrolna_EAN13(_Cyfry As String, _EAN As String)
        Dim _Modul As Type = GetType(Global.JK_Magazyn.JK_Magazyn).Assembly.GetType("JK_Magazyn.Module_ZEBRA")
        ' The method is private and shared, so it is found with NonPublic. For example, for
        ' 590123412345 the odd places sum to 17 and the even places to 22; 17 + 22 x 3 = 83, so
        ' the check digit is 7.
        Assert.Equal(_EAN, _Modul.GetMethod("JK_Generuj_EAN", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, {_Cyfry}))
    End Sub

End Class
