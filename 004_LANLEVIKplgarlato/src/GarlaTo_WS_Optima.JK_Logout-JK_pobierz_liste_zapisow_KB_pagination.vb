' Client-side proxy for a SOAP web service, with every request sent through the
' SoapHttpClientProtocol base class that this partial class inherits. Each remote operation comes
' as a blocking function that calls Invoke and returns the first reply value as a string. Most
' operations also have Async overloads that call InvokeAsync with a callback delegate created on
' first use. When the reply arrives, the library calls the matching private
' On...OperationCompleted handler. That handler wraps the InvokeCompletedEventArgs and raises the
' operation's Completed event if anyone has subscribed. The delegate fields and events are shared
' by every call made on one proxy instance.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class GarlaTo_WS_Optima
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Starts the login call without blocking. The string must name a SOAP-attributed method of
    ''' this class, because the library reads that method's attribute and parameter list to build
    ''' the request and maps the array items to parameters by position.
    ''' </summary>
    Public Overloads Sub JK_JSON_LoginAsync(ByVal _Baza As String, ByVal _User As String, ByVal _Pass As String, ByVal userState As Object)
        ' The callback delegate is created only on the first call and kept in the field, so every
        ' later login call on this instance reuses the same delegate.
        If (Me.JK_JSON_LoginOperationCompleted Is Nothing) Then
            Me.JK_JSON_LoginOperationCompleted = AddressOf Me.OnJK_JSON_LoginOperationCompleted
        End If
        ' userState comes back unchanged in the completion event args, which lets a caller match
        ' replies to requests. The library refuses a new call while another call with the same
        ' userState is still pending, so overlapping calls need distinct userState values.
        Me.InvokeAsync("JK_JSON_Login", New Object() {_Baza, _User, _Pass}, Me.JK_JSON_LoginOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Invoked by the library when the login call finishes. arg is cast straight to
    ''' InvokeCompletedEventArgs, which is the type InvokeAsync hands to its callback.
    ''' </summary>
    Private Sub OnJK_JSON_LoginOperationCompleted(ByVal arg As Object)
        ' JK_JSON_LoginCompletedEvent is the hidden backing field of the event. When it is Nothing
        ' no handler is attached, so the result is dropped without building any args.
        If (Not (Me.JK_JSON_LoginCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' This handler raises plain AsyncCompletedEventArgs rather than a type carrying
            ' invokeArgs.Results. Subscribers see the error, the cancellation flag and userState,
            ' but they get no reply value.
            RaiseEvent JK_JSON_LoginCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The attribute sets the SOAPAction header and puts the request and response wrapper elements
    ''' in the given namespace. It selects literal encoding, and because the style is Wrapped, the
    ''' parameters become child elements of one element named after the operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_Logout", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_Logout(ByVal _API_KEY As String) As String
        ' Invoke blocks until the reply arrives. A SOAP fault from the server surfaces as a
        ' SoapException, and transport failures surface as exceptions as well, so callers of this
        ' synchronous form must catch them.
        Dim results() As Object = Me.Invoke("JK_Logout", New Object() {_API_KEY})
        ' results holds the reply's return value first, followed by any out values in order. If
        ' the return value is null, CType passes Nothing through as a null string instead of
        ' throwing.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Convenience overload that passes Nothing as userState. Two such calls cannot be pending at
    ''' the same time on one instance, because the library treats the shared Nothing state as a
    ''' duplicate.
    ''' </summary>
    Public Overloads Sub JK_LogoutAsync(ByVal _API_KEY As String)
        Me.JK_LogoutAsync(_API_KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Same lazy-delegate and InvokeAsync pattern as the login call, with the single _API_KEY
    ''' argument.
    ''' </summary>
    Public Overloads Sub JK_LogoutAsync(ByVal _API_KEY As String, ByVal userState As Object)
        If (Me.JK_LogoutOperationCompleted Is Nothing) Then
            Me.JK_LogoutOperationCompleted = AddressOf Me.OnJK_LogoutOperationCompleted
        End If
        ' InvokeAsync returns at once. Success, failure or cancellation is reported later only
        ' through OnJK_LogoutOperationCompleted, so this Sub itself never signals an error.
        Me.InvokeAsync("JK_Logout", New Object() {_API_KEY}, Me.JK_LogoutOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Called by the library on completion. Nothing is raised when no handler is subscribed to
    ''' JK_LogoutCompleted.
    ''' </summary>
    Private Sub OnJK_LogoutOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_LogoutCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The Results array goes into the event args together with Error, Cancelled and
            ' UserState. When Error is set, subscribers should not rely on the reply value.
            RaiseEvent JK_LogoutCompleted(Me, New JK_LogoutCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' This operation takes no arguments but still uses Wrapped style, so the request body is an
    ''' empty element named after the operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_czas_serwera", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_czas_serwera() As String
        ' New Object(-1) {} makes a zero-length array, because in VB the number in parentheses is
        ' the upper bound and -1 means no elements. This matches the empty parameter list.
        Dim results() As Object = Me.Invoke("JK_czas_serwera", New Object(-1) {})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, with the same one-pending-call limit as the other parameterless
    ''' overloads.
    ''' </summary>
    Public Overloads Sub JK_czas_serweraAsync()
        Me.JK_czas_serweraAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' The delegate field is checked and filled on first use, so repeated calls add no new
    ''' delegates.
    ''' </summary>
    Public Overloads Sub JK_czas_serweraAsync(ByVal userState As Object)
        If (Me.JK_czas_serweraOperationCompleted Is Nothing) Then
            Me.JK_czas_serweraOperationCompleted = AddressOf Me.OnJK_czas_serweraOperationCompleted
        End If
        ' Uses an empty argument array, as the synchronous form does, and routes completion to
        ' OnJK_czas_serweraOperationCompleted.
        Me.InvokeAsync("JK_czas_serwera", New Object(-1) {}, Me.JK_czas_serweraOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_czas_serweraOperationCompleted(ByVal arg As Object)
        ' Skips all work when no handler is attached to JK_czas_serweraCompleted.
        If (Not (Me.JK_czas_serweraCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the reply in JK_czas_serweraCompletedEventArgs so that subscribers receive the
            ' Results array along with the error and cancellation state.
            RaiseEvent JK_czas_serweraCompleted(Me, New JK_czas_serweraCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Another parameterless wrapped operation whose SOAPAction differs only in its last path
    ''' segment.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_Licencja", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_Licencja() As String
        ' Same zero-length argument array, and the first reply element is cast to String.
        Dim results() As Object = Me.Invoke("JK_Licencja", New Object(-1) {})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_LicencjaAsync()
        Me.JK_LicencjaAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazy delegate creation followed by a non-blocking call; the outcome arrives only through
    ''' JK_LicencjaCompleted.
    ''' </summary>
    Public Overloads Sub JK_LicencjaAsync(ByVal userState As Object)
        If (Me.JK_LicencjaOperationCompleted Is Nothing) Then
            Me.JK_LicencjaOperationCompleted = AddressOf Me.OnJK_LicencjaOperationCompleted
        End If
        Me.InvokeAsync("JK_Licencja", New Object(-1) {}, Me.JK_LicencjaOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_LicencjaOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_LicencjaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Forwards Results, Error, Cancelled and UserState unchanged to the subscribers of
            ' JK_LicencjaCompleted.
            RaiseEvent JK_LicencjaCompleted(Me, New JK_LicencjaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' First of several six-parameter list operations that share one signature. All values,
    ''' including _Od and _Ile, travel as strings, so the client does no numeric parsing or range
    ''' check, and any validation happens on the server.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_kategorii_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_kategorii_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' The array order must stay _Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY to match the
        ' parameter list. Swapping two items still compiles, because the array holds Object, but
        ' it sends each value under the wrong element name.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_kategorii_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Forwards all six arguments to the full overload with Nothing as userState.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_kategorii_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_kategorii_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' The full overload takes a caller-chosen userState, which is needed when several page
    ''' requests for this list are pending at once, for example one request per _Od value.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_kategorii_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_kategorii_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_kategorii_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_kategorii_paginationOperationCompleted
        End If
        ' Arguments are packed in the same order as in the synchronous call, and completion goes
        ' to OnJK_pobierz_liste_kategorii_paginationOperationCompleted.
        Me.InvokeAsync("JK_pobierz_liste_kategorii_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_kategorii_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Called by the library once the page request finishes or fails.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_kategorii_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_kategorii_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_kategorii_paginationCompleted(Me, New JK_pobierz_liste_kategorii_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same six-string shape as the category list; only the operation name and SOAPAction differ.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_stawek_VAT_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_stawek_VAT_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' The operation name string must match this function's name exactly, or Invoke cannot find
        ' the method metadata it needs to build the request.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_stawek_VAT_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_stawek_VAT_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_stawek_VAT_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_stawek_VAT_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_stawek_VAT_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_stawek_VAT_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_stawek_VAT_paginationOperationCompleted
        End If
        ' Non-blocking call; a distinct userState per request keeps overlapping page loads apart.
        Me.InvokeAsync("JK_pobierz_liste_stawek_VAT_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_stawek_VAT_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_stawek_VAT_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_stawek_VAT_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers read the reply from the Results array carried by the event args.
            RaiseEvent JK_pobierz_liste_stawek_VAT_paginationCompleted(Me, New JK_pobierz_liste_stawek_VAT_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same six-string list signature, aimed at its own operation and SOAPAction.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_urzedow_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_urzedow_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Packs the arguments in parameter order, blocks, and returns the first reply element.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_urzedow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_urzedow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_urzedow_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_urzedow_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_urzedow_paginationOperationCompleted Is Nothing) Then
            ' The delegate is cached in the field on first use and reused for every later call.
            Me.JK_pobierz_liste_urzedow_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_urzedow_paginationOperationCompleted
        End If
        Me.InvokeAsync("JK_pobierz_liste_urzedow_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_urzedow_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_urzedow_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_urzedow_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_urzedow_paginationCompleted(Me, New JK_pobierz_liste_urzedow_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same six-string list signature, for another list operation with its own SOAPAction.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_form_platnosci_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_form_platnosci_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Blocks until the reply arrives; a SOAP fault surfaces here as an exception.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_form_platnosci_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_form_platnosci_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_form_platnosci_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_form_platnosci_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_form_platnosci_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_form_platnosci_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_form_platnosci_paginationOperationCompleted
        End If
        ' Completion for this call is routed through the cached delegate to
        ' OnJK_pobierz_liste_form_platnosci_paginationOperationCompleted.
        Me.InvokeAsync("JK_pobierz_liste_form_platnosci_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_form_platnosci_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_form_platnosci_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_form_platnosci_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised only when at least one handler is attached, so calls made without subscribers
            ' are effectively fire-and-forget.
            RaiseEvent JK_pobierz_liste_form_platnosci_paginationCompleted(Me, New JK_pobierz_liste_form_platnosci_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Single-argument operation that takes only _KEY.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_pieczatke_firmy", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_pieczatke_firmy(ByVal _KEY As String) As String
        ' The one-item array maps to the one parameter, and the first reply element is returned as
        ' a string.
        Dim results() As Object = Me.Invoke("JK_pobierz_pieczatke_firmy", New Object() {_KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_pieczatke_firmyAsync(ByVal _KEY As String)
        Me.JK_pobierz_pieczatke_firmyAsync(_KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' The two-argument overload is the one that lets overlapping calls carry distinct userState
    ''' values.
    ''' </summary>
    Public Overloads Sub JK_pobierz_pieczatke_firmyAsync(ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_pieczatke_firmyOperationCompleted Is Nothing) Then
            Me.JK_pobierz_pieczatke_firmyOperationCompleted = AddressOf Me.OnJK_pobierz_pieczatke_firmyOperationCompleted
        End If
        Me.InvokeAsync("JK_pobierz_pieczatke_firmy", New Object() {_KEY}, Me.JK_pobierz_pieczatke_firmyOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Wraps the outcome for JK_pobierz_pieczatke_firmyCompleted subscribers.
    ''' </summary>
    Private Sub OnJK_pobierz_pieczatke_firmyOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_pieczatke_firmyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_pieczatke_firmyCompleted(Me, New JK_pobierz_pieczatke_firmyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same six-string paginated signature, used for its own list operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_rejestrow_KB_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_rejestrow_KB_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Blocking call whose arguments map to the parameters by position.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_rejestrow_KB_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_rejestrow_KB_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_rejestrow_KB_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_rejestrow_KB_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_rejestrow_KB_paginationOperationCompleted Is Nothing) Then
            ' The delegate is created once per instance and reused for later calls.
            Me.JK_pobierz_liste_rejestrow_KB_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_rejestrow_KB_paginationOperationCompleted
        End If
        Me.InvokeAsync("JK_pobierz_liste_rejestrow_KB_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_rejestrow_KB_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_rejestrow_KB_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_rejestrow_KB_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args carry Results, Error, Cancelled and UserState unchanged from the
            ' library.
            RaiseEvent JK_pobierz_liste_rejestrow_KB_paginationCompleted(Me, New JK_pobierz_liste_rejestrow_KB_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same paginated signature again, with its own operation name and SOAPAction.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_raportow_KB_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_raportow_KB_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Returns the first reply element, or Nothing when the server returns a null value.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_raportow_KB_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_pobierz_liste_raportow_KB_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_raportow_KB_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_pobierz_liste_raportow_KB_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_raportow_KB_paginationOperationCompleted Is Nothing) Then
            ' The delegate is created lazily, as for the other operations.
            Me.JK_pobierz_liste_raportow_KB_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_raportow_KB_paginationOperationCompleted
        End If
        Me.InvokeAsync("JK_pobierz_liste_raportow_KB_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_raportow_KB_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_raportow_KB_paginationOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_raportow_KB_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Notifies subscribers of JK_pobierz_liste_raportow_KB_paginationCompleted with the
            ' reply and the error state.
            RaiseEvent JK_pobierz_liste_raportow_KB_paginationCompleted(Me, New JK_pobierz_liste_raportow_KB_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Last paginated operation, using the same six-string parameter order as the others.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_zapisow_KB_pagination", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_zapisow_KB_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Blocks the calling thread until the server answers or the request fails.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_zapisow_KB_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, which limits this overload to one pending call at a time per
    ''' instance.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_zapisow_KB_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_zapisow_KB_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Full overload taking a caller-chosen userState for telling overlapping requests apart.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_zapisow_KB_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_zapisow_KB_paginationOperationCompleted Is Nothing) Then
            ' The delegate is built from
            ' OnJK_pobierz_liste_zapisow_KB_paginationOperationCompleted on first use and stored
            ' for reuse.
            Me.JK_pobierz_liste_zapisow_KB_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_zapisow_KB_paginationOperationCompleted
        End If
        ' Returns at once; the reply, a fault or a cancellation reaches the caller only through
        ' the handler held in the cached delegate.
        Me.InvokeAsync("JK_pobierz_liste_zapisow_KB_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_zapisow_KB_paginationOperationCompleted, userState)
    End Sub
    
End Class
