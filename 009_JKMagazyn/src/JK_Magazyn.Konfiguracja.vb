' Builds the main form: the constructor fills DGV_Par_Dodatkowe with the extra configuration
' parameters, each a label paired with a default value, then runs Ustal_Connection and ends the
' application if Me.Tag equals False afterwards, and adds the tables only after that check. The
' other handlers open the configuration context menu at the cursor, store two list-filter checkbox
' states before reloading the list, and finish document editing. Saving and discarding both end
' with the same reset of panels, status bar and timer, and saving turns into discarding when the
' licence check reports demo mode.
Imports VB = Microsoft.VisualBasic
Imports JK_Bibliotekax_4.JK_Module1
Imports JK_Bibliotekax_4.Module_JK_Tabele
Imports JK_Bibliotekax_4.Module_Form
Imports FK = JK_Bibliotekax_4.JK_FormatKontrolki
Imports JK_Bibliotekax_4

Partial Public Class JK_Magazyn
    Inherits JK_Bibliotekax_4.Form_Pusta

    ''' <summary>
    ''' Public status window object, created together with the form so that it exists before the
    ''' constructor body runs.
    ''' </summary>
    Public Form_Status As New JK_Bibliotekax_4.JK_Form_Status
    ''' <summary>
    ''' Order matters: the parameter list is filled before Ustal_Connection, and the connection
    ''' check runs before Dodaj_Tabele, so Dodaj_Tabele is never reached when the check ends the
    ''' program.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        DGV_Par_Dodatkowe = New ArrayList

        ' Each entry is a two-element string array: element 0 is the label, element 1 the default
        ' value. Entries are appended in a fixed order, so that order is also their index in the
        ' ArrayList. Angle brackets in a label show the allowed answers, as here with F or N.
        DGV_Par_Dodatkowe.Add(New String() {"Klawiatura numeryczna <F - jako klawisze F / N - normalne działanie>", "N"})
        ' Defaults hold database object and attribute codes as plain text, for example a
        ' schema-qualified table name here.
        DGV_Par_Dodatkowe.Add(New String() {"Tabela cennika", "dbo.ceny_na_etykiety_Selgros"})
        DGV_Par_Dodatkowe.Add(New String() {"Adres na etykiecie", "Firma Przykładowa Miasto"})
        DGV_Par_Dodatkowe.Add(New String() {"Kod atrybutu z rodzajem etykiety", "RODZAJ_ETYKIETY"})
        DGV_Par_Dodatkowe.Add(New String() {"Kod atrybutu zamiennika towaru", "ZAMMIENNIK_ZA"})
        DGV_Par_Dodatkowe.Add(New String() {"Kod atrybutu (cechy) towaru", "KOLOR_EAN"})
        DGV_Par_Dodatkowe.Add(New String() {"Kod atrybutu indeksu obcego", "INDEKS_OBCY"})
        DGV_Par_Dodatkowe.Add(New String() {"Kod atrybutu etykiety na worek", "ETYKIETA_NA_WOREK"})
        ' The mask uses % as the wildcard after the document prefix, so "RO/%" covers every number
        ' that starts with RO/.
        DGV_Par_Dodatkowe.Add(New String() {"Dokument 1 maska", "RO/%"})
        DGV_Par_Dodatkowe.Add(New String() {"Dokument 1 przekształć RO do WZ <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add(New String() {"Dokument 1 - generuj dokument sprzedaży <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add(New String() {"Dokument 2 maska", "ZD/%"})
        DGV_Par_Dodatkowe.Add(New String() {"Dokument 2 przekształć ZD do PZ <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add(New String() {"Czy wyciągać dokumenty z bufora <Tak/Nie>", "Nie"})
        DGV_Par_Dodatkowe.Add(New String() {"Znacznik dostępu do aplikacji w opisie na karcie operatora", "MAGAZYN"})
        DGV_Par_Dodatkowe.Add(New String() {"Czy full automat <Tak/Nie>", "Nie"})
        DGV_Par_Dodatkowe.Add(New String() {"Czy EAN towaru wybiera dokument <Tak/Nie>", "Nie"})
        DGV_Par_Dodatkowe.Add(New String() {"Ilość pozycji towaru na etykiecie na karton", "10"})
        DGV_Par_Dodatkowe.Add(New String() {"Czy drukować etykietę na karton z pozycjami towaru <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add(New String() {"Pokaż przycisk Zamknij karton i wydrukuj etykietę kartonu <Tak/Nie>", "Tak"})
        ' The default is written "TAK" in capitals, while most other yes/no defaults use "Tak".
        DGV_Par_Dodatkowe.Add(New String() {"Wydruk etykiet na ZEBRA <Tak/Nie>", "TAK"})
        DGV_Par_Dodatkowe.Add(New String() {"Ścieżka do drukarki ZEBRA", "\\localhost\zebra"})
        DGV_Par_Dodatkowe.Add(New String() {"Czy ogonki", "Nie"})
        DGV_Par_Dodatkowe.Add(New String() {"Ścieżka do etykiet", "c:\etykiety"})
        ' Numeric parameters are still stored as strings, for example "19" characters per line or
        ' "500" milliseconds between labels, so readers of these values must convert them.
        DGV_Par_Dodatkowe.Add(New String() {"Ile znaków w lini", "19"})
        DGV_Par_Dodatkowe.Add(New String() {"Czekaj między etykietami (w milisekundach)", "500"})
        DGV_Par_Dodatkowe.Add(New String() {"Do ilu miejsc po przecinku zaokrąglać ceny całe", "2"})

        DGV_Par_Dodatkowe.Add(New String() {"Nazwa etykiet", "Etykieta1.txt"})
        DGV_Par_Dodatkowe.Add(New String() {"Nazwa etykiety Karton", "EtykietaK.txt"})
        DGV_Par_Dodatkowe.Add(New String() {"Czy jest obsługa wysyłek <Tak/Nie>", "Nie"})
        DGV_Par_Dodatkowe.Add(New String() {"Scieżka do folderu eksportu plików GLS", "C:\"})
        DGV_Par_Dodatkowe.Add(New String() {"Pole TraNag z NrRef", "TrN_NumerObcy"})
        DGV_Par_Dodatkowe.Add(New String() {"Pole TraNag z giKontakt", "TrN_OdbEmail"})
        DGV_Par_Dodatkowe.Add(New String() {"Nazwa formy płatności za pobraniem", "pobranie"})
        DGV_Par_Dodatkowe.Add(New String() {"Czy używamy InPost <Tak/Nie>", "Nie"})
        DGV_Par_Dodatkowe.Add(New String() {"1 konto - Identyfikator Allegro dla InPost", "123456"})
        DGV_Par_Dodatkowe.Add(New String() {"1 konto - Login InPost", "login@test.example"})
        DGV_Par_Dodatkowe.Add(New String() {"1 konto - Hasło InPost", "<HASLO>"})
        DGV_Par_Dodatkowe.Add(New String() {"Kod atrybutu z ID sprzedającego", "ALLEGRO_ID_SPRZED"})

        ' Accounts are written as login:password:ID and each ends with a semicolon, so the one
        ' default account forms a single segment. The label says the value BRAK falls back to the
        ' first-account fields above.
        DGV_Par_Dodatkowe.Add(New String() {"Login:hasło:IDsprzedającego; dla InPost (BRAK = dane z 1 konto)", "login@test.example:<HASLO>:123456;"})

        DGV_Par_Dodatkowe.Add(New String() {"Czy generować tylko paczkę InPost <Tak/Nie>", "Tak"})

        DGV_Par_Dodatkowe.Add(New String() {"Czy zamawiać kuriera InPost <Tak/Nie>", "Nie"})

        DGV_Par_Dodatkowe.Add(New String() {"Wersja testowa InPost <Tak/Nie>", "TAK"})
        DGV_Par_Dodatkowe.Add(New String() {"Adres API InPost", "http://api.paczkomaty.pl/"})
        DGV_Par_Dodatkowe.Add(New String() {"Adres API InPost (https)", "https://api.paczkomaty.pl/"})

        DGV_Par_Dodatkowe.Add(New String() {"Czy wysyłka przez Paczkomat <Tak/Nie>", "Nie"})
        DGV_Par_Dodatkowe.Add(New String() {"Kod Paczkomatu", "brak"})
        DGV_Par_Dodatkowe.Add(New String() {"Kod punktu wysylki", "PunktTestowy"})
        DGV_Par_Dodatkowe.Add(New String() {"Etykieta Format Strony <A4 / A6P>", "A4"})
        DGV_Par_Dodatkowe.Add(New String() {"Etykieta Format Pliku <PDF / Epl2>", "PDF"})
        DGV_Par_Dodatkowe.Add(New String() {"Scieżka do folderu wydruków", "C:\"})

        DGV_Par_Dodatkowe.Add(New String() {"Drukarka dla etykiet InPost", "\\localhost\Zebra\"})
        DGV_Par_Dodatkowe.Add(New String() {"Drukarka dla etykiet InPost PDF", "Zebra"})

        DGV_Par_Dodatkowe.Add(New String() {"Waga paczki [kg]", "30"})
        DGV_Par_Dodatkowe.Add(New String() {"UTF-8 z BOM <Tak/Nie>", "Nie"})
        DGV_Par_Dodatkowe.Add(New String() {"UTF-8 + Base64 <Tak/Nie>", "Nie"})
        DGV_Par_Dodatkowe.Add(New String() {"Windows-1250 <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add(New String() {"Stała ilość Paczek GLS (1 paczka) <Tak/Nie>", "Tak"})

        DGV_Par_Dodatkowe.Add(New String() {"Czytaj z atrybutów Allegro <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add(New String() {"Kod atrybutu z informacją o wybranym paczkomacie InPost", "Allegro_Paczkomat"})
        DGV_Par_Dodatkowe.Add(New String() {"Kod atrybutu z informacją czy forma płatności to gotówka", "Allegro_FPL_Gotowka"})
        DGV_Par_Dodatkowe.Add(New String() {"Kod atrybutu z informacją o sposobie dostawy", "Allegro_Dostawa"})

        DGV_Par_Dodatkowe.Add(New String() {"Kod atrybutu z informacją o formularzu płatności", "ALLEGRO_IDFORMPLAT"})
        DGV_Par_Dodatkowe.Add(New String() {"Kod atrybutu oznaczający czy kupujący chce fakturę", "Allegro_Faktura"})

        DGV_Par_Dodatkowe.Add(New String() {"Czy kolumna zamiennika jest widoczna <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add(New String() {"Czy kolumna Nr Art. jest widoczna <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add(New String() {"Czy kolumna Operator jest widoczna <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add(New String() {"Czy kolumna 'Dzwonek' jest widoczna <Tak/Nie>", "Tak"})

        DGV_Par_Dodatkowe.Add(New String() {"Wielkość czcionki dla tabeli dokumentów", "10"})
        ' The value lists field,header pairs separated by semicolons. This default gives three
        ' columns, for example TrN_DataOpe shown under the header "Wystawiony".
        DGV_Par_Dodatkowe.Add(New String() {"Kolumny w tabeli dokumentów", "TrN_DataOpe,Wystawiony;TrN_DataWys,Termin;TrN_PodNazwa1,Podmiot"})

        DGV_Par_Dodatkowe.Add(New String() {"Wielkość czcionki dla tabeli towarów", "10"})
        ' Same field,header;field,header format as the document table, here with four columns
        ' ending in TrE_Lp shown as "Lp.".
        DGV_Par_Dodatkowe.Add(New String() {"Kolumny w tabeli towarów", "TrE_TwrKod,Kod tow.;TrE_TwrNazwa,Nazwa;TrE_JM,JM;TrE_Lp,Lp."})

        ' Two values separated by a semicolon, in the order the label gives: source first, then
        ' ID, so "1;8" means source 1 and ID 8.
        DGV_Par_Dodatkowe.Add(New String() {"Numer wydruku <źródło;ID>", "1;8"})

        DGV_Par_Dodatkowe.Add(New String() {"Generuj zawsze paragon <Tak/Nie>", "Tak"})
        DGV_Par_Dodatkowe.Add(New String() {"Czy fiskalizować paragony? <Tak/Nie>", "Nie"})
        ' Codes are kept in single quotes and separated by commas, following the label's pattern;
        ' the default holds a single quoted code.
        DGV_Par_Dodatkowe.Add(New String() {"Lista kodów usług <'USL1','KOSZT_WYSYLKI', ... ,'Transport'>", "'KOSZT_WYSYLKI'"})

        DGV_Par_Dodatkowe.Add(New String() {"Czy modyfikować dokument źródłowy pozycjami 'klikniętymi' <Tak/Nie>", "Nie"})

        ' A number picks the rule: 1 bases the choice on a NIP, 2 on the document attribute named
        ' in the next entry.
        DGV_Par_Dodatkowe.Add(New String() {"Faktura VAT jeśli: 1 - jest nip; 2 - jest atrybut dokumentu", "1"})
        DGV_Par_Dodatkowe.Add(New String() {"Kod atrybutu dokumentu dla Faktura VAT (z wartością TAK)", "FAKTURA"})

        DGV_Par_Dodatkowe.Add(New String() {"Pozostawiaj okno statusu zawsze otwarte <Tak/Nie>", "Nie"})
        DGV_Par_Dodatkowe.Add(New String() {"Pozostawiaj okno statusu zawsze otwarte <Tak/Nie>", "Nie"})
        ' The default is a filter expression written in SQL syntax over document fields. The ZD
        ' entry below uses the same expression.
        DGV_Par_Dodatkowe.Add(New String() {"Dodatkowy filtr dokumentów RO", "(TrN_ZwroconoCalaIlosc < 3) AND (TrN_Bufor = 0)"})
        DGV_Par_Dodatkowe.Add(New String() {"Dodatkowy filtr dokumentów ZD", "(TrN_ZwroconoCalaIlosc < 3) AND (TrN_Bufor = 0)"})
        DGV_Par_Dodatkowe.Add(New String() {"Pozwalaj na nadwyżki <Tak/Nie>", "Tak"})

        DGV_Par_Dodatkowe.Add(New String() {"Zezwalaj na dodanie towaru spoza dokumentu <Tak/Nie>", "Tak"})


        ' This flag is cleared before Ustal_Connection runs.
        _Sprawdzac_Wersje = False
        Ustal_Connection(Me, "KB;KP", True)

        ' Me.Tag is compared with False right after Ustal_Connection. On a match, End stops the
        ' whole application at once, with no further event handlers or Finally blocks.
        If Me.Tag = False Then
            End
        End If

        Dodaj_Tabele()

    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only if it is wired up somewhere else. It shares
    ''' Konfiguracja_Call with any other caller.
    ''' </summary>
    Private Sub KonfiguracjaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Konfiguracja_Call()
    End Sub
    Public Sub Konfiguracja_Call()
        ' MousePosition is in screen coordinates, which Show(Point) expects, so the menu opens
        ' where the cursor is even when the call does not come from a click on the form.
        ContextMenuStrip_Konfiguracja.Show(MousePosition)
    End Sub
    Private Sub UkryjZakończoneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UkryjZakończoneToolStripMenuItem.Click
        ' The new checkbox state is written under the key "Zakonczone" before the list reloads, so
        ' the stored value already matches the menu when Odswiez_Dane_WZ_Elem(False) runs.
        JK_Rejestry.Rejestr_Zapisz("Zakonczone", UkryjZakończoneToolStripMenuItem.Checked, False)
        Odswiez_Dane_WZ_Elem(False)
    End Sub
    Private Sub PokazujTylkoMojeINieRozpoczęteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PokazujTylkoMojeINieRozpoczęteToolStripMenuItem.Click
        ' Same pattern as the item above, using the key "Moje".
        JK_Rejestry.Rejestr_Zapisz("Moje", PokazujTylkoMojeINieRozpoczęteToolStripMenuItem.Checked, False)
        Odswiez_Dane_WZ_Elem(False)
    End Sub
    Private Sub Button_Pomin_Zmiany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Pomin_Zmiany.Click
        ' The changes are discarded first, and then the screen goes back to the print view:
        ' backgrounds reset, the Odswiez status item hidden, the refresh timer stopped, the print
        ' panel shown and the save panel hidden.
        Pomin_Zmiany()
        Panel_L_Wydruk_Dokumentow.BackgroundImage = My.Resources.Resources.KGrad_szary2
        Panel_L_Zakonczenie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        SS_Dolny.Items("Odswiez").Visible = False
        Timer_Odswiez.Enabled = False
        Panel_Wydruki.Visible = True
        Panel_Zapis_Dokumentu.Visible = False
    End Sub
    Private Sub Button_Zapisz_Zmiany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zapisz_Zmiany.Click
        ' When JK_Czy_Demo returns True, the edits are discarded instead of saved, so a demo
        ' session never writes them. The UI reset after this block runs in both cases.
        If Not JK_Bibliotekax_4.Module_JK_Licencja.JK_Czy_Demo() Then
            Zapisz_Zmiany()
        Else
            Pomin_Zmiany()
        End If

        ' These six steps match the end of Button_Pomin_Zmiany_Click step for step, so a change to
        ' the reset sequence has to be made in both handlers.
        Panel_L_Wydruk_Dokumentow.BackgroundImage = My.Resources.Resources.KGrad_szary2
        Panel_L_Zakonczenie.BackgroundImage = My.Resources.Resources.Grad_niebieski_Jasny2
        SS_Dolny.Items("Odswiez").Visible = False
        Timer_Odswiez.Enabled = False
        Panel_Wydruki.Visible = True
        Panel_Zapis_Dokumentu.Visible = False
    End Sub
End Class
