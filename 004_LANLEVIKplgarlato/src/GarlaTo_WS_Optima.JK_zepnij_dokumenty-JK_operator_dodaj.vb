' Wraps two remote SOAP operations, JK_zepnij_dokumenty and JK_operator_dodaj, as members of a
' SOAP client proxy class. Each operation has a blocking method that hands its arguments, in
' order, to Invoke and returns the first result as a String. It also has a pair of Async
' overloads, where the shorter one forwards with a Nothing user state. The async path creates a
' completion delegate on first use and passes it to InvokeAsync. The private handler then wraps
' the completion data in typed event args and raises the matching Completed event.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class GarlaTo_WS_Optima
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_zepnij_dokumenty", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_zepnij_dokumenty(ByVal _Lewe_ID_Dokumentu As String, ByVal _TypDokumentu_Lewego As String, ByVal _Prawe_ID_Dokumentu As String, ByVal _TypDokumentu_Prawego As String, ByVal _KEY As String) As String
        ' The array order must match the request elements; Invoke serializes it under the
        ' namespaces in the attribute above, and a SOAP fault surfaces as an exception here rather
        ' than as a return value.
        Dim results() As Object = Me.Invoke("JK_zepnij_dokumenty", New Object() {_Lewe_ID_Dokumentu, _TypDokumentu_Lewego, _Prawe_ID_Dokumentu, _TypDokumentu_Prawego, _KEY})
        ' Element 0 of the results is the operation's return value, since this operation declares
        ' no out parameters.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_zepnij_dokumentyAsync(ByVal _Lewe_ID_Dokumentu As String, ByVal _TypDokumentu_Lewego As String, ByVal _Prawe_ID_Dokumentu As String, ByVal _TypDokumentu_Prawego As String, ByVal _KEY As String)
        ' With a Nothing user state, completions from overlapping calls cannot be told apart by
        ' their state.
        Me.JK_zepnij_dokumentyAsync(_Lewe_ID_Dokumentu, _TypDokumentu_Lewego, _Prawe_ID_Dokumentu, _TypDokumentu_Prawego, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_zepnij_dokumentyAsync(ByVal _Lewe_ID_Dokumentu As String, ByVal _TypDokumentu_Lewego As String, ByVal _Prawe_ID_Dokumentu As String, ByVal _TypDokumentu_Prawego As String, ByVal _KEY As String, ByVal userState As Object)
        ' The delegate is built once and reused, so every later async call shares the same
        ' completion handler.
        If (Me.JK_zepnij_dokumentyOperationCompleted Is Nothing) Then
            Me.JK_zepnij_dokumentyOperationCompleted = AddressOf Me.OnJK_zepnij_dokumentyOperationCompleted
        End If
        ' The call returns at once; the result arrives only through the completion handler below.
        Me.InvokeAsync("JK_zepnij_dokumenty", New Object() {_Lewe_ID_Dokumentu, _TypDokumentu_Lewego, _Prawe_ID_Dokumentu, _TypDokumentu_Prawego, _KEY}, Me.JK_zepnij_dokumentyOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_zepnij_dokumentyOperationCompleted(ByVal arg As Object)
        ' When no handler is attached to the event, nothing is raised, and the result and any
        ' error are dropped.
        If (Not (Me.JK_zepnij_dokumentyCompletedEvent) Is Nothing) Then
            ' The cast holds because InvokeAsync passes InvokeCompletedEventArgs to its callback.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState are passed through unchanged from the completed call.
            RaiseEvent JK_zepnij_dokumentyCompleted(Me, New JK_zepnij_dokumentyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_operator_dodaj", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_operator_dodaj(ByVal _Kod_Operatora As String, ByVal _Nazwisko_Operatora As String, ByVal _KEY As String) As String
        ' Same pattern as above, with three arguments and _KEY last.
        Dim results() As Object = Me.Invoke("JK_operator_dodaj", New Object() {_Kod_Operatora, _Nazwisko_Operatora, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_operator_dodajAsync(ByVal _Kod_Operatora As String, ByVal _Nazwisko_Operatora As String, ByVal _KEY As String)
        Me.JK_operator_dodajAsync(_Kod_Operatora, _Nazwisko_Operatora, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_operator_dodajAsync(ByVal _Kod_Operatora As String, ByVal _Nazwisko_Operatora As String, ByVal _KEY As String, ByVal userState As Object)
        ' The handler is created on the first async call and kept for later ones.
        If (Me.JK_operator_dodajOperationCompleted Is Nothing) Then
            Me.JK_operator_dodajOperationCompleted = AddressOf Me.OnJK_operator_dodajOperationCompleted
        End If
        Me.InvokeAsync("JK_operator_dodaj", New Object() {_Kod_Operatora, _Nazwisko_Operatora, _KEY}, Me.JK_operator_dodajOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_operator_dodajOperationCompleted(ByVal arg As Object)
        ' No handler attached means the outcome of the call is discarded.
        If (Not (Me.JK_operator_dodajCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_operator_dodajCompleted(Me, New JK_operator_dodajCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
