''' <summary>
''' Holds shared record structures (Dokument_HA_Class, Dokument_VAT_Class, ZapisKB, Podmiot, Adres),
''' the collections built from them, and MyApp_Par_Dodatkowe_Class, a list of named parameters
''' mirrored into stored settings. Each Structure collection grows its array by one element per
''' AddNew with ReDim Preserve, starting from Nothing, and sends exceptions to
''' _Bledy_Obsluga_Komunikatow_Catch. These collections are value types, so calls must go through
''' the shared fields themselves, because a copied structure grows only its own array.
''' Dokument_HA_Class keeps running net, VAT and gross totals as DodajPozycje adds lines.
''' MyApp_Par_Dodatkowe_Class keeps one definition per name and, on each registration, either writes
''' the default to the settings or reads the setting with the default supplied.
''' </summary>
Public Class JK_Struktury

    ''' <summary>
    ''' These shared arrays start as Nothing. Their elements are Structures, so
    ''' Dokumenty_HA(i).DodajPozycje updates the element stored in the array, while a For Each loop
    ''' variable is only a copy.
    ''' </summary>
    Public Shared Dokumenty_HA() As Dokument_HA_Class
    Public Shared Dokument_VAT() As Dokument_VAT_Class

    ''' <summary>
    ''' This Structure wraps one array. Assigning it to another variable copies the array reference,
    ''' and AddNew on either copy then replaces only that copy's array.
    ''' </summary>
    Public Structure ZapisyKB_Class

        ''' <summary>
        ''' Each call copies the whole array into one a slot longer, so n calls cost about n²/2
        ''' element copies. For 3 entries, ReDim Preserve ZapisyKB(3) gives indices 0–3, and the new
        ''' entry lands at 3.
        ''' </summary>
        Sub AddNew(ByVal _ZapisKB As ZapisKB)
            Try
                If IsNothing(ZapisyKB) Then
                    ' ReDim Preserve on a Nothing array creates a one-element array.
                    ReDim Preserve ZapisyKB(0)
                Else
                    ReDim Preserve ZapisyKB(ZapisyKB.Length)
                End If

                ZapisyKB(ZapisyKB.Length - 1) = _ZapisKB

            Catch ex As Exception
                _Bledy_Obsluga_Komunikatow_Catch("Błąd dodawania zapisuKB: ", ex, JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
            End Try
        End Sub

        ''' <summary>
        ''' Before the first AddNew the array is Nothing, so this throws a NullReferenceException
        ''' instead of returning 0.
        ''' </summary>
        Function Lenght() As Integer
            Return ZapisyKB.Length
        End Function

        Public ZapisyKB() As ZapisKB

        Structure ZapisKB
            Public Typ As Integer
            Public NumerObcy As String
            Public Podmiot As Podmiot
            Public Kategoria As String
            Public Opis As String
            Public DataDok As Date
            Public FormaPlatnosci As String
            Public Termin As Date
            Public Waluta As String
            Public KwotaSys As Double
            Public Kwota As Double
            Public Kierunek As _Kierunek

            Enum _Kierunek
                Przychod = 1
                Rozchod = -1
            End Enum

        End Structure

    End Structure


    ''' <summary>
    ''' This is the shared instance; AddNew must be called on this field directly for the growth to
    ''' be kept.
    ''' </summary>
    Public Shared ZapisyKB As New ZapisyKB_Class

    Public Structure Podmioty_Class
        Sub AddNew(ByVal _Podmiot As Podmiot)
            Try
                If IsNothing(Podmioty) Then
                    ReDim Preserve Podmioty(0)
                Else
                    ReDim Preserve Podmioty(Podmioty.Length)
                End If

                Podmioty(Podmioty.Length - 1) = _Podmiot

            Catch ex As Exception
                _Bledy_Obsluga_Komunikatow_Catch("Błąd dodawania Podmiotu: ", ex, JK_Funkcje_Graficzne._Tlo.Czerwony, JK_Funkcje_Graficzne._Ikona.ICO_Uwaga)
            End Try
        End Sub
        Function Lenght() As Integer
            Return Podmioty.Length
        End Function

        ''' <summary>
        ''' A linear search returns a copy of the first Podmiot whose KntID matches. With no match
        ''' the loop ends without Return, so the function yields the default Podmiot (KntID 0,
        ''' strings Nothing). If Podmioty is still Nothing, For Each throws, Module_JK_Funkcje.oo is
        ''' called, and the same default comes back.
        ''' </summary>
        Function OddajPodmiot(ByVal _KntID As Integer) As Podmiot
            Dim _Podmiot As New Podmiot

            Try
                For Each _Podmiot In Podmioty
                    If _Podmiot.KntID = _KntID Then
                        Return _Podmiot
                    End If
                Next

            Catch ex As Exception
                Module_JK_Funkcje.oo()
            End Try
        End Function
        Public Podmioty() As Podmiot

    End Structure

    Public Shared Podmioty As New Podmioty_Class

    Public Structure Adres

        Public TypAdresu As _TypAdresu
        Public Ulica As String
        Public KodPocztowy As String
        Public Miasto As String
        Public NrDomu As String
        Public NrLokalu As String
        Public Telefon As String
        Public Email As String
        Public KontoBankowe As String
        Public Kraj As String
        Public Wojewodztwo As String
        Public Powiat As String
        Public Gmina As String
        Public Poczta As String
        Public AdresDodatkowy As String

        Enum _TypAdresu
            Podstawowy = 1
            Korespondencyjny = 2
        End Enum

    End Structure


    Public Structure Dokument_HA_Class

        Public Typ_Dokumentu As String
        Public Rodzaj_Dokumentu As String
        Public DDf_Symbol As String
        Public Seria_Dokumentu As String
        Public Numer_Pelny As String
        Public Data_Wystawienia As Date
        Public Data_Operacji As Date
        Public Data_Dokumentu As Date
        Public Opis As String
        Public Platnik As Podmiot
        Public Odbiorca As Podmiot
        Public Sprzedawca As Podmiot
        Public Termin As Date
        Public Waluta As String
        Public FormaPlat As String

        Public RazemNetto As Double
        Public RazemVAT As Double
        Public RazemBrutto As Double

        Public Pozycje() As Pozycja_HA

        ''' <summary>
        ''' Appends a line and updates the running totals. Totals change only here and are not
        ''' recomputed from Pozycje, so lines edited directly in the array are not reflected in
        ''' them.
        ''' </summary>
        Public Sub DodajPozycje(ByVal Pozycja As Pozycja_HA)

            If IsNothing(Pozycje) Then
                ReDim Preserve Pozycje(0)
            Else
                ReDim Preserve Pozycje(Pozycje.Length)
            End If

            Pozycje(Pozycje.Length - 1) = Pozycja
            ' Ilosc is not used here: Cena_Netto is added as the line's whole net amount. For
            ' example, Cena_Netto 100 at StawkaVAT 23 adds 100 net and 23.00 VAT, making
            ' RazemBrutto 123.
            RazemNetto += Pozycja.Cena_Netto
            ' StawkaVAT is a percentage. VAT is rounded per line to cents, halves to even, so
            ' RazemVAT can differ from rounding the total net times the rate.
            RazemVAT += Math.Round(Pozycja.Cena_Netto * (Pozycja.StawkaVAT / 100), 2)
            ' Gross is rebuilt from the two sums on every call rather than accumulated, so it
            ' stays equal to RazemNetto + RazemVAT.
            RazemBrutto = RazemNetto + RazemVAT
        End Sub

        Structure Pozycja_HA

            Public KodTowaru As String
            Public Nazwa As String
            Public Ilosc As Double
            Public Cena_Netto As Double
            Public StawkaVAT As Double
            Public StawkaVAT_FLAGA As Double
            Public JM As String
            Public Przelicznik As String
            Public Opis As String
            Public EAN As String
            Public NrKatalogowy As String

        End Structure

    End Structure

    Public Structure Podmiot
        Public PodmiotTyp As _PodmiotTyp
        ''' <summary>
        ''' KntID is the key OddajPodmiot matches on. A lookup that finds nothing returns KntID 0,
        ''' so a real id of 0 cannot be told apart from a miss.
        ''' </summary>
        Public KntID As Integer
        Public Nip As String
        Public PESEL As String
        Public Kod As String
        Public Nazwa As String
        Public Nazwa1 As String
        Public Nazwa2 As String
        Public Nazwa3 As String
        Public Adres As Adres
        Public Adresy() As Adres

        Enum _PodmiotTyp
            Kontrahent = 1
            Bank = 2
            Pracownik = 3
            Wspolnik = 4
            Urzad = 5
        End Enum

    End Structure

    ''' <summary>
    ''' The numeric values are 1 and 0, so a _Tak_Nie field left at its default reads as Nie.
    ''' </summary>
    Enum _Tak_Nie
        Tak = 1
        Nie = 0
    End Enum


    Public Structure Dokument_VAT_Class

        Public Podmiot As Podmiot

        Public Waluta As String
        Public KursLicznik As Double
        Public KursMianownik As Double

        Public Split_Payment As _Tak_Nie

        Public NrDokumentu As String
        Public JPK_FA As _Tak_Nie

        Public TypRejestru As _TypRejestru
        Public Rejestr As String

        Public DataZapisu As Date
        Public DataOperacji As Date
        Public DataWystawienia As Date
        Public DataObowiazkuPodatkowego As Date
        Public DataPrawaOdliczenia As Date
        Public DataKursu As Date
        Public Termin As Date

        Public KorektaDo As String
        Public Korekta As _Tak_Nie


        Public Kategoria As String
        Public Kategoria_Opis As String

        Public FormaPlatnosci As String
        Public RodzajTransakcji As _RodzajTransakcji

        ''' <summary>
        ''' This is a single Pozycja, not an array, so each Dokument_VAT_Class holds one line's
        ''' amounts.
        ''' </summary>
        Public Pozycje As Pozycja

        ''' <summary>
        ''' Zakup is numbered 1 and Sprzedaz 2, so a field left at its default of 0 matches neither.
        ''' </summary>
        Enum _TypRejestru
            Sprzedaz = 2
            Zakup = 1
        End Enum

        Enum _RodzajTransakcji
            Krajowa = 0
            Eksport_Import = 1
            Eksport_zwrotVAT = 2
            Dostawa_NabycieWewnatrzwspolnotowa = 3
            Dostawa_NabycieWewnatrzunijnaTrojstrona = 4
            Krajowa_PodatnikiemJestNabywca = 5
            DostawaPozaTerytoriumKraju = 6
            PozaTerytoriumKraju_stawka_NP = 7
        End Enum


        Structure Pozycja
            ''' <summary>
            ''' StawkaVAT is kept as a String here, unlike the Double StawkaVAT that
            ''' Dokument_HA_Class.DodajPozycje multiplies.
            ''' </summary>
            Public StawkaVAT As String


            Public StawkaVAT_Flaga As _StawkaVAT_Flaga

            Public Odliczenia As _Odliczenia
            Public RodzajZakupu As _RodzajZakupu

            Public Kategoria As String
            Public Kategoria_Opis As String

            Public Kategoria2 As String
            Public Kategoria2_Opis As String

            Public Netto As Double
            Public VAT As Double
            Public Brutto As Double

            Public Netto_Wal As Double
            Public VAT_Wal As Double
            Public Brutto_Wal As Double

            Enum _StawkaVAT_Flaga
                Zwolniona = 1
                Opodatkowana = 2
                Zanizona = 3
                Nie_podlega = 4
            End Enum

            Enum _Odliczenia
                Nie_odliczac_Vat = 0
                Odliczac_Vat = 1
                Odliczac_Vat_warunkowo = 2
            End Enum

            Enum _RodzajZakupu
                towary = 1
                inne = 2
                srodki_trwale = 3
                uslugi = 4
                srodki_transportu = 5
                nieruchomosci = 6
                paliwo = 7
            End Enum

        End Structure

    End Structure


    ''' <summary>
    ''' Parametry dodatkowe, które program rejestruje przy starcie (AddNew) i które użytkownik zmienia w
    ''' oknie "Opcje programu" (JK_Form_Opcje). Wartości są trzymane w rejestrze pod nazwą parametru.
    ''' </summary>
    Public Class MyApp_Par_Dodatkowe_Class

        ''' <summary>
        ''' Definitions are kept in registration order, and AddNew keeps at most one entry per
        ''' Nazwa.
        ''' </summary>
        Public Lista As New List(Of Par_Dodatkowy)

        Public Class Par_Dodatkowy
            Public Enum MyApp_Par_Dodatkowe_Enum_Typ_Elementow
                TextBox = 0
                ComboBox = 1
            End Enum

            Public Nazwa As String
            Public Wartosc_Domyslna As String
            Public Grupa As String
            Public Typ As MyApp_Par_Dodatkowe_Enum_Typ_Elementow
            Public Lista_Wartosci() As String
        End Class

        ''' <summary>
        ''' This overload never overwrites a stored value. The control type follows the list: with
        ''' no _Lista_Wartosci it is TextBox, otherwise ComboBox, so AddNew("A", "5") gives TextBox
        ''' and AddNew("B", "x", , {"x", "y"}) gives ComboBox. IIf evaluates both branches and
        ''' returns Object, which is converted to the enum at the call.
        ''' </summary>
        Public Sub AddNew(ByVal _Nazwa As String, ByVal _Wartosc_Domyslna As String, Optional ByVal _Grupa As String = "", Optional ByVal _Lista_Wartosci() As String = Nothing)
            AddNew(False, _Nazwa, _Wartosc_Domyslna, _Grupa, IIf(IsNothing(_Lista_Wartosci), Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.TextBox, Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.ComboBox), _Lista_Wartosci)
        End Sub

        ''' <summary>
        ''' _Nadpisz_Wartosc = True zapisuje w rejestrze wartość domyślną także wtedy, gdy parametr już tam jest.
        ''' </summary>
        Public Sub AddNew(ByVal _Nadpisz_Wartosc As Boolean, ByVal _Nazwa As String, ByVal _Wartosc_Domyslna As String, ByVal _Grupa As String,
                          Optional ByVal _Typ As Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow = Par_Dodatkowy.MyApp_Par_Dodatkowe_Enum_Typ_Elementow.TextBox,
                          Optional ByVal _Lista_Wartosci() As String = Nothing)
            ' Removing any entry with the same Nazwa first makes re-registration replace the old
            ' definition, which also moves the parameter to the end of Lista.
            Lista.RemoveAll(Function(p) p.Nazwa = _Nazwa)
            Lista.Add(New Par_Dodatkowy With {.Nazwa = _Nazwa, .Wartosc_Domyslna = _Wartosc_Domyslna, .Grupa = _Grupa, .Typ = _Typ, .Lista_Wartosci = _Lista_Wartosci})
            If _Nadpisz_Wartosc Then
                JK_Rejestry.Rejestr_Zapisz(_Nazwa, _Wartosc_Domyslna, False)
            Else
                JK_Rejestry.Rejestr_Odczytaj_DopiszJakNieMa(_Nazwa, _Wartosc_Domyslna)
            End If
        End Sub

    End Class

End Class
