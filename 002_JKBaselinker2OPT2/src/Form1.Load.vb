' Prepares the main form when it loads: it reads saved settings into shared fields, enables
' features according to the licence number, fills the delivery and account mapping lists, and sets
' up the automatic RO import timer. Settings are read in separate Try blocks, so a failure in one
' group shows a red warning and loading goes on with the next group. Values set earlier in the
' routine, such as the Auto RO checkbox state, decide later steps. The routine ends by clearing
' _Load.
Imports JK_Bibliotekax_4.JK_Dane_Towary
Imports JK_Bibliotekax_4.JK_Dane_Klient
Imports JK_Bibliotekax_4.Module_JK_Licencja
Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.Module_JK_Plik_Win
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.JK_Komunikacja
Imports JK_Bibliotekax_4.JK_Dane_Zamowienia
Imports JK_Bibliotekax_4.JK_Module1

Partial Public Class Form1
    Inherits JK_Bibliotekax_4.Form_Pusta

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        SS_Dolny.Visible = True
        SS_Gorny.Visible = True

        If Module_JK_Licencja._Czy_Wersja_Demo = Nothing Then Module_JK_Licencja._Czy_Wersja_Demo = False
        If Module_JK_Licencja._Licencja_WersjaNr = Nothing Then Module_JK_Licencja._Licencja_WersjaNr = 0

        Rejestr_Zapisz("Parametry2", Module_JK_Funkcje.JK_Kr(Module_JK_Funkcje.JK_Kr(Now.ToString & 12345, True, ""), True, ""), False)   'tylko po to żeby wywołać wyskoczenie okienka jak nie można się połaczyć z serwerem licencji

        ' Runs the limited-version check with True as its first argument; its result is not used
        ' here.
        _Czy_Wersja_Ograniczona_Przekroczona(True, Nothing)

        Try
            ' Once an exception is thrown in this block, every later assignment in it is skipped,
            ' including the button and timer settings.
            _Baselinker_token = Rejestr_Odczytaj("Token z programu Baselinker", False).ToString.Trim
            _Urls = Rejestr_Odczytaj("Adres API Baselinkera", False).ToString.Trim
            Domyslny_KodDostawy = Rejestr_Odczytaj("Kod dostawy w Optimie (stały)", False).ToString.Trim
            Pobierac_KodDostawy = Rejestr_Odczytaj("Czy pobierać Kod dostawy z Baselinkera <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
            ' Licence number 99 enables all three controls. Numbers 1 or lower enable only FS, and
            ' 2 enables only RO and Auto RO.
            Button_FS.Enabled = _Licencja_WersjaNr <= 1 Or _Licencja_WersjaNr = 99
            Button_RO.Enabled = _Licencja_WersjaNr = 2 Or _Licencja_WersjaNr = 99
            CheckBox_Auto_RO.Enabled = _Licencja_WersjaNr = 2 Or _Licencja_WersjaNr = 99
            ' If Auto RO is unavailable, the timer is stopped here and again in the final timer
            ' step.
            If CheckBox_Auto_RO.Enabled = False Then Timer_Odswiez_RO.Enabled = False
        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("Błąd LOAD(1)", ex, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
        End Try

        Try
            ' The setting holds pairs separated by ";", with the two parts joined by "^". For
            ' example, "A^X;B^Y" adds {"A","X"} and {"B","Y"}. Blank pieces, such as one left by a
            ' trailing ";", are skipped.
            dostawa1 = Rejestr_Odczytaj("Mapowanie dostawy Baselinkera do usługi w Optimie", False).ToString.Trim.Split(";")
            Dim Para_Dostawy As String()
            For Each x As String In dostawa1
                If x.Trim <> "" Then
                    Para_Dostawy = x.Split("^")
                    ' Entries are appended as split, so duplicates are kept and a piece with no
                    ' "^" is stored as a one-element array.
                    dostawa_mapowanie.Add(Para_Dostawy)
                End If
            Next
            ' The account and NIK mappings use the same ";" and "^" format as the delivery
            ' mapping.
            ID_SP_mapowanie1 = Rejestr_Odczytaj("Mapowanie ID konta Baselinkera do ID konta Allegro", False).ToString.Trim.Split(";")
            Dim Para_Mapowania As String()
            For Each x As String In ID_SP_mapowanie1
                If x.Trim <> "" Then
                    Para_Mapowania = x.Split("^")
                    ID_SP_mapowanie.Add(Para_Mapowania)
                End If
            Next
            NIK_SP_mapowanie1 = Rejestr_Odczytaj("Mapowanie NIK Allegro do ID konta Allegro", False).ToString.Trim.Split(";")
            For Each x As String In NIK_SP_mapowanie1
                If x.Trim <> "" Then
                    Para_Mapowania = x.Split("^")
                    NIK_SP_mapowanie.Add(Para_Mapowania)
                End If
            Next
            ' This is true only when the setting reads "TAK" after trimming and upper-casing, so
            ' "tak" counts as yes. Any other value counts as no.
            pytac_o_kod = Rejestr_Odczytaj("Pytać o kod towaru jak nie znalazłem EAN-u <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("Błąd LOAD(2)", ex, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
        End Try


        Try
            Call Wczytaj_Statusy()          'pobranie statusów z Baselinkera i zapis w rejestry ->    "Nr Statusu Optima=Nazwa statusu w Baselinkerze"     wiersze w Rejestry jako Tekst
            Call Wczytaj_Magazyny()         'pobranie magazynów z Baselinkera i zapis w rejestry ->    "Nazwa magazyny=kod magazynu"     wiersze w Rejestry jako Tekst
        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("Błąd LOAD(3)", ex, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
        End Try

        Try
            Odszukiwanie_OPT = Rejestr_Odczytaj("Łączenie towarów Optima <=> Baselinker - w Optime użyj: ", False).ToString
            Odszukiwanie_OPT2 = Rejestr_Odczytaj("Łączenie towarów Optima <=> Baselinker - w Optime użyj (2 poziom wyszukiwania): ", False).ToString
            Odszukiwanie_BL = Rejestr_Odczytaj("Łączenie towarów Optima <=> Baselinker - w Baselinkerze użyj: ", False).ToString
        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("Błąd LOAD(4)", ex, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
        End Try
        Try
            ' The match is exact and case-sensitive. Any value other than "eMail", including an
            ' empty one, selects NIP.
            If Rejestr_Odczytaj("Odszukuj kontrahentów po < eMail / NIP-ie >", False).ToString.Trim = "eMail" Then RB_eMail.Checked = True Else RB_NIP.Checked = True
        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("Błąd LOAD(5)", ex, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
        End Try

        Try
            _RozliczamPodatekWOSS = Rejestr_Odczytaj("Rozliczam podatek w OSS <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("Błąd LOAD(6)", ex, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
        End Try

        ' Resets the seconds counter before the interval limit is read.
        _Czas_Sek = 0
        Try
            ' The setting is in minutes and is stored as seconds, so "5" becomes 300. A
            ' non-numeric value throws, which shows error 7 and leaves _Czas_Sek_Do unchanged.
            _Czas_Sek_Do = Rejestr_Odczytaj("Importuj RO automatycznie co ilość minut", False).ToString.Trim * 60
        Catch ex As Exception
            _Bledy_Obsluga_Komunikatow_Catch("Błąd LOAD(7)", ex, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Bibliotekax_4.JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
        End Try

        ' The timer runs only if Auto RO is available under this licence and the setting reads
        ' "TAK". "Nie" is passed as the default for the setting.
        If CheckBox_Auto_RO.Enabled = True Then Timer_Odswiez_RO.Enabled = Rejestr_Odczytaj_DopiszJakNieMa("Automatycznie importuj RO <Tak/Nie>", "Nie").ToString.Trim.ToUpper = "TAK" Else Timer_Odswiez_RO.Enabled = False


        ' Cleared only after every step above has run, whether or not any of them failed.
        _Load = False
    End Sub

End Class
