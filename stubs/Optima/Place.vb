' Part of the ERP COM stand-in (see Optima.vb): payroll lists, payouts, their elements, component
' types and the tax recalculation. A recalculation records itself in dbo.Optima_Dziennik; what the
' caller changes (the base component's period and type, the payout's total) is written to the rows
' by the session's Save.

Namespace CDNPlcfg
    <System.Runtime.InteropServices.ProgId("CDNPlCfg.TypySkladnikow")>
    Public Class TypySkladnikow
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New TypSkladnika
        End Function
    End Class

    ''' <summary>A payroll component type (CDN.TypWyplata).</summary>
    Public Class TypSkladnika
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.TypWyplata"
        Protected Overrides ReadOnly Property Klucz As String = "TWP_TwpId"
    End Class
End Namespace

Namespace CDNWypb
    ''' <summary>A period: from and to.</summary>
    Public Class Okres
        Private ReadOnly _Po_Zmianie As Action(Of Date())
        Private _Okres As Date()

        Public Sub New()
        End Sub

        Friend Sub New(_Wartosc As Date(), _Zmiana As Action(Of Date()))
            _Okres = _Wartosc
            _Po_Zmianie = _Zmiana
        End Sub

        Public Property Period As Date()
            Get
                Return _Okres
            End Get
            Set(value As Date())
                _Okres = value
                If _Po_Zmianie IsNot Nothing Then _Po_Zmianie(value)
            End Set
        End Property
    End Class

    Public Class MiesiacRok
        Public MonthYear As Integer
    End Class

    <System.Runtime.InteropServices.ProgId("CDNWyplaty.ListyPlac")>
    Public Class ListyPlac
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New ListaPlac
        End Function
    End Class

    ''' <summary>A payroll list (CDN.ListyPlac); its declaration month as yyyyMM.</summary>
    Public Class ListaPlac
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.ListyPlac"
        Protected Overrides ReadOnly Property Klucz As String = "LPL_LplId"

        Public ReadOnly Property MiesiacDeklaracji As MiesiacRok
            Get
                Return New MiesiacRok With {.MonthYear = CInt(If(Pole("LPL_MiesiacDeklaracji"), 0))}
            End Get
        End Property
    End Class

    <System.Runtime.InteropServices.ProgId("CDNWyplaty.Wyplaty")>
    Public Class Wyplaty
        Inherits Optima_Kolekcja
        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New WyplataClass With {.Sesja = Sesja}
        End Function
    End Class

    Public Class WyplataClass
        Inherits Wyplata
    End Class

    ''' <summary>An employee's payout on a list (CDN.Wyplaty) with its elements (CDN.WypElementy).</summary>
    Public Class Wyplata
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.Wyplaty"
        Protected Overrides ReadOnly Property Klucz As String = "WPL_WplId"
        Friend Sesja As CDNBase.AdoSession

        Public ReadOnly Property Okres As Okres
            Get
                Return New Okres({CDate(Pole("WPL_OkresOd")), CDate(Pole("WPL_OkresDo"))}, Nothing)
            End Get
        End Property

        Public ReadOnly Property Elementy As WypElementy
            Get
                Return New WypElementy With {.Sesja = Sesja, .Wyplata_ID = ID}
            End Get
        End Property

        ''' <summary>The payout's total: the sum of its elements' values.</summary>
        Public Sub PrzeliczWartosc()
            Using _Cmd As New SqlCommand("SELECT ISNULL(SUM(WPE_Wartosc), 0) FROM CDN.WypElementy WHERE WPE_WplId = " & ID, Sesja.Connection)
                Ustaw("WPL_Wartosc", _Cmd.ExecuteScalar())
            End Using
            Optima_Dziennik.Zapisz(Sesja, "Wyplata.PrzeliczWartosc", ID)
        End Sub
    End Class

    ''' <summary>The elements of one payout: Item(filter) within that payout.</summary>
    Public Class WypElementy
        Inherits Optima_Kolekcja
        Friend Wyplata_ID As Integer

        Protected Overrides Function Nowy() As Optima_Obiekt
            Return New WypElementClass With {.Sesja = Sesja}
        End Function

        Default Public Shadows ReadOnly Property Item(_Filtr As Object) As Object
            Get
                Return MyBase.Item("WPE_WplId = " & Wyplata_ID & " AND (" & _Filtr.ToString & ")")
            End Get
        End Property
    End Class

    ''' <summary>An element of a payout (CDN.WypElementy); its base component is kept in its row.</summary>
    Public Class WypElementClass
        Inherits Optima_Obiekt
        Protected Friend Overrides ReadOnly Property Tabela As String = "CDN.WypElementy"
        Protected Overrides ReadOnly Property Klucz As String = "WPE_WpeId"
        Friend Sesja As CDNBase.AdoSession

        Public ReadOnly Property Podstawowy As WypSkladnik
            Get
                Return New WypSkladnik With {.Element = Me}
            End Get
        End Property

        Friend Sub Ustaw_Skladnik(_Kolumna As String, _Wartosc As Object)
            Ustaw(_Kolumna, _Wartosc)
        End Sub

        Friend Function Skladnik(_Kolumna As String) As Object
            Return Pole(_Kolumna)
        End Function

        Public Sub PrzeliczWartosc()
            Optima_Dziennik.Zapisz(Sesja, "WypElement.PrzeliczWartosc", ID, Skladnik("WPE_TwpId"), Skladnik("WPE_OkresOd"), Skladnik("WPE_OkresDo"))
        End Sub
    End Class

    ''' <summary>The base component of an element: its period and type go to the element's row.</summary>
    Public Class WypSkladnik
        Friend Element As WypElementClass

        Public ReadOnly Property Okres As Okres
            Get
                Return New Okres({CDate(Element.Skladnik("WPE_OkresOd")), CDate(Element.Skladnik("WPE_OkresDo"))},
                                 Sub(_Okres)
                                     Element.Ustaw_Skladnik("WPE_OkresOd", _Okres(0))
                                     Element.Ustaw_Skladnik("WPE_OkresDo", _Okres(1))
                                 End Sub)
            End Get
        End Property

        Public WriteOnly Property Typ As Object
            Set(value As Object)
                Element.Ustaw_Skladnik("WPE_TwpId", CType(value, Optima_Obiekt).ID)
            End Set
        End Property
    End Class

    ''' <summary>Recalculates an employee's taxes on a list for a declaration month: journal entry.</summary>
    <System.Runtime.InteropServices.ProgId("CDNWyplaty.PoliczPodatki")>
    Public Class PoliczPodatki
        Inherits Optima_ZSesja
        Public Pracownik As Object
        Public MiesiacDeklaracji As Integer
        Public ListaPlac As Object

        Public Sub Przelicz()
            Optima_Dziennik.Zapisz(Sesja, "PoliczPodatki.Przelicz", Pracownik.ID, MiesiacDeklaracji, ListaPlac.ID)
        End Sub
    End Class
End Namespace
