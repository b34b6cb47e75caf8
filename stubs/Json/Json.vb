' Stand-in for the System.Net.Json library (not served by NuGet): a small JSON parser with only
' the types and members the suite calls. Objects and arrays are collections of named values;
' null is read as a JsonBooleanValue without a value.

Namespace System.Net.Json

    ''' <summary>
    ''' Reads JSON text into a tree of JsonObject values by recursive descent: Parse resets the
    ''' shared text and position, Wartosc reads one value at that position and recurses for each
    ''' member of an object or array, naming each by the key it was read under (array items and the
    ''' root get an empty name), and Parse throws a FormatException if anything but whitespace
    ''' follows. Spacje, Oczekuj and Napis move the shared position past whitespace, an expected
    ''' character and a quoted string, so one parser holds one text at a time.
    ''' </summary>
    Public MustInherit Class JsonObject
        Public Property Name As String = ""
        Public MustOverride ReadOnly Property Value As Object
    End Class

    Public Class JsonStringValue
        Inherits JsonObject
        Friend Tekst As String
        Public Overrides ReadOnly Property Value As Object
            Get
                Return Tekst
            End Get
        End Property
    End Class

    Public Class JsonNumericValue
        Inherits JsonObject
        Friend Liczba As Double
        Public Overrides ReadOnly Property Value As Object
            Get
                Return Liczba
            End Get
        End Property
    End Class

    Public Class JsonBooleanValue
        Inherits JsonObject
        Friend Wartosc As Boolean?
        Public Overrides ReadOnly Property Value As Object
            Get
                Return If(Wartosc.HasValue, CObj(Wartosc.Value), Nothing)
            End Get
        End Property
    End Class

    Public MustInherit Class JsonCollection
        Inherits JsonObject
        Implements IEnumerable
        Protected ReadOnly Elementy As New List(Of JsonObject)

        Public Sub Add(_Element As JsonObject)
            Elementy.Add(_Element)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Elementy.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(_Indeks As Integer) As JsonObject
            Get
                Return Elementy(_Indeks)
            End Get
        End Property

        Public Overrides ReadOnly Property Value As Object
            Get
                Return Elementy
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Elementy.GetEnumerator()
        End Function
    End Class

    Public Class JsonObjectCollection
        Inherits JsonCollection
    End Class

    Public Class JsonArrayCollection
        Inherits JsonCollection
    End Class

    Public Class JsonTextParser
        Private _Tekst As String
        Private _Poz As Integer

        Public Function Parse(_Json As String) As JsonObject
            _Tekst = _Json : _Poz = 0
            Dim _Wynik = Wartosc("")
            Spacje()
            If _Poz < _Tekst.Length Then Throw New FormatException("Nieoczekiwany znak w JSON na pozycji " & _Poz)
            Return _Wynik
        End Function

        Private Sub Spacje()
            While _Poz < _Tekst.Length AndAlso Char.IsWhiteSpace(_Tekst(_Poz))
                _Poz += 1
            End While
        End Sub

        Private Sub Oczekuj(_Znak As Char)
            Spacje()
            If _Poz >= _Tekst.Length OrElse _Tekst(_Poz) <> _Znak Then Throw New FormatException("Oczekiwano '" & _Znak & "' w JSON na pozycji " & _Poz)
            _Poz += 1
        End Sub

        Private Function Wartosc(_Nazwa As String) As JsonObject
            Spacje()
            If _Poz >= _Tekst.Length Then Throw New FormatException("Niekompletny JSON.")
            Dim _Znak As Char = _Tekst(_Poz)
            Dim _Wynik As JsonObject
            If _Znak = "{"c Or _Znak = "["c Then
                Dim _Kolekcja As JsonCollection = If(_Znak = "{"c, CType(New JsonObjectCollection, JsonCollection), New JsonArrayCollection)
                Dim _Koniec As Char = If(_Znak = "{"c, "}"c, "]"c)
                _Poz += 1 : Spacje()
                If _Poz < _Tekst.Length AndAlso _Tekst(_Poz) = _Koniec Then
                    _Poz += 1
                Else
                    Do
                        Dim _Klucz As String = ""
                        If _Znak = "{"c Then
                            Spacje() : _Klucz = Napis() : Oczekuj(":"c)
                        End If
                        _Kolekcja.Add(Wartosc(_Klucz))
                        Spacje()
                        If _Poz < _Tekst.Length AndAlso _Tekst(_Poz) = ","c Then _Poz += 1 : Continue Do
                        Oczekuj(_Koniec)
                        Exit Do
                    Loop
                End If
                _Wynik = _Kolekcja
            ElseIf _Znak = """"c Then
                _Wynik = New JsonStringValue With {.Tekst = Napis()}
            ElseIf _Tekst.Substring(_Poz).StartsWith("true") Or _Tekst.Substring(_Poz).StartsWith("false") Then
                Dim _Prawda = _Tekst.Substring(_Poz).StartsWith("true")
                _Poz += If(_Prawda, 4, 5)
                _Wynik = New JsonBooleanValue With {.Wartosc = _Prawda}
            ElseIf _Tekst.Substring(_Poz).StartsWith("null") Then
                _Poz += 4
                _Wynik = New JsonBooleanValue
            Else
                Dim _Start = _Poz
                While _Poz < _Tekst.Length AndAlso "+-0123456789.eE".Contains(_Tekst(_Poz))
                    _Poz += 1
                End While
                If _Start = _Poz Then Throw New FormatException("Nieoczekiwany znak w JSON na pozycji " & _Poz)
                _Wynik = New JsonNumericValue With {.Liczba = Double.Parse(_Tekst.Substring(_Start, _Poz - _Start), Globalization.CultureInfo.InvariantCulture)}
            End If
            _Wynik.Name = _Nazwa
            Return _Wynik
        End Function

        Private Function Napis() As String
            Oczekuj(""""c)
            Dim _Wynik As New Text.StringBuilder
            While _Poz < _Tekst.Length AndAlso _Tekst(_Poz) <> """"c
                If _Tekst(_Poz) = "\"c AndAlso _Poz + 1 < _Tekst.Length Then
                    _Poz += 1
                    Select Case _Tekst(_Poz)
                        Case "n"c : _Wynik.Append(vbLf)
                        Case "r"c : _Wynik.Append(vbCr)
                        Case "t"c : _Wynik.Append(vbTab)
                        Case "b"c : _Wynik.Append(ChrW(8))
                        Case "f"c : _Wynik.Append(ChrW(12))
                        Case "u"c
                            _Wynik.Append(ChrW(Convert.ToInt32(_Tekst.Substring(_Poz + 1, 4), 16)))
                            _Poz += 4
                        Case Else : _Wynik.Append(_Tekst(_Poz))
                    End Select
                Else
                    _Wynik.Append(_Tekst(_Poz))
                End If
                _Poz += 1
            End While
            Oczekuj(""""c)
            Return _Wynik.ToString
        End Function
    End Class

End Namespace
