' Wraps remote SOAP operations as methods on a client proxy that gets its transport from
' SoapHttpClientProtocol, and each operation returns the service's reply as one string. Each
' operation has up to three forms: a blocking function that calls Invoke and casts the first
' result, a short Async overload that forwards with a Nothing user state, and a full Async
' overload that starts InvokeAsync with a lazily created completion callback. When an asynchronous
' call finishes, the matching private handler turns the library's InvokeCompletedEventArgs into a
' per-operation event args object and raises that operation's Completed event. The cached callback
' fields and the events are instance state shared between each full Async overload and its
' handler.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class GarlaTo_WS_Optima
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' The callback delegate is built on the first call and kept in the field, so later calls reuse
    ''' it. InvokeAsync later calls it through the synchronization context captured when the call
    ''' began, passing the completion data typed as Object.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_deklaracji_VAT_7_UE_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_deklaracji_VAT_7_UE_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_deklaracji_VAT_7_UE_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_deklaracji_VAT_7_UE_paginationOperationCompleted
        End If
        ' The string must name the proxy method whose SOAP attribute describes this operation. The
        ' six values are matched to that method's parameters by position, so their order cannot
        ' change. The call returns at once, and failures and cancellation come back later through
        ' the handler rather than as exceptions here.
        Me.InvokeAsync("JK_pobierz_liste_deklaracji_VAT_7_UE_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_deklaracji_VAT_7_UE_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once per asynchronous call when it ends, whether it succeeded, failed or was cancelled.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_deklaracji_VAT_7_UE_paginationOperationCompleted(ByVal arg As Object)
        ' Testing the event's hidden backing field skips building an event args object when no
        ' handler is attached. RaiseEvent with no subscribers would do nothing anyway, but the
        ' allocation would still happen.
        If (Not (Me.JK_pobierz_liste_deklaracji_VAT_7_UE_paginationCompletedEvent) Is Nothing) Then
            ' InvokeAsync hands its callback an InvokeCompletedEventArgs, so this cast matches
            ' what the library supplies.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results holds the deserialized return values, Error holds the exception if the call
            ' failed, and UserState holds the caller's token. All are passed on unchanged, so
            ' subscribers can tell overlapping calls apart.
            RaiseEvent JK_pobierz_liste_deklaracji_VAT_7_UE_paginationCompleted(Me, New JK_pobierz_liste_deklaracji_VAT_7_UE_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' With document/literal and Wrapped style, the request body is one element named after the
    ''' operation in the request namespace, with one child element per parameter in declaration
    ''' order. The first argument is the SOAPAction value sent with the request.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_pracownikow_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_pracownikow_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Invoke finds this method by the given name through reflection and reads its attribute.
        ' It serializes the array, sends the request and blocks until the reply arrives, and a
        ' SOAP fault from the server is thrown from here as a SoapException. Renaming the method
        ' without changing the string breaks that lookup.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_pracownikow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' With the wrapped style, each return value gets one array slot, so index 0 holds the
        ' single string reply. CType only unboxes it and does no parsing.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as the user state, so this call cannot later be
    ''' told apart or cancelled by its own token.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_pracownikow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_pracownikow_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Cached-callback pattern as an example: on the first call the field is Nothing, so AddressOf
    ''' fills it. On the second call it is already set and the assignment is skipped.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_pracownikow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_pracownikow_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_pracownikow_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_pracownikow_paginationOperationCompleted
        End If
        ' _Od and _Ile sit between _Sortowanie and _KEY in both the signature and this array. The
        ' six values {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY} therefore become six child
        ' elements in that order.
        Me.InvokeAsync("JK_pobierz_liste_pracownikow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_pracownikow_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Turns the library's completion data into this operation's own event args type before raising
    ''' its event.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_pracownikow_paginationOperationCompleted(ByVal arg As Object)
        ' With no subscribers, the completed result is dropped and nothing else happens.
        If (Not (Me.JK_pobierz_liste_pracownikow_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The sender is this proxy instance, so one handler can serve several proxies and
            ' check which one finished.
            RaiseEvent JK_pobierz_liste_pracownikow_paginationCompleted(Me, New JK_pobierz_liste_pracownikow_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Non-paged form of the employee list operation. It takes four parameters, leaving out _Od and
    ''' _Ile.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_pracownikow", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_pracownikow(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String) As String
        ' Four values are sent here, {_Kolumny, _Warunek, _Sortowanie, _KEY}, so the wrapped
        ' request holds four child elements. Adding a parameter to the signature means adding it
        ' to this array at the same position.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_pracownikow", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY})
        ' The reply is taken from slot 0 exactly as in the paged form.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards to the five-argument overload with a Nothing user state.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_pracownikowAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_pracownikowAsync(_Kolumny, _Warunek, _Sortowanie, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_pracownikowAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String, ByVal userState As Object)
        ' Each operation keeps its own callback field, so the employee list and its paged form
        ' never share a handler.
        If (Me.JK_pobierz_liste_pracownikowOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_pracownikowOperationCompleted = AddressOf Me.OnJK_pobierz_liste_pracownikowOperationCompleted
        End If
        ' This call does not block; a transport failure is reported later through Error in the
        ' handler rather than thrown here.
        Me.InvokeAsync("JK_pobierz_liste_pracownikow", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY}, Me.JK_pobierz_liste_pracownikowOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler paired with the callback field set above.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_pracownikowOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_pracownikowCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Result data, error, cancellation flag and user state are copied into the typed args
            ' in the same order for every operation.
            RaiseEvent JK_pobierz_liste_pracownikowCompleted(Me, New JK_pobierz_liste_pracownikowCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same four-parameter shape as the employee list. Only the operation name and action value
    ''' differ, so the name string below must match this method exactly.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_etaty_pracownika", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_etaty_pracownika(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String) As String
        ' A blocking call, so on a UI thread the interface stays frozen until the reply or a fault
        ' returns.
        Dim results() As Object = Me.Invoke("JK_pobierz_etaty_pracownika", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Short overload; the caller gets no token back to match the completion with this call.
    ''' </summary>
    Public Overloads Sub JK_pobierz_etaty_pracownikaAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        Me.JK_pobierz_etaty_pracownikaAsync(_Kolumny, _Warunek, _Sortowanie, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_etaty_pracownikaAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String, ByVal userState As Object)
        ' Lazy setup of the callback as elsewhere, so the handler is bound before InvokeAsync
        ' first needs it.
        If (Me.JK_pobierz_etaty_pracownikaOperationCompleted Is Nothing) Then
            Me.JK_pobierz_etaty_pracownikaOperationCompleted = AddressOf Me.OnJK_pobierz_etaty_pracownikaOperationCompleted
        End If
        ' Uses the same operation name string as the blocking form, so both reach the same remote
        ' operation.
        Me.InvokeAsync("JK_pobierz_etaty_pracownika", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY}, Me.JK_pobierz_etaty_pracownikaOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_etaty_pracownikaOperationCompleted(ByVal arg As Object)
        ' Skips raising when nobody listens, as in the other handlers.
        If (Not (Me.JK_pobierz_etaty_pracownikaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_etaty_pracownikaCompleted(Me, New JK_pobierz_etaty_pracownikaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Paged counterpart of the previous operation, with _Od and _Ile added before _KEY.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_etaty_pracownika_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_etaty_pracownika_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Six positional values are sent; their order must match the parameter order in the
        ' signature.
        Dim results() As Object = Me.Invoke("JK_pobierz_etaty_pracownika_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards the six arguments unchanged and adds Nothing as the user state.
    ''' </summary>
    Public Overloads Sub JK_pobierz_etaty_pracownika_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_etaty_pracownika_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_etaty_pracownika_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' Cached callback for the paged operation, kept apart from the non-paged field.
        If (Me.JK_pobierz_etaty_pracownika_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_etaty_pracownika_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_etaty_pracownika_paginationOperationCompleted
        End If
        ' Starts the call and returns at once; the result appears later in the matching Completed
        ' event.
        Me.InvokeAsync("JK_pobierz_etaty_pracownika_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_etaty_pracownika_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs through the synchronization context captured at start, so subscribers on a UI thread
    ''' can touch controls directly.
    ''' </summary>
    Private Sub OnJK_pobierz_etaty_pracownika_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_etaty_pracownika_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_etaty_pracownika_paginationCompleted(Me, New JK_pobierz_etaty_pracownika_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Paged list operation with the usual six string parameters, all sent as text even where they
    ''' hold positions or counts.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_list_plac_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_list_plac_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Any conversion of _Od and _Ile to numbers is left to the remote side, because they are
        ' sent as strings here.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_list_plac_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Short overload that passes Nothing as the user state.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_list_plac_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_list_plac_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_list_plac_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' The callback field stays set for the proxy's lifetime once it has been assigned.
        If (Me.JK_pobierz_liste_list_plac_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_list_plac_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_list_plac_paginationOperationCompleted
        End If
        ' Operation name, argument array, callback and user state are handed to InvokeAsync in the
        ' order that library method expects.
        Me.InvokeAsync("JK_pobierz_liste_list_plac_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_list_plac_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handler for the paged list operation.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_list_plac_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_list_plac_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_list_plac_paginationCompleted(Me, New JK_pobierz_liste_list_plac_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Non-paged list operation with four parameters.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_list_plac", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_list_plac(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String) As String
        ' Sends four positional values and blocks until the reply.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_list_plac", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Short overload that passes Nothing as the user state.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_list_placAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_list_placAsync(_Kolumny, _Warunek, _Sortowanie, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_list_placAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String, ByVal userState As Object)
        ' The callback is created on demand, as for every operation here.
        If (Me.JK_pobierz_liste_list_placOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_list_placOperationCompleted = AddressOf Me.OnJK_pobierz_liste_list_placOperationCompleted
        End If
        ' Starts the four-parameter asynchronous call.
        Me.InvokeAsync("JK_pobierz_liste_list_plac", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY}, Me.JK_pobierz_liste_list_placOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the typed Completed event for this operation.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_list_placOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_list_placCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_list_placCompleted(Me, New JK_pobierz_liste_list_placCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Four-parameter list operation with the same argument order as the other non-paged lists.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_wyplat_pracownikow", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_wyplat_pracownikow(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String) As String
        ' A fault from the service is thrown here as a SoapException rather than returned as a
        ' string.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_wyplat_pracownikow", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Short overload that passes Nothing as the user state.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_wyplat_pracownikowAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_wyplat_pracownikowAsync(_Kolumny, _Warunek, _Sortowanie, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_wyplat_pracownikowAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String, ByVal userState As Object)
        ' Lazy binding of the completion handler.
        If (Me.JK_pobierz_liste_wyplat_pracownikowOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_wyplat_pracownikowOperationCompleted = AddressOf Me.OnJK_pobierz_liste_wyplat_pracownikowOperationCompleted
        End If
        ' Asynchronous start; errors come back through Error in the event args.
        Me.InvokeAsync("JK_pobierz_liste_wyplat_pracownikow", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY}, Me.JK_pobierz_liste_wyplat_pracownikowOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handler for this operation's completion.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_wyplat_pracownikowOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_wyplat_pracownikowCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_wyplat_pracownikowCompleted(Me, New JK_pobierz_liste_wyplat_pracownikowCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Differs from the others by taking only three parameters, with no _Sortowanie, so its
    ''' argument arrays below hold three values.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_elementy_wyplaty_pracownika", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_elementy_wyplaty_pracownika(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _KEY As String) As String
        ' Three values {_Kolumny, _Warunek, _KEY} become three child elements in the wrapped
        ' request.
        Dim results() As Object = Me.Invoke("JK_pobierz_elementy_wyplaty_pracownika", New Object() {_Kolumny, _Warunek, _KEY})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards three arguments and adds Nothing as the user state.
    ''' </summary>
    Public Overloads Sub JK_pobierz_elementy_wyplaty_pracownikaAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _KEY As String)
        Me.JK_pobierz_elementy_wyplaty_pracownikaAsync(_Kolumny, _Warunek, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' The full overload takes four arguments here, the three request values plus userState.
    ''' </summary>
    Public Overloads Sub JK_pobierz_elementy_wyplaty_pracownikaAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_elementy_wyplaty_pracownikaOperationCompleted Is Nothing) Then
            Me.JK_pobierz_elementy_wyplaty_pracownikaOperationCompleted = AddressOf Me.OnJK_pobierz_elementy_wyplaty_pracownikaOperationCompleted
        End If
        ' The array again leaves out _Sortowanie, so it must keep matching the three-parameter
        ' signature above.
        Me.InvokeAsync("JK_pobierz_elementy_wyplaty_pracownika", New Object() {_Kolumny, _Warunek, _KEY}, Me.JK_pobierz_elementy_wyplaty_pracownikaOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Typed completion for the three-parameter operation.
    ''' </summary>
    Private Sub OnJK_pobierz_elementy_wyplaty_pracownikaOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_elementy_wyplaty_pracownikaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_elementy_wyplaty_pracownikaCompleted(Me, New JK_pobierz_elementy_wyplaty_pracownikaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Paged operation with six parameters, in the same order as the other paged calls.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_nieobecnosci_pracownikow_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_nieobecnosci_pracownikow_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Sends six positional values and blocks for the string reply.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_nieobecnosci_pracownikow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Short overload that passes Nothing as the user state.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_nieobecnosci_pracownikow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_nieobecnosci_pracownikow_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_nieobecnosci_pracownikow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' The callback field is shared by all calls to this operation on this instance.
        If (Me.JK_pobierz_liste_nieobecnosci_pracownikow_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_nieobecnosci_pracownikow_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_nieobecnosci_pracownikow_paginationOperationCompleted
        End If
        ' Starts the paged call asynchronously.
        Me.InvokeAsync("JK_pobierz_liste_nieobecnosci_pracownikow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_nieobecnosci_pracownikow_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handler that raises this operation's typed event.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_nieobecnosci_pracownikow_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_nieobecnosci_pracownikow_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_nieobecnosci_pracownikow_paginationCompleted(Me, New JK_pobierz_liste_nieobecnosci_pracownikow_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Paged operation taking the same six string parameters as the other paged calls.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_umow_pracownikow_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_umow_pracownikow_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' The name string must match this method's name so that Invoke finds its SOAP attribute.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_umow_pracownikow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' Returns the single string reply from slot 0.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards to the seven-argument Async overload with a Nothing user state.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_umow_pracownikow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_umow_pracownikow_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
End Class
