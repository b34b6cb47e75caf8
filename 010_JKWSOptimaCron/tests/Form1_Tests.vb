Imports System.IO
Imports System.Reflection
Imports JK_Bibliotekax_4

''' <summary>
''' Program 010 od startu (Form1 przez Ustal_Connection 005) przy zastępczym SQL Server i zastępniku
''' ERP: kolejka JK_Cron w bazie konfiguracyjnej, zadania wykonywane przez Timer1 programu.
''' </summary>
Public Class Form1_Tests

    ''' <summary>
    ''' Shared, so all tests in the class use one folder per process. xUnit builds a new instance
    ''' for each test, and the constructor's CreateDirectory finds the folder already there after
    ''' the first test.
    ''' </summary>
    Private Shared ReadOnly _Katalog As String = Path.Combine(Path.GetTempPath, "JKWSOptimaCron_" & Guid.NewGuid.ToString("N").Substring(0, 8))
    Private Const _Konfiguracja As String = Start_Programu.Konfiguracja
    Private Const _Firma As String = "CDN_Firma_Cron"

    ''' <summary>
    ''' Runs before every test. The expected texts depend on the pl-PL culture: 2026-11-30 reaches
    ''' the ERP log as "30.11.2026 00:00:00", and 1.5 comes out of the JSON decoder as "1,5".
    ''' </summary>
    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("pl-PL")
        ' Dziennik programu idzie do c:\ ; pod Mono to katalog "c:" w katalogu bieżącym.
        Directory.CreateDirectory(Path.Combine(_Katalog, "c:"))
        ' With the current directory inside the temporary folder, the relative "c:" folder made
        ' above is where the log lands under Mono.
        Environment.CurrentDirectory = _Katalog
    End Sub

    ''' <summary>
    ''' Ustawienia jak po zapisie okna połączenia i akceptacji umowy, operator i firma w ERP, potem
    ''' start Form1 (zakłada JK_Session i JK_Cron); kolejka pusta, jedna sesja z kluczem KLUCZ.
    ''' </summary>
    Private Shared Function Uruchom(_Co_Ile_Sekund As String, Optional _Ponownie As String = "Nie") As Form1
        ' All three database folders point at the temporary folder. That is where the company test
        ' writes Wzor.bac and where backups matching "_*.bac" are looked for. The LANLEVIK path is
        ' the test assembly's own folder.
        Ustawienia(_Firma, "Firma_Cron", New Dictionary(Of String, String) From {
                           {"Co ile sekund sprawdzać zadania", _Co_Ile_Sekund}, {"Czy po błędzie próbować ponownie <Tak/Nie>", _Ponownie},
                           {"Scieżka do LANLEVIK.exe", Path.GetDirectoryName(GetType(Form1_Tests).Assembly.Location) & "/"}, {"Scieżka do wzorów baz Optimy", _Katalog}, {"Scieżka do kopii baz Optimy", _Katalog}, {"Scieżka do baz Optimy", _Katalog}})
        ' The form is built before the queue is cleared because its start creates JK_Session and
        ' JK_Cron. The DELETE needs those tables to exist.
        Dim _Forma As New Form1
        ' Leaves exactly one session: key KLUCZ, user ADMIN, the company database. Task texts
        ' ending in "#KLUCZ" use it, and "ZLY_KLUCZ" matches none.
        Sql(_Konfiguracja, "DELETE FROM JK_Cron; DELETE FROM JK_Session; INSERT INTO JK_Session (JK_Session_KEY, JK_Session_User, JK_Session_Pass, JK_Session_Baza) VALUES ('KLUCZ', 'ADMIN', '', '" & _Firma & "')")
        Return _Forma
    End Function

    ''' <summary>
    ''' Inserts one task per JK_Session row, so exactly one after Uruchom, and returns its id.
    ''' Apostrophes in the JSON are doubled for the SQL literal. The action name goes in unchanged,
    ''' so it must not contain one.
    ''' </summary>
    Private Shared Function Dodaj_Zadanie(_Dzialanie As String, _JSON As String) As Integer
        Sql(_Konfiguracja, "INSERT INTO JK_Cron (JK_Cron_SessionID, JK_Cron_Dzialanie, JK_Cron_JSON) SELECT JK_Session_ID, N'" & _Dzialanie & "', N'" & _JSON.Replace("'", "''") & "' FROM JK_Session")
        ' MAX is the new task's id only while nothing else inserts into JK_Cron at the same time.
        Return CInt(Wiersze(_Konfiguracja, "SELECT MAX(JK_Cron_ID) FROM JK_Cron").Rows(0)(0))
    End Function

    Private Shared Function Zadanie(_ID As Integer) As DataRow
        ' Rows(0) throws when no task has that id. The row is read afresh on every call, so the
        ' polling loops see the program's updates.
        Return Wiersze(_Konfiguracja, "SELECT * FROM JK_Cron WHERE JK_Cron_ID = " & _ID).Rows(0)
    End Function

    ''' <summary>Kolejka z jednym zadaniem, program z licencją (ustawioną tu), czekanie na wynik zadania.</summary>
    Private Shared Function Wykonaj(_Dzialanie As String, _JSON As String) As DataRow
        ' Interval "1" has the queue checked every second. Both the dialog catcher and the form
        ' are disposed once the result row is returned.
        Using _Okna As New Okna_Dialogowe, _Forma As Form1 = Uruchom("1")
            Dim _ID As Integer = Dodaj_Zadanie(_Dzialanie, _JSON)
            ' The DEMO test finds this flag True right after Uruchom. It is therefore cleared
            ' here, after the form exists and before Show, so that tasks get executed.
            Module_JK_Licencja._Czy_Wersja_Demo = False
            _Forma.Show()
            Return Czekaj(_ID)
        End Using
    End Function

    ''' <summary>
    ''' Polls every 50 ms for up to 60 s. A filled JK_Cron_Koniec marks a finished attempt, not a
    ''' closed task: with retry on, the row comes back with JK_Cron_Zakonczony still 0.
    ''' </summary>
    Private Shared Function Czekaj(_ID As Integer) As DataRow
        Dim _Koniec As Date = Now.AddSeconds(60)
        Do
            ' The test holds the UI thread, so DoEvents is what lets the form process its messages
            ' and timer ticks between polls.
            Application.DoEvents()
            Threading.Thread.Sleep(50)
            Dim _Wiersz As DataRow = Zadanie(_ID)
            If Not IsDBNull(_Wiersz!JK_Cron_Koniec) Then Return _Wiersz
        Loop While Now < _Koniec
        Throw New TimeoutException("Zadanie " & _ID & " nie zostało wykonane.")
    End Function

    <Fact>
    Public Sub Lista_zadan_filtry_usuwanie_podglad_i_zasobnik()
        ' A 600-second interval keeps the timer away from both tasks, so the open one stays open
        ' until "Usuń".
        Using _Okna As New Okna_Dialogowe, _Forma As Form1 = Uruchom("600")
            Dim _Otwarte As Integer = Dodaj_Zadanie("BackUP_Firmy", "Firma_Cron")
            Dim _Zakonczone As Integer = Dodaj_Zadanie("Wydruk", "x")
            ' The second task is closed by hand as correct, with result "gotowe", so each filter
            ' has a row to show.
            Sql(_Konfiguracja, "UPDATE JK_Cron SET JK_Cron_Zakonczony = 1, JK_Cron_Poprawnie = 1, JK_Cron_Rezultat = 'gotowe' WHERE JK_Cron_ID = " & _Zakonczone)
            _Forma.Show()
            Application.DoEvents()
            Dim _DGV = Kontrolka(Of DataGridView)(_Forma, "DGV_Elem")
            ' Re-reads the grid on every call, since each radio button change refills it.
            Dim _ID = Function() _DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) CInt(r.Cells("DGV_JK_Cron_ID").Value)).ToArray
            ' The default view lists only open tasks. RadioButton2 shows the finished one, and
            ' RadioButton3 shows all with the newest id first: with ids 1 and 2 the all-view gives
            ' {2, 1}.
            Assert.Equal({_Otwarte}, _ID())
            Assert.Equal("ADMIN", _DGV.Rows(0).Cells("DGV_JK_Session_User").Value)
            Kontrolka(Of RadioButton)(_Forma, "RadioButton2").Checked = True
            Assert.Equal({_Zakonczone}, _ID())
            Kontrolka(Of RadioButton)(_Forma, "RadioButton3").Checked = True
            Assert.Equal({_Zakonczone, _Otwarte}, _ID())

            ' Podwójne kliknięcie pokazuje komórkę w oknie komunikatu.
            Dim _Wolaj = Sub(_Metoda As String, _Kolumna As String, _Wiersz As Integer) GetType(DataGridView).GetMethod(_Metoda, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(_DGV, {New DataGridViewCellEventArgs(_DGV.Columns(_Kolumna).Index, _Wiersz)})
            ' Row 0 of the all-view is the finished task; its result "gotowe" must appear among
            ' the recorded messages.
            _Wolaj("OnCellDoubleClick", "DGV_JK_Cron_Rezultat", 0)
            Assert.Contains(_Okna.Komunikaty, Function(k) k.Contains("gotowe"))

            ' "Usuń" na zakończonym nic nie zmienia, na otwartym kończy zadanie jako usunięte.
            _Wolaj("OnCellClick", "DGV_Usun_Zadanie", 0)
            Assert.Equal("gotowe", Zadanie(_Zakonczone)!JK_Cron_Rezultat)
            ' Row 1 is the open task, because the all-view lists the newer finished one first.
            _Wolaj("OnCellClick", "DGV_Usun_Zadanie", 1)
            Dim _Usuniete As DataRow = Zadanie(_Otwarte)
            Assert.Equal("zadanie usunięte", _Usuniete!JK_Cron_Rezultat)
            Assert.Equal(1, CInt(_Usuniete!JK_Cron_Zakonczony))
            Assert.Equal(0, CInt(_Usuniete!JK_Cron_Poprawnie))
            ' The open-only view is now empty, because its only task was ended by "Usuń".
            Kontrolka(Of RadioButton)(_Forma, "RadioButton1").Checked = True
            Assert.Empty(_ID())

            ' Okno schowane do zasobnika (minimalizacja; pod Xvfb bez menedżera okien jej nie ma)
            ' wraca po dwukliku na ikonie.
            _Forma.Hide()
            ' The handler is private, so it is invoked with no sender and a left double-click. The
            ' form hidden just before must become visible in the Normal state.
            GetType(Form1).GetMethod("NotifyIcon1_MouseDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(_Forma, {Nothing, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
            Assert.True(_Forma.Visible)
            Assert.Equal(FormWindowState.Normal, _Forma.WindowState)
        End Using
    End Sub

    <Fact>
    Public Sub W_wersji_DEMO_timer_nie_wykonuje_zadan()
        ' The DEMO flag stays as the start left it, and is checked before the form is shown.
        Using _Okna As New Okna_Dialogowe, _Forma As Form1 = Uruchom("1")
            Dim _ID As Integer = Dodaj_Zadanie("JK_ksieguj_VAT_do_KPiR", "2#7#test#KLUCZ")
            Assert.True(Module_JK_Licencja._Czy_Wersja_Demo)
            _Forma.Show()
            ' Five seconds at a one-second interval gives the timer several ticks; the task must
            ' still be untouched afterwards.
            Dim _Koniec As Date = Now.AddSeconds(5)
            While Now < _Koniec
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While
            Assert.Equal(DBNull.Value, Zadanie(_ID)!JK_Cron_Koniec)
            Assert.Equal(0, CInt(Zadanie(_ID)!JK_Cron_Zakonczony))
            ' Sprawdzenie licencji pokazuje okno autora wersji DEMO.
            Assert.Contains(_Okna.Komunikaty, Function(k) k.StartsWith("JK_Form_Autor"))
        End Using
    End Sub

    <Theory>
    <InlineData("Ksieguj_HA_do_KH", "302#2026-11-30#5#1#test#KLUCZ", "SerwisKsiegowy.KsiegujDokument", "0; 2; 0; Nothing; CDN.DokumentyHaMag; TrN_TrNID; 5; 302; 1; 30.11.2026 00:00:00")>
    <InlineData("JK_ksieguj_VAT_do_KH", "1#2026-11-30#7#1#test#KLUCZ", "SerwisKsiegowy.KsiegujDokument", "0; 2; 0; Nothing; CDN.RejestryVAT; VaN_VaNId; 7; 1; 1; 30.11.2026 00:00:00")>
    <InlineData("Ksieguj_dokument_do_VAT", "5#SPRZEDAŻ#test#KLUCZ", "VATClass.KsiegujFS_ID", "5; SPRZEDAŻ")>
    <InlineData("JK_ksieguj_VAT_do_KPiR", "2#7#test#KLUCZ", "SerwisKPR.KsiegujDokument", "2; 7")>
    <InlineData("Generuj_AM_srodek_trwaly", "3#2026#1#60#2026#11#test#KLUCZ", "SerwisAmortyzacji.GenerujAm", "3; 1; 2026; 1; 60; 2026; 11")>
    <InlineData("Ksieguj_AM_srodek_trwaly_do_KPiR", "9#test#KLUCZ", "DokumentyST.KsiegujDokument", "3; 9")>
    Public Sub Zadanie_ksiegowe_wykonane_w_ERP(_Dzialanie As String, _JSON As String, _Usluga As String, _Argumenty As String)
        Dim _Wiersz As DataRow = Wykonaj(_Dzialanie, _JSON)
        Assert.Equal(1, CInt(_Wiersz!JK_Cron_Poprawnie))
        Assert.Equal(1, CInt(_Wiersz!JK_Cron_Zakonczony))
        Assert.StartsWith("{""success"":true", _Wiersz!JK_Cron_Rezultat.ToString)
        ' Only the last logged call is compared, so entries from earlier cases in the same log do
        ' not matter.
        Assert.Equal(_Argumenty, Dziennik(_Firma, _Usluga).Last)
    End Sub

    <Fact>
    Public Sub Deklaracje_firmy_i_pracownika_zapisane_w_ERP()
        ' Employee 4 exists so the per-employee task, whose fourth field is 4, can link its
        ' declaration to it. Emptying DeklNag lets the two new rows be counted exactly.
        Sql(_Firma, "DELETE FROM CDN.DeklNag; DELETE FROM CDN.Pracownicy; INSERT INTO CDN.Pracownicy (PRA_PraId, PRA_Kod) VALUES (4, 'KOWALSKI')")
        Dim _Firmy As DataRow = Wykonaj("JK_generuj_deklaracje", "1#3#202611#test#KLUCZ")
        Dim _Pracownika As DataRow = Wykonaj("JK_generuj_deklaracje_per_pracownik", "2#1#202611#4#test#KLUCZ")
        ' Ordered by id, so row 0 is the company declaration made first and row 1 the employee's.
        Dim _T As DataTable = Wiersze(_Firma, "SELECT DkN_DkNID, DkN_TypDeklar, DkN_Wersja, DkN_RokMiesiac, DkN_PraID FROM CDN.DeklNag ORDER BY DkN_DkNID")
        Assert.Equal(2, _T.Rows.Count)
        Assert.Equal("{""success"":true,""results"":{""DkN_DkNID"":" & _T.Rows(0)!DkN_DkNID & "},""totalcount"":0}", _Firmy!JK_Cron_Rezultat)
        ' The company task's fields 1, 3 and 202611 land in type, version and year-month.
        Assert.Equal({1, 3, 202611}, {CInt(_T.Rows(0)!DkN_TypDeklar), CInt(_T.Rows(0)!DkN_Wersja), CInt(_T.Rows(0)!DkN_RokMiesiac)})
        Assert.Equal(DBNull.Value, _T.Rows(0)!DkN_PraID)
        Assert.Contains("""DkN_DkNID"":" & _T.Rows(1)!DkN_DkNID & "}", _Pracownika!JK_Cron_Rezultat.ToString)
        Assert.Equal(4, CInt(_T.Rows(1)!DkN_PraID))
    End Sub

    <Fact>
    Public Sub Dodaj_dokumentHA_z_JSON_zapisuje_naglowek_i_elementy()
        ' Contractor 12 and payment form 3 are the ids the header JSON refers to.
        Sql(_Firma, "DELETE FROM CDN.TraElem; DELETE FROM CDN.TraNag; DELETE FROM CDN.Kontrahenci; DELETE FROM CDN.FormyPlatnosci; " &
            "INSERT INTO CDN.Kontrahenci (Knt_KntId, Knt_Kod, Knt_Nazwa1) VALUES (12, 'ODBIORCA', 'Odbiorca'); INSERT INTO CDN.FormyPlatnosci (FPl_FPlId, FPl_Nazwa) VALUES (3, 'przelew')")
        Dim _Nag As String = "{""TrN_Rodzaj"":""302000"",""TrN_DataDok"":""2026-11-30"",""TrN_PodID"":12,""TrN_FPlId"":3,""TrN_MagZrdId"":1,""TrN_Bufor"":1}"
        ' Keys repeat on purpose: the second TrE_TwrKod starts a second element. The result should
        ' be T1 with quantity 2.5, price 10.20 and a name, then T2 with quantity 1 and unit kg.
        ' Quantities given as dotted text and as a number must both be read correctly despite the
        ' pl-PL culture.
        Dim _Elem As String = "{""TrE_TwrKod"":""T1"",""TrE_IloscJM"":""2.5"",""TrE_Cena0WD"":""10.20"",""TrE_TwrNazwa"":""Towar 1"",""TrE_TwrKod"":""T2"",""TrE_IloscJM"":1,""TrE_Jm"":""kg""}"
        Dim _Wiersz As DataRow = Wykonaj("Dodaj_dokumentHA", _Nag & "#" & _Elem & "#test#KLUCZ")
        Assert.Equal(1, CInt(_Wiersz!JK_Cron_Poprawnie))
        Dim _N As DataRow = Wiersze(_Firma, "SELECT * FROM CDN.TraNag").Rows(0)
        Assert.Equal("{""success"":true,""results"":{""TrN_TrNID"":" & _N!TrN_TrNID & "},""totalcount"":0}", _Wiersz!JK_Cron_Rezultat)
        Assert.Equal({302000, 12, 3, 1}, {CInt(_N!TrN_Rodzaj), CInt(_N!TrN_PodID), CInt(_N!TrN_FPlId), CInt(_N!TrN_Bufor)})
        ' A VB date literal is month/day/year whatever the culture.
        Assert.Equal(#11/30/2026#, CDate(_N!TrN_DataDok))
        Dim _E As DataTable = Wiersze(_Firma, "SELECT TrE_TrNId, TrE_TwrKod, TrE_IloscJM, TrE_Cena0WD, TrE_TwrNazwa, TrE_Jm FROM CDN.TraElem ORDER BY TrE_Lp")
        Assert.Equal({"T1", "T2"}, _E.Rows.Cast(Of DataRow).Select(Function(r) r!TrE_TwrKod.ToString).ToArray)
        Assert.Equal({2.5D, 1D}, _E.Rows.Cast(Of DataRow).Select(Function(r) CDec(r!TrE_IloscJM)).ToArray)
        Assert.Equal(10.2D, CDec(_E.Rows(0)!TrE_Cena0WD))
        Assert.Equal("kg", _E.Rows(1)!TrE_Jm)
        Assert.True(_E.Rows.Cast(Of DataRow).All(Function(r) CInt(r!TrE_TrNId) = CInt(_N!TrN_TrNID)))
    End Sub

    <Fact>
    Public Sub Dodanie_firmy_z_wzoru_kopia_i_odtworzenie_bazy()
        Sql(_Firma, "DELETE FROM CDN.Kontrahenci; INSERT INTO CDN.Kontrahenci (Knt_KntId, Knt_Kod, Knt_Nazwa1) VALUES (1, 'WZOR', 'Z wzoru')")
        ' Writes the template into the folder set as the template path. The task names it Wzor,
        ' without the extension.
        Sql("master", "BACKUP DATABASE " & _Firma & " TO DISK = '" & Path.Combine(_Katalog, "Wzor.bac") & "'")
        ' A fresh name per run keeps the first Dodanie_Firmy from meeting an already existing
        ' company.
        Dim _Nazwa As String = "Nowa_" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim _Dodanie As DataRow = Wykonaj("Dodanie_Firmy", _Nazwa & "#Wzor#test#KLUCZ")
        Assert.Equal(1, CInt(_Dodanie!JK_Cron_Poprawnie))
        ' The new company must be registered in CDN.Bazy of the configuration database, its
        ' database named "CDN_" plus the name. Finding the contractor WZOR there shows the data
        ' came from the template.
        Dim _Baza As DataTable = Wiersze(_Konfiguracja, "SELECT Baz_NazwaBazy, Baz_Nieaktywna FROM CDN.Bazy WHERE Baz_Nazwa = '" & _Nazwa & "'")
        Assert.Equal("CDN_" & _Nazwa, _Baza.Rows(0)!Baz_NazwaBazy)
        Assert.Equal(0, CInt(_Baza.Rows(0)!Baz_Nieaktywna))
        Assert.Equal("WZOR", Wiersze("CDN_" & _Nazwa, "SELECT Knt_Kod FROM CDN.Kontrahenci").Rows(0)(0))
        ' Ta sama nazwa drugi raz: odmowa.
        Assert.Contains("już istnieje", Wykonaj("Dodanie_Firmy", _Nazwa & "#Wzor#test#KLUCZ")!JK_Cron_Rezultat.ToString)

        ' Kopia firmy, zmiana danych, odtworzenie z kopii.
        Assert.Equal(1, CInt(Wykonaj("BackUP_Firmy", _Nazwa)!JK_Cron_Poprawnie))
        ' Single fails on zero or several matches. Here exactly one backup of the new company
        ' exists, since the second is made only later.
        Dim _Kopia As String = Directory.GetFiles(_Katalog, _Nazwa & "_*.bac").Single
        Sql("CDN_" & _Nazwa, "DELETE FROM CDN.Kontrahenci")
        ' Restore takes the company name and the backup file name without ".bac". The emptied
        ' Kontrahenci must get WZOR back.
        Assert.Equal(1, CInt(Wykonaj("Restore_Firmy", _Nazwa & "#" & Path.GetFileNameWithoutExtension(_Kopia))!JK_Cron_Poprawnie))
        Assert.Equal("WZOR", Wiersze("CDN_" & _Nazwa, "SELECT Knt_Kod FROM CDN.Kontrahenci").Rows(0)(0))
        ' Nazwa ze spacją na początku: ta sama firma.
        Assert.Equal(1, CInt(Wykonaj("BackUP_Firmy", " " & _Nazwa)!JK_Cron_Poprawnie))
        Assert.Contains("NIE istnieje", Wykonaj("BackUP_Firmy", "Brak_Firmy")!JK_Cron_Rezultat.ToString)
    End Sub

    <Fact>
    Public Sub Wydruk_uruchamia_LANLEVIK_i_zapisuje_jego_wynik()
        ' LANLEVIK.exe (004) obok testów, ze swoimi ustawieniami; w wersji DEMO nic nie drukuje i kończy się kodem 1.
        ' Katalog kończy "/", bo program dopisuje "\" przed nazwą pliku: Mono bierze wtedy katalog programu
        ' (i jego bibliotek) sprzed "/".
        Ustawienia(_Firma, "Firma_Cron", New Dictionary(Of String, String) From {{"Czy przeczytany komunikat o Asyście", "TAK"}, {"Czy przeczytany komunikat o Asyście (data)", Format(Now, "yyyy-MM-dd")}})
        ' LANLEVIK runs as a separate program and reads its own settings, written here.
        Ustawienia_Programu("LANLEVIK")
        Dim _Wiersz As DataRow = Wykonaj("Wydruk", "TrN_TrNID=5#HA#5#faktura.pdf#KLUCZ")
        ' LANLEVIK's DEMO exit code 1 must be recorded as a failed task carrying the PDF error
        ' reply.
        Assert.Equal(0, CInt(_Wiersz!JK_Cron_Poprawnie))
        Assert.Equal("{""success"":false,""results"":{""error"":""Błąd generowania PDF!""},""totalcount"":0}", _Wiersz!JK_Cron_Rezultat)
    End Sub

    <Fact>
    Public Sub Blad_zadania_zostaje_otwarty_gdy_ponawianie_wlaczone()
        Using _Okna As New Okna_Dialogowe, _Forma As Form1 = Uruchom("1", "Tak")
            ' ZLY_KLUCZ matches no session, so the attempt fails with an expired session.
            Dim _ID As Integer = Dodaj_Zadanie("JK_ksieguj_VAT_do_KPiR", "2#7#test#ZLY_KLUCZ")
            Module_JK_Licencja._Czy_Wersja_Demo = False
            _Forma.Show()
            Dim _Wiersz As DataRow = Czekaj(_ID)
            Assert.Contains("Sesja wygasła.", _Wiersz!JK_Cron_Rezultat.ToString)
            ' With retry on, the failed attempt still sets JK_Cron_Koniec but leaves the task open
            ' for the next tick.
            Assert.Equal(0, CInt(_Wiersz!JK_Cron_Zakonczony))
            ' Bez ponawiania ten sam błąd kończy zadanie.
            _Forma.Probowac_Ponownie = False
            Dim _Koniec As Date = Now.AddSeconds(30)
            While CInt(Zadanie(_ID)!JK_Cron_Zakonczony) = 0 AndAlso Now < _Koniec
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While
            Assert.Equal(1, CInt(Zadanie(_ID)!JK_Cron_Zakonczony))
            Assert.Equal(0, CInt(Zadanie(_ID)!JK_Cron_Poprawnie))
            ' Zadanie z za małą liczbą pól kończy się błędem zapisanym w wierszu.
            Dim _Krotkie As Integer = Dodaj_Zadanie("Ksieguj_HA_do_KH", "302")
            Assert.Contains("BŁĄD", Czekaj(_Krotkie)!JK_Cron_Rezultat.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub Dekoder_JSON_splaszcza_obiekty_i_tablice()
        ' Each entry is {depth, flattened name, value}. Nested keys join with "_", array items get
        ' a trailing "_" with no index, null gives an empty value, and the empty array gives no
        ' entry at all. Depths come out as 0 for a, 1 for b_c and 2 for both array items.
        Dim _Dane As ArrayList = GenerujDokumenty.dekoduj_dane("{""a"":""x"",""b"":{""c"":1.5,""d"":[true,null]},""e"":[]}")
        Assert.Equal({"a=x", "b_c=1,5", "b_d_=True", "b_d_="}, _Dane.Cast(Of Object()).Select(Function(el) el(1) & "=" & el(2)).ToArray)
        Assert.Equal({0, 1, 2, 2}, _Dane.Cast(Of Object()).Select(Function(el) CInt(el(0))).ToArray)
        ' Tablica na najwyższym poziomie numeruje elementy.
        Dim _Tablica As ArrayList = GenerujDokumenty.dekoduj_dane("[{""k"":""1""},{""k"":""2""}]")
        Assert.Equal({"000001__k", "000002__k"}, _Tablica.Cast(Of Object()).Select(Function(el) el(1).ToString).ToArray)
        ' The lookup ignores case ("000002__K" finds "000002__k"). An absent name gives a "Brak
        ' pola" text instead of an exception.
        Assert.Equal("2", GenerujDokumenty._Oddaj_z_pom_dane_z_JSON("000002__K", _Tablica))
        Assert.Contains("Brak pola: z", GenerujDokumenty._Oddaj_z_pom_dane_z_JSON("z", _Tablica))
        ' Unfinished JSON gives an error reply in the success/results form instead of a list.
        Assert.StartsWith("{""success"":false", GenerujDokumenty.dekoduj_dane("{""a"":"))
    End Sub

End Class
