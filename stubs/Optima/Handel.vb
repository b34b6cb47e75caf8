' Part of the ERP COM stand-in (see Optima.vb): what 002 (orders, invoices and receipts from the web
' shop) uses of trade documents (numbering by the document definition, buyer and recipient,
' attributes), customers, goods, currencies, warehouses, categories and VAT register records with
' their rows (CDN.VatNag, CDN.VatTab), with only the members it calls.

Namespace CDNHlmn

    Partial Public Class DokumentHaMag
        ''' <summary>
        ''' Documents and VAT records are rows read via Pole and written via Ustaw. Setting a
        ''' customer as buyer copies its address into the buyer address, and into the recipient's
        ''' while no recipient is set; Przed_Zapisem_Dokumentu writes DataWys and the cached
        ''' addresses into the TrN_Pod and TrN_Odb columns, skipping one never read or set.
        ''' Po_Zapisie_Dokumentu numbers a document that has a definition but no full number, one
        ''' above its type's highest in its year unless NumerNr was set, updates the row, then saves
        ''' and clears the queued attributes. VAT rows are saved after their record, keyed to its
        ''' ID.
        ''' </summary>
        Public DataWys As Date = Today
        Public PodNipKraj As String = ""
        Public OdbNipKraj As String = ""
        Public PodatekVat As Integer
        Public Finalny As Integer
        Public RozliczamPodatekWOSS As Integer
        Public Platnik As Object
        Public ReadOnly Numerator As New CDNHeal.NumeratorClass
        Friend ReadOnly Nowe_Atrybuty As New List(Of CDNTwrb1.DokAtrybut)

        Private Property Kolumna(_Kolumna As String) As String
            Get
                Return Pole(_Kolumna) & ""
            End Get
            Set(value As String)
                Ustaw(_Kolumna, value)
            End Set
        End Property
        Public Property PodNazwa1 As String
            Get
                Return Kolumna("TrN_PodNazwa1")
            End Get
            Set(value As String)
                Kolumna("TrN_PodNazwa1") = value
            End Set
        End Property
        Public Property PodNazwa2 As String
            Get
                Return Kolumna("TrN_PodNazwa2")
            End Get
            Set(value As String)
                Kolumna("TrN_PodNazwa2") = value
            End Set
        End Property
        Public Property PodNipE As String
            Get
                Return Kolumna("TrN_PodNipE")
            End Get
            Set(value As String)
                Kolumna("TrN_PodNipE") = value
            End Set
        End Property
        Public Property OdbNazwa2 As String
            Get
                Return Kolumna("TrN_OdbNazwa2")
            End Get
            Set(value As String)
                Kolumna("TrN_OdbNazwa2") = value
            End Set
        End Property
        Public Property Uwagi As String
            Get
                Return Kolumna("TrN_Opis")
            End Get
            Set(value As String)
                Kolumna("TrN_Opis") = value
            End Set
        End Property
        Public Property Export As Integer
            Get
                Return CInt(Val(Kolumna("TrN_Export")))
            End Get
            Set(value As Integer)
                Ustaw("TrN_Export", value)
            End Set
        End Property
        Public ReadOnly Property NumerPelny As String
            Get
                Return Kolumna("TrN_NumerPelny")
            End Get
        End Property

        Public WriteOnly Property MagazynZrodlowy As Object
            Set(value As Object)
                MagazynZrodlowyID = CType(value, Optima_Obiekt).ID
            End Set
        End Property

        Public WriteOnly Property Waluta As Object
            Set(value As Object)
                WalutaSymbol = CType(value, CDNHeal.Waluta).Symbol
                Ustaw("TrN_Waluta", WalutaSymbol)
            End Set
        End Property

        ''' <summary>
        ''' A customer given as buyer fills the buyer's address from its own, and the recipient's
        ''' too while no recipient is given; a customer given as recipient fills the recipient's.
        ''' The caller may still change them before the save.
        ''' </summary>
        Private _Podmiot, _Odbiorca As Object
        Public Property Podmiot As Object
            Get
                Return _Podmiot
            End Get
            Set(value As Object)
                _Podmiot = value
                If TypeOf value Is CDNHeal.Kontrahent Then
                    PodAdres.Przepisz_Z(value.Adres)
                    If IsNothing(_Odbiorca) Then OdbAdres.Przepisz_Z(value.Adres)
                End If
            End Set
        End Property
        Public Property Odbiorca As Object
            Get
                Return _Odbiorca
            End Get
            Set(value As Object)
                _Odbiorca = value
                If TypeOf value Is CDNHeal.Kontrahent Then OdbAdres.Przepisz_Z(value.Adres)
            End Set
        End Property

        Private Sub Przed_Zapisem_Dokumentu()
            Ustaw("TrN_DataWys", DataWys)
            For Each _Adres In {New With {.Prefiks = "TrN_Pod", .Adres = _PodAdres}, New With {.Prefiks = "TrN_Odb", .Adres = _OdbAdres}}
                If IsNothing(_Adres.Adres) Then Continue For
                Ustaw(_Adres.Prefiks & "Ulica", _Adres.Adres.Ulica)
                Ustaw(_Adres.Prefiks & "Miasto", _Adres.Adres.Miasto)
                Ustaw(_Adres.Prefiks & "KodPocztowy", _Adres.Adres.KodPocztowyZKreska)
                Ustaw(_Adres.Prefiks & "Kraj", _Adres.Adres.Kraj)
            Next
        End Sub

        ''' <summary>
        ''' After the first save: the number from the document definition's numbering (its parts
        ''' @symbol, @numer/@numerS, @rok, @miesiac; @brak dropped), the next number of the type in the
        ''' year unless NumerNr was set; then the new attributes.
        ''' </summary>
        Private Sub Po_Zapisie_Dokumentu(_Con As SqlConnection)
            Dim _Definicja As CDNHeal.DefinicjaDokumentu = Numerator.DefinicjaDokumentu
            If Not IsNothing(_Definicja) AndAlso Kolumna("TrN_NumerPelny") = "" Then
                Dim _Nr As Integer = Numerator.NumerNr
                If _Nr = 0 Then
                    Using _Cmd As New SqlCommand("SELECT MAX(TrN_NumerNr) FROM CDN.TraNag WHERE TrN_TypDokumentu = @Typ AND TrN_DataDok >= @Od AND TrN_DataDok < @Do", _Con)
                        _Cmd.Parameters.AddWithValue("@Typ", TypDokumentu)
                        _Cmd.Parameters.AddWithValue("@Od", New Date(DataDok.Year, 1, 1))
                        _Cmd.Parameters.AddWithValue("@Do", New Date(DataDok.Year + 1, 1, 1))
                        _Nr = CInt(JK_Liczba(_Cmd.ExecuteScalar())) + 1
                    End Using
                End If
                Dim _Numeracja As String = If(_Definicja.Numeracja.Trim = "", "@symbol/@numer/@rok", _Definicja.Numeracja)
                Dim _Czesci = _Numeracja.Split("/"c).Where(Function(c) c <> "@brak").Select(
                    Function(c) If(c = "@symbol", _Definicja.Symbol, If(c = "@numer" OrElse c = "@numerS", _Nr.ToString, If(c = "@rok", DataDok.Year.ToString, If(c = "@miesiac", DataDok.Month.ToString("00"), c)))))
                Wartosci("TrN_NumerNr") = _Nr
                Wartosci("TrN_NumerPelny") = String.Join("/", _Czesci)
                Using _Cmd As New SqlCommand("UPDATE CDN.TraNag SET TrN_NumerNr = @Nr, TrN_NumerPelny = @Pelny WHERE TrN_TrNID = @ID", _Con)
                    _Cmd.Parameters.AddWithValue("@Nr", _Nr)
                    _Cmd.Parameters.AddWithValue("@Pelny", Wartosci("TrN_NumerPelny"))
                    _Cmd.Parameters.AddWithValue("@ID", ID)
                    _Cmd.ExecuteNonQuery()
                End Using
            End If
            For Each _Atrybut In Nowe_Atrybuty
                _Atrybut.Dokument_ID = ID
                _Atrybut.Zapisz(_Con)
            Next
            Nowe_Atrybuty.Clear()
        End Sub

        Private Shared Function JK_Liczba(_Wartosc As Object) As Integer
            Return If(IsNothing(_Wartosc) OrElse IsDBNull(_Wartosc), 0, CInt(_Wartosc))
        End Function
    End Class

    Partial Public Class DokAtrybutyDokumentu
        ''' <summary>A new attribute of the document, saved with it.</summary>
        Public Function AddNew() As CDNTwrb1.DokAtrybut
            Dim _Atrybut As New CDNTwrb1.DokAtrybut With {.Nowy = True}
            Dokument.Nowe_Atrybuty.Add(_Atrybut)
            Return _Atrybut
        End Function
    End Class

    Public Class ElementHaMagClass
        Inherits ElementHaMag
        Public Property Ilosc As Double
            Get
                Return IloscJM
            End Get
            Set(value As Double)
                IloscJM = CDec(value)
            End Set
        End Property
        Public Property CenaT As Double
            Get
                Return Cena0WD
            End Get
            Set(value As Double)
                Cena0WD = CDec(value)
            End Set
        End Property
    End Class

End Namespace

Namespace CDNTwrb1
    Partial Public Class DokAtrybut
        Friend Dokument_ID As Integer
        Protected Overrides Sub Przed_Zapisem()
            If Dokument_ID <> 0 Then Ustaw("DAt_TrNID", Dokument_ID)
            MyBase.Przed_Zapisem()
        End Sub
    End Class

    Public Class TowarClass
        Inherits Towar
    End Class
End Namespace

Namespace CDNHeal

    Partial Public Class Kontrahent
        Public Export As Integer
        Public KrajISO As String
        Public PodatekVAT As Integer
        Public Ceny As Integer
        Public Algorytm As Integer
        Public OpiekunID As Integer
        Public OpiekunTyp As Integer
    End Class

    Public Class KontrahentClass
        Inherits Kontrahent
    End Class

    Public Class NumeratorClass
        Public DefinicjaDokumentu As DefinicjaDokumentu
        Public NumerNr As Integer
    End Class

    <System.Runtime.InteropServices.ProgId("CDN.DefinicjeDokumentow")>
    Public Class DefinicjeDokumentow
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New DefinicjaDokumentu
        End Function
    End Class

    ''' <summary>A document definition (CDN.DokDefinicje): its symbol and numbering pattern.</summary>
    Public Class DefinicjaDokumentu
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.DokDefinicje"
        Protected Overrides ReadOnly Property Klucz As String = "DDf_DDfID"
        Protected Overrides ReadOnly Property Pola As String() = {"Symbol=DDf_Symbol", "Numeracja=DDf_Numeracja"}
        Public Symbol As String = ""
        Public Numeracja As String = ""
    End Class

    <System.Runtime.InteropServices.ProgId("CDN.Magazyny")>
    Public Class Magazyny
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New Magazyn
        End Function
    End Class

    Public Class Magazyn
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.Magazyny"
        Protected Overrides ReadOnly Property Klucz As String = "Mag_MagId"
    End Class

    <System.Runtime.InteropServices.ProgId("CDN.Waluty")>
    Public Class Waluty
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New Waluta
        End Function
    End Class

    ''' <summary>A currency (CDN.WalNazwy).</summary>
    Public Class Waluta
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.WalNazwy"
        Protected Overrides ReadOnly Property Klucz As String = "WNa_WNaID"
        Protected Overrides ReadOnly Property Pola As String() = {"Symbol=WNa_Symbol"}
        Public Symbol As String = ""
    End Class

    <System.Runtime.InteropServices.ProgId("CDN.Kategorie")>
    Public Class Kategorie
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New Kategoria
        End Function
    End Class

    Public Class Kategoria
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.Kategorie"
        Protected Overrides ReadOnly Property Klucz As String = "Kat_KatID"
    End Class

End Namespace

Namespace CDNRVAT

    ''' <summary>
    ''' The record's buyer, documents, dates, currency, OSS and correction data in CDN.VatNag, its
    ''' rows in CDN.VatTab.
    ''' </summary>
    Partial Public Class VATClass
        Public Nazwa1 As String = ""
        Public Nazwa2 As String = ""
        Public Nazwa3 As String = ""
        Public NipE As String = ""
        Public KodKrajuOSS As String = ""
        Public Export As Integer
        Public Korekta As Integer
        Public KorektaDo As String = ""
        Public KategoriaOpis As String = ""
        Public DataZap As Date = Today
        Public DataWys As Date = Today
        Public DataOpe As Date = Today
        Public Termin As Date = Today
        Public DataKur As Date = Today
        Public DataKurDoVAT As Date = Today
        Public KursL As Double = 1
        Public KursLDoVAT As Double = 1
        Public Podmiot As Object
        Public Platnik As Object
        Public Kategoria As Object
        Public FormaPlatnosci As Object
        Public Waluta As Object
        Public WalutaDoVAT As Object
        Public ReadOnly PodAdres As New CDNHeal.Adres With {.Ulica = "", .Miasto = "", .KodPocztowyZKreska = "", .Kraj = ""}
        Public ReadOnly KntNumerNIP As New CDNHeal.NumerNIP(New CDNHeal.Kontrahent)
        Public ReadOnly Elementy As New VATElementy

        Public ReadOnly Property NumerPelny As String
            Get
                Return Dokument
            End Get
        End Property

        ''' <summary>After a change of currency the stand-in keeps the amounts as they are.</summary>
        Public Sub PrzeliczPoZmianieWaluty(_Co As String)
        End Sub

        Protected Overrides Sub Przed_Zapisem()
            Dim _Kolumny As New Dictionary(Of String, Object) From {{"VaN_KntNazwa1", Nazwa1 & Nazwa2 & Nazwa3}, {"VaN_KntNipE", NipE},
                {"VaN_KntKraj", PodAdres.Kraj}, {"VaN_KodKrajuOSS", KodKrajuOSS}, {"VaN_KntNipKraj", KntNumerNIP.NIPKraj}, {"VaN_Export", Export}, {"VaN_Korekta", Korekta},
                {"VaN_KorektaDo", KorektaDo}, {"VaN_KategoriaOpis", KategoriaOpis}, {"VaN_DataWys", DataWys}, {"VaN_DataOpe", DataOpe}}
            If TypeOf Podmiot Is Optima_Obiekt Then _Kolumny("VaN_PodID") = CType(Podmiot, Optima_Obiekt).ID
            If TypeOf FormaPlatnosci Is Optima_Obiekt Then _Kolumny("VaN_FPlId") = CType(FormaPlatnosci, Optima_Obiekt).ID
            If TypeOf Waluta Is CDNHeal.Waluta Then _Kolumny("VaN_Waluta") = CType(Waluta, CDNHeal.Waluta).Symbol
            For Each _Para In _Kolumny
                Ustaw(_Para.Key, _Para.Value)
            Next
            MyBase.Przed_Zapisem()
        End Sub

        Protected Overrides Sub Po_Zapisie(_Con As SqlConnection)
            For Each _Element In Elementy.Lista
                _Element.Rekord_ID = ID
                _Element.Zapisz(_Con)
            Next
        End Sub
    End Class

    Public Class VATElementy
        Friend ReadOnly Lista As New List(Of VATElement)
        Public Function AddNew() As VATElement
            Dim _Element As New VATElementClass With {.Nowy = True}
            Lista.Add(_Element)
            Return _Element
        End Function
    End Class

    ''' <summary>A row of a VAT record (CDN.VatTab).</summary>
    Public Class VATElement
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.VatTab"
        Protected Overrides ReadOnly Property Klucz As String = "VaT_VaTID"
        Protected Overrides ReadOnly Property Pola As String() = {"Rekord_ID=VaT_VaNID", "KatOpis=VaT_KatOpis", "Stawka=VaT_Stawka", "RodzajZakupu=VaT_RodzajZakupu",
            "Netto=VaT_Netto", "Brutto=VaT_Brutto"}
        Friend Rekord_ID As Integer
        Public KatOpis As String
        Public Stawka As Double
        Public RodzajZakupu As Integer
        Public Netto As Double
        Public NettoSys As Double
        Public NettoSysDoVAT As Double
        Public Brutto As Double
        Public BruttoSys As Double
        Public BruttoSysDoVAT As Double
        Public Kategoria As Object
        Public Kategoria2 As Object
    End Class

    Public Class VATElementClass
        Inherits VATElement
    End Class

End Namespace
