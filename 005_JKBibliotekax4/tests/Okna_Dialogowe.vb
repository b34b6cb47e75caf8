Imports System.Reflection

''' <summary>
''' Odpowiada na okna modalne programu jak użytkownik: w oknie wyboru pliku wpisuje Plik i klika
''' Otwórz, w oknie wyboru katalogu wybiera Katalog i klika OK, a w okno z polem TextBox wpisuje Wpisz, a komunikaty zapamiętuje i zamyka z odpowiedzią Odpowiedz.
''' </summary>
Public Class Okna_Dialogowe
    Implements IDisposable

    Public Plik As String = ""
    Public Katalog As String = ""
    Public Komunikaty As New List(Of String)
    Public Odpowiedz As DialogResult = DialogResult.OK
    Public Wpisz As String = Nothing
    ''' <summary>Called with each message window just before it is answered (to read what it shows).</summary>
    Public Przed_Odpowiedzia As Action(Of Form) = Sub(f)
                                                   End Sub
    Private WithEvents _Timer As New Timer With {.Interval = 200}

    Public Sub New()
        _Timer.Start()
    End Sub

    Private Shared Function Pole(_Obiekt As Object, _Nazwa As String) As Object
        Dim _Typ As Type = _Obiekt.GetType
        While _Typ.GetField(_Nazwa, BindingFlags.Instance Or BindingFlags.NonPublic) Is Nothing
            _Typ = _Typ.BaseType
        End While
        Return _Typ.GetField(_Nazwa, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(_Obiekt)
    End Function

    Private Sub _Timer_Tick(sender As Object, e As EventArgs) Handles _Timer.Tick
        For Each _Okno As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
            Dim _Pole_Wlasciciela As FieldInfo = _Okno.GetType.GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic)
            Dim _Dialog As Object = If(_Pole_Wlasciciela Is Nothing, Nothing, _Pole_Wlasciciela.GetValue(_Okno))
            If TypeOf _Dialog Is FileDialog Then
                CType(Pole(_Dialog, "fileNameComboBox"), ComboBox).Text = Plik
                CType(Pole(_Dialog, "openSaveButton"), Button).PerformClick()
            ElseIf TypeOf _Dialog Is FolderBrowserDialog Then
                CType(_Dialog, FolderBrowserDialog).SelectedPath = Katalog
                CType(Pole(_Dialog, "okButton"), Button).PerformClick()
            Else
                Dim _Etykiety() As Control = _Okno.Controls.Find("Label1", True)
                If Wpisz IsNot Nothing Then Array.ForEach(_Okno.Controls.Find("TextBox", True), Sub(t) t.Text = Wpisz)
                Komunikaty.Add(_Okno.Name & " | " & _Okno.Text & " | " & If(_Etykiety.Length > 0, _Etykiety(0).Text, ""))
                Przed_Odpowiedzia(_Okno)
                _Okno.DialogResult = Odpowiedz
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Timer.Dispose()
    End Sub

End Class
