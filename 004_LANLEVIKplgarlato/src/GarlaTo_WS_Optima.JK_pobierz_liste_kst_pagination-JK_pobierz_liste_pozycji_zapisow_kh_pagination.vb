' Client-side proxy methods that send paged list requests to a SOAP web service and return each
' reply as one string. Every operation has a blocking form and an async pair. The blocking form
' calls Invoke and casts the first result element. The async pair calls InvokeAsync and later
' raises a per-operation Completed event through a private callback. The callback delegates live
' in per-operation fields of the partial class, so each is created on first async use and then
' reused. All parameters are plain strings, passed straight through in declared order with no
' client-side checking or conversion.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class GarlaTo_WS_Optima
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' The attribute binds this method to the service contract. The first argument becomes the
    ''' SOAPAction header, and both namespaces qualify the wrapper elements. Literal with Wrapped
    ''' means the parameters are serialized as child elements of one element named after the
    ''' operation. Changing any of these without matching the server's service description produces
    ''' requests the service will not recognise.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_kst_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_kst_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Invoke blocks until the reply arrives. It looks up this method's SOAP mapping by the
        ' name given, so the string must equal the method name. The array must list the arguments
        ' in the declared parameter order. A SOAP fault from the server surfaces here as an
        ' exception, not as a return value.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_kst_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' Index 0 of the results holds the operation's return value; any out parameters would
        ' follow it. The reply is handed back as received, and any parsing of its contents is left
        ' to the caller.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' This overload starts the call with no user state. The caller then cannot tell overlapping
    ''' calls apart in the Completed event, or cancel one of them by token.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_kst_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_kst_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the request and returns at once. The result arrives later only through the
    ''' JK_pobierz_liste_kst_paginationCompleted event, so subscribe before calling.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_kst_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' The callback delegate is created lazily and stored in a field, so every async call of
        ' this operation reuses the same instance. The field is not locked, but two threads racing
        ' here would only assign equivalent delegates.
        If (Me.JK_pobierz_liste_kst_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_kst_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_kst_paginationOperationCompleted
        End If
        ' InvokeAsync posts the completion callback to the synchronization context that was
        ' current when the call started, so in a UI application the event fires on the UI thread.
        ' The userState is kept with the pending call and is the token the base class's
        ' CancelAsync uses to find it.
        Me.InvokeAsync("JK_pobierz_liste_kst_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_kst_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the base class's completion notice, which arrives typed as Object, and turns it
    ''' into the operation-specific event.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_kst_paginationOperationCompleted(ByVal arg As Object)
        ' Testing the event's implicit backing field skips building the event arguments when no
        ' handler is attached; RaiseEvent alone would already do nothing in that case.
        If (Not (Me.JK_pobierz_liste_kst_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are forwarded unchanged. A handler should
            ' therefore check Error and Cancelled before relying on the result.
            RaiseEvent JK_pobierz_liste_kst_paginationCompleted(Me, New JK_pobierz_liste_kst_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same request shape as the operation above: six string parameters and a string reply. Only
    ''' the operation name in the attribute, the Invoke call and the event wiring differ, and all of
    ''' them must be kept identical when renaming.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_miejsc_uzytkowania_ST_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_miejsc_uzytkowania_ST_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Keep this literal in step with the method name. A mismatch is not caught at compile
        ' time; Invoke fails at run time when it cannot find the SOAP mapping.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_miejsc_uzytkowania_ST_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_miejsc_uzytkowania_ST_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_miejsc_uzytkowania_ST_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_miejsc_uzytkowania_ST_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_miejsc_uzytkowania_ST_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_miejsc_uzytkowania_ST_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_miejsc_uzytkowania_ST_paginationOperationCompleted
        End If
        ' Each operation has its own cached delegate and its own event. Completions of different
        ' operations therefore never share a handler, even when the calls run at the same time.
        Me.InvokeAsync("JK_pobierz_liste_miejsc_uzytkowania_ST_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_miejsc_uzytkowania_ST_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_miejsc_uzytkowania_ST_paginationOperationCompleted(ByVal arg As Object)
        ' This handler only forwards. Any exception thrown by a subscriber is raised on the thread
        ' that runs the completion callback, not back to the code that called the Async method.
        If (Not (Me.JK_pobierz_liste_miejsc_uzytkowania_ST_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_miejsc_uzytkowania_ST_paginationCompleted(Me, New JK_pobierz_liste_miejsc_uzytkowania_ST_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The parameter names double as the XML element names inside the wrapped request. Renaming a
    ''' parameter therefore changes the wire format even if the argument order stays the same.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_grup_ST_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_grup_ST_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Empty strings and Nothing are passed as given; no default values for any parameter are
        ' filled in on the client.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_grup_ST_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_grup_ST_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_grup_ST_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_grup_ST_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_grup_ST_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_grup_ST_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_grup_ST_paginationOperationCompleted
        End If
        ' Unlike the blocking form, transport errors and SOAP faults do not throw here. They are
        ' delivered later in the Error property of the Completed event arguments.
        Me.InvokeAsync("JK_pobierz_liste_grup_ST_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_grup_ST_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_grup_ST_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_grup_ST_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_grup_ST_paginationCompleted(Me, New JK_pobierz_liste_grup_ST_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Another operation with the same six-parameter contract. It differs from its neighbours only
    ''' in the SOAPAction and the operation name it sends.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_srodkow_transportu_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_srodkow_transportu_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' With a wrapped reply, the serializer reads the single return element into this slot. The
        ' cast then only re-types an object that is already a string.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_srodkow_transportu_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_srodkow_transportu_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_srodkow_transportu_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_srodkow_transportu_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_srodkow_transportu_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_srodkow_transportu_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_srodkow_transportu_paginationOperationCompleted
        End If
        ' Calling this with no Completed handler attached still sends the request. The reply is
        ' then dropped by the null check in the completion callback below.
        Me.InvokeAsync("JK_pobierz_liste_srodkow_transportu_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_srodkow_transportu_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_srodkow_transportu_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_srodkow_transportu_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_srodkow_transportu_paginationCompleted(Me, New JK_pobierz_liste_srodkow_transportu_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The operation name is repeated in the SOAPAction, the Invoke name and the delegate field. It
    ''' must match the service's operation name character for character in all of them.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_shematow_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_shematow_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_shematow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_shematow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_shematow_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_shematow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_shematow_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_shematow_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_shematow_paginationOperationCompleted
        End If
        ' The base class stores userState with the pending call and hands it back unchanged in the
        ' event. This lets a single handler route the replies of several concurrent requests.
        Me.InvokeAsync("JK_pobierz_liste_shematow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_shematow_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_shematow_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_shematow_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_shematow_paginationCompleted(Me, New JK_pobierz_liste_shematow_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The only operation in this file with a seventh, leading parameter, _Acc_OObId. Its wrapped
    ''' request has one extra child element ahead of the six shared ones.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_kont_kh_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_kont_kh_pagination(ByVal _Acc_OObId As String, ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' _Acc_OObId must come first in the array to match the declared order. Putting it anywhere
        ' else would shift every following value into the wrong request element.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_kont_kh_pagination", New Object() {_Acc_OObId, _Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_kont_kh_paginationAsync(ByVal _Acc_OObId As String, ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_kont_kh_paginationAsync(_Acc_OObId, _Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_kont_kh_paginationAsync(ByVal _Acc_OObId As String, ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_kont_kh_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_kont_kh_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_kont_kh_paginationOperationCompleted
        End If
        ' The async form must list the same seven values in the same order as the blocking call;
        ' otherwise the two entry points would send different requests.
        Me.InvokeAsync("JK_pobierz_liste_kont_kh_pagination", New Object() {_Acc_OObId, _Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_kont_kh_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_kont_kh_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_kont_kh_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_kont_kh_paginationCompleted(Me, New JK_pobierz_liste_kont_kh_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Back to the six-parameter shape; no _Acc_OObId value is sent for this operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_okresow_obrachunkowych_kh_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_okresow_obrachunkowych_kh_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_okresow_obrachunkowych_kh_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_okresow_obrachunkowych_kh_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_okresow_obrachunkowych_kh_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_okresow_obrachunkowych_kh_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_okresow_obrachunkowych_kh_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_okresow_obrachunkowych_kh_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_okresow_obrachunkowych_kh_paginationOperationCompleted
        End If
        ' Starting this operation twice with Nothing as userState is allowed. Both replies raise
        ' the same event, in the order they complete rather than the order they were started.
        Me.InvokeAsync("JK_pobierz_liste_okresow_obrachunkowych_kh_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_okresow_obrachunkowych_kh_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_okresow_obrachunkowych_kh_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_okresow_obrachunkowych_kh_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_okresow_obrachunkowych_kh_paginationCompleted(Me, New JK_pobierz_liste_okresow_obrachunkowych_kh_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' A further six-parameter operation with its own SOAPAction. Its request and reply have the
    ''' same shape as every other six-parameter method here.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_obrotow_kh_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_obrotow_kh_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_obrotow_kh_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_obrotow_kh_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_obrotow_kh_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_obrotow_kh_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_obrotow_kh_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_obrotow_kh_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_obrotow_kh_paginationOperationCompleted
        End If
        ' The delegate passed here is the field set just above, so it is never Nothing when
        ' InvokeAsync runs.
        Me.InvokeAsync("JK_pobierz_liste_obrotow_kh_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_obrotow_kh_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_obrotow_kh_paginationOperationCompleted(ByVal arg As Object)
        ' The cast relies on the base class passing InvokeCompletedEventArgs to callbacks queued
        ' through InvokeAsync. Calling this method directly with any other object would throw an
        ' InvalidCastException.
        If (Not (Me.JK_pobierz_liste_obrotow_kh_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_obrotow_kh_paginationCompleted(Me, New JK_pobierz_liste_obrotow_kh_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_zapisow_kh_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_zapisow_kh_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Invoke is synchronous, so calling this from a UI thread freezes that thread until the
        ' service replies or the proxy's Timeout elapses.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_zapisow_kh_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_zapisow_kh_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_zapisow_kh_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_zapisow_kh_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_zapisow_kh_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_zapisow_kh_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_zapisow_kh_paginationOperationCompleted
        End If
        ' The operation name here, in the attribute and in the blocking Invoke call must stay the
        ' same string. The base class uses it to find the serialization mapping for the async
        ' request too.
        Me.InvokeAsync("JK_pobierz_liste_zapisow_kh_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_zapisow_kh_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_zapisow_kh_paginationOperationCompleted(ByVal arg As Object)
        ' The event arguments are only built when a handler is attached at the moment the callback
        ' runs. A handler added after the reply has been processed will not see this call's
        ' result.
        If (Not (Me.JK_pobierz_liste_zapisow_kh_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_zapisow_kh_paginationCompleted(Me, New JK_pobierz_liste_zapisow_kh_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Like the others, this operation returns the service's reply as one string and offers the
    ''' same blocking and async entry points.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_pozycji_zapisow_kh_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_pozycji_zapisow_kh_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Exceptions from Invoke are not caught here. The caller sees network failures, timeouts
        ' and SOAP faults directly and must handle them around this call.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_pozycji_zapisow_kh_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards to the overload that takes userState, passing Nothing. That overload wires up the
    ''' completion callback and starts the request.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_pozycji_zapisow_kh_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_pozycji_zapisow_kh_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
End Class
