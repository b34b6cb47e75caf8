Imports System.Reflection
Imports JK_Bibliotekax_4
Imports JK_Towary_Inf_Dodatkowe2

''' <summary>
''' Program 006 od startu (Form_Towary_Inf_Dodatkowe przez Ustal_Connection 005) przy zastępczym SQL
''' Server i zastępniku ERP: towary, definicje atrybutów, stanowisko sklepu i grupy wpisane do bazy
''' firmy; siatki wypełnia test tak, jak je wypełnia import arkusza.
''' </summary>
Public Class Form_Towary_Inf_Dodatkowe_Tests

    ''' <summary>
    ''' Database name shared by the seeding in Uruchom and the reads in Wartosci, so what the test
    ''' inserts and what it checks are in the same company database.
    ''' </summary>
    Private Const _Firma As String = "CDN_Firma_Towary"

    ''' <summary>
    ''' Empties every table the save can touch and seeds fixed rows: products 1 KUBEK and 2 TALERZ,
    ''' attribute definition 5 WAGA with DeA_CzyKod 1, shop station 3, and group 7 NACZYNIA under
    ''' root group 0. The assertions below depend on these ids; for example, the saved attribute
    ''' must carry TwA_DeAId 5 and the description must carry eSklep id 3.
    ''' </summary>
    Private Shared Function Uruchom() As Form_Towary_Inf_Dodatkowe
        Ustawienia(_Firma, "Firma_Towary")
        ' The DELETE statements come before the INSERT statements in the same batch, so rows left
        ' by an earlier test cannot collide with the seeded ids.
        Sql(_Firma, "DELETE FROM CDN.Towary; DELETE FROM CDN.TwrJMZ; DELETE FROM CDN.TwrEan; DELETE FROM CDN.TwrAtrybuty; DELETE FROM CDN.TwrJezykObcy; DELETE FROM CDN.DefAtrybuty; DELETE FROM CDN.eSklepStanowiska; DELETE FROM CDN.TwrGrupy; " &
            "INSERT INTO CDN.Towary (Twr_TwrId, Twr_Kod, Twr_Nazwa) VALUES (1, 'KUBEK', 'Kubek'), (2, 'TALERZ', 'Talerz'); " &
            "INSERT INTO CDN.DefAtrybuty (DeA_DeAId, DeA_Kod, DeA_Format, DeA_CzyKod) VALUES (5, 'WAGA', 2, 1); " &
            "INSERT INTO CDN.eSklepStanowiska (ESS_ESSId, ESS_Nazwa, ESS_Nieaktywny) VALUES (3, 'Sklep', 0); " &
            "INSERT INTO CDN.TwrGrupy (TwG_GIDTyp, TwG_GIDNumer, TwG_GrOTyp, TwG_GrONumer, TwG_Kod, TwG_Nazwa) VALUES (-16, 0, -16, 0, 'Grupy', 'Grupy'), (-16, 7, -16, 0, 'NACZYNIA', 'Naczynia')")
        ' The working directory is captured before the form is built and restored right after, so
        ' later relative paths still resolve against the test directory if construction moves it.
        Dim _Katalog As String = Environment.CurrentDirectory
        Dim _Forma As New Form_Towary_Inf_Dodatkowe
        Environment.CurrentDirectory = _Katalog
        ' Show followed by DoEvents lets the form's load handling and pending messages run before
        ' any control is inspected.
        _Forma.Show()
        Application.DoEvents()
        Return _Forma
    End Function

    ''' <summary>A row as the import adds it: the OK image first, then the values.</summary>
    Private Shared Sub Dodaj(_Forma As Form, _Siatka As String, ParamArray _Wartosci() As Object)
        ' The resource property is found with BindingFlags.NonPublic and read with a Nothing
        ' target because it is static and not public; the same image object goes into the first
        ' cell, as the import puts it there.
        Dim _Obraz As Object = GetType(Form_Towary_Inf_Dodatkowe).Assembly.GetType("JK_Towary_Inf_Dodatkowe2.My.Resources.Resources").GetProperty("ZAPISZ_OK_16x16", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        ' The image is prepended, so every row is the image followed by the caller's values in
        ' column order; the first value in these tests is -1, or 7 for a group row.
        Kontrolka(Of DataGridView)(_Forma, _Siatka).Rows.Add({_Obraz}.Concat(_Wartosci).ToArray)
    End Sub

    ''' <summary>
    ''' Joins each result row's columns with "|" so a whole row compares as one string, e.g. TwrJMZ
    ''' gives "1|opak|6.5|1". A NULL column joins as an empty string, which is where the runs of
    ''' "||" in later checks come from.
    ''' </summary>
    Private Shared Function Wartosci(_Zapytanie As String) As String()
        Return Wiersze(_Firma, _Zapytanie).Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray
    End Function

    ''' <summary>
    ''' The button is enabled first because PerformClick raises no Click on a disabled button, and
    ''' filling grids directly may leave it disabled.
    ''' </summary>
    Private Shared Sub Zapisz(_Forma As Form)
        Dim _Przycisk = Kontrolka(Of Button)(_Forma, "Button_Zapisz")
        _Przycisk.Enabled = True
        _Przycisk.PerformClick()
    End Sub

    <Fact>
    Public Sub Start_z_zakladkami_ustawieniami_arkuszy_i_sciezkami_grup()
        ' A fresh start has eight tabs in fixed order, group-sheet settings already in the
        ' registry, and Save disabled because nothing has been loaded.
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom()
            Assert.Equal({"Podstawowe", "Jednostki miary", "Kody kreskowe", "Atrybuty", "Opisy", "Pozycjonowanie", "Języki (nazwy/opisy)", "Grupy towarowe"},
                         Kontrolka(Of TabControl)(_Forma, "TabControl1").TabPages.Cast(Of TabPage).Select(Function(t) t.Text).ToArray)
            Assert.Equal("Grupy", JK_Rejestry.Rejestr_Odczytaj("Arkusz Grupy", False))
            Assert.Equal("Twr_Kod;Twr_Kod#Grupa;Grupa", JK_Rejestry.Rejestr_Odczytaj("Arkusz Grupy - kolumny", False))
            ' With argument 0 the group path is built from codes: root "Grupy" plus child code
            ' NACZYNIA gives "Grupy\NACZYNIA".
            Assert.Equal({"0|Grupy", "7|Grupy\NACZYNIA"}, Wartosci("SELECT GIDNumer, sciezka FROM dbo.JK_fnTwrGrupy(0) ORDER BY GIDNumer"))
            ' With argument 1 the same group's path uses names instead, giving "Grupy\Naczynia".
            Assert.Equal({"7|Grupy\Naczynia"}, Wartosci("SELECT GIDNumer, sciezka FROM dbo.JK_fnTwrGrupy(1) WHERE GIDNumer = 7"))
            Assert.False(Kontrolka(Of Button)(_Forma, "Button_Zapisz").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Zapis_zaznaczonych_wierszy_do_bazy_ERP_a_w_DEMO_odmowa()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom()
            ' The conversion factor is entered with a decimal comma, "6,5", and the TwrJMZ check
            ' expects it stored as the number 6.5.
            Dodaj(_Forma, "DGV_JM", -1, "KUBEK", "Kubek", "opak", "6,5", "1")
            Dodaj(_Forma, "DGV_EAN", -1, "KUBEK", "Kubek", "5901234123457", "szt", True)
            Dodaj(_Forma, "DGV_Atrybuty", -1, "KUBEK", "Kubek", "WAGA", "0,25")
            Dodaj(_Forma, "DGV_Opisy", -1, "Sklep", "angielski", "KUBEK", "Kubek", "<b>Mug</b>", "<p>Mug</p>")
            Dodaj(_Forma, "DGV_Jezyki", -1, "niemiecki", "KUBEK", "Becher", "Ein Becher")
            Dodaj(_Forma, "DGV_Grupy", 7, "Grupy\NACZYNIA", "KUBEK", "Kubek")
            Dim _Przycisk = Kontrolka(Of Button)(_Forma, "Button_Zapisz")

            ' Demo mode is on after start-up; in demo mode the save only shows the refusal and
            ' TwrJMZ stays empty.
            Assert.True(Module_JK_Licencja._Czy_Wersja_Demo)
            Zapisz(_Forma)
            Assert.Contains(_Okna.Komunikaty, Function(k) k.Contains("Dane NIE zostaną zapisane!"))
            Assert.Empty(Wartosci("SELECT * FROM CDN.TwrJMZ"))

            ' Leaving demo mode and setting licence version 1 lets every grid, attributes
            ' included, reach the database.
            Module_JK_Licencja._Czy_Wersja_Demo = False
            Module_JK_Licencja._Licencja_WersjaNr = 1
            ' The save may change the working directory, so it is restored in Finally even when
            ' the save throws.
            Dim _Katalog As String = Environment.CurrentDirectory
            Try
                Zapisz(_Forma)
            Finally
                Environment.CurrentDirectory = _Katalog
            End Try
            ' A completed save disables Save again.
            Assert.False(_Przycisk.Enabled)
            Assert.Equal({"1|opak|6.5|1"}, Wartosci("SELECT TwJZ_TwrID, TwJZ_JM, CAST(TwJZ_JMPrzelicznikL AS NVARCHAR(20)), CAST(TwJZ_JMPrzelicznikM AS NVARCHAR(20)) FROM CDN.TwrJMZ"))
            Assert.Equal({"1|5901234123457|szt|1"}, Wartosci("SELECT TwE_TwrID, TwE_EAN, TwE_JM, TwE_Domyslny FROM CDN.TwrEan"))
            ' Expected TwrAtrybuty row: definition 5, product 1, text "0.25" from "0,25",
            ' TwA_CzyKod 1 as in the seeded definition, and Lp 1 because KUBEK had no attributes
            ' yet.
            Assert.Equal({"5|1|0.25|1|1"}, Wartosci("SELECT TwA_DeAId, TwA_TwrId, TwA_WartoscTxt, TwA_CzyKod, TwA_Lp FROM CDN.TwrAtrybuty"))
            ' Trailing "||" is cut because NULL columns join as empty strings. The description row
            ' ends "<p>Mug</p>|||" and becomes "<p>Mug</p>|". The language row, for language 3
            ' with eSklep 0, carries only the plain name and description.
            Assert.Equal({"1|3|2|<b>Mug</b>|<p>Mug</p>|", "1|0|3||||Becher|Ein Becher"},
                         Wartosci("SELECT TwrJ_TwrID, TwrJ_eSklepID, TwrJ_JezykID, TwrJ_NazwaHTML, TwrJ_OpisHTML, TwrJ_MetaTytul, TwrJ_Nazwa, TwrJ_Opis FROM CDN.TwrJezykObcy ORDER BY TwrJ_JezykID").Select(Function(s) If(s.EndsWith("||"), s.Substring(0, s.Length - 2), s)).ToArray)
            ' The product's group entry: TwG_GIDTyp 16, product id 1, parent -16/7 from the grid's
            ' group 7, with the product's code and name.
            Assert.Equal({"16|1|-16|7|KUBEK|Kubek"}, Wartosci("SELECT TwG_GIDTyp, TwG_GIDNumer, TwG_GrOTyp, TwG_GrONumer, TwG_Kod, TwG_Nazwa FROM CDN.TwrGrupy WHERE TwG_GIDTyp = 16"))
            ' Dziennik zapisu opisów podaje kod towaru, nie język.
            Assert.DoesNotContain(Wartosci("SELECT STAT_Komunikat FROM JK_STAT"), Function(k) k.Contains("angielski"))
        End Using
    End Sub

    <Fact>
    Public Sub Odswiez_pyta_o_niezapisane_dane_i_wczytuje_siatki_od_nowa()
        Dim _Start As Form_Towary_Inf_Dodatkowe
        ' Only start-up runs inside Okna_Dialogowe. The refresh runs after it is disposed, and its
        ' modal windows are closed by the timer below.
        Using _Okna As New Okna_Dialogowe
            _Start = Uruchom()
        End Using
        Using _Forma = _Start
            Dodaj(_Forma, "DGV_JM", -1, "KUBEK", "Kubek", "opak", "6", "1")
            Dodaj(_Forma, "DGV_Grupy", 7, "Grupy\NACZYNIA", "KUBEK", "Kubek")
            Kontrolka(Of Button)(_Forma, "Button_Zapisz").Enabled = True
            Dim _Komunikaty As New List(Of String), _Dialogi As Integer = 0
            ' The question is answered "Nie", the workbook dialog is cancelled.
            Using _Timer As New Timer With {.Interval = 200}
                AddHandler _Timer.Tick, Sub()
                                            For Each _Okno As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
                                                ' The question window's text is recorded and
                                                ' answered No. Any other modal window is counted and
                                                ' cancelled, and setting DialogResult closes it.
                                                If _Okno.Name = "JK_Form_Komunikat" Then
                                                    _Komunikaty.Add(_Okno.Controls.Find("Label1", True)(0).Text)
                                                    _Okno.DialogResult = DialogResult.No
                                                Else
                                                    _Dialogi += 1
                                                    _Okno.DialogResult = DialogResult.Cancel
                                                End If
                                            Next
                                        End Sub
                _Timer.Start()
                ' The click returns only after every modal window it opened has been closed by the
                ' timer.
                Kontrolka(Of Button)(_Forma, "Button_Odswiez").PerformClick()
            End Using
            Assert.Contains(_Komunikaty, Function(k) k.Contains("Istnieją nie zapisane dane!"))
            ' Exactly one non-question dialog must appear. After No and Cancel the grids are
            ' cleared, Save is disabled and nothing was written.
            Assert.Equal(1, _Dialogi)
            Assert.Equal(0, Kontrolka(Of DataGridView)(_Forma, "DGV_JM").Rows.Count)
            Assert.Equal(0, Kontrolka(Of DataGridView)(_Forma, "DGV_Grupy").Rows.Count)
            Assert.False(Kontrolka(Of Button)(_Forma, "Button_Zapisz").Enabled)
            Assert.Empty(Wartosci("SELECT * FROM CDN.TwrJMZ"))
        End Using
    End Sub

    <Fact>
    Public Sub Zakladka_i_zapis_atrybutow_tylko_z_licencja()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom()
            Dim _Zakladki = Kontrolka(Of TabControl)(_Forma, "TabControl1")
            ' With licence version 0, selecting tab 3 (Atrybuty) shows the licence message and the
            ' selection ends on tab 1.
            Module_JK_Licencja._Licencja_WersjaNr = 0
            _Zakladki.SelectedIndex = 3
            Application.DoEvents()
            Assert.Contains(_Okna.Komunikaty, Function(k) k.Contains("Twoja licencja nie zawiera importu atybutów!"))
            Assert.Equal(1, _Zakladki.SelectedIndex)

            Module_JK_Licencja._Czy_Wersja_Demo = False
            Dodaj(_Forma, "DGV_Atrybuty", -1, "KUBEK", "Kubek", "WAGA", "1")
            Dim _Katalog As String = Environment.CurrentDirectory
            Try
                Zapisz(_Forma)
            Finally
                Environment.CurrentDirectory = _Katalog
            End Try
            ' Even outside demo mode, a version-0 licence saves no attributes.
            Assert.Empty(Wartosci("SELECT * FROM CDN.TwrAtrybuty"))

            ' With version 1 the same tab selection is kept.
            Module_JK_Licencja._Licencja_WersjaNr = 1
            _Zakladki.SelectedIndex = 3
            Assert.Equal(3, _Zakladki.SelectedIndex)
        End Using
    End Sub

    ''' <summary>
    ''' Reguły zapisu: nazwa obca produktu w danym języku jest poprawiana, nie dublowana; atrybuty
    ''' towaru numerowane po jego najwyższym Lp, a pierwszy atrybut towaru dostaje 1.
    ''' </summary>
    <Fact>
    Public Sub Nazwy_obce_poprawiane_a_atrybuty_numerowane_na_towar()
        Using _Okna As New Okna_Dialogowe, _Forma = Uruchom()
            Module_JK_Licencja._Czy_Wersja_Demo = False
            Module_JK_Licencja._Licencja_WersjaNr = 1
            ' KUBEK already has an attribute with Lp 3, so its new one gets 3 + 1 = 4. TALERZ has
            ' none, so its attribute gets 1.
            Sql(_Firma, "INSERT INTO CDN.TwrAtrybuty (TwA_DeAId, TwA_TwrId, TwA_WartoscTxt, TwA_Lp) VALUES (5, 1, '1', 3)")
            Dodaj(_Forma, "DGV_Jezyki", -1, "niemiecki", "KUBEK", "Becher", "")
            Dodaj(_Forma, "DGV_Atrybuty", -1, "KUBEK", "Kubek", "WAGA", "2")
            Dodaj(_Forma, "DGV_Atrybuty", -1, "TALERZ", "Talerz", "WAGA", "3")
            Dim _Katalog As String = Environment.CurrentDirectory
            Try
                Zapisz(_Forma)
                ' Clearing the attribute grid keeps the second save from adding attributes again;
                ' only the language row is saved a second time.
                Kontrolka(Of DataGridView)(_Forma, "DGV_Atrybuty").Rows.Clear()
                ' Cell 4 is the name (image, -1, language, code, name), so "Becher" becomes
                ' "Tasse". The single expected row shows it was updated, not duplicated.
                Kontrolka(Of DataGridView)(_Forma, "DGV_Jezyki").Rows(0).Cells(4).Value = "Tasse"
                Zapisz(_Forma)
            Finally
                Environment.CurrentDirectory = _Katalog
            End Try
            Assert.Equal({"3|Tasse"}, Wartosci("SELECT TwrJ_JezykID, TwrJ_Nazwa FROM CDN.TwrJezykObcy"))
            Assert.Equal({"1|1|3", "1|2|4", "2|3|1"}, Wartosci("SELECT TwA_TwrId, TwA_WartoscTxt, TwA_Lp FROM CDN.TwrAtrybuty ORDER BY TwA_TwrId, TwA_Lp"))
        End Using
    End Sub

End Class
