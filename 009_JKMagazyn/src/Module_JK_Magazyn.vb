' Holds program-wide state shared by the warehouse form's partial classes: the current document
' ID, the operator code built during login and settings flags, most of them without initial values
' here.
Imports System.Data.SqlClient
Imports JK_Bibliotekax_4.JK_Szyfrowanie
Imports JK_Bibliotekax_4.Module_JK_Konta
Imports JK_Bibliotekax_4.Farbowanie_Wierszy
Imports JK_Bibliotekax_4.Data_Grid

Public Module Module_JK_Magazyn

    ''' <summary>
    ''' Current document; the element grid's per-row query filters on it.
    ''' </summary>
    Public _pom_DokumentID As Integer = 0

    Public Kol_Dok As String = ""
    Public Kol_Elem As String = ""
    Public pom_IloscZbiorcza As String = ""

    Public _Ilosc_Worek As Double = 0

    Public pom_komunikat As Boolean = False

    ''' <summary>
    ''' Grows one keystroke at a time during login and is cleared after an extra-label code or a
    ''' failed login.
    ''' </summary>
    Public __Operator_Kod As String = ""

    Public _pom_Zmieniono_Dokument As Boolean = False

#Region "Nowe zmienne z systemu"
    Public _Wydruk_etykiet_na_ZEBRA As Boolean
    Public _Czytaj_z_atrybutow_Allegro As Boolean
    Public _Sciezka_do_folderu_eksportu_plikow_GLS As String
    Public _ZESKANOWANY_STRING As String = ""
    ''' <summary>
    ''' Date is a value type, so Nothing gives its default value rather than a null reference.
    ''' </summary>
    Public _Sesja As Date = Nothing
    Public _Odswiezanie_Tabeli As Boolean = False
    Public _UTF_8_z_BOM As Boolean
    Public _Windows_1250 As Boolean
    Public _UTF_8_Base64 As Boolean
    Public _Nazwa_formy_platnosci_za_pobraniem As String
    Public _Pole_TraNag_z_NrRef As String
    Public _Pole_TraNag_z_giKontakt As String
    Public _Klawiatura_Numeryczna As Boolean = True
    Public _Kod_atrybutu_zamiennika_towaru As String
    Public _Kod_atrybutu_indeksu_obcego As String
    Public _Dokument_1_maska As String
    Public _Dokument_2_maska As String
    Public _EAN_Towaru_Wybiera_Dok As Boolean
    Public _Waga_paczki_kg As String
    Public _Stala_ilosc_Paczek_GLS As Boolean
    Public _Czy_full_automat As Boolean = False
    Public _Kod_atrybutu_z_informacja_czy_forma_platnosci_to_gotowka As String
    Public _Kod_atrybutu_z_informacja_o_sposobie_dostawy As String
    Public _Ilosc_pozycji_towaru_na_etykiecie_na_karton As String
    ''' <summary>
    ''' Read by the close-carton button handler.
    ''' </summary>
    Public _Czy_drukowac_etykiete_na_karton_z_pozycjami_towaru As Boolean
    Public _Pokaz_przycisk_Zamknij_karton_i_wydrukuj_etykiete_kartonu As Boolean
    Public _Dodatkowy_filtr_dokumentow_RO As String
    Public _Dodatkowy_filtr_dokumentow_ZD As String
#End Region

End Module
