' Part of the ERP COM stand-in (see Optima.vb): products (CDN.Towary) and the links of products to
' their groups (CDN.TwrGrupy), with only the members the suite calls. Item(filter) reads the row the
' SQL filter selects (and fails when there is none), AddNew + Session.Save writes a new row.

Namespace CDNTwrb1
    <System.Runtime.InteropServices.ProgId("CDN.Towary")>
    Public Class Towary
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New Towar
        End Function
    End Class

    ''' <summary>A product (CDN.Towary).</summary>
    Public Class Towar
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.Towary"
        Protected Overrides ReadOnly Property Klucz As String = "Twr_TwrId"
        Public ReadOnly Property Kod As String
            Get
                Return CStr(Pole("Twr_Kod"))
            End Get
        End Property
        Public ReadOnly Property Nazwa As String
            Get
                Return CStr(Pole("Twr_Nazwa"))
            End Get
        End Property
    End Class

    <System.Runtime.InteropServices.ProgId("CDN.TwrGrupy")>
    Public Class TwrGrupy
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New TwrGrupaClass
        End Function
    End Class

    ''' <summary>
    ''' A row of CDN.TwrGrupy: a group (GIDTyp -16) or a product's link (GIDTyp 16) to the group
    ''' GRONumer; the owner is always a group (TwG_GrOTyp -16).
    ''' </summary>
    Public Class TwrGrupaClass
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.TwrGrupy"
        Protected Overrides ReadOnly Property Klucz As String = "TwG_TwGID"
        Public GIDTyp As Integer
        Public GIDNumer As Integer
        Public Kod As String
        Public Nazwa As String
        Public GRONumer As Integer
        Protected Overrides ReadOnly Property Pola As String() = {"GIDTyp=TwG_GIDTyp", "GIDNumer=TwG_GIDNumer", "Kod=TwG_Kod", "Nazwa=TwG_Nazwa", "GRONumer=TwG_GrONumer"}

        Protected Overrides Sub Przed_Zapisem()
            MyBase.Przed_Zapisem()
            If Nowy Then Ustaw("TwG_GrOTyp", -16)
        End Sub
    End Class
End Namespace
