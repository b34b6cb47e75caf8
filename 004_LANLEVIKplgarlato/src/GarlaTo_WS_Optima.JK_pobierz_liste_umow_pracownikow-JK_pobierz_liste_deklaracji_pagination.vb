' Client-side proxy methods that call list-retrieval operations of a SOAP web service through the
' SoapHttpClientProtocol base class. Most operations are offered both as a blocking call and as an
' event-based asynchronous call. A blocking method packs its string arguments into an object array
' in parameter order, passes the array to Invoke under the operation's name, and casts the first
' returned element to String. An asynchronous starter lazily stores a completion callback in a
' field and then calls InvokeAsync. The matching private handler unwraps InvokeCompletedEventArgs
' into an operation-specific args object and raises the matching Completed event. The only state
' shared between calls is these lazily created callback fields and the event subscriptions, so
' handlers must be attached before a call finishes or its outcome is dropped.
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
    ''' Starts the paginated request without blocking. The six strings go out unchanged and nothing
    ''' here validates them, so a non-numeric value in either paging argument reaches the service as
    ''' typed. The outcome is reported only through the matching Completed event.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_umow_pracownikow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' The callback field starts as Nothing. Creating it on first use and keeping it means
        ' every later call of this operation reuses one delegate instead of allocating a new one.
        If (Me.JK_pobierz_liste_umow_pracownikow_paginationOperationCompleted Is Nothing) Then
            ' AddressOf binds the handler to this instance, so every asynchronous call of this
            ' operation made through this proxy finishes in the handler below.
            Me.JK_pobierz_liste_umow_pracownikow_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_umow_pracownikow_paginationOperationCompleted
        End If
        ' The operation name must match a method of this class that carries the SOAP attribute,
        ' because the base class reads the message layout and SOAP action from that method. The
        ' array order must equal that method's parameter order. A non-Nothing userState that is
        ' still tied to a pending call is rejected by the base class with an ArgumentException.
        Me.InvokeAsync("JK_pobierz_liste_umow_pracownikow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_umow_pracownikow_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the asynchronous call finishes. It is posted to the synchronization context that
    ''' was current when InvokeAsync was called, so event handlers run on that same context, for
    ''' example a forms UI thread.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_umow_pracownikow_paginationOperationCompleted(ByVal arg As Object)
        ' The hidden event backing field is Nothing while no handler is attached. In that case the
        ' finished call's result, error or cancellation is discarded without building any event
        ' args.
        If (Not (Me.JK_pobierz_liste_umow_pracownikow_paginationCompletedEvent) Is Nothing) Then
            ' The base class hands its completion callbacks an InvokeCompletedEventArgs, so this
            ' cast matches what InvokeAsync delivers.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is the same object array the blocking form reads. Error carries any
            ' transport or SOAP fault instead of throwing it. UserState is the caller's token,
            ' which is Nothing when a shorter overload started the call.
            RaiseEvent JK_pobierz_liste_umow_pracownikow_paginationCompleted(Me, New JK_pobierz_liste_umow_pracownikow_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The attribute fixes the SOAP action header. With wrapped literal style, the request becomes
    ''' one element named after the operation, in the given namespace, with the four arguments as
    ''' child elements and no SOAP encoding.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_umow_pracownikow", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_umow_pracownikow(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String) As String
        ' Invoke blocks until the reply arrives. A SOAP fault surfaces as a SoapException and a
        ' network failure as a WebException, so failure reaches the caller as an exception, never
        ' as a return value.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_umow_pracownikow", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY})
        ' A wrapped reply yields one array element per return or out value. This operation has
        ' only a return value, so element zero is the whole result. If the deserialized value is
        ' Nothing, the cast yields Nothing rather than failing.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards the four strings unchanged with Nothing as userState. A call made this way
    ''' therefore reports UserState Nothing in its Completed event and cannot be told apart from
    ''' other such calls by token.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_umow_pracownikowAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_umow_pracownikowAsync(_Kolumny, _Warunek, _Sortowanie, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Follows the same flow as the paginated starter above, but with four arguments. Several calls
    ''' may be outstanding at once when each carries a distinct userState, and their completions
    ''' arrive independently.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_umow_pracownikowAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String, ByVal userState As Object)
        ' This check runs on every call, but only the first call of this operation on this proxy
        ' instance assigns the field.
        If (Me.JK_pobierz_liste_umow_pracownikowOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_umow_pracownikowOperationCompleted = AddressOf Me.OnJK_pobierz_liste_umow_pracownikowOperationCompleted
        End If
        ' The four-element array mirrors the blocking method's parameters position by position.
        ' Reordering it without changing that method would send values under the wrong element
        ' names.
        Me.InvokeAsync("JK_pobierz_liste_umow_pracownikow", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY}, Me.JK_pobierz_liste_umow_pracownikowOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for the four-argument contract list. Its structure matches every other
    ''' handler here, so a change to one pattern usually belongs in all of them.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_umow_pracownikowOperationCompleted(ByVal arg As Object)
        ' If no subscriber is attached when the call finishes, nothing is raised, and the result
        ' cannot be retrieved afterwards.
        If (Not (Me.JK_pobierz_liste_umow_pracownikowCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The operation-specific args object receives the raw Results array together with the
            ' error, cancellation flag and token, all taken from the base class args.
            RaiseEvent JK_pobierz_liste_umow_pracownikowCompleted(Me, New JK_pobierz_liste_umow_pracownikowCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Uses the same binding as the previous operation and differs only in the action and operation
    ''' name. The request still carries four string child elements.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_typow_wyplat", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_typow_wyplat(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String) As String
        ' This name string must stay identical to the method's own name, because the base class
        ' looks up the SOAP metadata by it. Renaming one without the other breaks the call at run
        ' time, not at compile time.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_typow_wyplat", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY})
        ' The returned text is handed to the caller as it is; this method does no parsing of its
        ' content.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' For example, a call with ("k","w","s","x") reaches the five-argument overload as
    ''' ("k","w","s","x",Nothing).
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_typow_wyplatAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_typow_wyplatAsync(_Kolumny, _Warunek, _Sortowanie, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Non-blocking form of the operation above. It takes the same four arguments plus an optional
    ''' token that is echoed back in the Completed event.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_typow_wyplatAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_typow_wyplatOperationCompleted Is Nothing) Then
            ' Binds the handler once per proxy instance. Later calls skip this assignment because
            ' the field is no longer Nothing.
            Me.JK_pobierz_liste_typow_wyplatOperationCompleted = AddressOf Me.OnJK_pobierz_liste_typow_wyplatOperationCompleted
        End If
        ' The callback passed here is the field value, so the Nothing check above must run first
        ' or InvokeAsync would receive no completion callback.
        Me.InvokeAsync("JK_pobierz_liste_typow_wyplat", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY}, Me.JK_pobierz_liste_typow_wyplatOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_typow_wyplatOperationCompleted(ByVal arg As Object)
        ' Without a subscriber the result is discarded at this point.
        If (Not (Me.JK_pobierz_liste_typow_wyplatCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState are copied across unchanged, so callers inspect the
            ' event args rather than catching exceptions.
            RaiseEvent JK_pobierz_liste_typow_wyplatCompleted(Me, New JK_pobierz_liste_typow_wyplatCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Paginated variant. Two extra string parameters sit between the sort argument and the key,
    ''' giving six child elements in the wrapped request, in this exact order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_typow_wyplat_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_typow_wyplat_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' For example, ("a","b","c","0","20","x") is sent as six elements in that order. The two
        ' paging values stay text, and no conversion or range check happens here.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_typow_wyplat_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' The result is handled as in the unpaginated form, and element zero holds the only
        ' returned value.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Shorthand that supplies Nothing as the token, with the six values forwarded in the same
    ''' positions.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_typow_wyplat_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_typow_wyplat_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Six-argument asynchronous starter. The array built below must keep the same order as the
    ''' blocking method's parameters.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_typow_wyplat_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_typow_wyplat_paginationOperationCompleted Is Nothing) Then
            ' The delegate is created on the first asynchronous call of this operation and shared
            ' by every later one.
            Me.JK_pobierz_liste_typow_wyplat_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_typow_wyplat_paginationOperationCompleted
        End If
        ' A distinct non-Nothing userState lets several paginated calls of this operation, for
        ' example successive pages, run at once and be matched to their results in the handler.
        Me.InvokeAsync("JK_pobierz_liste_typow_wyplat_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_typow_wyplat_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_typow_wyplat_paginationOperationCompleted(ByVal arg As Object)
        ' Skips all work when nobody listens, so an unobserved failure also goes unreported.
        If (Not (Me.JK_pobierz_liste_typow_wyplat_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the outcome for this operation's own event, so subscribers to other operations
            ' never see it.
            RaiseEvent JK_pobierz_liste_typow_wyplat_paginationCompleted(Me, New JK_pobierz_liste_typow_wyplat_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same six-parameter wrapped literal layout as the other paginated operations, with its own
    ''' SOAP action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_typow_nieobecnosci_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_typow_nieobecnosci_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' The arguments travel in parameter order, and the key is always the last element of the
        ' array.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_typow_nieobecnosci_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' A Nothing first element becomes a Nothing string and is returned without an error.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards to the overload below with no token, so the completion cannot be matched by
    ''' UserState.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_typow_nieobecnosci_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_typow_nieobecnosci_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Registers the callback once, then queues the request and returns immediately.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_typow_nieobecnosci_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_typow_nieobecnosci_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_typow_nieobecnosci_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_typow_nieobecnosci_paginationOperationCompleted
        End If
        ' The name passed here must match the blocking method above, because the base class reads
        ' the serialization layout from that method.
        Me.InvokeAsync("JK_pobierz_liste_typow_nieobecnosci_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_typow_nieobecnosci_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_typow_nieobecnosci_paginationOperationCompleted(ByVal arg As Object)
        ' Without subscribers, the result of this call is lost.
        If (Not (Me.JK_pobierz_liste_typow_nieobecnosci_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The base class args are translated into the operation-specific type expected by this
            ' event's handlers.
            RaiseEvent JK_pobierz_liste_typow_nieobecnosci_paginationCompleted(Me, New JK_pobierz_liste_typow_nieobecnosci_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Paginated operation whose request layout matches the other six-argument calls; only the
    ''' action and element name differ.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_tytulow_ubezpieczenia_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_tytulow_ubezpieczenia_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' This call blocks the calling thread for the whole round trip, including any timeout
        ' configured on the proxy.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_tytulow_ubezpieczenia_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Same shorthand pattern, supplying Nothing as the token.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_tytulow_ubezpieczenia_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_tytulow_ubezpieczenia_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Registers the callback once, then starts the request without blocking.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_tytulow_ubezpieczenia_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_tytulow_ubezpieczenia_paginationOperationCompleted Is Nothing) Then
            ' Binding to this instance ties completion handling to this proxy object.
            Me.JK_pobierz_liste_tytulow_ubezpieczenia_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_tytulow_ubezpieczenia_paginationOperationCompleted
        End If
        ' The six-element array order matches the blocking method's parameter list above.
        Me.InvokeAsync("JK_pobierz_liste_tytulow_ubezpieczenia_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_tytulow_ubezpieczenia_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_tytulow_ubezpieczenia_paginationOperationCompleted(ByVal arg As Object)
        ' The event raised depends on this operation's backing field, so handlers attached to
        ' other events are not considered.
        If (Not (Me.JK_pobierz_liste_tytulow_ubezpieczenia_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState pass through unchanged.
            RaiseEvent JK_pobierz_liste_tytulow_ubezpieczenia_paginationCompleted(Me, New JK_pobierz_liste_tytulow_ubezpieczenia_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Paginated operation with the same parameter order: filter-related strings first, then the
    ''' two paging values, then the key.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_tytulow_wyrejestrowania_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_tytulow_wyrejestrowania_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Faults surface as exceptions here, whereas the asynchronous form below reports them
        ' through the Error property.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_tytulow_wyrejestrowania_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' The single returned value is cast to String.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' No token is supplied, so UserState is Nothing in the resulting event.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_tytulow_wyrejestrowania_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_tytulow_wyrejestrowania_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous starter for the operation above. It holds no per-call state in the proxy beyond
    ''' what the base class tracks by token.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_tytulow_wyrejestrowania_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_tytulow_wyrejestrowania_paginationOperationCompleted Is Nothing) Then
            ' Lazily created once per proxy instance.
            Me.JK_pobierz_liste_tytulow_wyrejestrowania_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_tytulow_wyrejestrowania_paginationOperationCompleted
        End If
        ' The argument order must stay in step with the blocking method's signature.
        Me.InvokeAsync("JK_pobierz_liste_tytulow_wyrejestrowania_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_tytulow_wyrejestrowania_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_tytulow_wyrejestrowania_paginationOperationCompleted(ByVal arg As Object)
        ' When no handler is attached, nothing is raised.
        If (Not (Me.JK_pobierz_liste_tytulow_wyrejestrowania_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The raw Results array goes to the specific args type unchanged.
            RaiseEvent JK_pobierz_liste_tytulow_wyrejestrowania_paginationCompleted(Me, New JK_pobierz_liste_tytulow_wyrejestrowania_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Uses the same wrapped literal binding as the other paginated calls, with this operation's
    ''' own action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_tytulow_umow_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_tytulow_umow_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' The six arguments are sent in parameter order.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_tytulow_umow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' Element zero holds the whole reply, which is returned without parsing.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards with a Nothing token.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_tytulow_umow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_tytulow_umow_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Registers the callback once, then queues the request.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_tytulow_umow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_tytulow_umow_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_tytulow_umow_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_tytulow_umow_paginationOperationCompleted
        End If
        ' The operation name must equal the blocking method's name for the metadata lookup to
        ' succeed.
        Me.InvokeAsync("JK_pobierz_liste_tytulow_umow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_tytulow_umow_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_tytulow_umow_paginationOperationCompleted(ByVal arg As Object)
        ' Completion is discarded when no subscriber exists.
        If (Not (Me.JK_pobierz_liste_tytulow_umow_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised on the context captured at the start of the call.
            RaiseEvent JK_pobierz_liste_tytulow_umow_paginationCompleted(Me, New JK_pobierz_liste_tytulow_umow_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Another paginated operation with the identical six-string layout and its own action.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_symboli_list_plac_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_symboli_list_plac_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' A SoapException or WebException from this call propagates directly to the caller.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_symboli_list_plac_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' A Nothing value casts to a Nothing string.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Shorthand overload that passes Nothing as userState.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_symboli_list_plac_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_symboli_list_plac_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' A token still in use by a pending call of this proxy is refused by the base class.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_symboli_list_plac_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_symboli_list_plac_paginationOperationCompleted Is Nothing) Then
            ' The delegate is assigned only while the field is Nothing.
            Me.JK_pobierz_liste_symboli_list_plac_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_symboli_list_plac_paginationOperationCompleted
        End If
        ' The array positions must match the blocking method's parameters.
        Me.InvokeAsync("JK_pobierz_liste_symboli_list_plac_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_symboli_list_plac_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_symboli_list_plac_paginationOperationCompleted(ByVal arg As Object)
        ' With no subscribers, the outcome of this call is dropped.
        If (Not (Me.JK_pobierz_liste_symboli_list_plac_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are copied so subscribers can check them before reading the
            ' result.
            RaiseEvent JK_pobierz_liste_symboli_list_plac_paginationCompleted(Me, New JK_pobierz_liste_symboli_list_plac_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Last paginated operation in this group, with the same parameter order and binding style as
    ''' the others.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_deklaracji_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_deklaracji_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' This call blocks until the reply or a fault arrives.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_deklaracji_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' The returned string is passed through unparsed.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as the token, so concurrent calls made through this overload share the same
    ''' UserState.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_deklaracji_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_deklaracji_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Registers the callback once per proxy instance, then queues the request.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_deklaracji_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_deklaracji_paginationOperationCompleted Is Nothing) Then
            ' The field keeps this delegate for the lifetime of the proxy.
            Me.JK_pobierz_liste_deklaracji_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_deklaracji_paginationOperationCompleted
        End If
        ' The name and argument order must match the blocking method above.
        Me.InvokeAsync("JK_pobierz_liste_deklaracji_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_deklaracji_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_deklaracji_paginationOperationCompleted(ByVal arg As Object)
        ' Completion is discarded when no handler is attached.
        If (Not (Me.JK_pobierz_liste_deklaracji_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises this operation's event with the base class outcome repackaged into its
            ' specific args type.
            RaiseEvent JK_pobierz_liste_deklaracji_paginationCompleted(Me, New JK_pobierz_liste_deklaracji_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
