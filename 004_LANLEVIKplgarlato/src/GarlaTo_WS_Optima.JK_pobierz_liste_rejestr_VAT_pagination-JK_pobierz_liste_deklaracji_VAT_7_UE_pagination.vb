' Wraps remote SOAP operations as methods on a SoapHttpClientProtocol client, so callers get plain
' String results instead of building SOAP messages themselves. Most operations come in three
' parts: a blocking function that calls Invoke, a pair of Async overloads that call InvokeAsync,
' and a private handler that turns the framework's completion callback into a typed event. The
' async path keeps two pieces of per-operation state: a lazily created callback delegate and the
' event's subscriber list. Every operation takes only String arguments, and _KEY is always the
' last one.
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
    ''' The first attribute argument is sent as the SOAPAction header. With Literal use and Wrapped
    ''' style, the arguments are serialized inside one element named after the operation in the
    ''' request namespace, and each argument becomes a child element named after its parameter. That
    ''' means renaming a parameter such as _Kolumny changes the XML the server receives. The
    ''' response is read from the same namespace.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_rejestr_VAT_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_rejestr_VAT_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Invoke finds the operation's metadata by looking up this method name on the class, so
        ' the string must match the method name exactly. The object array is matched to the
        ' parameters by position, so its order must follow the signature. The call blocks until
        ' the HTTP response arrives. A SOAP fault or a transport failure comes back as an
        ' exception rather than as a result.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_rejestr_VAT_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' Invoke returns the return value at index 0, followed by any out parameters. Here there
        ' are none, so the single element is the service's string reply, passed back unparsed. If
        ' the reply element is empty or nil, the result can be Nothing.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as userState. The caller then cannot tell this
    ''' call's completion apart from other concurrent calls of the same operation by state.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_rejestr_VAT_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_rejestr_VAT_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Returns without waiting. The result is delivered later through the matching Completed event,
    ''' with userState handed back in the event arguments so a caller can match a completion to its
    ''' request.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_rejestr_VAT_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' The callback delegate is created once and cached in a field, so repeated async calls
        ' reuse the same instance instead of allocating a new delegate each time.
        If (Me.JK_pobierz_liste_rejestr_VAT_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_rejestr_VAT_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_rejestr_VAT_paginationOperationCompleted
        End If
        ' InvokeAsync serializes the same argument array as the synchronous path, in the same
        ' order. When the call finishes, fails or is cancelled, it calls the cached delegate with
        ' an InvokeCompletedEventArgs, usually on the synchronization context that was current
        ' when this method was called.
        Me.InvokeAsync("JK_pobierz_liste_rejestr_VAT_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_rejestr_VAT_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the async path. It receives the framework's generic completion data
    ''' as Object and adapts it to this operation's own EventArgs type.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_rejestr_VAT_paginationOperationCompleted(ByVal arg As Object)
        ' VB keeps an event's subscribers in a hidden field named after the event with an Event
        ' suffix. When nobody has subscribed, the result, error and cancellation flag are dropped
        ' silently.
        If (Not (Me.JK_pobierz_liste_rejestr_VAT_paginationCompletedEvent) Is Nothing) Then
            ' The framework always passes an InvokeCompletedEventArgs to this callback, so the
            ' cast holds for calls started through InvokeAsync.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed through unchanged. A failed call
            ' therefore raises the event with Error set instead of throwing, and subscribers must
            ' check Error and Cancelled before using the results.
            RaiseEvent JK_pobierz_liste_rejestr_VAT_paginationCompleted(Me, New JK_pobierz_liste_rejestr_VAT_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes the same six arguments in the same order as the paginated operation above but targets
    ''' a separate SOAP action. The reply is still returned as a raw String; nothing in this client
    ''' parses or checks its format.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_JSON_pobierz_liste_rejestr_VAT_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_JSON_pobierz_liste_rejestr_VAT_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' The operation name string must match this method's name, not the one above, or Invoke
        ' looks up the wrong metadata.
        Dim results() As Object = Me.Invoke("JK_JSON_pobierz_liste_rejestr_VAT_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_JSON_pobierz_liste_rejestr_VAT_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_JSON_pobierz_liste_rejestr_VAT_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_JSON_pobierz_liste_rejestr_VAT_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' Same lazy caching as the other operations, but in its own field, so each operation's
        ' completions reach only its own handler.
        If (Me.JK_JSON_pobierz_liste_rejestr_VAT_paginationOperationCompleted Is Nothing) Then
            Me.JK_JSON_pobierz_liste_rejestr_VAT_paginationOperationCompleted = AddressOf Me.OnJK_JSON_pobierz_liste_rejestr_VAT_paginationOperationCompleted
        End If
        Me.InvokeAsync("JK_JSON_pobierz_liste_rejestr_VAT_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_JSON_pobierz_liste_rejestr_VAT_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_JSON_pobierz_liste_rejestr_VAT_paginationOperationCompleted(ByVal arg As Object)
        ' Uses this operation's own event field, so subscribers to the non-JSON operation are not
        ' notified here.
        If (Not (Me.JK_JSON_pobierz_liste_rejestr_VAT_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_JSON_pobierz_liste_rejestr_VAT_paginationCompleted(Me, New JK_JSON_pobierz_liste_rejestr_VAT_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Non-paginated form: the same column, condition and sort strings and _KEY, without the _Od
    ''' and _Ile arguments, so the request carries four elements instead of six.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_rejestr_VAT", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_rejestr_VAT(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String) As String
        ' Four-element array in signature order. Adding the paging arguments here without changing
        ' the signature would desynchronize the positional mapping.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_rejestr_VAT", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_rejestr_VATAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_rejestr_VATAsync(_Kolumny, _Warunek, _Sortowanie, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_rejestr_VATAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_rejestr_VATOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_rejestr_VATOperationCompleted = AddressOf Me.OnJK_pobierz_liste_rejestr_VATOperationCompleted
        End If
        ' Sends the same four arguments as the synchronous call. userState is kept only on the
        ' client side and is not part of the request.
        Me.InvokeAsync("JK_pobierz_liste_rejestr_VAT", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY}, Me.JK_pobierz_liste_rejestr_VATOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_rejestr_VATOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_rejestr_VATCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_rejestr_VATCompleted(Me, New JK_pobierz_liste_rejestr_VATCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' JSON counterpart of the non-paginated operation: same four parameters, separate SOAP action,
    ''' reply returned as an unparsed String.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_JSON_pobierz_liste_rejestr_VAT", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_JSON_pobierz_liste_rejestr_VAT(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_JSON_pobierz_liste_rejestr_VAT", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_JSON_pobierz_liste_rejestr_VATAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        Me.JK_JSON_pobierz_liste_rejestr_VATAsync(_Kolumny, _Warunek, _Sortowanie, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_JSON_pobierz_liste_rejestr_VATAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_JSON_pobierz_liste_rejestr_VATOperationCompleted Is Nothing) Then
            Me.JK_JSON_pobierz_liste_rejestr_VATOperationCompleted = AddressOf Me.OnJK_JSON_pobierz_liste_rejestr_VATOperationCompleted
        End If
        Me.InvokeAsync("JK_JSON_pobierz_liste_rejestr_VAT", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY}, Me.JK_JSON_pobierz_liste_rejestr_VATOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_JSON_pobierz_liste_rejestr_VATOperationCompleted(ByVal arg As Object)
        ' Checks and raises this operation's own event, so subscribers to the paginated JSON
        ' operation are not notified here.
        If (Not (Me.JK_JSON_pobierz_liste_rejestr_VATCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_JSON_pobierz_liste_rejestr_VATCompleted(Me, New JK_JSON_pobierz_liste_rejestr_VATCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes a column list, an identifier string passed as _VaT_VaNID, and _KEY. With Wrapped style
    ''' the parameter name, including its mixed case, becomes the XML element name, so it must stay
    ''' spelled exactly as it is.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_elementy_dokumentu_rejestr_VAT", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_elementy_dokumentu_rejestr_VAT(ByVal _Kolumny As String, ByVal _VaT_VaNID As String, ByVal _KEY As String) As String
        ' Three arguments in signature order. The identifier is sent as text, with no local check
        ' that it is numeric or non-empty.
        Dim results() As Object = Me.Invoke("JK_pobierz_elementy_dokumentu_rejestr_VAT", New Object() {_Kolumny, _VaT_VaNID, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_elementy_dokumentu_rejestr_VATAsync(ByVal _Kolumny As String, ByVal _VaT_VaNID As String, ByVal _KEY As String)
        Me.JK_pobierz_elementy_dokumentu_rejestr_VATAsync(_Kolumny, _VaT_VaNID, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_elementy_dokumentu_rejestr_VATAsync(ByVal _Kolumny As String, ByVal _VaT_VaNID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_elementy_dokumentu_rejestr_VATOperationCompleted Is Nothing) Then
            Me.JK_pobierz_elementy_dokumentu_rejestr_VATOperationCompleted = AddressOf Me.OnJK_pobierz_elementy_dokumentu_rejestr_VATOperationCompleted
        End If
        ' The async request carries the same three values in the same order as the blocking call.
        Me.InvokeAsync("JK_pobierz_elementy_dokumentu_rejestr_VAT", New Object() {_Kolumny, _VaT_VaNID, _KEY}, Me.JK_pobierz_elementy_dokumentu_rejestr_VATOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_elementy_dokumentu_rejestr_VATOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_elementy_dokumentu_rejestr_VATCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_elementy_dokumentu_rejestr_VATCompleted(Me, New JK_pobierz_elementy_dokumentu_rejestr_VATCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' JSON counterpart of the operation above, with the identical three-parameter signature and
    ''' element names.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_JSON_pobierz_elementy_dokumentu_rejestr_VAT", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_JSON_pobierz_elementy_dokumentu_rejestr_VAT(ByVal _Kolumny As String, ByVal _VaT_VaNID As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_JSON_pobierz_elementy_dokumentu_rejestr_VAT", New Object() {_Kolumny, _VaT_VaNID, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_JSON_pobierz_elementy_dokumentu_rejestr_VATAsync(ByVal _Kolumny As String, ByVal _VaT_VaNID As String, ByVal _KEY As String)
        Me.JK_JSON_pobierz_elementy_dokumentu_rejestr_VATAsync(_Kolumny, _VaT_VaNID, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_JSON_pobierz_elementy_dokumentu_rejestr_VATAsync(ByVal _Kolumny As String, ByVal _VaT_VaNID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_JSON_pobierz_elementy_dokumentu_rejestr_VATOperationCompleted Is Nothing) Then
            Me.JK_JSON_pobierz_elementy_dokumentu_rejestr_VATOperationCompleted = AddressOf Me.OnJK_JSON_pobierz_elementy_dokumentu_rejestr_VATOperationCompleted
        End If
        ' Passes this operation's own cached delegate, so its completion reaches only its own
        ' handler and event.
        Me.InvokeAsync("JK_JSON_pobierz_elementy_dokumentu_rejestr_VAT", New Object() {_Kolumny, _VaT_VaNID, _KEY}, Me.JK_JSON_pobierz_elementy_dokumentu_rejestr_VATOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_JSON_pobierz_elementy_dokumentu_rejestr_VATOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_JSON_pobierz_elementy_dokumentu_rejestr_VATCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_JSON_pobierz_elementy_dokumentu_rejestr_VATCompleted(Me, New JK_JSON_pobierz_elementy_dokumentu_rejestr_VATCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same shape as the element lookup above, but the identifier parameter is named _Va7_VaNID.
    ''' Because that name becomes the request's element name, it cannot be unified with _VaT_VaNID
    ''' without changing what the server receives.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowa", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowa(ByVal _Kolumny As String, ByVal _Va7_VaNID As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowa", New Object() {_Kolumny, _Va7_VaNID, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowaAsync(ByVal _Kolumny As String, ByVal _Va7_VaNID As String, ByVal _KEY As String)
        Me.JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowaAsync(_Kolumny, _Va7_VaNID, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowaAsync(ByVal _Kolumny As String, ByVal _Va7_VaNID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowaOperationCompleted Is Nothing) Then
            Me.JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowaOperationCompleted = AddressOf Me.OnJK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowaOperationCompleted
        End If
        ' The identifier is forwarded under the same position and name as in the synchronous path.
        Me.InvokeAsync("JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowa", New Object() {_Kolumny, _Va7_VaNID, _KEY}, Me.JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowaOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowaOperationCompleted(ByVal arg As Object)
        ' The event is raised only when at least one handler is attached.
        If (Not (Me.JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowaCompleted(Me, New JK_pobierz_elementy_dokumentu_rejestr_VAT_metoda_kasowaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Paginated operation with the same six-string signature and argument order as the first
    ''' operation, so the same call pattern can be reused with a different action name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_deklaracji_VAT7_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_deklaracji_VAT7_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_deklaracji_VAT7_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_deklaracji_VAT7_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_deklaracji_VAT7_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_deklaracji_VAT7_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_deklaracji_VAT7_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_deklaracji_VAT7_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_deklaracji_VAT7_paginationOperationCompleted
        End If
        ' The async request uses the same six-element array order as the blocking version.
        Me.InvokeAsync("JK_pobierz_liste_deklaracji_VAT7_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_deklaracji_VAT7_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_deklaracji_VAT7_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_deklaracji_VAT7_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_deklaracji_VAT7_paginationCompleted(Me, New JK_pobierz_liste_deklaracji_VAT7_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Another six-argument paginated operation. Only the action and operation name strings differ
    ''' from the one above.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_deklaracji_VAT_UE_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_deklaracji_VAT_UE_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_deklaracji_VAT_UE_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_deklaracji_VAT_UE_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_deklaracji_VAT_UE_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_deklaracji_VAT_UE_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_deklaracji_VAT_UE_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_deklaracji_VAT_UE_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_deklaracji_VAT_UE_paginationOperationCompleted
        End If
        ' Reuses this operation's own cached completion delegate.
        Me.InvokeAsync("JK_pobierz_liste_deklaracji_VAT_UE_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_deklaracji_VAT_UE_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_deklaracji_VAT_UE_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_deklaracji_VAT_UE_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_deklaracji_VAT_UE_paginationCompleted(Me, New JK_pobierz_liste_deklaracji_VAT_UE_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Third paginated declaration operation. The method name and both strings in the attribute and
    ''' Invoke must stay in step, since a mismatch sends the wrong SOAPAction or fails the metadata
    ''' lookup.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_deklaracji_VAT_7_UE_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_deklaracji_VAT_7_UE_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Six-element array in signature order, with _KEY last as in every other operation here.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_deklaracji_VAT_7_UE_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards to the overload that takes userState, passing Nothing. That overload must use this
    ''' same operation name so that the completion reaches the matching event.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_deklaracji_VAT_7_UE_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_deklaracji_VAT_7_UE_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
End Class
