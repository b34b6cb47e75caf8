' Sets up the warehouse form when it loads and handles the refresh-interval menu, closing a
' document and closing the form. Load reads the licence and many registry settings into shared
' fields, stacks the work panels so only the login panel shows, restores persisted view options
' and adds extra grid columns from registry lists. The six refresh handlers and Load share the
' status item named "Odswiez" and the "Odswiezanie" registry key, so a chosen interval is shown
' and restored on the next start. Closing a document saves or discards it depending on the demo
' flag, then moves to the print panel.
Imports JK_Bibliotekax_4.JK_Rejestry
Imports JK_Bibliotekax_4.Module_JK_Funkcje
Imports JK_Bibliotekax_4.Module_JK_Licencja

Partial Public Class JK_Magazyn
    Inherits JK_Bibliotekax_4.Form_Pusta

    '-Zmienne

    '-Metody
    Private Sub JK_Magazyn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The demo flag is read once here and later decides both the title suffix and whether
        ' closing a document saves or discards changes.
        demo = _Czy_Wersja_Demo

        ' Builds a title such as "Magazyn [X ver.1.2.0.0]", with "  wersja demo" appended only
        ' when demo is True.
        Me.Text = "Magazyn [" & _Licencja_Wersja & " ver." & My.Application.Info.Version.ToString & "]" & IIf(demo, "  wersja demo", "")


        Me.SS_Dolny.Visible = True
        '-SS_Dolny - element dolny
        '-Data
        Dim o_Data As Object = Me.SS_Dolny.Items.Add("Data")
        ' The name is the key for later lookups in the Items collection, so it must stay unique in
        ' the strip.
        o_Data.Name = "Data"
        o_Data.Enabled = False
        '- Odśwież
        Dim o_Odswiez As Object = Me.SS_Dolny.Items.Add("Odśwież co 10 sekund", My.Resources.Resources.Piorun_16x16, AddressOf TSS_Odswiez_10s_Click)
        ' Every Items("Odswiez") lookup in this file depends on this name, so renaming it breaks
        ' Load and all six interval handlers.
        o_Odswiez.Name = "Odswiez"

        '-Konfiguracja
        Me.SS_Dolny.Items.Add("", My.Resources.Resources.KONFIGURACJA_16x16, AddressOf KonfiguracjaToolStripMenuItem_Click)

        ' Runs the clock handler once now so its output appears before the timer first fires.
        Call Timer_DataGodzina_Tick(sender, e)

        '-Pobiera informacje do rejestru
        _Pozwalaj_Na_Nadwyzki = Rejestr_Odczytaj("Pozwalaj na nadwyżki <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        _Zezwalaj_Na_Towar_Spoza_Dokumentu = Rejestr_Odczytaj("Zezwalaj na dodanie towaru spoza dokumentu <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        _Dodatkowy_filtr_dokumentow_RO = Rejestr_Odczytaj("Dodatkowy filtr dokumentów RO", False).ToString.Trim
        _Dodatkowy_filtr_dokumentow_ZD = Rejestr_Odczytaj("Dodatkowy filtr dokumentów ZD", False).ToString.Trim
        _Ilosc_pozycji_towaru_na_etykiecie_na_karton = Rejestr_Odczytaj("Ilość pozycji towaru na etykiecie na karton", False)
        _Czy_drukowac_etykiete_na_karton_z_pozycjami_towaru = Rejestr_Odczytaj("Czy drukować etykietę na karton z pozycjami towaru <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        _Pokaz_przycisk_Zamknij_karton_i_wydrukuj_etykiete_kartonu = Rejestr_Odczytaj("Pokaż przycisk Zamknij karton i wydrukuj etykietę kartonu <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"
        ' This comparison, and several below, skip Trim, so a value stored as "Tak " compares as
        ' No here.
        _EAN_Towaru_Wybiera_Dok = Rejestr_Odczytaj("Czy EAN towaru wybiera dokument <Tak/Nie>", False).ToString.ToUpper = "TAK"
        _Dokument_1_maska = Rejestr_Odczytaj("Dokument 1 maska", False).ToString.ToUpper
        _Dokument_2_maska = Rejestr_Odczytaj("Dokument 2 maska", False).ToString.ToUpper
        _Waga_paczki_kg = Rejestr_Odczytaj("Waga paczki [kg]", False)
        _Czytaj_z_atrybutow_Allegro = Rejestr_Odczytaj("Czytaj z atrybutów Allegro <Tak/Nie>", False).ToString.ToUpper = "TAK"
        _Sciezka_do_folderu_eksportu_plikow_GLS = Rejestr_Odczytaj("Scieżka do folderu eksportu plików GLS", False)
        _UTF_8_z_BOM = Rejestr_Odczytaj("UTF-8 z BOM <Tak/Nie>", False).ToString.ToUpper = "TAK"
        _Windows_1250 = Rejestr_Odczytaj("Windows-1250 <Tak/Nie>", False).ToString.ToUpper = "TAK"
        _UTF_8_Base64 = Rejestr_Odczytaj("UTF-8 + Base64 <Tak/Nie>", False).ToString.ToUpper = "TAK"
        _Nazwa_formy_platnosci_za_pobraniem = Rejestr_Odczytaj("Nazwa formy płatności za pobraniem", False).ToString.ToUpper
        _Pole_TraNag_z_NrRef = Rejestr_Odczytaj("Pole TraNag z NrRef", False).ToString.Trim
        _Pole_TraNag_z_giKontakt = Rejestr_Odczytaj("Pole TraNag z giKontakt", False).ToString.Trim
        _Kod_atrybutu_z_informacja_czy_forma_platnosci_to_gotowka = Rejestr_Odczytaj("Kod atrybutu z informacją czy forma płatności to gotówka", False).ToString.ToUpper.Trim
        _Kod_atrybutu_z_informacja_o_sposobie_dostawy = Rejestr_Odczytaj("Kod atrybutu z informacją o sposobie dostawy", False).ToString.ToUpper.Trim
        ' The result is inverted: a stored "Tak" gives False and anything else, including an empty
        ' value, gives True.
        _Stala_ilosc_Paczek_GLS = Not (Rejestr_Odczytaj("Stała ilość Paczek GLS (1 paczka) <Tak/Nie>", False).ToString.ToUpper = "TAK")
        _Kod_atrybutu_zamiennika_towaru = Rejestr_Odczytaj("Kod atrybutu zamiennika towaru", False).ToString.ToUpper
        _Kod_atrybutu_indeksu_obcego = Rejestr_Odczytaj("Kod atrybutu indeksu obcego", False).ToString.ToUpper
        _Wydruk_etykiet_na_ZEBRA = Rejestr_Odczytaj("Wydruk etykiet na ZEBRA <Tak/Nie>", False).ToString.Trim.ToUpper = "TAK"

        '-Panele
        Panel_Wylogowanie.Visible = False
        ' All six panels are hidden first and then docked to Fill, so they overlap fully and
        ' whichever one is made visible covers the form.
        Panel_Wydruki.Visible = False
        Panel_Wybor_Dokumentu.Visible = False
        Panel_Wprowadzanie_Danych.Visible = False
        Panel_Zapis_Dokumentu.Visible = False
        Panel_Logowanie.Visible = False


        Panel_Wydruki.Dock = DockStyle.Fill
        Panel_Logowanie.Dock = DockStyle.Fill
        Panel_Wylogowanie.Dock = DockStyle.Fill
        Panel_Wybor_Dokumentu.Dock = DockStyle.Fill
        Panel_Wprowadzanie_Danych.Dock = DockStyle.Fill
        Panel_Zapis_Dokumentu.Dock = DockStyle.Fill

        '-Odświerzanie
        If Not Rejestr_Czy_jest("Odswiezanie", False) Then
            Rejestr_Zapisz("Odswiezanie", 10000, False)
            Timer_Odswiez.Interval = 10000
            Me.SS_Dolny.Items("Odswiez").Text = "Odśwież " & TSS_Odswiez_10s.Text
        Else
            ' A stored 15000 sets a 15-second timer and the label from TSS_Odswiez_15s; a value
            ' not listed in the Select Case still sets the interval but leaves the label text from
            ' its creation.
            Timer_Odswiez.Interval = Rejestr_Odczytaj("Odswiezanie", False)
            Select Case Timer_Odswiez.Interval
                Case 10000
                    Me.SS_Dolny.Items("Odswiez").Text = "Odśwież " & TSS_Odswiez_10s.Text
                Case 15000
                    Me.SS_Dolny.Items("Odswiez").Text = "Odśwież " & TSS_Odswiez_15s.Text
                Case 30000
                    Me.SS_Dolny.Items("Odswiez").Text = "Odśwież " & TSS_Odswiez_30s.Text
                Case 60000
                    Me.SS_Dolny.Items("Odswiez").Text = "Odśwież " & TSS_Odswiez_1m.Text
                Case 120000
                    Me.SS_Dolny.Items("Odswiez").Text = "Odśwież " & TSS_Odswiez_2m.Text
                Case 300000
                    Me.SS_Dolny.Items("Odswiez").Text = "Odśwież " & TSS_Odswiez_5m.Text
            End Select

        End If
        '-Do realizcji
        UkryjZakończoneToolStripMenuItem.Checked = IIf(Rejestr_Odczytaj("Zakonczone", False), True, False)
        PokazujTylkoMojeINieRozpoczęteToolStripMenuItem.Checked = IIf(Rejestr_Odczytaj("Moje", False), True, False)
        '-Koloruj
        If Rejestr_Czy_jest("Koloruj", False) Then
            KolorujWierszeWTabelachToolStripMenuItem.Checked = IIf(Rejestr_Odczytaj("Koloruj", False), True, False)
        Else
            Rejestr_Zapisz("Koloruj", True, False)
            KolorujWierszeWTabelachToolStripMenuItem.Checked = True
        End If
        '-Komunikaty_Głosowe
        If Rejestr_Czy_jest("Komunikaty_Głosowe", False) Then
            KomunikatyGłosoweToolStripMenuItem.Checked = IIf(Rejestr_Odczytaj("Komunikaty_Głosowe", False), True, False)
        Else
            Rejestr_Zapisz("Komunikaty_Głosowe", True, False)
            KomunikatyGłosoweToolStripMenuItem.Checked = True
        End If

        '-Faktura VAT jeśli: 1 - jest nip; 2 - jest atrybut dokumentu
        GenerujDokumenty._Faktura_ATR_NIP = Rejestr_Odczytaj("Faktura VAT jeśli: 1 - jest nip; 2 - jest atrybut dokumentu", False).ToString.Trim

        '-Klawiatura numeryczna <F - jako klawisze F / N - normalne działanie>
        _Klawiatura_Numeryczna = Rejestr_Odczytaj("Klawiatura numeryczna <F - jako klawisze F / N - normalne działanie>", False).ToString.Trim.ToUpper = "N"

        '-Wydruki ZEBRA
        ZEBRA_czekaj_miedzy_etykietami = Rejestr_Odczytaj("Czekaj między etykietami (w milisekundach)", False)
        ZEBRA_sciezka_do_drukarki = Rejestr_Odczytaj("Ścieżka do drukarki ZEBRA", False).ToString.Trim
        ZEBRA_sciezka_do_etykiet = Rejestr_Odczytaj("Ścieżka do etykiet", False).ToString.Trim
        ZEBRA_nazwa_etykiety = Rejestr_Odczytaj("Nazwa etykiet", False).ToString.Trim
        ZEBRA_nazwa_etykiety_Karton = Rejestr_Odczytaj("Nazwa etykiety Karton", False).ToString.Trim
        ZEBRA_ceny_cale_ile_po_przecinku = Rejestr_Odczytaj("Do ilu miejsc po przecinku zaokrąglać ceny całe", False)
        ZEBRA_Ile_znakow_w_lini = Rejestr_Odczytaj("Ile znaków w lini", False)
        ZEBRA_Czy_Ogonki = Rejestr_Odczytaj("Czy ogonki", False).ToString.ToUpper.Trim

        '-TImer
        Me.Timer_Odswiez.Enabled = False
        Me.Timer_DataGodzina.Enabled = True
        '-Logowanie
        Panel_Logowanie.Visible = True
        Panel_L_Logowanie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny31

        ' Buttons are enabled by licence options; the original-EAN button simply mirrors the EAN
        ' button, so both follow options 1 or 2.
        Me.Button_Kolektor.Enabled = JK_Licencja_Oddaj_Opcje(3, 5)
        Me.Button_Drukuj_EAN.Enabled = JK_Licencja_Oddaj_Opcje(1, 5) Or JK_Licencja_Oddaj_Opcje(2, 5)
        Me.Button_Drukuj_EAN_ORYG.Enabled = Me.Button_Drukuj_EAN.Enabled
        Me.Button_Wydruk1.Enabled = False
        Me.Button_Wydruk2.Enabled = False
        Me.Button_Wydruk3.Enabled = False
        Me.Button_Wydruk4.Enabled = False
        Me.Button_Drukuj_Dok.Enabled = False


        ' A size that cannot be converted, or one that is not positive, makes the Font constructor
        ' throw; the grid then keeps its previous font and oo is called.
        Try
            DGV_WZ.RowsDefaultCellStyle.Font = New Font("Times New Roman", Rejestr_Odczytaj("Wielkość czcionki dla tabeli dokumentów", False), FontStyle.Regular)
        Catch ex As Exception
            oo()
        End Try

        Try
            DGV_WZ_ELEM.RowsDefaultCellStyle.Font = New Font("Times New Roman", Rejestr_Odczytaj("Wielkość czcionki dla tabeli towarów", False), FontStyle.Regular)
        Catch ex As Exception
            oo()
        End Try

        '-czytanie kolumn z rejestu
        Dim r_ As Integer = 3
        For Each s_ As String In Rejestr_Odczytaj("Kolumny w tabeli dokumentów", False).ToString.Split(";")
            ' An entry without a comma, including the single empty entry of an empty setting,
            ' makes s(1) throw, and nothing here catches it.
            Dim s As String() = s_.Split(",")
            Kol_Dok = Kol_Dok & " , " & s(0)
            Dim j As New System.Windows.Forms.DataGridViewTextBoxColumn
            j.Name = "DGV_WZ_dod_" & s(0)
            ' DataPropertyName binds the column to the field of the same name, and the field is
            ' also added to Kol_Dok.
            j.DataPropertyName = s(0)
            j.HeaderText = s(1)
            j.DefaultCellStyle = DGV_WZ.DefaultCellStyle
            j.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DGV_WZ.Columns.Insert(r_, j)
            r_ = r_ + 1
        Next

        ' Goods-grid extra columns start at index 10 and are also collected into Kol_Elem.
        r_ = 10
        For Each s_ As String In Rejestr_Odczytaj("Kolumny w tabeli towarów", False).ToString.Split(";")
            Dim s As String() = s_.Split(",")
            Kol_Elem = Kol_Elem & " , " & s(0)
            Dim j As New System.Windows.Forms.DataGridViewTextBoxColumn
            j.Name = "DGV_WZ_ELEM_dod_" & s(0)
            j.DataPropertyName = s(0)
            j.HeaderText = s(1)
            j.DefaultCellStyle = DGV_WZ.DefaultCellStyle
            j.AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            DGV_WZ_ELEM.Columns.Insert(r_, j)
            r_ = r_ + 1
        Next

        'Czy kolumna zamiennika jest widoczna <Tak/Nie>
        '       Czy kolumna Nr Art. jest widoczna <Tak/Nie>
        '      Czy kolumna Operator jest widoczna <Tak/Nie>


        If Not Rejestr_Odczytaj("Czy kolumna zamiennika jest widoczna <Tak/Nie>", False).ToString.ToUpper.Trim = "TAK" Then
            Me.DGV_WZ_ELEM.Columns("DGV_WZ_ELEM_EAN2").Visible = False
        End If

        If Not Rejestr_Odczytaj("Czy kolumna Nr Art. jest widoczna <Tak/Nie>", False).ToString.ToUpper.Trim = "TAK" Then
            Me.DGV_WZ_ELEM.Columns("DGV_WZ_ELEM_NR_ART").Visible = False
        End If

        If Not Rejestr_Odczytaj("Czy kolumna Operator jest widoczna <Tak/Nie>", False).ToString.ToUpper.Trim = "TAK" Then
            Me.DGV_WZ_ELEM.Columns("DGV_WZ_ELEM_OPER").Visible = False
        End If

        If Not Rejestr_Odczytaj("Czy kolumna 'Dzwonek' jest widoczna <Tak/Nie>", False).ToString.ToUpper.Trim = "TAK" Then
            Me.DGV_WZ.Columns("DGV_WZ_Przeterminowany").Visible = False
        End If

        '-Generuj Dokumenty
        GenerujDokumenty._Kody_Uslug = Rejestr_Odczytaj("Lista kodów usług <'USL1','KOSZT_WYSYLKI', ... ,'Transport'>", False).ToString.ToUpper

        ' Read last; Button_Zamknij_Dokument checks it to go straight on to document selection.
        _Czy_full_automat = Rejestr_Odczytaj("Czy full automat <Tak/Nie>", False).ToString.ToUpper = "TAK"

    End Sub


    ''' <summary>
    ''' Each interval handler sets the timer, relabels the "Odswiez" item from the menu item's own
    ''' text and persists the value so Load restores it.
    ''' </summary>
    Private Sub TSS_Odswiez_10s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSS_Odswiez_10s.Click
        Timer_Odswiez.Interval = 10000
        Me.SS_Dolny.Items("Odswiez").Text = "Odśwież " & TSS_Odswiez_10s.Text
        Rejestr_Zapisz("Odswiezanie", Timer_Odswiez.Interval, False)
    End Sub

    Private Sub TSS_Odswiez_15s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSS_Odswiez_15s.Click
        Timer_Odswiez.Interval = 15000
        Me.SS_Dolny.Items("Odswiez").Text = "Odśwież " & TSS_Odswiez_15s.Text
        Rejestr_Zapisz("Odswiezanie", Timer_Odswiez.Interval, False)
    End Sub

    Private Sub TSS_Odswiez_30s_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSS_Odswiez_30s.Click
        Timer_Odswiez.Interval = 30000
        Me.SS_Dolny.Items("Odswiez").Text = "Odśwież " & TSS_Odswiez_30s.Text
        Rejestr_Zapisz("Odswiezanie", Timer_Odswiez.Interval, False)
    End Sub

    Private Sub TSS_Odswiez_1m_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSS_Odswiez_1m.Click
        Timer_Odswiez.Interval = 60000
        Me.SS_Dolny.Items("Odswiez").Text = "Odśwież " & TSS_Odswiez_1m.Text
        Rejestr_Zapisz("Odswiezanie", Timer_Odswiez.Interval, False)
    End Sub

    Private Sub TSS_Odswiez_2m_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSS_Odswiez_2m.Click
        Timer_Odswiez.Interval = 120000
        Me.SS_Dolny.Items("Odswiez").Text = "Odśwież " & TSS_Odswiez_2m.Text
        Rejestr_Zapisz("Odswiezanie", Timer_Odswiez.Interval, False)
    End Sub

    Private Sub TSS_Odswiez_5m_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSS_Odswiez_5m.Click
        ' 300000 ms is five minutes, matching the Case 300000 branch that Load uses to restore the
        ' label.
        Timer_Odswiez.Interval = 300000
        Me.SS_Dolny.Items("Odswiez").Text = "Odśwież " & TSS_Odswiez_5m.Text
        Rejestr_Zapisz("Odswiezanie", Timer_Odswiez.Interval, False)
    End Sub

    ''' <summary>
    ''' Save and close happen only outside demo mode; in demo the changes are dropped.
    ''' </summary>
    Private Sub Button_Zamknij_Dokument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij_Dokument.Click

        If Not demo Then
            Zapisz_Zmiany()
            Zamknij_Dokument()
        Else
            Pomin_Zmiany()
        End If

        ' After either path the print panel replaces the save panel, and the refresh item and
        ' timer are turned off.
        Me.Panel_L_Wydruk_Dokumentow.BackgroundImage = My.Resources.KGrad_szary2
        Me.Panel_L_Zakonczenie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        Me.SS_Dolny.Items("Odswiez").Visible = False
        Me.Timer_Odswiez.Enabled = False
        Me.Panel_Wydruki.Visible = True
        Me.Panel_Zapis_Dokumentu.Visible = False

        ' In full-automatic mode the next document selection starts without waiting for the user.
        If _Czy_full_automat Then Button_Do_Wybor_Dok.PerformClick()

    End Sub

    Private Sub JK_Magazyn_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Pending changes cancel the close and run the save handler instead; FormClosingEventArgs
        ' passes as EventArgs.
        If _pom_Zmieniono_Dokument = True Then
            e.Cancel = True
            Call Me.Button_Zapis_Dokumentu_Click(sender, e)
        Else
            '-Zamyka Bartendera
            __zamknij_BT()

            End
        End If

    End Sub

End Class
