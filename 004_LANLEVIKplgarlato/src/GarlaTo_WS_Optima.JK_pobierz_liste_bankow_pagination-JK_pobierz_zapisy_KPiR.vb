' Client-side SOAP proxy calls for a set of list, document and ledger queries on a remote service,
' each offered as a blocking call, a pair of asynchronous overloads and a private completion
' callback. Blocking calls pass their string arguments to the base class Invoke, which serializes
' them as one wrapped literal document and returns the response parts; the first part is the
' string result. Asynchronous calls create their callback delegate on first use and hand it, with
' the same arguments and a caller-supplied state object, to InvokeAsync. When the call finishes,
' the callback converts the base class's completion args into an operation-specific event, raised
' only if a handler is attached. Operations whose names contain JSON are declared as Subs, so no
' result reaches the caller.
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
    ''' Completion callback for the zapisow_KB pagination operation. The base class calls it once
    ''' per finished asynchronous call, passing an InvokeCompletedEventArgs boxed as Object, through
    ''' the synchronization context that was current when the call started.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_zapisow_KB_paginationOperationCompleted(ByVal arg As Object)
        ' The ...CompletedEvent name is the hidden backing field that VB generates for the event.
        ' Testing it for Nothing skips building event args when nobody has subscribed, so an
        ' unobserved result or error is dropped without notice.
        If (Not (Me.JK_pobierz_liste_zapisow_KB_paginationCompletedEvent) Is Nothing) Then
            ' For calls started through InvokeAsync the base class supplies this args type.
            ' Calling the method directly with any other object would throw InvalidCastException.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are forwarded unchanged. The handler must
            ' check Error and Cancelled itself before it touches the result.
            RaiseEvent JK_pobierz_liste_zapisow_KB_paginationCompleted(Me, New JK_pobierz_liste_zapisow_KB_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_bankow_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_bankow_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Invoke blocks until the reply arrives and looks up this method's SOAP metadata by the
        ' name string, so the string must match the method name exactly. The six values go out in
        ' array order as wrapped elements named after the parameters; for example
        ' ("x","y","z","0","50","k") becomes six children _Kolumny through _KEY. Renaming a
        ' parameter changes its element name on the wire.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_bankow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' Element 0 holds the single return part. A SOAP fault surfaces as an exception from
        ' Invoke before this line. If the deserialized value is Nothing, CType returns Nothing
        ' rather than throwing.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_bankow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        ' Forwards Nothing as the user state. Concurrent calls started through this overload
        ' therefore cannot be told apart by UserState in the completion handler.
        Me.JK_pobierz_liste_bankow_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_bankow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' The callback delegate is created on the first asynchronous call and reused afterwards.
        ' Every in-flight call of this operation on this proxy instance shares it.
        If (Me.JK_pobierz_liste_bankow_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_bankow_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_bankow_paginationOperationCompleted
        End If
        ' InvokeAsync returns immediately. The reply, fault or cancellation is delivered later to
        ' the callback together with userState, which is the only value linking a completion to
        ' this particular call.
        Me.InvokeAsync("JK_pobierz_liste_bankow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_bankow_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when an asynchronous banks-pagination call finishes. Because the base class posts it
    ''' through the captured synchronization context, in a UI application the event is raised on the
    ''' UI thread.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_bankow_paginationOperationCompleted(ByVal arg As Object)
        ' With no subscriber the completion, including any Error it carries, is discarded.
        If (Not (Me.JK_pobierz_liste_bankow_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args wrap the raw Results array. Error and Cancelled are passed through
            ' rather than thrown here, so a failed call still raises the event.
            RaiseEvent JK_pobierz_liste_bankow_paginationCompleted(Me, New JK_pobierz_liste_bankow_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_kontrahentow_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_kontrahentow_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Same wrapped literal shape as the banks call; only the operation name differs. That name
        ' selects the SOAPAction URI from the attribute above and the response layout Invoke
        ' expects.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_kontrahentow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' If the service returns no value, the cast yields Nothing, so callers must handle a
        ' missing result as well as an empty string.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_kontrahentow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        ' Delegates with a Nothing user state. See the user-state note on the banks overload.
        Me.JK_pobierz_liste_kontrahentow_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_kontrahentow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' Lazy creation keeps a single delegate per proxy instance for this operation.
        If (Me.JK_pobierz_liste_kontrahentow_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_kontrahentow_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_kontrahentow_paginationOperationCompleted
        End If
        ' The argument array must keep the count and order of the synchronous signature, because
        ' values are matched to parameters by position. Swapping _Od and _Ile here would silently
        ' send the offset as the count.
        Me.InvokeAsync("JK_pobierz_liste_kontrahentow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_kontrahentow_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the contractors-pagination call, following the same
    ''' forward-only-if-subscribed pattern.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_kontrahentow_paginationOperationCompleted(ByVal arg As Object)
        ' Skips event-arg allocation when no handler is attached.
        If (Not (Me.JK_pobierz_liste_kontrahentow_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results are handed to the typed args unconverted; any string conversion happens
            ' inside that args class.
            RaiseEvent JK_pobierz_liste_kontrahentow_paginationCompleted(Me, New JK_pobierz_liste_kontrahentow_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_JSON_pobierz_liste_kategorii_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub JK_JSON_pobierz_liste_kategorii_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        ' Declared as a Sub, so the array returned by Invoke is discarded. Whatever the server
        ' sends back is not surfaced to the caller; only a fault, raised as an exception, gives
        ' feedback.
        Me.Invoke("JK_JSON_pobierz_liste_kategorii_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_JSON_pobierz_liste_kategorii_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        ' Delegates with a Nothing user state, like the other parameterless-state overloads.
        Me.JK_JSON_pobierz_liste_kategorii_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_JSON_pobierz_liste_kategorii_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' Creates this operation's callback once; it is distinct from the non-JSON categories or
        ' contractors callbacks, so completions of different operations never cross.
        If (Me.JK_JSON_pobierz_liste_kategorii_paginationOperationCompleted Is Nothing) Then
            Me.JK_JSON_pobierz_liste_kategorii_paginationOperationCompleted = AddressOf Me.OnJK_JSON_pobierz_liste_kategorii_paginationOperationCompleted
        End If
        ' Sends the same six elements as the synchronous JSON categories call.
        Me.InvokeAsync("JK_JSON_pobierz_liste_kategorii_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_JSON_pobierz_liste_kategorii_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the JSON categories call, which has no result to deliver.
    ''' </summary>
    Private Sub OnJK_JSON_pobierz_liste_kategorii_paginationOperationCompleted(ByVal arg As Object)
        ' Without a subscriber the completion is ignored, including any error.
        If (Not (Me.JK_JSON_pobierz_liste_kategorii_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Plain AsyncCompletedEventArgs carries no Results, matching the Sub above. Handlers
            ' learn only success, error or cancellation, and must read Error to detect a failed
            ' call.
            RaiseEvent JK_JSON_pobierz_liste_kategorii_paginationCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_kontrahentow", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_kontrahentow(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String) As String
        ' Non-paginated variant with four parameters and no _Od or _Ile elements, so the request
        ' carries no offset or count.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_kontrahentow", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY})
        ' Element 0 is the string return part; a fault throws from Invoke before this line.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_kontrahentowAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        ' Delegates with a Nothing user state.
        Me.JK_pobierz_liste_kontrahentowAsync(_Kolumny, _Warunek, _Sortowanie, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_kontrahentowAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String, ByVal userState As Object)
        ' Uses its own callback field, separate from the paginated contractors operation, so each
        ' operation's completions raise their own event.
        If (Me.JK_pobierz_liste_kontrahentowOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_kontrahentowOperationCompleted = AddressOf Me.OnJK_pobierz_liste_kontrahentowOperationCompleted
        End If
        ' The four-element array must line up with the synchronous signature's four parameters.
        Me.InvokeAsync("JK_pobierz_liste_kontrahentow", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY}, Me.JK_pobierz_liste_kontrahentowOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the non-paginated contractors call.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_kontrahentowOperationCompleted(ByVal arg As Object)
        ' No handler means the outcome is dropped.
        If (Not (Me.JK_pobierz_liste_kontrahentowCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards the raw Results into this operation's typed args; a handler of the
            ' paginated event never receives it.
            RaiseEvent JK_pobierz_liste_kontrahentowCompleted(Me, New JK_pobierz_liste_kontrahentowCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_JSON_pobierz_liste_kontrahentow", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub JK_JSON_pobierz_liste_kontrahentow(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        ' Like the JSON categories call, the response array is discarded, so only success or an
        ' exception is observable to the caller.
        Me.Invoke("JK_JSON_pobierz_liste_kontrahentow", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_JSON_pobierz_liste_kontrahentowAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        ' Delegates with a Nothing user state.
        Me.JK_JSON_pobierz_liste_kontrahentowAsync(_Kolumny, _Warunek, _Sortowanie, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_JSON_pobierz_liste_kontrahentowAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String, ByVal userState As Object)
        ' Lazy one-time delegate creation for the JSON contractors operation.
        If (Me.JK_JSON_pobierz_liste_kontrahentowOperationCompleted Is Nothing) Then
            Me.JK_JSON_pobierz_liste_kontrahentowOperationCompleted = AddressOf Me.OnJK_JSON_pobierz_liste_kontrahentowOperationCompleted
        End If
        ' Same four elements as the synchronous JSON contractors call.
        Me.InvokeAsync("JK_JSON_pobierz_liste_kontrahentow", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY}, Me.JK_JSON_pobierz_liste_kontrahentowOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the JSON contractors call.
    ''' </summary>
    Private Sub OnJK_JSON_pobierz_liste_kontrahentowOperationCompleted(ByVal arg As Object)
        ' Skipped entirely when nothing is subscribed.
        If (Not (Me.JK_JSON_pobierz_liste_kontrahentowCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Carries no result, matching the Sub; only Error, Cancelled and UserState reach the
            ' handler.
            RaiseEvent JK_JSON_pobierz_liste_kontrahentowCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_dokumentow_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_dokumentow_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Paginated documents query; _Od and _Ile travel as strings, so the service parses them,
        ' e.g. "100" and "25" for a later page.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_dokumentow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' Element 0 is the string result; Nothing passes through the cast unchanged.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_dokumentow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        ' Delegates with a Nothing user state.
        Me.JK_pobierz_liste_dokumentow_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_dokumentow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' Creates the documents-pagination callback on first use.
        If (Me.JK_pobierz_liste_dokumentow_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_dokumentow_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_dokumentow_paginationOperationCompleted
        End If
        ' The six-value array mirrors the synchronous signature order.
        Me.InvokeAsync("JK_pobierz_liste_dokumentow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_dokumentow_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the documents-pagination call.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_dokumentow_paginationOperationCompleted(ByVal arg As Object)
        ' Without a subscriber the completion is discarded.
        If (Not (Me.JK_pobierz_liste_dokumentow_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are forwarded, not thrown; the handler decides how to react.
            RaiseEvent JK_pobierz_liste_dokumentow_paginationCompleted(Me, New JK_pobierz_liste_dokumentow_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_dokumentow", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_dokumentow(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String) As String
        ' Non-paginated documents query with four elements and no paging values.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_dokumentow", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY})
        ' Returns the single string part; a fault throws from Invoke before this line.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_dokumentowAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        ' Delegates with a Nothing user state.
        Me.JK_pobierz_liste_dokumentowAsync(_Kolumny, _Warunek, _Sortowanie, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_dokumentowAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String, ByVal userState As Object)
        ' Separate callback field from the paginated documents operation.
        If (Me.JK_pobierz_liste_dokumentowOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_dokumentowOperationCompleted = AddressOf Me.OnJK_pobierz_liste_dokumentowOperationCompleted
        End If
        ' Four values in the same order as the synchronous call.
        Me.InvokeAsync("JK_pobierz_liste_dokumentow", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY}, Me.JK_pobierz_liste_dokumentowOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the non-paginated documents call.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_dokumentowOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_dokumentowCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the raw Results for this operation's handler.
            RaiseEvent JK_pobierz_liste_dokumentowCompleted(Me, New JK_pobierz_liste_dokumentowCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_elementy_dokumentu", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_elementy_dokumentu(ByVal _Kolumny As String, ByVal _TRN_TRNID As String, ByVal _KEY As String) As String
        ' Takes a single _TRN_TRNID string instead of filter and sort strings; it is sent as the
        ' middle of three wrapped elements.
        Dim results() As Object = Me.Invoke("JK_pobierz_elementy_dokumentu", New Object() {_Kolumny, _TRN_TRNID, _KEY})
        ' The result comes back as one string; an absent value yields Nothing.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_elementy_dokumentuAsync(ByVal _Kolumny As String, ByVal _TRN_TRNID As String, ByVal _KEY As String)
        ' Delegates with a Nothing user state.
        Me.JK_pobierz_elementy_dokumentuAsync(_Kolumny, _TRN_TRNID, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_elementy_dokumentuAsync(ByVal _Kolumny As String, ByVal _TRN_TRNID As String, ByVal _KEY As String, ByVal userState As Object)
        ' Lazy callback creation for the document-elements operation.
        If (Me.JK_pobierz_elementy_dokumentuOperationCompleted Is Nothing) Then
            Me.JK_pobierz_elementy_dokumentuOperationCompleted = AddressOf Me.OnJK_pobierz_elementy_dokumentuOperationCompleted
        End If
        ' Three-element array; moving _TRN_TRNID out of the middle position would misroute it to
        ' another element.
        Me.InvokeAsync("JK_pobierz_elementy_dokumentu", New Object() {_Kolumny, _TRN_TRNID, _KEY}, Me.JK_pobierz_elementy_dokumentuOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the document-elements call.
    ''' </summary>
    Private Sub OnJK_pobierz_elementy_dokumentuOperationCompleted(ByVal arg As Object)
        ' No subscriber, no event; errors included.
        If (Not (Me.JK_pobierz_elementy_dokumentuCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards Results, Error, Cancelled and UserState unchanged.
            RaiseEvent JK_pobierz_elementy_dokumentuCompleted(Me, New JK_pobierz_elementy_dokumentuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_zapisy_KPiR_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_zapisy_KPiR_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Paginated KPiR query with the same six-string shape as the other pagination calls.
        Dim results() As Object = Me.Invoke("JK_pobierz_zapisy_KPiR_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' Element 0 is the string result.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_zapisy_KPiR_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        ' Delegates with a Nothing user state.
        Me.JK_pobierz_zapisy_KPiR_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_zapisy_KPiR_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' Creates the KPiR-pagination callback once and reuses it.
        If (Me.JK_pobierz_zapisy_KPiR_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_zapisy_KPiR_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_zapisy_KPiR_paginationOperationCompleted
        End If
        ' Sends the six values in synchronous-signature order.
        Me.InvokeAsync("JK_pobierz_zapisy_KPiR_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_zapisy_KPiR_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the KPiR-pagination call.
    ''' </summary>
    Private Sub OnJK_pobierz_zapisy_KPiR_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_zapisy_KPiR_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Typed args carry the raw Results; the handler must check Error before reading them.
            RaiseEvent JK_pobierz_zapisy_KPiR_paginationCompleted(Me, New JK_pobierz_zapisy_KPiR_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_zapisy_KPiR", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_zapisy_KPiR(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String) As String
        ' Non-paginated KPiR query with four elements.
        Dim results() As Object = Me.Invoke("JK_pobierz_zapisy_KPiR", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY})
        ' Returns the string part; a fault throws from Invoke instead.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_zapisy_KPiRAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        ' Delegates with a Nothing user state.
        Me.JK_pobierz_zapisy_KPiRAsync(_Kolumny, _Warunek, _Sortowanie, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_zapisy_KPiRAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String, ByVal userState As Object)
        ' Separate callback from the paginated KPiR operation.
        If (Me.JK_pobierz_zapisy_KPiROperationCompleted Is Nothing) Then
            Me.JK_pobierz_zapisy_KPiROperationCompleted = AddressOf Me.OnJK_pobierz_zapisy_KPiROperationCompleted
        End If
        ' The four values follow the synchronous order.
        Me.InvokeAsync("JK_pobierz_zapisy_KPiR", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY}, Me.JK_pobierz_zapisy_KPiROperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion callback for the non-paginated KPiR call.
    ''' </summary>
    Private Sub OnJK_pobierz_zapisy_KPiROperationCompleted(ByVal arg As Object)
        ' Without a handler the completion is dropped.
        If (Not (Me.JK_pobierz_zapisy_KPiRCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards all four completion values into this operation's typed args.
            RaiseEvent JK_pobierz_zapisy_KPiRCompleted(Me, New JK_pobierz_zapisy_KPiRCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
