' Client-side SOAP proxy methods that forward string arguments to named operations on a remote web
' service and hand back the single string each operation returns. Every operation comes in three
' shapes: a blocking function that calls Invoke and casts the first result, an Async overload
' without userState that forwards Nothing, and a full Async overload that calls InvokeAsync with a
' lazily created callback. Each callback runs when the background request finishes, wraps the
' framework's completion data into an operation-specific event-args object, and raises the
' matching Completed event. The callback delegates are fields cached on the instance and reused
' across calls, and the events are raised only when something has subscribed.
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
    ''' Completion callback for JK_usun_raport_KB, given to InvokeAsync as a SendOrPostCallback, so
    ''' it runs on the synchronization context captured when the async call started (for example a
    ''' UI thread) rather than on the worker that did the network I/O.
    ''' </summary>
    Private Sub OnJK_usun_raport_KBOperationCompleted(ByVal arg As Object)
        ' With no subscriber the result, including any error, is dropped silently, so a caller of
        ' the Async method must attach the handler before starting the call or it will never learn
        ' the outcome.
        If (Not (Me.JK_usun_raport_KBCompletedEvent) Is Nothing) Then
            ' The callback signature only provides Object, but InvokeAsync always passes an
            ' InvokeCompletedEventArgs, so this cast holds for callbacks wired through
            ' InvokeAsync.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The whole Results array, the Error, the Cancelled flag and the caller's userState
            ' are copied into the event args; on a fault or cancellation Error or Cancelled is set
            ' and Results should not be relied on.
            RaiseEvent JK_usun_raport_KBCompleted(Me, New JK_usun_raport_KBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_rejestr_KB", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_rejestr_KB(ByVal _JSON As String, ByVal _KEY As String) As String
        ' Invoke looks up the SOAP metadata of the method with this name on the proxy type and
        ' pairs the array items with that method's parameters by position, so the array order must
        ' match the declared parameter order exactly.
        Dim results() As Object = Me.Invoke("JK_dodaj_rejestr_KB", New Object() {_JSON, _KEY})
        ' Results holds the return value at index 0; a fault from the server surfaces as an
        ' exception from Invoke, so this line is reached only after a successful reply, and an
        ' empty reply element gives Nothing.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_rejestr_KBAsync(ByVal _JSON As String, ByVal _KEY As String)
        ' Passing Nothing as userState means this call cannot later be singled out with
        ' CancelAsync, which matches calls by their userState object.
        Me.JK_dodaj_rejestr_KBAsync(_JSON, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_rejestr_KBAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        ' The SendOrPostCallback is created on first use and kept in the field, so repeated async
        ' calls share one delegate instead of allocating a new one each time.
        If (Me.JK_dodaj_rejestr_KBOperationCompleted Is Nothing) Then
            Me.JK_dodaj_rejestr_KBOperationCompleted = AddressOf Me.OnJK_dodaj_rejestr_KBOperationCompleted
        End If
        ' The request is sent in the background and this method returns at once; userState travels
        ' unchanged to the completion event, letting a caller tell apart overlapping calls to the
        ' same operation.
        Me.InvokeAsync("JK_dodaj_rejestr_KB", New Object() {_JSON, _KEY}, Me.JK_dodaj_rejestr_KBOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs after an async JK_dodaj_rejestr_KB call completes and relays its outcome to subscribers
    ''' of JK_dodaj_rejestr_KBCompleted.
    ''' </summary>
    Private Sub OnJK_dodaj_rejestr_KBOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_rejestr_KBCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The reply string sits at Results(0) as in the synchronous function; the event-args
            ' class receives the array as is.
            RaiseEvent JK_dodaj_rejestr_KBCompleted(Me, New JK_dodaj_rejestr_KBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_edytuj_rejestr_KB", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_edytuj_rejestr_KB(ByVal _JSON As String, ByVal _BRa_BRaID As String, ByVal _KEY As String) As String
        ' Three parameters go out in this order: the JSON payload, the identifier _BRa_BRaID and
        ' the key; for example ("{...}", "15", key) becomes a wrapped request with three child
        ' elements named after these parameters.
        Dim results() As Object = Me.Invoke("JK_edytuj_rejestr_KB", New Object() {_JSON, _BRa_BRaID, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_edytuj_rejestr_KBAsync(ByVal _JSON As String, ByVal _BRa_BRaID As String, ByVal _KEY As String)
        ' Convenience overload that forwards with no userState; the blocking version is
        ' JK_edytuj_rejestr_KB.
        Me.JK_edytuj_rejestr_KBAsync(_JSON, _BRa_BRaID, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_edytuj_rejestr_KBAsync(ByVal _JSON As String, ByVal _BRa_BRaID As String, ByVal _KEY As String, ByVal userState As Object)
        ' Same lazy setup as for the other operations; this field belongs to this operation only,
        ' so each operation reports to its own Completed event.
        If (Me.JK_edytuj_rejestr_KBOperationCompleted Is Nothing) Then
            Me.JK_edytuj_rejestr_KBOperationCompleted = AddressOf Me.OnJK_edytuj_rejestr_KBOperationCompleted
        End If
        ' The argument array is built the same way as in the synchronous JK_edytuj_rejestr_KB, so
        ' both paths put identical parameters on the wire.
        Me.InvokeAsync("JK_edytuj_rejestr_KB", New Object() {_JSON, _BRa_BRaID, _KEY}, Me.JK_edytuj_rejestr_KBOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Relays completion of JK_edytuj_rejestr_KB; the null check on the event backing field means
    ''' nothing is raised when no handler was added.
    ''' </summary>
    Private Sub OnJK_edytuj_rejestr_KBOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_edytuj_rejestr_KBCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_edytuj_rejestr_KBCompleted(Me, New JK_edytuj_rejestr_KBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_rejestr_KB", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_rejestr_KB(ByVal _BRa_BRaID As String, ByVal _KEY As String) As String
        ' The identifier is sent as a string with no client-side check, so an empty or non-numeric
        ' value reaches the server unchanged and any rejection comes back as a fault or in the
        ' returned string.
        Dim results() As Object = Me.Invoke("JK_usun_rejestr_KB", New Object() {_BRa_BRaID, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_usun_rejestr_KBAsync(ByVal _BRa_BRaID As String, ByVal _KEY As String)
        ' Forwards with userState Nothing to the four-argument overload below.
        Me.JK_usun_rejestr_KBAsync(_BRa_BRaID, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_usun_rejestr_KBAsync(ByVal _BRa_BRaID As String, ByVal _KEY As String, ByVal userState As Object)
        ' Creates the callback delegate once per proxy instance; later calls reuse it.
        If (Me.JK_usun_rejestr_KBOperationCompleted Is Nothing) Then
            Me.JK_usun_rejestr_KBOperationCompleted = AddressOf Me.OnJK_usun_rejestr_KBOperationCompleted
        End If
        ' Exceptions from the request do not escape here; they arrive later in the Error property
        ' of the event args.
        Me.InvokeAsync("JK_usun_rejestr_KB", New Object() {_BRa_BRaID, _KEY}, Me.JK_usun_rejestr_KBOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Relays completion of JK_usun_rejestr_KB to its Completed event in the same way as the
    ''' handlers above.
    ''' </summary>
    Private Sub OnJK_usun_rejestr_KBOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_rejestr_KBCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_usun_rejestr_KBCompleted(Me, New JK_usun_rejestr_KBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_rachunek_KNT", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_rachunek_KNT(ByVal _KntID As String, ByVal _Fpl_Nazwa As String, ByVal _BNa_Numer As String, ByVal _Opis As String, ByVal _RachunekNr As String, ByVal _KEY As String) As String
        ' Six values are sent positionally; under the wrapped literal style the parameter names,
        ' including their leading underscores, become the XML element names, so renaming a
        ' parameter changes the request the server receives.
        Dim results() As Object = Me.Invoke("JK_dodaj_rachunek_KNT", New Object() {_KntID, _Fpl_Nazwa, _BNa_Numer, _Opis, _RachunekNr, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_rachunek_KNTAsync(ByVal _KntID As String, ByVal _Fpl_Nazwa As String, ByVal _BNa_Numer As String, ByVal _Opis As String, ByVal _RachunekNr As String, ByVal _KEY As String)
        ' Forwards all six arguments plus Nothing; the position of each argument must stay aligned
        ' with the full overload's signature.
        Me.JK_dodaj_rachunek_KNTAsync(_KntID, _Fpl_Nazwa, _BNa_Numer, _Opis, _RachunekNr, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_rachunek_KNTAsync(ByVal _KntID As String, ByVal _Fpl_Nazwa As String, ByVal _BNa_Numer As String, ByVal _Opis As String, ByVal _RachunekNr As String, ByVal _KEY As String, ByVal userState As Object)
        ' Lazy creation of the callback for this operation, kept separate from
        ' JK_JSON_dodaj_rachunek_KNT's callback even though both take the same parameters.
        If (Me.JK_dodaj_rachunek_KNTOperationCompleted Is Nothing) Then
            Me.JK_dodaj_rachunek_KNTOperationCompleted = AddressOf Me.OnJK_dodaj_rachunek_KNTOperationCompleted
        End If
        ' The argument list matches JK_dodaj_rachunek_KNT element for element, so a change to one
        ' must be copied here.
        Me.InvokeAsync("JK_dodaj_rachunek_KNT", New Object() {_KntID, _Fpl_Nazwa, _BNa_Numer, _Opis, _RachunekNr, _KEY}, Me.JK_dodaj_rachunek_KNTOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Relays completion of JK_dodaj_rachunek_KNT.
    ''' </summary>
    Private Sub OnJK_dodaj_rachunek_KNTOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_rachunek_KNTCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_dodaj_rachunek_KNTCompleted(Me, New JK_dodaj_rachunek_KNTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_JSON_dodaj_rachunek_KNT", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_JSON_dodaj_rachunek_KNT(ByVal _KntID As String, ByVal _Fpl_Nazwa As String, ByVal _BNa_Numer As String, ByVal _Opis As String, ByVal _RachunekNr As String, ByVal _KEY As String) As String
        ' Takes the same six parameters as JK_dodaj_rachunek_KNT but names a different SOAP
        ' operation, so the two differ only in which server method is invoked.
        Dim results() As Object = Me.Invoke("JK_JSON_dodaj_rachunek_KNT", New Object() {_KntID, _Fpl_Nazwa, _BNa_Numer, _Opis, _RachunekNr, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_JSON_dodaj_rachunek_KNTAsync(ByVal _KntID As String, ByVal _Fpl_Nazwa As String, ByVal _BNa_Numer As String, ByVal _Opis As String, ByVal _RachunekNr As String, ByVal _KEY As String)
        ' Forwards to the overload with userState, passing Nothing.
        Me.JK_JSON_dodaj_rachunek_KNTAsync(_KntID, _Fpl_Nazwa, _BNa_Numer, _Opis, _RachunekNr, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_JSON_dodaj_rachunek_KNTAsync(ByVal _KntID As String, ByVal _Fpl_Nazwa As String, ByVal _BNa_Numer As String, ByVal _Opis As String, ByVal _RachunekNr As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_JSON_dodaj_rachunek_KNTOperationCompleted Is Nothing) Then
            Me.JK_JSON_dodaj_rachunek_KNTOperationCompleted = AddressOf Me.OnJK_JSON_dodaj_rachunek_KNTOperationCompleted
        End If
        ' Uses the same operation name string as the synchronous version; a mismatch between the
        ' two would send async calls to a different operation.
        Me.InvokeAsync("JK_JSON_dodaj_rachunek_KNT", New Object() {_KntID, _Fpl_Nazwa, _BNa_Numer, _Opis, _RachunekNr, _KEY}, Me.JK_JSON_dodaj_rachunek_KNTOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Relays completion of JK_JSON_dodaj_rachunek_KNT.
    ''' </summary>
    Private Sub OnJK_JSON_dodaj_rachunek_KNTOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_JSON_dodaj_rachunek_KNTCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_JSON_dodaj_rachunek_KNTCompleted(Me, New JK_JSON_dodaj_rachunek_KNTCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_zapis_KB", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_zapis_KB(ByVal _JSON As String, ByVal _KEY As String) As String
        ' Sends the JSON text and key unchanged; any parsing of the JSON happens on the server,
        ' and the returned string is passed back without inspection.
        Dim results() As Object = Me.Invoke("JK_dodaj_zapis_KB", New Object() {_JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_zapis_KBAsync(ByVal _JSON As String, ByVal _KEY As String)
        ' Forwards with no userState.
        Me.JK_dodaj_zapis_KBAsync(_JSON, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_zapis_KBAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_zapis_KBOperationCompleted Is Nothing) Then
            Me.JK_dodaj_zapis_KBOperationCompleted = AddressOf Me.OnJK_dodaj_zapis_KBOperationCompleted
        End If
        ' Starts the background request and returns without waiting.
        Me.InvokeAsync("JK_dodaj_zapis_KB", New Object() {_JSON, _KEY}, Me.JK_dodaj_zapis_KBOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Relays completion of JK_dodaj_zapis_KB.
    ''' </summary>
    Private Sub OnJK_dodaj_zapis_KBOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_zapis_KBCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_dodaj_zapis_KBCompleted(Me, New JK_dodaj_zapis_KBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_edytuj_zapis_KB", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_edytuj_zapis_KB(ByVal _JSON As String, ByVal _BZp_BZpID As String, ByVal _KEY As String) As String
        ' The identifier here is _BZp_BZpID, placed between the JSON and the key; swapping
        ' positions in this array would send the JSON under the identifier's element name.
        Dim results() As Object = Me.Invoke("JK_edytuj_zapis_KB", New Object() {_JSON, _BZp_BZpID, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_edytuj_zapis_KBAsync(ByVal _JSON As String, ByVal _BZp_BZpID As String, ByVal _KEY As String)
        ' Forwards with no userState.
        Me.JK_edytuj_zapis_KBAsync(_JSON, _BZp_BZpID, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_edytuj_zapis_KBAsync(ByVal _JSON As String, ByVal _BZp_BZpID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_edytuj_zapis_KBOperationCompleted Is Nothing) Then
            Me.JK_edytuj_zapis_KBOperationCompleted = AddressOf Me.OnJK_edytuj_zapis_KBOperationCompleted
        End If
        ' Argument order matches the synchronous JK_edytuj_zapis_KB.
        Me.InvokeAsync("JK_edytuj_zapis_KB", New Object() {_JSON, _BZp_BZpID, _KEY}, Me.JK_edytuj_zapis_KBOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Relays completion of JK_edytuj_zapis_KB.
    ''' </summary>
    Private Sub OnJK_edytuj_zapis_KBOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_edytuj_zapis_KBCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_edytuj_zapis_KBCompleted(Me, New JK_edytuj_zapis_KBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_zapis_KB", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_zapis_KB(ByVal _BZp_BZpID As String, ByVal _KEY As String) As String
        ' Two string arguments are sent, and the first string of the reply is returned.
        Dim results() As Object = Me.Invoke("JK_usun_zapis_KB", New Object() {_BZp_BZpID, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_usun_zapis_KBAsync(ByVal _BZp_BZpID As String, ByVal _KEY As String)
        ' Forwards with no userState.
        Me.JK_usun_zapis_KBAsync(_BZp_BZpID, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_usun_zapis_KBAsync(ByVal _BZp_BZpID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_usun_zapis_KBOperationCompleted Is Nothing) Then
            Me.JK_usun_zapis_KBOperationCompleted = AddressOf Me.OnJK_usun_zapis_KBOperationCompleted
        End If
        ' Starts the request in the background; the outcome is reported only through
        ' JK_usun_zapis_KBCompleted.
        Me.InvokeAsync("JK_usun_zapis_KB", New Object() {_BZp_BZpID, _KEY}, Me.JK_usun_zapis_KBOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Relays completion of JK_usun_zapis_KB.
    ''' </summary>
    Private Sub OnJK_usun_zapis_KBOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_zapis_KBCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_usun_zapis_KBCompleted(Me, New JK_usun_zapis_KBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_Ksieguj_dokument_do_VAT", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_Ksieguj_dokument_do_VAT(ByVal _TrN_TrNID As String, ByVal _Rejestr As String, ByVal _KEY As String) As String
        ' Sends the identifier _TrN_TrNID, the _Rejestr text and the key, all as strings, and
        ' returns the server's reply string.
        Dim results() As Object = Me.Invoke("JK_Ksieguj_dokument_do_VAT", New Object() {_TrN_TrNID, _Rejestr, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_Ksieguj_dokument_do_VATAsync(ByVal _TrN_TrNID As String, ByVal _Rejestr As String, ByVal _KEY As String)
        ' Forwards with no userState.
        Me.JK_Ksieguj_dokument_do_VATAsync(_TrN_TrNID, _Rejestr, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_Ksieguj_dokument_do_VATAsync(ByVal _TrN_TrNID As String, ByVal _Rejestr As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_Ksieguj_dokument_do_VATOperationCompleted Is Nothing) Then
            Me.JK_Ksieguj_dokument_do_VATOperationCompleted = AddressOf Me.OnJK_Ksieguj_dokument_do_VATOperationCompleted
        End If
        ' The array mirrors the synchronous call's three arguments in the same order.
        Me.InvokeAsync("JK_Ksieguj_dokument_do_VAT", New Object() {_TrN_TrNID, _Rejestr, _KEY}, Me.JK_Ksieguj_dokument_do_VATOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Relays completion of JK_Ksieguj_dokument_do_VAT.
    ''' </summary>
    Private Sub OnJK_Ksieguj_dokument_do_VATOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_Ksieguj_dokument_do_VATCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_Ksieguj_dokument_do_VATCompleted(Me, New JK_Ksieguj_dokument_do_VATCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_dokumentHA", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_dokumentHA(ByVal _JSON_Nag As String, ByVal _JSON_Elem As String, ByVal _KEY As String) As String
        ' Two separate JSON strings, _JSON_Nag and _JSON_Elem, go out as separate elements; the
        ' server receives them independently, so each must be well formed on its own.
        Dim results() As Object = Me.Invoke("JK_dodaj_dokumentHA", New Object() {_JSON_Nag, _JSON_Elem, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_dokumentHAAsync(ByVal _JSON_Nag As String, ByVal _JSON_Elem As String, ByVal _KEY As String)
        ' Forwards with no userState.
        Me.JK_dodaj_dokumentHAAsync(_JSON_Nag, _JSON_Elem, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_dokumentHAAsync(ByVal _JSON_Nag As String, ByVal _JSON_Elem As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_dokumentHAOperationCompleted Is Nothing) Then
            Me.JK_dodaj_dokumentHAOperationCompleted = AddressOf Me.OnJK_dodaj_dokumentHAOperationCompleted
        End If
        ' Same argument order as the synchronous JK_dodaj_dokumentHA.
        Me.InvokeAsync("JK_dodaj_dokumentHA", New Object() {_JSON_Nag, _JSON_Elem, _KEY}, Me.JK_dodaj_dokumentHAOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Relays completion of JK_dodaj_dokumentHA.
    ''' </summary>
    Private Sub OnJK_dodaj_dokumentHAOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_dokumentHACompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_dodaj_dokumentHACompleted(Me, New JK_dodaj_dokumentHACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_dokumentHA", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_dokumentHA(ByVal _TrN_TrNID As String, ByVal _KEY As String) As String
        ' Sends one identifier and the key, and returns the reply string.
        Dim results() As Object = Me.Invoke("JK_usun_dokumentHA", New Object() {_TrN_TrNID, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_usun_dokumentHAAsync(ByVal _TrN_TrNID As String, ByVal _KEY As String)
        ' Forwards with no userState.
        Me.JK_usun_dokumentHAAsync(_TrN_TrNID, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_usun_dokumentHAAsync(ByVal _TrN_TrNID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_usun_dokumentHAOperationCompleted Is Nothing) Then
            Me.JK_usun_dokumentHAOperationCompleted = AddressOf Me.OnJK_usun_dokumentHAOperationCompleted
        End If
        ' Starts the request in the background; the shared callback field set above is reused on
        ' later calls.
        Me.InvokeAsync("JK_usun_dokumentHA", New Object() {_TrN_TrNID, _KEY}, Me.JK_usun_dokumentHAOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Relays completion of JK_usun_dokumentHA.
    ''' </summary>
    Private Sub OnJK_usun_dokumentHAOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_dokumentHACompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_usun_dokumentHACompleted(Me, New JK_usun_dokumentHACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_ksieguj_HA_do_KH", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_ksieguj_HA_do_KH(ByVal _TypDok As String, ByVal _DataKs As String, ByVal _TrN_TrNID As String, ByVal _SKN_SKNID As String, ByVal _KEY As String) As String
        ' Five values are sent in order; _DataKs is a plain string, so its date format is whatever
        ' the caller supplies, with no conversion or culture handling here.
        Dim results() As Object = Me.Invoke("JK_ksieguj_HA_do_KH", New Object() {_TypDok, _DataKs, _TrN_TrNID, _SKN_SKNID, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_ksieguj_HA_do_KHAsync(ByVal _TypDok As String, ByVal _DataKs As String, ByVal _TrN_TrNID As String, ByVal _SKN_SKNID As String, ByVal _KEY As String)
        ' Forwards the five arguments with Nothing as userState to the six-argument overload, so a
        ' call made this way cannot be cancelled by userState.
        Me.JK_ksieguj_HA_do_KHAsync(_TypDok, _DataKs, _TrN_TrNID, _SKN_SKNID, _KEY, Nothing)
    End Sub
    
End Class
