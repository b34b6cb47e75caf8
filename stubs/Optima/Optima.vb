' Stand-in for the ERP's COM API (the ERP is a whole host program that can't be had here): the
' namespaces, types and ProgIds the suite creates, with only the members it calls. It keeps its data
' in the ERP's own databases through SqlClient (in tests and tries: the SQL Server stand-in), and
' records each service call in the journal table dbo.Optima_Dziennik of the company database.
' Where the SQL server is: environment variables OPTIMA_SQL (connection string without a database,
' default "Data Source=127.0.0.1,<SQL_STANDIN_PORT or 14330>;User ID=sa;Password=optima") and
' OPTIMA_KONFIGURACJA (configuration database, default CDN_KNF_Konfiguracja).

Namespace CDNBase

    Public Class Application
        Inherits Optima_ZSesja
        Public HASPErrorDesc As String = ""
        Public HASPServerCommandLine As String = ""

        Public Shared Function Polaczenie(_Baza As String) As SqlConnection
            Dim _Port As String = If(Environment.GetEnvironmentVariable("SQL_STANDIN_PORT"), "14330")
            Dim _Tekst As String = If(Environment.GetEnvironmentVariable("OPTIMA_SQL"), "Data Source=127.0.0.1," & _Port & ";User ID=sa;Password=optima")
            Dim _Con As New SqlConnection(_Tekst & ";Initial Catalog=" & _Baza)
            _Con.Open()
            Return _Con
        End Function

        Public Shared ReadOnly Property Konfiguracja As String
            Get
                Return If(Environment.GetEnvironmentVariable("OPTIMA_KONFIGURACJA"), "CDN_KNF_Konfiguracja")
            End Get
        End Property

        ''' <summary>
        ''' Checks the operator in CDN.Operatorzy and opens the company named in CDN.Bazy; the module
        ''' flags that follow the company are accepted as given.
        ''' </summary>
        Public Function Login(_Operator As String, _Haslo As String, _Firma As String, ParamArray _Moduly() As Object) As Login
            Using _Con = Polaczenie(Konfiguracja)
                Dim _Cmd As New SqlCommand("SELECT COUNT(*) FROM CDN.Operatorzy WHERE Ope_Kod = @Kod AND Ope_Nieaktywny = 0", _Con)
                _Cmd.Parameters.AddWithValue("@Kod", _Operator & "")
                If CInt(_Cmd.ExecuteScalar()) = 0 Then Throw New Exception("Operator " & _Operator & " nie istnieje w bazie konfiguracyjnej lub jest nieaktywny.")
                _Cmd = New SqlCommand("SELECT Baz_NazwaBazy FROM CDN.Bazy WHERE Baz_Nazwa = @Firma AND Baz_Nieaktywna = 0", _Con)
                _Cmd.Parameters.AddWithValue("@Firma", _Firma & "")
                Dim _Baza As Object = _Cmd.ExecuteScalar()
                If IsNothing(_Baza) OrElse IsDBNull(_Baza) Then Throw New Exception("Firma " & _Firma & " nie jest zarejestrowana w CDN.Bazy.")
                Return New Login With {.Operator = _Operator, .Firma = _Firma, .Baza = _Baza.ToString}
            End Using
        End Function

        Public Sub LockApp(ParamArray _Argumenty() As Object)
        End Sub

        Public Sub UnlockApp(ParamArray _Argumenty() As Object)
        End Sub

        ''' <summary>
        ''' Registers the company whose database is CDN_&lt;name&gt;: a new CDN.Bazy row, written by the
        ''' session's Save.
        ''' </summary>
        Public Function RegisterFirm(_Firma As String) As IFirm
            Dim _Firm As New Firm With {.Nowy = True}
            _Firm.Ustaw_Firme(_Firma)
            Sesja.Obiekty.Add(_Firm)
            Return _Firm
        End Function
    End Class

    Public Interface IFirm
        Property Server As String
        Property Active As Integer
    End Interface

    Public Class Firm
        Inherits Optima_Obiekt
        Implements IFirm
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.Bazy"
        Protected Overrides ReadOnly Property Klucz As String = "Baz_BazID"
        Friend Overrides ReadOnly Property Konfiguracyjna As Boolean = True
        Public Property Server As String Implements IFirm.Server

        Friend Sub Ustaw_Firme(_Firma As String)
            Ustaw("Baz_Nazwa", _Firma)
            Ustaw("Baz_NazwaBazy", "CDN_" & _Firma)
            Ustaw("Baz_Nieaktywna", 1)
        End Sub

        Public Property Active As Integer Implements IFirm.Active
            Get
                Return 1 - CInt(If(Pole("Baz_Nieaktywna"), 0))
            End Get
            Set(value As Integer)
                Ustaw("Baz_Nieaktywna", IIf(value = 0, 1, 0))
            End Set
        End Property
    End Class

    <System.Runtime.InteropServices.ProgId("CDNBase.Application")>
    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Interface ILogin
        Function CreateSession() As AdoSession
    End Interface

    Public Class Login
        Implements ILogin
        Public [Operator] As String
        Public Firma As String
        Public Baza As String

        Public Function CreateSession() As AdoSession Implements ILogin.CreateSession
            Return New AdoSession With {.Login = Me}
        End Function
    End Class

    Public Class AdoSession
        Public Login As Login
        Friend Obiekty As New List(Of Optima_Obiekt)
        Private _Polaczenie As SqlConnection

        Public ReadOnly Property Connection As SqlConnection
            Get
                If IsNothing(_Polaczenie) Then _Polaczenie = Application.Polaczenie(Login.Baza)
                Return _Polaczenie
            End Get
        End Property

        ''' <summary>Creates the collection or service whose ProgId (e.g. CDN.Kontrahenci) is given.</summary>
        Public Function CreateObject(_ProgId As String) As Object
            For Each _Typ As Type In GetType(AdoSession).Assembly.GetTypes()
                Dim _Atrybut = _Typ.GetCustomAttributes(GetType(System.Runtime.InteropServices.ProgIdAttribute), False)
                If _Atrybut.Length > 0 AndAlso String.Equals(CType(_Atrybut(0), System.Runtime.InteropServices.ProgIdAttribute).Value, _ProgId, StringComparison.OrdinalIgnoreCase) Then
                    Dim _Obiekt As Object = Activator.CreateInstance(_Typ)
                    If TypeOf _Obiekt Is Optima_ZSesja Then CType(_Obiekt, Optima_ZSesja).Sesja = Me
                    Return _Obiekt
                End If
            Next
            Throw New Exception("Nieznany obiekt: " & _ProgId)
        End Function

        ''' <summary>Writes the new and changed objects of the session; new ones get their ID.</summary>
        Public Sub Save()
            For Each _Obiekt In Obiekty.ToList
                If _Obiekt.Konfiguracyjna Then
                    Using _Con = Application.Polaczenie(Application.Konfiguracja)
                        _Obiekt.Zapisz(_Con)
                    End Using
                Else
                    _Obiekt.Zapisz(Connection)
                End If
            Next
        End Sub
    End Class

End Namespace

''' <summary>
''' A row of an ERP table: column values by name; members without a column stay plain values.
''' </summary>
Public MustInherit Class Optima_Obiekt
    Friend Wartosci As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Friend Zmienione As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Friend Nowy As Boolean
    ''' <summary>The session that read the object (what belongs to it, such as attributes, is read there).</summary>
    Friend Sesja As CDNBase.AdoSession
    Protected Friend MustOverride ReadOnly Property Tabela As String
    Protected MustOverride ReadOnly Property Klucz As String
    ''' <summary>True for objects of the configuration database (CDN.Bazy).</summary>
    Friend Overridable ReadOnly Property Konfiguracyjna As Boolean = False

    Protected Function Pole(_Kolumna As String) As Object
        Dim _Wartosc As Object = Nothing
        If Wartosci.TryGetValue(_Kolumna, _Wartosc) AndAlso Not IsDBNull(_Wartosc) Then Return _Wartosc
        Return Nothing
    End Function

    Protected Sub Ustaw(_Kolumna As String, _Wartosc As Object)
        Wartosci(_Kolumna) = _Wartosc
        Zmienione.Add(_Kolumna)
    End Sub

    Public ReadOnly Property ID As Integer
        Get
            Return CInt(If(Pole(Klucz), 0))
        End Get
    End Property

    Friend Function Kolumna_Klucza() As String
        Return Klucz
    End Function

    ''' <summary>Plain public fields kept in columns: "Field=Column" pairs.</summary>
    Protected Overridable ReadOnly Property Pola As String() = {}

    ''' <summary>The object holding a field named "Field" or "Member.Field" (Adres.Ulica), and the field.</summary>
    Private Function Pole_Obiektu(_Nazwa As String) As Tuple(Of Object, Reflection.FieldInfo)
        Const _Dostep = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
        Dim _Czesci As String() = _Nazwa.Split("."c)
        Dim _Wlasciciel As Object = Me
        For Each _Czesc In _Czesci.Take(_Czesci.Length - 1)
            _Wlasciciel = _Wlasciciel.GetType.GetField(_Czesc, _Dostep).GetValue(_Wlasciciel)
        Next
        Return Tuple.Create(_Wlasciciel, _Wlasciciel.GetType.GetField(_Czesci.Last, _Dostep))
    End Function

    ''' <summary>Fields from the columns (after the row is read).</summary>
    Friend Sub Przepisz_Z_Kolumn()
        For Each _Para In Pola.Select(Function(p) p.Split("="c))
            Dim _Pole = Pole_Obiektu(_Para(0))
            If Not IsNothing(Pole(_Para(1))) Then _Pole.Item2.SetValue(_Pole.Item1, Convert.ChangeType(Pole(_Para(1)), _Pole.Item2.FieldType))
        Next
    End Sub

    ''' <summary>Changed fields into their columns; objects give their own columns (Podmiot -> ID ...).</summary>
    Protected Overridable Sub Przed_Zapisem()
        For Each _Para In Pola.Select(Function(p) p.Split("="c))
            Dim _Pole = Pole_Obiektu(_Para(0))
            Dim _Wartosc = _Pole.Item2.GetValue(_Pole.Item1)
            Dim _Stara = Pole(_Para(1))
            If IsNothing(_Wartosc) Then Continue For
            If IsNothing(_Stara) OrElse Not _Wartosc.Equals(Convert.ChangeType(_Stara, _Wartosc.GetType)) Then Ustaw(_Para(1), _Wartosc)
        Next
    End Sub

    ''' <summary>What belongs to the object and is saved after it (elements of a document).</summary>
    Protected Overridable Sub Po_Zapisie(_Con As SqlConnection)
    End Sub

    Friend Sub Zapisz(_Con As SqlConnection)
        Przed_Zapisem()
        Dim _Kolumny As New List(Of String)
        Using _Schemat As New SqlCommand("SELECT * FROM " & Tabela & " WHERE 1 = 0", _Con), _Czytnik = _Schemat.ExecuteReader()
            For i As Integer = 0 To _Czytnik.FieldCount - 1
                If Zmienione.Contains(_Czytnik.GetName(i)) Then _Kolumny.Add(_Czytnik.GetName(i))
            Next
        End Using
        Dim _Cmd As New SqlCommand("", _Con)
        For i As Integer = 0 To _Kolumny.Count - 1
            _Cmd.Parameters.AddWithValue("@p" & i, If(Wartosci(_Kolumny(i)), DBNull.Value))
        Next
        If Nowy Then
            _Cmd.CommandText = "INSERT INTO " & Tabela & " (" & String.Join(", ", _Kolumny) & ") VALUES (" & String.Join(", ", _Kolumny.Select(Function(k, i) "@p" & i)) & "); SELECT @@IDENTITY"
            Wartosci(Klucz) = CInt(_Cmd.ExecuteScalar())
            Nowy = False
        ElseIf _Kolumny.Count > 0 Then
            _Cmd.CommandText = "UPDATE " & Tabela & " SET " & String.Join(", ", _Kolumny.Select(Function(k, i) k & " = @p" & i)) & " WHERE " & Klucz & " = " & ID
            _Cmd.ExecuteNonQuery()
        End If
        Zmienione.Clear()
        Po_Zapisie(_Con)
    End Sub
End Class

''' <summary>An object created by Session.CreateObject that works in that session.</summary>
Public MustInherit Class Optima_ZSesja
    Friend Sesja As CDNBase.AdoSession
End Class

''' <summary>
''' A collection of an ERP table: Item(filter) gives the one row the SQL filter selects, AddNew a
''' new object that Session.Save writes.
''' </summary>
Public MustInherit Class Optima_Kolekcja
    Inherits Optima_ZSesja
    Protected MustOverride Function Nowy() As Optima_Obiekt

    ''' <summary>The table of the collection's objects.</summary>
    Private ReadOnly Property Tabela As String
        Get
            Return Nowy().Tabela
        End Get
    End Property

    Default Public ReadOnly Property Item(_Filtr As Object) As Object
        Get
            Return Wczytaj(_Filtr)
        End Get
    End Property

    Private Function Wczytaj(_Filtr As Object) As Object
        Dim _Obiekt As Optima_Obiekt = Nowy()
        ' An ID alone selects the object by its key.
        If IsNumeric(_Filtr) Then _Filtr = _Obiekt.Kolumna_Klucza & " = " & _Filtr
        Using _Cmd As New SqlCommand("SELECT TOP 1 * FROM " & Tabela & " WHERE " & _Filtr.ToString, Sesja.Connection), _Czytnik = _Cmd.ExecuteReader()
            If Not _Czytnik.Read() Then Throw New Exception("Nie znaleziono obiektu w " & Tabela & " dla: " & _Filtr.ToString)
            For i As Integer = 0 To _Czytnik.FieldCount - 1
                _Obiekt.Wartosci(_Czytnik.GetName(i)) = _Czytnik.GetValue(i)
            Next
        End Using
        _Obiekt.Przepisz_Z_Kolumn()
        _Obiekt.Sesja = Sesja
        Sesja.Obiekty.Add(_Obiekt)
        Return _Obiekt
    End Function

    Public Function AddNew(Optional _Argument As Object = Nothing) As Object
        Dim _Obiekt As Optima_Obiekt = Nowy()
        _Obiekt.Nowy = True
        Sesja.Obiekty.Add(_Obiekt)
        Return _Obiekt
    End Function
End Class

Namespace CDNHeal

    <System.Runtime.InteropServices.ProgId("CDN.Kontrahenci")>
    Public Class Kontrahenci
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New Kontrahent
        End Function
    End Class

    Public Class Kontrahent
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.Kontrahenci"
        Protected Overrides ReadOnly Property Klucz As String = "Knt_KntId"
        Public Finalny As Integer
        Public Telefon As String
        Public ReadOnly Adres As New Adres
        Public ReadOnly NumerNIP As New NumerNIP(Me)
        ''' <summary>The address is kept in the customer's row.</summary>
        Protected Overrides ReadOnly Property Pola As String() = {"Adres.Ulica=Knt_Ulica", "Adres.Miasto=Knt_Miasto", "Adres.KodPocztowyZKreska=Knt_KodPocztowy", "Adres.Kraj=Knt_Kraj"}

        Public Property Akronim As String
            Get
                Return Pole("Knt_Kod")
            End Get
            Set(value As String)
                Ustaw("Knt_Kod", value)
            End Set
        End Property
        Public Property NipE As String
            Get
                Return Pole("Knt_Nip")
            End Get
            Set(value As String)
                Ustaw("Knt_Nip", value)
            End Set
        End Property
        Public Property Nazwa1 As String
            Get
                Return Pole("Knt_Nazwa1")
            End Get
            Set(value As String)
                Ustaw("Knt_Nazwa1", value)
            End Set
        End Property
        Public Property Nazwa2 As String
            Get
                Return Pole("Knt_Nazwa2")
            End Get
            Set(value As String)
                Ustaw("Knt_Nazwa2", value)
            End Set
        End Property
        Public Property Nazwa3 As String
            Get
                Return Pole("Knt_Nazwa3")
            End Get
            Set(value As String)
                Ustaw("Knt_Nazwa3", value)
            End Set
        End Property
        Public Property Email As String
            Get
                Return Pole("Knt_Email")
            End Get
            Set(value As String)
                Ustaw("Knt_Email", value)
            End Set
        End Property
    End Class

    Partial Public Class Adres
        Public Ulica As String
        Public KodPocztowyZKreska As String
        Public Miasto As String
        Public Kraj As String
        Public Dodatkowe As String

        ''' <summary>Street, city, postcode and country taken from another address.</summary>
        Friend Sub Przepisz_Z(_Adres As Adres)
            Ulica = _Adres.Ulica & ""
            Miasto = _Adres.Miasto & ""
            KodPocztowyZKreska = _Adres.KodPocztowyZKreska & ""
            Kraj = _Adres.Kraj & ""
        End Sub
    End Class

    Public Class NumerNIP
        Private ReadOnly _Kontrahent As Kontrahent
        Public NIPKraj As String = ""

        Public Sub New(_Wlasciciel As Kontrahent)
            _Kontrahent = _Wlasciciel
        End Sub

        Public Property NipE As String
            Get
                Return _Kontrahent.NipE
            End Get
            Set(value As String)
                _Kontrahent.NipE = value
            End Set
        End Property

        ''' <summary>
        ''' 1 when the number is valid: a Polish NIP (no prefix or PL) has 10 digits with the check
        ''' digit of weights 6,5,7,2,3,4,5,6,7; with another country prefix, letters and digits.
        ''' </summary>
        Public Function SprawdzNIP(_Kraj As String, _Nip As String) As Integer
            _Nip = (_Nip & "").Trim
            If (_Kraj & "").Trim <> "" AndAlso Not (_Kraj & "").Trim.Equals("PL", StringComparison.OrdinalIgnoreCase) Then
                Return IIf(Char.IsLetter((_Kraj & "  ")(0)) AndAlso Char.IsLetter((_Kraj & "  ")(1)) AndAlso _Nip <> "" AndAlso _Nip.All(Function(c) Char.IsLetterOrDigit(c)), 1, 0)
            End If
            If _Nip.Length <> 10 OrElse Not _Nip.All(Function(c) Char.IsDigit(c)) Then Return 0
            Dim _Wagi() As Integer = {6, 5, 7, 2, 3, 4, 5, 6, 7}
            Dim _Suma As Integer = Enumerable.Range(0, 9).Sum(Function(i) _Wagi(i) * Val(_Nip(i)))
            Return IIf(_Suma Mod 11 = Val(_Nip(9)), 1, 0)
        End Function
    End Class

End Namespace

Namespace CDNHlmn

    <System.Runtime.InteropServices.ProgId("CDN.DokumentyHaMag")>
    Public Class DokumentyHaMag
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New DokumentHaMag
        End Function
    End Class

    ''' <summary>A trade/warehouse document (CDN.TraNag) with its elements (CDN.TraElem).</summary>
    Partial Public Class DokumentHaMag
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.TraNag"
        Protected Overrides ReadOnly Property Klucz As String = "TrN_TrNID"
        Protected Overrides ReadOnly Property Pola As String() = {"Rodzaj=TrN_Rodzaj", "TypDokumentu=TrN_TypDokumentu", "Bufor=TrN_Bufor", "DataDok=TrN_DataDok",
            "DataSprzedazy=TrN_DataOpe", "Termin=TrN_Termin", "PodID=TrN_PodID", "MagazynZrodlowyID=TrN_MagZrdId", "NumerObcy=TrN_NumerObcy"}
        Public Rodzaj As Integer
        Public TypDokumentu As Integer
        Public Bufor As Integer
        Public DataDok As Date = Today
        Public DataSprzedazy As Date = Today
        Public Termin As Date = Today
        Public PodID As Integer
        Public MagazynZrodlowyID As Integer
        Public NumerObcy As String
        Public TypNB As Integer
        Public WalutaSymbol As String
        Public FormaPlatnosci As Object
        Public ReadOnly Elementy As New ElementyHaMag

        Protected Overrides Sub Przed_Zapisem()
            If TypeOf Podmiot Is Optima_Obiekt Then PodID = CType(Podmiot, Optima_Obiekt).ID
            If TypeOf Odbiorca Is Optima_Obiekt Then Ustaw("TrN_OdbID", CType(Odbiorca, Optima_Obiekt).ID)
            If TypeOf FormaPlatnosci Is Optima_Obiekt Then Ustaw("TrN_FPlId", CType(FormaPlatnosci, Optima_Obiekt).ID)
            Przed_Zapisem_Dokumentu()
            MyBase.Przed_Zapisem()
        End Sub

        Protected Overrides Sub Po_Zapisie(_Con As SqlConnection)
            For Each _Element In Elementy.Lista
                _Element.Dokument_ID = ID
                _Element.Zapisz(_Con)
            Next
            Po_Zapisie_Dokumentu(_Con)
        End Sub
    End Class

    Public Class ElementyHaMag
        Friend ReadOnly Lista As New List(Of ElementHaMag)

        Public Function AddNew(Optional _Argument As Object = Nothing) As ElementHaMag
            Dim _Element As New ElementHaMagClass With {.Nowy = True, .Lp = Lista.Count + 1}
            Lista.Add(_Element)
            Return _Element
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Lista.Count
            End Get
        End Property
    End Class

    Public Class ElementHaMag
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.TraElem"
        Protected Overrides ReadOnly Property Klucz As String = "TrE_TrEID"
        Protected Overrides ReadOnly Property Pola As String() = {"Dokument_ID=TrE_TrNId", "Lp=TrE_Lp", "TowarKod=TrE_TwrKod", "TowarNazwa=TrE_TwrNazwa", "TowarOpis=TrE_TwrOpis",
            "IloscJM=TrE_IloscJM", "JM=TrE_Jm", "Cena0WD=TrE_Cena0WD", "Rabat=TrE_Rabat"}
        Friend Dokument_ID As Integer
        Public Lp As Integer
        Public TowarKod As String
        Public TowarNazwa As String
        Public TowarOpis As String
        Public IloscJM As Decimal
        Public JM As String
        Public Cena0WD As Decimal
        Public Rabat As Decimal
    End Class

End Namespace

Namespace CDNHeal

    <System.Runtime.InteropServices.ProgId("CDN.FormyPlatnosci")>
    Public Class FormyPlatnosci
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New FormaPlatnosci
        End Function
    End Class

    <System.Runtime.InteropServices.ProgId("CDN.DokumentyKK")>
    Public Class DokumentyKK
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New DokumentKK
        End Function
    End Class

    ''' <summary>A cash/bank document (CDN.BnkDokNag).</summary>
    Public Class DokumentKK
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.BnkDokNag"
        Protected Overrides ReadOnly Property Klucz As String = "BDN_BDNId"
        Protected Overrides ReadOnly Property Pola As String() = {"PodmiotID=BDN_PodmiotID"}
        Public PodmiotID As Integer
    End Class

    Public Class FormaPlatnosci
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.FormyPlatnosci"
        Protected Overrides ReadOnly Property Klucz As String = "FPl_FPlId"
        Protected Overrides ReadOnly Property Pola As String() = {"Nazwa=FPl_Nazwa"}
        Public Nazwa As String
    End Class

End Namespace
