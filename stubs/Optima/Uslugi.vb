' Part of the ERP COM stand-in (see Optima.vb): the ERP's services. Each does the plainest thing its
' callers need and records the call with its arguments in dbo.Optima_Dziennik of the company
' database, so a run can be checked.

''' <summary>The stand-in's journal of service calls.</summary>
Public Module Optima_Dziennik
    Public Sub Zapisz(_Sesja As CDNBase.AdoSession, _Usluga As String, ParamArray _Argumenty() As Object)
        Dim _Con = _Sesja.Connection
        Using _Czy As New SqlCommand("SELECT COUNT(*) FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[Optima_Dziennik]')", _Con)
            If CInt(_Czy.ExecuteScalar()) = 0 Then
                Using _Tworz As New SqlCommand("CREATE TABLE [dbo].[Optima_Dziennik]([Dzi_ID] [int] IDENTITY(1,1) NOT NULL, [Dzi_Usluga] [nvarchar](100) NOT NULL, [Dzi_Argumenty] [nvarchar](max) NULL, [Dzi_Data] [datetime] NOT NULL)", _Con)
                    _Tworz.ExecuteNonQuery()
                End Using
            End If
        End Using
        Using _Cmd As New SqlCommand("INSERT INTO dbo.Optima_Dziennik (Dzi_Usluga, Dzi_Argumenty, Dzi_Data) VALUES (@Usluga, @Argumenty, @Data)", _Con)
            _Cmd.Parameters.AddWithValue("@Usluga", _Usluga)
            _Cmd.Parameters.AddWithValue("@Argumenty", String.Join("; ", _Argumenty.Select(Function(a) If(IsNothing(a), "Nothing", a.ToString))))
            _Cmd.Parameters.AddWithValue("@Data", Now)
            _Cmd.ExecuteNonQuery()
        End Using
    End Sub
End Module

Namespace CDNKH
    Public Interface ISerwisKsiegowy
        Function KsiegujDokument(_Tryb As Integer, _Rodzaj As Integer, _Opcja As Integer, _Schemat As Object, _Kolekcja As String, _Pole_ID As String, _ID As Integer, _Typ As Object, _Schemat_ID As Object, _Data As Object) As Integer
    End Interface

    <System.Runtime.InteropServices.ProgId("CDN.SerwisKsiegowy")>
    Public Class SerwisKsiegowy
        Inherits Optima_ZSesja
        Implements ISerwisKsiegowy
        ''' <summary>Posts a document to the ledger: journal entry; 1 = posted.</summary>
        Public Function KsiegujDokument(_Tryb As Integer, _Rodzaj As Integer, _Opcja As Integer, _Schemat As Object, _Kolekcja As String, _Pole_ID As String, _ID As Integer, _Typ As Object, _Schemat_ID As Object, _Data As Object) As Integer Implements ISerwisKsiegowy.KsiegujDokument
            Optima_Dziennik.Zapisz(Sesja, "SerwisKsiegowy.KsiegujDokument", _Tryb, _Rodzaj, _Opcja, _Schemat, _Kolekcja, _Pole_ID, _ID, _Typ, _Schemat_ID, _Data)
            Return 1
        End Function

        ''' <summary>Called late-bound after posting (010): journal entry.</summary>
        Public Sub Operati()
            Optima_Dziennik.Zapisz(Sesja, "SerwisKsiegowy.Operati")
        End Sub
    End Class
End Namespace

Namespace CDNKPRR
    Public Interface ISerwisKPR
        Function KsiegujDokument(_Typ As Integer, _ID As Integer) As Integer
    End Interface

    <System.Runtime.InteropServices.ProgId("CDN.SerwisKPR")>
    Public Class SerwisKPR
        Inherits Optima_ZSesja
        Implements ISerwisKPR
        Public Function KsiegujDokument(_Typ As Integer, _ID As Integer) As Integer Implements ISerwisKPR.KsiegujDokument
            Optima_Dziennik.Zapisz(Sesja, "SerwisKPR.KsiegujDokument", _Typ, _ID)
            Return 1
        End Function
    End Class
End Namespace

Namespace CDNSrtb
    <System.Runtime.InteropServices.ProgId("CDN.SerwisAmortyzacji")>
    Public Class SerwisAmortyzacji
        Inherits Optima_ZSesja
        Public Sub GenerujAm(_SrTID As Integer, _Tryb As Integer, _Rok_Od As Integer, _Miesiac_Od As Integer, _Dlugosc As Integer, _Rok As Integer, _Miesiac As Integer)
            Optima_Dziennik.Zapisz(Sesja, "SerwisAmortyzacji.GenerujAm", _SrTID, _Tryb, _Rok_Od, _Miesiac_Od, _Dlugosc, _Rok, _Miesiac)
        End Sub
    End Class

    <System.Runtime.InteropServices.ProgId("CDNSrtb.DokumentyST")>
    Public Class DokumentyST
        Inherits Optima_ZSesja
        Public Function KsiegujDokument(_Typ As Integer, _ID As Integer) As Integer
            Optima_Dziennik.Zapisz(Sesja, "DokumentyST.KsiegujDokument", _Typ, _ID)
            Return 1
        End Function
    End Class
End Namespace

Namespace CDNLib
    <System.Runtime.InteropServices.ProgId("CDNLib.Dictionary")>
    Public Class Dictionary
        Inherits System.Collections.Generic.Dictionary(Of String, Object)

        ''' <summary>A name added again takes the newer value (004 adds "Identyfikator" twice).</summary>
        Public Shadows Sub Add(_Nazwa As String, _Wartosc As Object)
            Me(_Nazwa) = _Wartosc
        End Sub
    End Class

    <System.Runtime.InteropServices.ProgId("CDN.ZmiennaDyn")>
    Public Class ZmiennaDyn
        Public Nazwa As String
        Public Wartosc As Object
    End Class

    ''' <summary>
    ''' The ERP's report engine: Wykonaj writes the target file as a small PDF naming the report, the
    ''' document, its filter and the variables it was given.
    ''' </summary>
    <System.Runtime.InteropServices.ProgId("CDN.WydrFormat")>
    Public Class WydrFormat
        Inherits Optima_ZSesja
        Public OptimaObjectTypeInfo As Object
        Public DokumentTyp As Integer
        Public DokumentID As Integer
        Public WatekID As Integer
        Public FiltrTPS As String = ""
        Public FiltrSQL As String = ""
        Public ZrodloID As Integer
        Public ID As Integer
        Public Sortowanie As String = ""
        Public IloscKopii As Integer
        Public Urzadzenie As Integer
        Public FormatPlikuDocelowego As Integer
        Public PlikDocelowy As String = ""
        Private ReadOnly _Zapytania As New List(Of String)

        Public Sub DodajZapytanieAktualizacjiDanychRecordsetu(_Zapytanie As String)
            _Zapytania.Add(_Zapytanie)
        End Sub

        Public Function Wykonaj(Optional _Filtry As Object = Nothing) As Integer
            Dim _Linie As New List(Of String) From {"Wydruk " & ID & " (zrodlo " & ZrodloID & ")", "Dokument typ " & DokumentTyp & ", ID " & DokumentID, "Filtr: " & FiltrSQL}
            _Linie.AddRange(_Zapytania.Select(Function(z) "Zapytanie: " & z))
            If TypeOf _Filtry Is Dictionary Then
                For Each _Para In CType(_Filtry, Dictionary)
                    _Linie.Add(_Para.Key & " = " & If(TypeOf _Para.Value Is ZmiennaDyn, CType(_Para.Value, ZmiennaDyn).Wartosc, _Para.Value))
                Next
            End If
            Optima_Dziennik.Zapisz(Sesja, "WydrFormat.Wykonaj", ID, ZrodloID, DokumentTyp, DokumentID, FiltrSQL, PlikDocelowy)
            If PlikDocelowy <> "" Then IO.File.WriteAllBytes(PlikDocelowy, Pdf(_Linie))
            Return 0
        End Function

        ''' <summary>A one-page PDF with the lines as text (characters outside ASCII as "?").</summary>
        Private Shared Function Pdf(_Linie As List(Of String)) As Byte()
            Dim _Tekst As New Text.StringBuilder("BT /F1 11 Tf 50 800 Td 14 TL")
            For Each _Linia In _Linie
                Dim _Ascii = New String(_Linia.Select(Function(c) If(AscW(c) < 32 Or AscW(c) > 126, "?"c, c)).ToArray)
                _Tekst.Append(" (" & _Ascii.Replace("\", "\\").Replace("(", "\(").Replace(")", "\)") & ") ' ")
            Next
            _Tekst.Append(" ET")
            Return Pdf_Strona.Strona(_Tekst.ToString, "595 842")
        End Function
    End Class
End Namespace

Namespace CDNRVAT
    <System.Runtime.InteropServices.ProgId("CDN.RejestryVat")>
    Public Class RejestryVAT
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New VATClass With {.Sesja = Sesja}
        End Function
    End Class

    ''' <summary>A VAT register record (CDN.VatNag).</summary>
    Public Class VATClass
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.VatNag"
        Protected Overrides ReadOnly Property Klucz As String = "VaN_VaNID"
        Protected Overrides ReadOnly Property Pola As String() = {"Typ=VaN_Typ", "Rejestr=VaN_Rejestr", "Dokument=VaN_Dokument"}
        Friend Sesja As CDNBase.AdoSession
        Public Typ As Integer
        Public Rejestr As String
        Public Dokument As String

        ''' <summary>Transfers the sales document (TrN_TrNID) to the VAT register: journal entry; True = done.</summary>
        Public Function KsiegujFS_ID(_TrN_TrNID As Integer, _Rejestr As String) As Boolean
            Optima_Dziennik.Zapisz(Sesja, "VATClass.KsiegujFS_ID", _TrN_TrNID, _Rejestr)
            Return True
        End Function
    End Class
End Namespace

Namespace CDNPrac
    <System.Runtime.InteropServices.ProgId("CDN.Pracownicy")>
    Public Class Pracownicy
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New Pracownik
        End Function
    End Class

    Public Class Pracownik
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.Pracownicy"
        Protected Overrides ReadOnly Property Klucz As String = "PRA_PraId"
        Protected Overrides ReadOnly Property Pola As String() = {"Kod=PRA_Kod"}
        Public Kod As String

        Public ReadOnly Property NazwiskoImie As String
            Get
                Return (Pole("PRA_Nazwisko") & " " & Pole("PRA_Imie1")).Trim
            End Get
        End Property
    End Class
End Namespace

Namespace CDNDeklaracje
    Public Interface IDeklaracja2
        Property TypDeklar As Integer
        Property Wersja As Integer
        Property Rok As Integer
        Property Miesiac As Integer
        Property Pracownik As Object
        ReadOnly Property ID As Integer
        Sub Policz()
    End Interface

    <System.Runtime.InteropServices.ProgId("CDNDeklaracje.Deklaracje")>
    Public Class Deklaracje
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New DeklaracjaClass With {.Sesja = Sesja}
        End Function
    End Class

    Public Class DeklaracjaClass
        Inherits Deklaracja
    End Class

    ''' <summary>A declaration (CDN.DeklNag); Policz records the calculation and saves it, giving its ID.</summary>
    Public Class Deklaracja
        Inherits Optima_Obiekt
        Implements IDeklaracja2
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.DeklNag"
        Protected Overrides ReadOnly Property Klucz As String = "DkN_DkNID"
        Friend Sesja As CDNBase.AdoSession
        Public Property TypDeklar As Integer Implements IDeklaracja2.TypDeklar
        Public Property Wersja As Integer Implements IDeklaracja2.Wersja
        Public Property Rok As Integer Implements IDeklaracja2.Rok
        Public Property Miesiac As Integer Implements IDeklaracja2.Miesiac
        Private _Pracownik As Object

        ''' <summary>The employee set on a new declaration, or read by DkN_PraID for a stored one.</summary>
        Public Property Pracownik As Object Implements IDeklaracja2.Pracownik
            Get
                If IsNothing(_Pracownik) AndAlso Not IsNothing(Pole("DkN_PraID")) Then _Pracownik = Sesja.CreateObject("CDN.Pracownicy").Item(Pole("DkN_PraID"))
                Return _Pracownik
            End Get
            Set(value As Object)
                _Pracownik = value
            End Set
        End Property

        Public ReadOnly Property ID_Deklaracji As Integer Implements IDeklaracja2.ID
            Get
                Return ID
            End Get
        End Property

        Public Sub Policz() Implements IDeklaracja2.Policz
            Ustaw("DkN_TypDeklar", TypDeklar)
            Ustaw("DkN_Wersja", Wersja)
            Ustaw("DkN_RokMiesiac", Rok * 100 + Miesiac)
            If TypeOf Pracownik Is Optima_Obiekt Then Ustaw("DkN_PraID", CType(Pracownik, Optima_Obiekt).ID)
            Zapisz(Sesja.Connection)
            Optima_Dziennik.Zapisz(Sesja, "Deklaracja.Policz", ID, TypDeklar, Wersja, Rok, Miesiac)
        End Sub
    End Class
End Namespace

Namespace ADODB
    ''' <summary>The rows of a query over the session's connection (Open only, as the suite calls it).</summary>
    Public Class Recordset
        Friend ReadOnly Tabela As New DataTable

        ''' <summary>
        ''' The cursor type, lock type and options are accepted but ignored here, and the connection
        ''' must be a SqlConnection: all rows are read at once into a DataTable, and the class has
        ''' no Fields, EOF or MoveNext. In ADO, Recordset.Open uses those arguments to choose how
        ''' rows are fetched and locked, and it takes an ADO Connection or a connection string.
        ''' </summary>
        Public Sub Open(_Zrodlo As Object, _Polaczenie As Object, Optional _Kursor As Integer = 0, Optional _Blokada As Integer = 0, Optional _Opcje As Integer = 0)
            Using _Adapter As New SqlDataAdapter(_Zrodlo.ToString, CType(_Polaczenie, SqlConnection))
                _Adapter.Fill(Tabela)
            End Using
        End Sub
    End Class
End Namespace

Namespace CDNHlmn
    <System.Runtime.InteropServices.ProgId("CDN.SerwisHaMag")>
    Public Class SerwisHaMagClass
        Inherits Optima_ZSesja

        ''' <summary>
        ''' Builds one document of type _Typ_Docelowy from the documents whose IDs are in the first
        ''' column of the recordset (header of the first, elements of all); gives the count, 1 as the
        ''' result and the new document's ID.
        ''' </summary>
        Public Sub AgregujDokumenty2(_Typ As Integer, _Dokumenty As ADODB.Recordset, _Opcja As Integer, _Typ_Docelowy As Integer, ByRef _Ilosc As Integer, ByRef _Wynik As Integer, ByRef _ID_Docelowe As Integer)
            Dim _Kolekcja As DokumentyHaMag = Sesja.CreateObject("CDN.DokumentyHaMag")
            Dim _Nowy As DokumentHaMag = Nothing
            _Ilosc = 0
            For Each _Wiersz As DataRow In _Dokumenty.Tabela.Rows
                Dim _Zrodlo As DokumentHaMag = _Kolekcja("TrN_TrNID = " & CInt(_Wiersz(0)))
                If IsNothing(_Nowy) Then
                    _Nowy = New DokumentHaMag With {.Nowy = True, .TypDokumentu = _Typ_Docelowy, .Rodzaj = _Typ_Docelowy * 1000, .PodID = _Zrodlo.PodID, .MagazynZrodlowyID = _Zrodlo.MagazynZrodlowyID, .NumerObcy = _Zrodlo.NumerObcy}
                End If
                Using _Cmd As New SqlCommand("SELECT TrE_TwrKod, TrE_TwrNazwa, TrE_TwrOpis, TrE_IloscJM, TrE_Jm, TrE_Cena0WD, TrE_Rabat FROM CDN.TraElem WHERE TrE_TrNId = @ID ORDER BY TrE_Lp", Sesja.Connection)
                    _Cmd.Parameters.AddWithValue("@ID", _Zrodlo.ID)
                    Using _Czytnik = _Cmd.ExecuteReader()
                        While _Czytnik.Read()
                            Dim _Element As ElementHaMag = _Nowy.Elementy.AddNew()
                            _Element.TowarKod = _Czytnik(0) & "" : _Element.TowarNazwa = _Czytnik(1) & "" : _Element.TowarOpis = _Czytnik(2) & ""
                            _Element.IloscJM = CDec(If(IsDBNull(_Czytnik(3)), 0, _Czytnik(3))) : _Element.JM = _Czytnik(4) & ""
                            _Element.Cena0WD = CDec(If(IsDBNull(_Czytnik(5)), 0, _Czytnik(5))) : _Element.Rabat = CDec(If(IsDBNull(_Czytnik(6)), 0, _Czytnik(6)))
                        End While
                    End Using
                End Using
                _Ilosc += 1
            Next
            _ID_Docelowe = 0
            _Wynik = 0
            If Not IsNothing(_Nowy) Then
                _Nowy.Zapisz(Sesja.Connection)
                _ID_Docelowe = _Nowy.ID
                _Wynik = 1
            End If
            Optima_Dziennik.Zapisz(Sesja, "SerwisHaMag.AgregujDokumenty2", _Typ, String.Join(",", _Dokumenty.Tabela.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString)), _Opcja, _Typ_Docelowy, _ID_Docelowe)
        End Sub
    End Class
End Namespace
