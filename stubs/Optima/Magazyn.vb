' Part of the ERP API stand-in (stubs/Optima): what 009 (warehouse picking) reads of a trade
' document: the recipient's and the payer's name and address, the number and the document's
' attributes (CDN.DokAtrybuty), all from the document's row.
Namespace CDNHlmn

    Partial Public Class DokumentHaMag
        ''' <summary>
        ''' Reads the document's names, contacts, number and TrN_Odb and TrN_Pod addresses from the
        ''' columns of its row, with a missing text read as empty. Each address is built on first
        ''' read and kept, and Przed_Zapisem_Dokumentu writes back only its street, city, postcode
        ''' and country. Atrybuty gives a new view whose indexer loads one attribute row of the
        ''' document matching the SQL filter text, or throws if none matches.
        ''' </summary>
        Private Function Tekst(_Kolumna As String) As String
            Return Pole(_Kolumna) & ""
        End Function

        Private Function Adres_Z(_Prefiks As String) As CDNHeal.Adres
            Return New CDNHeal.Adres With {.Ulica = Tekst(_Prefiks & "Ulica"), .NrDomu = Tekst(_Prefiks & "NrDomu"), .NrLokalu = Tekst(_Prefiks & "NrLokalu"),
                .KodPocztowyZKreska = Tekst(_Prefiks & "KodPocztowy"), .Miasto = Tekst(_Prefiks & "Miasto"), .Wojewodztwo = Tekst(_Prefiks & "Wojewodztwo"),
                .Kraj = Tekst(_Prefiks & "Kraj"), .Dodatkowe = Tekst(_Prefiks & "Dodatkowe")}
        End Function

        ''' <summary>The addresses as read from the row, kept (with what the caller sets) until the save.</summary>
        Private _OdbAdres, _PodAdres As CDNHeal.Adres
        Public ReadOnly Property OdbAdres As CDNHeal.Adres
            Get
                If IsNothing(_OdbAdres) Then _OdbAdres = Adres_Z("TrN_Odb")
                Return _OdbAdres
            End Get
        End Property
        Public ReadOnly Property PodAdres As CDNHeal.Adres
            Get
                If IsNothing(_PodAdres) Then _PodAdres = Adres_Z("TrN_Pod")
                Return _PodAdres
            End Get
        End Property
        Public Property OdbNazwa1 As String
            Get
                Return Tekst("TrN_OdbNazwa1")
            End Get
            Set(value As String)
                Ustaw("TrN_OdbNazwa1", value)
            End Set
        End Property
        Public Property OdbTelefon As String
            Get
                Return Tekst("TrN_OdbTelefon")
            End Get
            Set(value As String)
                Ustaw("TrN_OdbTelefon", value)
            End Set
        End Property
        Public Property OdbEmail As String
            Get
                Return Tekst("TrN_OdbEmail")
            End Get
            Set(value As String)
                Ustaw("TrN_OdbEmail", value)
            End Set
        End Property
        Public ReadOnly Property NumerNr As Integer
            Get
                Return CInt(If(Pole("TrN_NumerNr"), 0))
            End Get
        End Property

        ''' <summary>The document's attributes: Item(filter) gives the one the SQL filter selects.</summary>
        Public ReadOnly Property Atrybuty As DokAtrybutyDokumentu
            Get
                Return New DokAtrybutyDokumentu With {.Dokument = Me}
            End Get
        End Property
    End Class

    Public Class DokAtrybutyDokumentu
        Friend Dokument As DokumentHaMag

        Default Public ReadOnly Property Item(_Filtr As Object) As CDNTwrb1.DokAtrybut
            Get
                Dim _Atrybut As New CDNTwrb1.DokAtrybut
                Using _Cmd As New SqlCommand("SELECT TOP 1 * FROM CDN.DokAtrybuty WHERE DAt_TrNID = @ID AND (" & _Filtr.ToString & ")", Dokument.Sesja.Connection)
                    _Cmd.Parameters.AddWithValue("@ID", Dokument.ID)
                    Using _Czytnik = _Cmd.ExecuteReader()
                        If Not _Czytnik.Read() Then Throw New Exception("Nie znaleziono atrybutu dokumentu dla: " & _Filtr.ToString)
                        For i As Integer = 0 To _Czytnik.FieldCount - 1
                            _Atrybut.Wartosci(_Czytnik.GetName(i)) = _Czytnik.GetValue(i)
                        Next
                    End Using
                End Using
                _Atrybut.Przepisz_Z_Kolumn()
                Return _Atrybut
            End Get
        End Property
    End Class

End Namespace

Namespace CDNHeal
    Partial Public Class Adres
        Public NrDomu As String
        Public NrLokalu As String
        Public Wojewodztwo As String
    End Class
End Namespace

Namespace CDNTwrb1
    ''' <summary>An attribute of a trade document (CDN.DokAtrybuty).</summary>
    Public Class DokAtrybut
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.DokAtrybuty"
        Protected Overrides ReadOnly Property Klucz As String = "DAt_DAtID"
        Protected Overrides ReadOnly Property Pola As String() = {"Kod=DAt_Kod", "Wartosc=DAt_WartoscTxt"}
        Public Kod As String
        Public Wartosc As String
    End Class
End Namespace
