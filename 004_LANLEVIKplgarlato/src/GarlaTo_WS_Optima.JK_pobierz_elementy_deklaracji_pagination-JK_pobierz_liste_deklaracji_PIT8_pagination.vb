' Extends a SOAP client proxy with blocking and event-based asynchronous calls to a set of remote
' operations, most of which take the same six string arguments and return a single string. The
' operations share one pattern. The blocking function packs its arguments into an object array for
' Invoke and casts the first result back to String. The Async overloads pass the same array to
' InvokeAsync with a completion delegate that is created on first use. The private completion
' handler wraps the InvokeCompletedEventArgs in an operation-specific args object and raises that
' operation's Completed event. Each operation keeps its own delegate field and event on the proxy
' instance, shared by every call made through that instance.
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
    ''' Blocking call. The attribute binds this method to a document/literal SOAP operation with
    ''' wrapped parameters, so the request body is one wrapper element in the given namespace whose
    ''' child elements take their names from the parameters. Renaming a parameter therefore changes
    ''' the XML the service receives, even though callers compile unchanged.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_elementy_deklaracji_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_elementy_deklaracji_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Invoke finds this method's SOAP metadata by the name string, so the string must equal
        ' the method's own name. The array order must match the parameter order. A SOAP fault or
        ' transport failure reaches the caller here as an exception, not as a return value.
        Dim results() As Object = Me.Invoke("JK_pobierz_elementy_deklaracji_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' Index 0 of the result array holds the operation's return value. A null value comes back
        ' as Nothing rather than an empty string, so callers should test for both.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Convenience overload that forwards with userState Nothing. The completion then carries no
    ''' state object for telling it apart from other outstanding calls of this operation.
    ''' </summary>
    Public Overloads Sub JK_pobierz_elementy_deklaracji_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_elementy_deklaracji_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the request without blocking. userState is handed back unchanged in the completion
    ''' args, lets the caller match each result to its call, and is the handle the base class's
    ''' CancelAsync takes.
    ''' </summary>
    Public Overloads Sub JK_pobierz_elementy_deklaracji_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' The callback delegate is built once and reused by every later call on this proxy, so all
        ' completions of this operation reach the same private handler.
        If (Me.JK_pobierz_elementy_deklaracji_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_elementy_deklaracji_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_elementy_deklaracji_paginationOperationCompleted
        End If
        ' InvokeAsync returns at once. When the call ends, whether it succeeded, failed or was
        ' cancelled, the base class calls the delegate with an InvokeCompletedEventArgs. Where a
        ' synchronization context was captured when the call started, such as a UI thread, the
        ' callback is posted through it.
        Me.InvokeAsync("JK_pobierz_elementy_deklaracji_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_elementy_deklaracji_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback. It runs once for each finished call of this operation and translates
    ''' the base class's generic result into this operation's typed event args.
    ''' </summary>
    Private Sub OnJK_pobierz_elementy_deklaracji_paginationOperationCompleted(ByVal arg As Object)
        ' The hidden backing field of the event is Nothing while no handler is attached. In that
        ' case the result, including any error it carries, is dropped without notice.
        If (Not (Me.JK_pobierz_elementy_deklaracji_paginationCompletedEvent) Is Nothing) Then
            ' The cast relies on InvokeAsync handing its callback this args type.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed through as received. Subscribers
            ' should check Error and Cancelled before using the result, because the result carries
            ' no meaning when either is set.
            RaiseEvent JK_pobierz_elementy_deklaracji_paginationCompleted(Me, New JK_pobierz_elementy_deklaracji_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same six-string request shape as the operation above, sent under its own SOAP action. The
    ''' element names on the wire again come from the parameter names.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_deklaracji_JOIN_elementy_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_deklaracji_JOIN_elementy_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' The name string and argument order must match this method, as with every Invoke in this
        ' class; a mismatch fails at run time, not at compile time.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_deklaracji_JOIN_elementy_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' Returns the single string result as received; the client does not interpret its content.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards with no state object.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_deklaracji_JOIN_elementy_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_deklaracji_JOIN_elementy_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same start-and-return flow as the other Async methods. It uses its own delegate and event,
    ''' so completions of different operations never reach each other's subscribers.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_deklaracji_JOIN_elementy_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_deklaracji_JOIN_elementy_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_deklaracji_JOIN_elementy_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_deklaracji_JOIN_elementy_paginationOperationCompleted
        End If
        ' The argument array is built the same way as in the blocking call, so both paths send
        ' identical requests.
        Me.InvokeAsync("JK_pobierz_liste_deklaracji_JOIN_elementy_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_deklaracji_JOIN_elementy_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_deklaracji_JOIN_elementy_paginationOperationCompleted(ByVal arg As Object)
        ' With no subscriber, a finished call of this operation leaves no trace.
        If (Not (Me.JK_pobierz_liste_deklaracji_JOIN_elementy_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_deklaracji_JOIN_elementy_paginationCompleted(Me, New JK_pobierz_liste_deklaracji_JOIN_elementy_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Another six-string paginated operation. _Od and _Ile are sent as strings exactly as given;
    ''' the client does not check their format or range.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_elementy_wydruku_deklaracji_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_elementy_wydruku_deklaracji_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' As with the other blocking calls, the wait for the response happens inside this call.
        Dim results() As Object = Me.Invoke("JK_pobierz_elementy_wydruku_deklaracji_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_elementy_wydruku_deklaracji_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_elementy_wydruku_deklaracji_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_elementy_wydruku_deklaracji_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' First use creates the delegate; later calls skip this branch and reuse it.
        If (Me.JK_pobierz_elementy_wydruku_deklaracji_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_elementy_wydruku_deklaracji_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_elementy_wydruku_deklaracji_paginationOperationCompleted
        End If
        Me.InvokeAsync("JK_pobierz_elementy_wydruku_deklaracji_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_elementy_wydruku_deklaracji_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_elementy_wydruku_deklaracji_paginationOperationCompleted(ByVal arg As Object)
        ' Only raises the event when at least one handler is attached.
        If (Not (Me.JK_pobierz_elementy_wydruku_deklaracji_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args are built from the same four values as in the other handlers, keeping
            ' every Completed event consistent.
            RaiseEvent JK_pobierz_elementy_wydruku_deklaracji_paginationCompleted(Me, New JK_pobierz_elementy_wydruku_deklaracji_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same request and response shape as the other paginated calls, differing only in operation
    ''' name and SOAP action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_limitow_nieobecnosci_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_limitow_nieobecnosci_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' The operation name here must stay identical to the method name, or Invoke cannot resolve
        ' the method's metadata.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_limitow_nieobecnosci_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_limitow_nieobecnosci_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_limitow_nieobecnosci_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' The userState supplied here reappears in the completion args, so concurrent calls can be
    ''' matched to their results.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_limitow_nieobecnosci_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_limitow_nieobecnosci_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_limitow_nieobecnosci_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_limitow_nieobecnosci_paginationOperationCompleted
        End If
        Me.InvokeAsync("JK_pobierz_liste_limitow_nieobecnosci_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_limitow_nieobecnosci_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_limitow_nieobecnosci_paginationOperationCompleted(ByVal arg As Object)
        ' Dropped silently when no handler is attached, like the other handlers.
        If (Not (Me.JK_pobierz_liste_limitow_nieobecnosci_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_limitow_nieobecnosci_paginationCompleted(Me, New JK_pobierz_liste_limitow_nieobecnosci_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Six-string paginated call; _KEY travels last in every request, matching the parameter order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_limitow_pracownika_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_limitow_pracownika_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_limitow_pracownika_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_limitow_pracownika_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        ' Forwards with a Nothing state object.
        Me.JK_pobierz_liste_limitow_pracownika_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_limitow_pracownika_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_limitow_pracownika_paginationOperationCompleted Is Nothing) Then
            ' The stored delegate is reused across calls, so the handler method must keep a
            ' signature that takes one Object argument.
            Me.JK_pobierz_liste_limitow_pracownika_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_limitow_pracownika_paginationOperationCompleted
        End If
        Me.InvokeAsync("JK_pobierz_liste_limitow_pracownika_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_limitow_pracownika_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_limitow_pracownika_paginationOperationCompleted(ByVal arg As Object)
        ' Guards against raising an event with no subscribers.
        If (Not (Me.JK_pobierz_liste_limitow_pracownika_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_limitow_pracownika_paginationCompleted(Me, New JK_pobierz_liste_limitow_pracownika_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Differs from the paginated operations: it takes _PLN_PraId, _PLN_LnbId and _KEY, all as
    ''' strings, and still returns a single string.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_daty_limitow_pracownika", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_daty_limitow_pracownika(ByVal _PLN_PraId As String, ByVal _PLN_LnbId As String, ByVal _KEY As String) As String
        ' The array has three elements in parameter order; adding or reordering parameters must
        ' match the wrapped element list the service expects.
        Dim results() As Object = Me.Invoke("JK_pobierz_daty_limitow_pracownika", New Object() {_PLN_PraId, _PLN_LnbId, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_daty_limitow_pracownikaAsync(ByVal _PLN_PraId As String, ByVal _PLN_LnbId As String, ByVal _KEY As String)
        ' Forwards with userState Nothing.
        Me.JK_pobierz_daty_limitow_pracownikaAsync(_PLN_PraId, _PLN_LnbId, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_daty_limitow_pracownikaAsync(ByVal _PLN_PraId As String, ByVal _PLN_LnbId As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_daty_limitow_pracownikaOperationCompleted Is Nothing) Then
            Me.JK_pobierz_daty_limitow_pracownikaOperationCompleted = AddressOf Me.OnJK_pobierz_daty_limitow_pracownikaOperationCompleted
        End If
        ' Sends the same three-element array as the blocking call.
        Me.InvokeAsync("JK_pobierz_daty_limitow_pracownika", New Object() {_PLN_PraId, _PLN_LnbId, _KEY}, Me.JK_pobierz_daty_limitow_pracownikaOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_daty_limitow_pracownikaOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_daty_limitow_pracownikaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the completion in this operation's own args type before raising its event.
            RaiseEvent JK_pobierz_daty_limitow_pracownikaCompleted(Me, New JK_pobierz_daty_limitow_pracownikaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Paginated six-string operation with the same wire layout as the others.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_przyczyn_zwolnienia_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_przyczyn_zwolnienia_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_przyczyn_zwolnienia_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_przyczyn_zwolnienia_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        ' Omits the state object.
        Me.JK_pobierz_liste_przyczyn_zwolnienia_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_przyczyn_zwolnienia_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_przyczyn_zwolnienia_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_przyczyn_zwolnienia_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_przyczyn_zwolnienia_paginationOperationCompleted
        End If
        ' Non-blocking start; the result arrives later through this operation's Completed event.
        Me.InvokeAsync("JK_pobierz_liste_przyczyn_zwolnienia_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_przyczyn_zwolnienia_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_przyczyn_zwolnienia_paginationOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the completion and any error are ignored.
        If (Not (Me.JK_pobierz_liste_przyczyn_zwolnienia_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_przyczyn_zwolnienia_paginationCompleted(Me, New JK_pobierz_liste_przyczyn_zwolnienia_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Smallest request in this class: only _Warunek and _KEY, with no column, sorting or range
    ''' arguments.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_skladki_firma_ZUS", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_skladki_firma_ZUS(ByVal _Warunek As String, ByVal _KEY As String) As String
        ' The two-element array must keep _Warunek first and _KEY second to match the parameters.
        Dim results() As Object = Me.Invoke("JK_pobierz_skladki_firma_ZUS", New Object() {_Warunek, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_skladki_firma_ZUSAsync(ByVal _Warunek As String, ByVal _KEY As String)
        ' Forwards with a Nothing state object.
        Me.JK_pobierz_skladki_firma_ZUSAsync(_Warunek, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_skladki_firma_ZUSAsync(ByVal _Warunek As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_skladki_firma_ZUSOperationCompleted Is Nothing) Then
            Me.JK_pobierz_skladki_firma_ZUSOperationCompleted = AddressOf Me.OnJK_pobierz_skladki_firma_ZUSOperationCompleted
        End If
        ' Sends the same two-element array as the blocking call.
        Me.InvokeAsync("JK_pobierz_skladki_firma_ZUS", New Object() {_Warunek, _KEY}, Me.JK_pobierz_skladki_firma_ZUSOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_skladki_firma_ZUSOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_skladki_firma_ZUSCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the completion to subscribers in this operation's typed args.
            RaiseEvent JK_pobierz_skladki_firma_ZUSCompleted(Me, New JK_pobierz_skladki_firma_ZUSCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Paginated six-string operation, sent under its own SOAP action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_deklaracji_PIT4_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_deklaracji_PIT4_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' As elsewhere, faults from the service arrive here as exceptions.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_deklaracji_PIT4_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_deklaracji_PIT4_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_deklaracji_PIT4_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_deklaracji_PIT4_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' Lazy, one-time delegate creation for this operation.
        If (Me.JK_pobierz_liste_deklaracji_PIT4_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_deklaracji_PIT4_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_deklaracji_PIT4_paginationOperationCompleted
        End If
        Me.InvokeAsync("JK_pobierz_liste_deklaracji_PIT4_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_deklaracji_PIT4_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_deklaracji_PIT4_paginationOperationCompleted(ByVal arg As Object)
        ' Completion is delivered only when a handler is attached.
        If (Not (Me.JK_pobierz_liste_deklaracji_PIT4_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_deklaracji_PIT4_paginationCompleted(Me, New JK_pobierz_liste_deklaracji_PIT4_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Paginated six-string operation with the same request layout as the others.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_deklaracji_PIT8_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_deklaracji_PIT8_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' The name string must match this method's name for Invoke to find its metadata.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_deklaracji_PIT8_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards to the overload that takes userState, passing Nothing, so the call reports back
    ''' through this operation's Completed event like the others.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_deklaracji_PIT8_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_deklaracji_PIT8_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
End Class
