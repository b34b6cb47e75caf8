Imports System.Reflection
Imports JK_Bibliotekax_4

''' <summary>
''' Program 009 od startu (domyślna instancja JK_Magazyn przez Ustal_Connection 005) przy zastępczym
''' SQL Server i zastępniku ERP: operator Jan Kowalski (kod "JanKow"), towary z EAN-ami i jednostkami,
''' dokument RO/1/2026 z elementami.
''' </summary>
Partial Public Class JK_Magazyn_Tests

    ''' <summary>
    ''' Name of the company database that holds the ERP tables and the program's own tables. Every
    ''' fixture and query below goes through this name, except the operator insert, which goes to
    ''' the configuration database.
    ''' </summary>
    Private Const _Firma As String = "CDN_Firma_Magazyn"

    ''' <summary>
    ''' My.Forms of the program assembly is not public, so reflection reads the non-public static
    ''' Forms property of its MyProject type. The result is the same object the program's modules
    ''' use for their default form instances.
    ''' </summary>
    Private Shared ReadOnly _Formy As Object = Assembly.GetAssembly(GetType(Global.JK_Magazyn.JK_Magazyn)).GetType("JK_Magazyn.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)

    ''' <summary>Domyślna instancja formy programu (przez nią moduły programu sięgają do formy).</summary>
    Private Shared Property Forma(_Nazwa As String) As Form
        Get
            ' Each default form is a property of My.Forms named after the form type, so
            ' "JK_Magazyn" or "Komunikat1" selects it by name.
            Return _Formy.GetType.GetProperty(_Nazwa).GetValue(_Formy)
        End Get
        Set(value As Form)
            ' Assigning Nothing discards the default instance. The next read then builds a fresh
            ' form, which is how each test starts the program anew.
            _Formy.GetType.GetProperty(_Nazwa).SetValue(_Formy, value)
        End Set
    End Property

    ''' <summary>
    ''' Towar A (EAN 5900000000011, szt., karton po 6 szt. z EAN 5900000000028), towar B (EAN
    ''' 5900000000035), komplet K (produkt z recepturą: 2 x A i 1 x B), usługa KOSZT_WYSYLKI.
    ''' RO/1/2026 (kontrahent z NIP): 4 x A, 1 x K, 1 x KOSZT_WYSYLKI; RO/2/2026 zablokowany.
    ''' </summary>
    Private Shared Function Uruchom(Optional _Licencja As Boolean = False, Optional _Dodatkowe As Dictionary(Of String, String) = Nothing) As Global.JK_Magazyn.JK_Magazyn
        ' The access marker "MAGAZYN" must equal an operator's description for login to succeed,
        ' and the quantity and service settings shape the scans asserted later. Callers can
        ' override any key through _Dodatkowe.
        Dim _Ustawienia As New Dictionary(Of String, String) From {{"Znacznik dostępu do aplikacji w opisie na karcie operatora", "MAGAZYN"},
            {"Dokument 1 maska", "RO%"}, {"Dokument 2 maska", "RO%"}, {"Komunikaty_Głosowe", "False"}, {"Kolumny w tabeli dokumentów", "TrN_DataOpe,Wystawiony"},
            {"Kolumny w tabeli towarów", "TrE_TwrKod,Kod tow.;TrE_TwrNazwa,Nazwa;TrE_JM,JM;TrE_Lp,Lp."}, {"Dodatkowy filtr dokumentów RO", "(TrN_Bufor = 0)"},
            {"Dodatkowy filtr dokumentów ZD", ""}, {"Pozwalaj na nadwyżki <Tak/Nie>", "Tak"}, {"Lista kodów usług <'USL1','KOSZT_WYSYLKI', ... ,'Transport'>", "'KOSZT_WYSYLKI'"},
            {"Faktura VAT jeśli: 1 - jest nip; 2 - jest atrybut dokumentu", "1"}, {"Kod atrybutu dokumentu dla Faktura VAT (z wartością TAK)", "FAKTURA"}}
        ' If(_Dodatkowe, New Dictionary…) lets a missing argument act as an empty override set. An
        ' extra key replaces the default with the same name, or adds a new setting.
        For Each _Para In If(_Dodatkowe, New Dictionary(Of String, String))
            _Ustawienia(_Para.Key) = _Para.Value
        Next
        ' The merged settings are written before the form instance is created below, so the
        ' program sees them from its first read.
        Ustawienia(_Firma, "Firma_Magazyn", _Ustawienia)
        ' Only one of the two operators carries the access marker as its description. The other
        ' one has a valid-looking code that the login handler must still reject.
        Sql(Konfiguracja, "INSERT INTO CDN.Operatorzy (Ope_Kod, Ope_Nazwisko, Ope_Opis) VALUES ('JK', 'Jan Kowalski', 'MAGAZYN'), ('AN', 'Anna Nowak', 'BIURO')")
        Sql(_Firma, "DELETE FROM CDN.Towary; DELETE FROM CDN.TwrEan; DELETE FROM CDN.TwrJMZ; DELETE FROM CDN.TraNag; DELETE FROM CDN.TraElem; DELETE FROM CDN.ProdReceptury; DELETE FROM CDN.ProdSkladniki; DELETE FROM CDN.Magazyny; DELETE FROM CDN.Kontrahenci; DELETE FROM CDN.DokAtrybuty; " &
            "INSERT INTO CDN.Magazyny (Mag_MagId, Mag_Symbol) VALUES (1, 'MAGAZYN'); INSERT INTO CDN.Kontrahenci (Knt_KntId, Knt_Kod, Knt_Nip) VALUES (1, 'FIRMA', '5260250274'), (2, 'JAN', ''); " &
            "INSERT INTO CDN.Towary (Twr_TwrId, Twr_Kod, Twr_Nazwa, Twr_EAN, Twr_JM, Twr_Typ, Twr_Produkt) VALUES (1, 'A', 'Towar A', '5900000000011', 'szt.', 1, 0), (2, 'B', 'Towar B', '5900000000035', 'szt.', 1, 0), (3, 'K', 'Komplet K', '', 'kpl.', 0, 1), (4, 'KOSZT_WYSYLKI', 'Wysyłka', '', 'szt.', 0, 0); " &
            "INSERT INTO CDN.TwrEan (TwE_TwrID, TwE_EAN, TwE_JM) VALUES (1, '5900000000011', 'szt.'), (1, '5900000000028', 'karton'), (2, '5900000000035', 'szt.'); " &
            "INSERT INTO CDN.TwrJMZ (TwJZ_TwrID, TwJZ_JM, TwJZ_JMPrzelicznikL, TwJZ_JMPrzelicznikM) VALUES (1, 'szt.', 1, 1), (1, 'karton', 1, 6), (2, 'szt.', 1, 1), (2, 'kpl.', 1, 1); " &
            "INSERT INTO CDN.ProdReceptury (PdR_PdRId, PdR_TwrId) VALUES (1, 3); INSERT INTO CDN.ProdSkladniki (PdS_PdRId, PdS_TwrId, PdS_Ilosc) VALUES (1, 1, 2), (1, 2, 1); " &
            "INSERT INTO CDN.TraNag (TrN_TrNID, TrN_TypDokumentu, TrN_NumerPelny, TrN_NumerString, TrN_Bufor, TrN_MagZrdId, TrN_PodID, TrN_DataOpe) VALUES (1, 308, 'RO/1/2026', 'RO/1/2026', 0, 1, 1, '2026-12-01'), (2, 308, 'RO/2/2026', 'RO/2/2026', 0, 1, 2, '2026-12-02'); " &
            "INSERT INTO CDN.TraElem (TrE_TrEID, TrE_TrNId, TrE_Lp, TrE_TwrId, TrE_TwrKod, TrE_TwrNazwa, TrE_TwrEAN, TrE_IloscJM, TrE_Jm, TrE_Cena0WD) VALUES (1, 1, 1, 1, 'A', 'Towar A', '5900000000011', 4, 'szt.', 10), (2, 1, 2, 3, 'K', 'Komplet K', '', 1, 'kpl.', 50), (3, 1, 3, 4, 'KOSZT_WYSYLKI', 'Wysyłka', '', 1, 'szt.', 15), (4, 2, 1, 2, 'B', 'Towar B', '5900000000035', 1, 'szt.', 20)")
        ' Nowy start programu: nowa forma, stan modułów jak po starcie (kod operatora, kolumny z ustawień).
        Forma("JK_Magazyn") = Nothing
        ' These module fields are shared, so they keep values from the previous test's form.
        ' Clearing them matches a fresh program start.
        Global.JK_Magazyn.Module_JK_Magazyn.__Operator_Kod = ""
        Global.JK_Magazyn.Module_JK_Magazyn.Kol_Dok = ""
        Global.JK_Magazyn.Module_JK_Magazyn.Kol_Elem = ""
        ' Program startowany z własnego folderu (logowanie do ERP przenosi katalog bieżący do folderu ERP).
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        ' Reading the property after it was set to Nothing creates the new default instance.
        Dim _Forma As Global.JK_Magazyn.JK_Magazyn = Forma("JK_Magazyn")
        ' Parametry dodatkowe programu z ich wartościami domyślnymi (poza ustawionymi wyżej), jak po zapisie opcji programu.
        For Each _Parametr As String() In JK_Module1.DGV_Par_Dodatkowe
            ' Each extra parameter is a name/default pair. Only names absent from the test
            ' settings get their default, so overrides above are never overwritten.
            If Not _Ustawienia.ContainsKey(_Parametr(0)) Then JK_Rejestry.Rejestr_Zapisz(_Parametr(0), _Parametr(1), False)
        Next
        ' The demo flag is the inverse of _Licencja, so a plain Uruchom() runs in demo mode.
        Module_JK_Licencja._Czy_Wersja_Demo = Not _Licencja
        _Forma.Show()
        ' DoEvents lets the load and shown handlers finish before the program's tables are reset.
        Application.DoEvents()
        ' The program's own tables are emptied only after the form has started. Document 2 is then
        ' given an active lock, so it shows a padlock and refuses to open.
        Sql(_Firma, "DELETE FROM dbo.JK_Magazyn; DELETE FROM dbo.JK_Magazyn_Elem; DELETE FROM dbo.JK_Magazyn_Blokada; DELETE FROM dbo.JK_Magazyn_Pom; INSERT INTO dbo.JK_Magazyn_Blokada (JK_Mag_Blk_DokID, JK_Mag_Blk_Blokada) VALUES (2, 1)")
        Return _Forma
    End Function

    ''' <summary>Wpisuje tekst w kontrolkę klawisz po klawiszu (KeyPress), jak czytnik kodów.</summary>
    Private Shared Sub Wpisz(_Kontrolka As Control, _Tekst As String)
        ' OnKeyPress is protected, so reflection is used to raise the control's KeyPress handlers
        ' exactly as a scanner keystroke would.
        Dim _Metoda = GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic)
        For Each _Znak As Char In _Tekst
            Dim _Zdarzenie As New KeyPressEventArgs(_Znak)
            _Metoda.Invoke(_Kontrolka, {_Zdarzenie})
            ' Raising KeyPress does not insert text. The character is appended by hand, but Enter
            ' is left out, which fires TextChanged just as typing would.
            If Not _Zdarzenie.Handled AndAlso TypeOf _Kontrolka Is TextBox AndAlso _Znak <> vbCr Then _Kontrolka.Text &= _Znak
            ' Pumping messages after each character lets handlers that react to text changes run
            ' between keystrokes.
            Application.DoEvents()
        Next
    End Sub

    Private Shared Function Zaloguj(_Forma As Global.JK_Magazyn.JK_Magazyn) As Global.JK_Magazyn.JK_Magazyn
        ' "JanKow" is the code the login handler derives from the marker operator's surname field:
        ' three letters of the first word plus three of the rest.
        Wpisz(Kontrolka(Of TextBox)(_Forma, "TextBox_Logowanie"), "JanKow" & vbCr)
        Return _Forma
    End Function

    <Fact>
    Public Sub Logowanie_kodem_operatora_zly_kod_odrzucony_a_etykieta_z_podkreslnikiem_wykonana()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom()
            ' This code belongs to the operator without the access marker, so no match is found
            ' and Komunikat1 is shown.
            Wpisz(Kontrolka(Of TextBox)(_Forma, "TextBox_Logowanie"), "AnnNow" & vbCr)
            Assert.False(Kontrolka(Of Panel)(_Forma, "Panel_Wybor_Dokumentu").Visible)
            Assert.Contains(_Okna.Komunikaty, Function(k) k.StartsWith("Komunikat1"))
            ' The rejected code cleared the buffer, so this input starts with "_" and is treated
            ' as an extra-label command, not a login.
            Wpisz(Kontrolka(Of TextBox)(_Forma, "TextBox_Logowanie"), "_XYZ" & vbCr)
            ' Etykieta pomocnicza spoza listy: komunikat (MsgBox) i brak logowania.
            Assert.Contains(" | JKMagazyn | ", _Okna.Komunikaty)
            Assert.False(Kontrolka(Of Panel)(_Forma, "Panel_Wybor_Dokumentu").Visible)
            Zaloguj(_Forma)
            Assert.True(Kontrolka(Of Panel)(_Forma, "Panel_Wybor_Dokumentu").Visible)
        End Using
    End Sub

    ''' <summary>Klawisz funkcyjny wciśnięty na formie (KeyDown).</summary>
    Private Shared Sub Klawisz(_Forma As Form, _Klawisz As Keys)
        ' OnKeyDown is raised on the form itself, reaching the KeyDown handler that dispatches
        ' function keys.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(_Forma, {New KeyEventArgs(_Klawisz)})
        Application.DoEvents()
    End Sub

    ''' <summary>Wybiera dokument z listy (wiersz _Wiersz) i otwiera go (F4).</summary>
    Private Shared Function Otworz(_Forma As Global.JK_Magazyn.JK_Magazyn, _Wiersz As Integer) As DataGridView
        Dim _DGV = Kontrolka(Of DataGridView)(_Forma, "DGV_WZ")
        _DGV.ClearSelection()
        ' Only the wanted row is selected, so the open action reads this document and not the
        ' grid's default current row.
        _DGV.Rows(_Wiersz).Selected = True
        Application.DoEvents()
        Kontrolka(Of Button)(_Forma, "Button_Do_Wprowadzanie").PerformClick()
        Application.DoEvents()
        ' The line grid is returned even when opening was refused, so callers check the panel's
        ' visibility themselves.
        Return Kontrolka(Of DataGridView)(_Forma, "DGV_WZ_ELEM")
    End Function

    Private Shared Function Pozycje(_DGV As DataGridView) As String()
        Dim _W As New List(Of String)
        For Each r As DataGridViewRow In _DGV.Rows
            ' Each line becomes "code=required/scanned". Val of the value joined with "" turns an
            ' empty or missing cell into 0, so an unscanned line of 4 gives "A=4/0".
            _W.Add(r.Cells("DGV_WZ_ELEM_dod_TrE_TwrKod").Value & "=" & Val(r.Cells("DGV_WZ_ELEM_Ilosc").Value & "") & "/" & Val(r.Cells("DGV_WZ_ELEM_Ilosc_Skan").Value & ""))
        Next
        Return _W.ToArray
    End Function

    <Fact>
    Public Sub Lista_dokumentow_z_blokada_i_otwarcie_dokumentu_z_rozwinieta_receptura()
        Using _Okna As New Okna_Dialogowe, _Forma = Zaloguj(Uruchom())
            Dim _DGV = Kontrolka(Of DataGridView)(_Forma, "DGV_WZ")
            ' Column 2 of the document grid holds the full document number.
            Assert.Equal({"RO/1/2026", "RO/2/2026"}, _DGV.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(2).Value.ToString).ToArray)
            ' Nowy dokument pojawia się na liście po odświeżeniu zegarem (domyślnie co 10 s).
            Sql(_Firma, "INSERT INTO CDN.TraNag (TrN_TrNID, TrN_TypDokumentu, TrN_NumerPelny, TrN_NumerString, TrN_Bufor, TrN_MagZrdId, TrN_PodID, TrN_DataOpe) VALUES (3, 308, 'RO/3/2026', 'RO/3/2026', 0, 1, 2, '2026-12-03')")
            ' The list refreshes only on its timer. The loop pumps messages for up to 15 seconds
            ' so the WinForms timer can tick, and it stops as soon as the third row appears.
            Dim _Koniec As Date = Now.AddSeconds(15)
            While _DGV.Rows.Count < 3 AndAlso Now < _Koniec
                Application.DoEvents()
                Threading.Thread.Sleep(50)
            End While
            Assert.Equal("RO/3/2026", _DGV.Rows(2).Cells(2).Value.ToString)
            ' RO/1 ma wiersz blokady ze zdjętą blokadą (0): otwiera się; RO/2 zablokowany: odmowa.
            Sql(_Firma, "INSERT INTO dbo.JK_Magazyn_Blokada (JK_Mag_Blk_DokID, JK_Mag_Blk_Blokada) VALUES (1, 0)")
            ' Row 1 is RO/2/2026, which carries the active lock from Uruchom.
            Otworz(_Forma, 1)
            Assert.Contains(_Okna.Komunikaty, Function(k) k.StartsWith("Komunikat1"))
            Assert.Equal("Dokument jest zablokowany !", Kontrolka(Of Label)(Forma("Komunikat1"), "Label_Opis").Text)
            Assert.False(Kontrolka(Of Panel)(_Forma, "Panel_Wprowadzanie_Danych").Visible)
            Dim _Elementy = Otworz(_Forma, 0)
            Assert.True(Kontrolka(Of Panel)(_Forma, "Panel_Wprowadzanie_Danych").Visible)
            ' Pozycje dokumentu; komplet K rozwinięty na składniki receptury (2 x A, 1 x B), usługa pominięta.
            Assert.Equal("A=4/0", Pozycje(_Elementy)(0))
            ' Session rows are kept per operator code and document. Sorting by line number, then
            ' by quantity descending, puts the document line A=4 first, followed by the kit's
            ' components A=2 and B=1. The "0.##" format drops trailing zeros.
            Assert.Equal({"A=4", "A=2", "B=1"}, Wiersze(_Firma, "SELECT TrE_TwrKod, TrE_IloscJM FROM dbo.JK_Magazyn_Pom WHERE Oper = 'JanKow' AND Dok_Id = 1 ORDER BY TrE_Lp, TrE_IloscJM DESC").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0) & "=" & CDec(r(1)).ToString("0.##"))).ToArray)
        End Using
    End Sub

    ''' <summary>
    ''' Tekst dokumentu zmieniony bez Enter przy wybranym wierszu RO/1/2026: otwarty (przyciskiem albo F4)
    ''' jest RO/1/2026 i jego numer jest na etykietach, także po skanie; typ dokumentu (nie WZ) z niego.
    ''' </summary>
    <Fact>
    Public Sub Otwarcie_po_zmianie_tekstu_bez_Enter_pokazuje_numer_wybranego_dokumentu()
        ' The same scenario runs twice: once opening with the button, once with F4.
        For Each _F4 In {False, True}
            Using _Okna As New Okna_Dialogowe, _Forma = Zaloguj(Uruchom())
                Dim _DGV = Kontrolka(Of DataGridView)(_Forma, "DGV_WZ")
                _DGV.ClearSelection()
                _DGV.Rows(0).Selected = True
                Application.DoEvents()
                ' The document text box is changed without Enter, so the selected grid row must
                ' still decide which document opens.
                Kontrolka(Of TextBox)(_Forma, "TextBox_Dokument").Text = "WZ/2/2026"
                If _F4 Then Klawisz(_Forma, Keys.F4) Else Kontrolka(Of Button)(_Forma, "Button_Do_Wprowadzanie").PerformClick()
                Application.DoEvents()
                Dim _Elementy = Kontrolka(Of DataGridView)(_Forma, "DGV_WZ_ELEM")
                Assert.Equal("A=4/0", Pozycje(_Elementy)(0))
                Assert.Equal({"RO/1/2026", "RO/1/2026", "RO/1/2026"}, {"Label_Wybrany_Dokument", "Label_Zapis_Dokumentu", "Label_Wydr_dok"}.Select(Function(n) Kontrolka(Of Label)(_Forma, n).Text).ToArray)
                ' The static _Czy_Wz flag is read by reflection and is checked only in the button
                ' pass.
                If Not _F4 Then Assert.False(GetType(Global.JK_Magazyn.JK_Magazyn).Assembly.GetType("JK_Magazyn.Module_BarTender").GetField("_Czy_Wz").GetValue(Nothing))
                ' A scan after opening must leave the shown document number unchanged.
                Wpisz(_Elementy, "5900000000011" & vbCr)
                Assert.Equal("RO/1/2026", Kontrolka(Of Label)(_Forma, "Label_Wybrany_Dokument").Text)
            End Using
        Next
    End Sub

    ''' <summary>F4 otwiera dokument jak przycisk: zablokowany RO/2/2026 jest odrzucony, bez wiersza sesji.</summary>
    <Fact>
    Public Sub Otwarcie_klawiszem_F4_odmawia_zablokowanego_dokumentu()
        Using _Okna As New Okna_Dialogowe, _Forma = Zaloguj(Uruchom())
            Dim _DGV = Kontrolka(Of DataGridView)(_Forma, "DGV_WZ")
            _DGV.ClearSelection()
            _DGV.Rows(1).Selected = True
            Application.DoEvents()
            ' F4 goes through the form's KeyDown handler, not the button.
            Klawisz(_Forma, Keys.F4)
            Assert.Contains(_Okna.Komunikaty, Function(k) k.StartsWith("Komunikat1"))
            Assert.Equal("Dokument jest zablokowany !", Kontrolka(Of Label)(Forma("Komunikat1"), "Label_Opis").Text)
            Assert.False(Kontrolka(Of Panel)(_Forma, "Panel_Wprowadzanie_Danych").Visible)
            ' A refused document must not leave a session row in the program's header table.
            Assert.Empty(Wiersze(_Firma, "SELECT JK_Mag_ID FROM dbo.JK_Magazyn WHERE JK_Mag_DokID = 2").Rows)
        End Using
    End Sub

    Private Shared Function Skan(_Elem As Integer, _Twr As Integer) As String
        ' The result is "scanned+surplus" for one element and item of document 1, for example
        ' "7+3". An absent row gives "", and several rows would be joined with "/".
        Return String.Join("/", Wiersze(_Firma, "SELECT JK_Mag_Elem_Ilosc_Skan, JK_Mag_Elem_Ilosc_Skan_Nadwyzka FROM dbo.JK_Magazyn_Elem WHERE JK_Mag_Elem_DokID = 1 AND JK_Mag_Elem_ElemID = " & _Elem & " AND JK_Mag_Elem_TwrID = " & _Twr).Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0)).ToString("0.##") & "+" & CDec(r(1)).ToString("0.##")))
    End Function

    <Fact>
    Public Sub Skanowanie_EAN_z_przeliczeniem_jednostki_nadwyzka_skladnik_receptury_i_nieznany_kod()
        ' Z komunikatami głosowymi: nieznany kod jest też powiedziany.
        Using _Okna As New Okna_Dialogowe, _Forma = Zaloguj(Uruchom(False, New Dictionary(Of String, String) From {{"Komunikaty_Głosowe", "True"}}))
            Dim _Elementy = Otworz(_Forma, 0)
            ' One scan of the unit EAN counts one piece against the required 4, with no surplus.
            Wpisz(_Elementy, "5900000000011" & vbCr)
            Assert.Equal("1+0", Skan(1, 1))
            ' Karton = 6 szt.: 7 z 4 na dokumencie, nadwyżka 3.
            Wpisz(_Elementy, "5900000000028" & vbCr)
            ' 1 + 6 = 7 scanned against 4 required leaves a surplus of 7 − 4 = 3.
            Assert.Equal("7+3", Skan(1, 1))
            ' Składnik B liczy się na pozycji kompletu K (element 2), w jego jednostce.
            Wpisz(_Elementy, "5900000000035" & vbCr)
            Assert.Equal("1+0", Skan(2, 3))
            ' The dialog count is taken first, so the unknown code only has to add at least one
            ' more record.
            Dim _Ile As Integer = _Okna.Komunikaty.Count
            Wpisz(_Elementy, "5901234123457" & vbCr)
            Assert.True(_Okna.Komunikaty.Count > _Ile)
            ' The unknown code must not change any stored count.
            Assert.Equal("7+3", Skan(1, 1))
        End Using
    End Sub

    ''' <summary>Towar C (EAN 5900000000042) jest w kartotece, ale na żadnej pozycji RO/1/2026.</summary>
    <Fact>
    Public Sub Towar_spoza_dokumentu_liczony_jako_nadwyzka_i_usuwany_przed_zapisem()
        For Each _Zezwalaj In {"Tak", "Nie"}
            Using _Okna As New Okna_Dialogowe, _Forma = Zaloguj(Uruchom(False, New Dictionary(Of String, String) From {{"Zezwalaj na dodanie towaru spoza dokumentu <Tak/Nie>", _Zezwalaj}}))
                ' Item C is added after Uruchom because Uruchom empties the item tables.
                Sql(_Firma, "INSERT INTO CDN.Towary (Twr_TwrId, Twr_Kod, Twr_Nazwa, Twr_EAN, Twr_JM, Twr_Typ, Twr_Produkt) VALUES (5, 'C', 'Towar C', '5900000000042', 'szt.', 1, 0); INSERT INTO CDN.TwrEan (TwE_TwrID, TwE_EAN, TwE_JM, TwE_Domyslny) VALUES (5, '5900000000042', 'szt.', 1)")
                Dim _Elementy = Otworz(_Forma, 0)
                ' The ";2" suffix scans two pieces of A at once, which later shows as "2+0".
                Wpisz(_Elementy, "5900000000011;2" & vbCr)
                Wpisz(_Elementy, "5900000000042" & vbCr)
                Wpisz(_Elementy, "5900000000042" & vbCr)
                If _Zezwalaj = "Nie" Then
                    Assert.Equal("Brak takiego towaru !", Kontrolka(Of Label)(Forma("Komunikat1"), "Label_Opis").Text)
                    ' With the setting off, item C gets no row at all.
                    Assert.Equal("", Skan(-5, 5))
                    Continue For
                End If
                ' Jeden wiersz towaru C (element -5) z dwoma skanami jako nadwyżka, widoczny w tabeli.
                Assert.Equal("2+2", Skan(-5, 5))
                Assert.Contains("C=0/2", Pozycje(_Elementy))
                ' With the setting on, scanning an item that is not on the document shows no
                ' Komunikat1 dialog.
                Assert.DoesNotContain(_Okna.Komunikaty, Function(k) k.StartsWith("Komunikat1"))
                Kontrolka(Of Button)(_Forma, "Button_Zapis_Dokumentu").PerformClick()
                Application.DoEvents()
                Assert.Contains(_Okna.Komunikaty, Function(k) k.Contains("towary spoza dokumentu"))
                ' Saving removes the out-of-document row but keeps the document's own scans.
                Assert.Equal("", Skan(-5, 5))
                Assert.Equal("2+0", Skan(1, 1))
                ' After the removal notice the save still goes ahead, and the save panel is shown.
                Assert.True(Kontrolka(Of Panel)(_Forma, "Panel_Zapis_Dokumentu").Visible)
            End Using
        Next
    End Sub

    Private Shared Function Dokumenty_Koncowe() As String()
        ' Every header that is not of the source type 308 is listed as "type:contractor", in
        ' creation order.
        Return Wiersze(_Firma, "SELECT TrN_TypDokumentu, TrN_PodID FROM CDN.TraNag WHERE TrN_TypDokumentu <> 308 ORDER BY TrN_TrNID").Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0) & ":" & r(1))).ToArray
    End Function

    <Fact>
    Public Sub Zapis_i_zamkniecie_generuje_fakture_i_blokuje_dokument_a_w_DEMO_pomija_zmiany()
        Using _Okna As New Okna_Dialogowe
            ' The demo pass runs first, then the licensed one, under one dialog recorder.
            For Each _Demo In {True, False}
                Using _Forma = Zaloguj(Uruchom(Not _Demo))
                    Dim _Elementy = Otworz(_Forma, 0)
                    ' All four required pieces are scanned, so the save has no shortage.
                    Wpisz(_Elementy, "5900000000011;4" & vbCr)
                    Kontrolka(Of Button)(_Forma, "Button_Zapis_Dokumentu").PerformClick()
                    Application.DoEvents()
                    Kontrolka(Of Button)(_Forma, "Button_Zamknij_Dokument").PerformClick()
                    Application.DoEvents()
                    If _Demo Then
                        Assert.Empty(Dokumenty_Koncowe())
                        ' In demo mode no documents are generated, and the scan row is gone after
                        ' closing.
                        Assert.Equal("", Skan(1, 1))
                    Else
                        ' Kontrahent RO/1 ma NIP: faktura (302) z pozycjami RO, RO zostaje i jest zablokowany.
                        Assert.Equal({"302:1"}, Dokumenty_Koncowe())
                        ' The invoice copies every source line, the kit and the service included.
                        Assert.Equal({"A", "K", "KOSZT_WYSYLKI"}, Wiersze(_Firma, "SELECT TrE_TwrKod FROM CDN.TraElem INNER JOIN CDN.TraNag ON TrE_TrNId = TrN_TrNID WHERE TrN_TypDokumentu = 302 ORDER BY TrE_Lp").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString).ToArray)
                        Assert.Equal(1, CInt(Wiersze(_Firma, "SELECT JK_Mag_Blk_Blokada FROM dbo.JK_Magazyn_Blokada WHERE JK_Mag_Blk_DokID = 1").Rows(0)(0)))
                        ' The generator's static holder for the source document points at document
                        ' 1.
                        Assert.Equal("1", Global.JK_Magazyn.GenerujDokumenty.InPost_Dokument_RO.ID.ToString)
                    End If
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Reguła faktury: 1 - NIP kontrahenta (RO/2: brak NIP → paragon), 2 - atrybut FAKTURA = TAK;
    ''' z modyfikacją RO pozycje towarów biorą ilości zebrane, usługa z listy kodów zostaje.
    ''' </summary>
    <Theory>
    <InlineData("1", 2, "", "Nie", "305:2", "1")>
    <InlineData("2", 1, "TAK", "Nie", "302:1", "4;1;1")>
    <InlineData("2", 1, "", "Tak", "305:1", "3;1;1")>
    Public Sub Generowanie_dokumentow_wedlug_reguly_faktury_i_ilosci_zebranych(_Regula As String, _Dok As Integer, _Atrybut As String, _Modyfikuj As String, _Oczekiwany As String, _Ilosci As String)
        ' No login is needed: the generator is called directly under a licence, with the invoice
        ' rule and the modify-source setting taken from the theory row.
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(True, New Dictionary(Of String, String) From {{"Faktura VAT jeśli: 1 - jest nip; 2 - jest atrybut dokumentu", _Regula}, {"Czy modyfikować dokument źródłowy pozycjami 'klikniętymi' <Tak/Nie>", _Modyfikuj}})
            If _Atrybut <> "" Then Sql(_Firma, "INSERT INTO CDN.DokAtrybuty (DAt_TrNID, DAt_Kod, DAt_WartoscTxt) VALUES (" & _Dok & ", 'FAKTURA', '" & _Atrybut & "')")
            ' The scans are seeded directly: A with 3 of 4 scanned, and the service with 0 of 1,
            ' both marked as saved.
            Sql(_Firma, "INSERT INTO dbo.JK_Magazyn_Elem (JK_Mag_Elem_DokID, JK_Mag_Elem_ElemID, JK_Mag_Elem_TwrID, JK_Mag_Elem_Operator, JK_Mag_Elem_Ilosc_Dok, JK_Mag_Elem_Ilosc_Skan, JK_Mag_Elem_Zapisane) VALUES (1, 1, 1, 'JanKow', 4, 3, 1), (1, 3, 4, 'JanKow', 1, 0, 1)")
            ' The generator reads the document ID from this module field, so it must be set before
            ' the call.
            Global.JK_Magazyn.Module_JK_Magazyn._pom_DokumentID = _Dok
            Global.JK_Magazyn.GenerujDokumenty.GenerujDokumenty_BLAD = False
            Global.JK_Magazyn.GenerujDokumenty.Generuj_Dokumenty()
            Assert.False(Global.JK_Magazyn.GenerujDokumenty.GenerujDokumenty_BLAD)
            Assert.Equal({_Oczekiwany}, Dokumenty_Koncowe())
            ' For example, in the third row A takes its scanned 3, while the kit keeps its 1 and
            ' the listed service also keeps its 1, which gives "3;1;1".
            Assert.Equal(_Ilosci, String.Join(";", Wiersze(_Firma, "SELECT TrE_IloscJM FROM CDN.TraElem INNER JOIN CDN.TraNag ON TrE_TrNId = TrN_TrNID WHERE TrN_TypDokumentu <> 308 ORDER BY TrE_Lp").Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0)).ToString("0.##"))))
        End Using
    End Sub

    <Fact>
    Public Sub Blad_generowania_jest_zgloszony_flaga()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom(True)
            ' Document 99 has no header, so generation must fail.
            Global.JK_Magazyn.Module_JK_Magazyn._pom_DokumentID = 99
            Global.JK_Magazyn.GenerujDokumenty.GenerujDokumenty_BLAD = False
            Global.JK_Magazyn.GenerujDokumenty.Generuj_Dokumenty()
            Assert.True(Global.JK_Magazyn.GenerujDokumenty.GenerujDokumenty_BLAD)
            ' A failed run sets the flag and creates no documents.
            Assert.Empty(Dokumenty_Koncowe())
        End Using
    End Sub

    <Fact>
    Public Sub Import_z_kolektora_czyta_kody_jako_skany()
        Using _Okna As New Okna_Dialogowe, _Forma = Zaloguj(Uruchom())
            Otworz(_Forma, 0)
            ' The file is written to the current directory, which Uruchom set to the program's own
            ' folder.
            IO.File.WriteAllLines("kolektor.txt", {"5900000000011", "5900000000028"})
            ' Kolektor jest opcją licencji: w DEMO przycisk jest wyłączony; próba zaczyna się za tym sprawdzeniem.
            Dim _Przycisk = Kontrolka(Of Button)(_Forma, "Button_Kolektor")
            Assert.False(_Przycisk.Enabled)
            ' The button is enabled by hand so the import can run in demo mode.
            _Przycisk.Enabled = True
            _Przycisk.PerformClick()
            Application.DoEvents()
            ' Importing both codes gives the same 7+3 as scanning them by hand.
            Assert.Equal("7+3", Skan(1, 1))
            Assert.False(IO.File.Exists("dane.txt"))
            ' After the import no dane.txt exists, and the collector file is left empty, so the
            ' same codes are not read again.
            Assert.Equal("", IO.File.ReadAllText("kolektor.txt"))
        End Using
    End Sub

End Class
