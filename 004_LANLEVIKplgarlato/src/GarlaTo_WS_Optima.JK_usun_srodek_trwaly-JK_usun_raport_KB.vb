' Wraps a set of remote SOAP operations as methods of a client proxy, with each operation offered
' as a blocking call and as an event-based asynchronous call. A blocking method passes its own
' name and its arguments to the inherited Invoke. Invoke serializes them as a wrapped literal
' request and returns the response values; the first of these is the string result. An
' asynchronous method first stores a callback delegate in a field kept for that operation, then
' starts InvokeAsync with it. That callback later turns the base class's completion data into a
' typed event for subscribers. Every operation sends a _KEY string as its last argument, and all
' values, including identifiers, years and months, travel as strings.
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
    ''' Runs when an asynchronous JK_edytuj_srodek_trwaly call finishes. The base class passes the
    ''' completion data as Object, so it is cast back to InvokeCompletedEventArgs and then rewrapped
    ''' in the event arguments for this operation.
    ''' </summary>
    Private Sub OnJK_edytuj_srodek_trwalyOperationCompleted(ByVal arg As Object)
        ' The event's backing field is tested directly, so no argument object is built when nobody
        ' has subscribed. In that case the response, including any error, is dropped without
        ' notice.
        If (Not (Me.JK_edytuj_srodek_trwalyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are forwarded unchanged. A subscriber must
            ' check Error and Cancelled itself, and it receives the same userState object that was
            ' passed to the Async overload.
            RaiseEvent JK_edytuj_srodek_trwalyCompleted(Me, New JK_edytuj_srodek_trwalyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' With the Wrapped style, the request body is one element named after the operation, with one
    ''' child per parameter in declaration order. With Literal use, no SOAP encoding type attributes
    ''' are added. The first argument becomes the SOAPAction header value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_srodek_trwaly", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_srodek_trwaly(ByVal _SrT_SrTID As String, ByVal _KEY As String) As String
        ' Invoke finds this method's SOAP metadata by the name string, so the string must stay
        ' identical to the function name. Renaming one without the other breaks the call at run
        ' time. The array must also follow the parameter list in order.
        Dim results() As Object = Me.Invoke("JK_usun_srodek_trwaly", New Object() {_SrT_SrTID, _KEY})
        ' Element 0 holds the operation's return value, and with Option Strict Off, CType converts
        ' it to String. A SOAP fault does not reach this line, because Invoke throws it as an
        ' exception instead.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Starts the same call with Nothing as the user state. A caller with several calls running at
    ''' once therefore cannot tell them apart in the completed event by UserState.
    ''' </summary>
    Public Overloads Sub JK_usun_srodek_trwalyAsync(ByVal _SrT_SrTID As String, ByVal _KEY As String)
        Me.JK_usun_srodek_trwalyAsync(_SrT_SrTID, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_usun_srodek_trwalyAsync(ByVal _SrT_SrTID As String, ByVal _KEY As String, ByVal userState As Object)
        ' The callback delegate is created on the first asynchronous call and reused by later
        ' calls of this operation, so every completion goes through the same handler method.
        If (Me.JK_usun_srodek_trwalyOperationCompleted Is Nothing) Then
            Me.JK_usun_srodek_trwalyOperationCompleted = AddressOf Me.OnJK_usun_srodek_trwalyOperationCompleted
        End If
        ' InvokeAsync returns at once. When the response arrives, the stored delegate is posted
        ' through the synchronization context captured at start, so in a UI application the event
        ' is raised on the UI thread.
        Me.InvokeAsync("JK_usun_srodek_trwaly", New Object() {_SrT_SrTID, _KEY}, Me.JK_usun_srodek_trwalyOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Completion handler for JK_usun_srodek_trwaly. It follows the same steps as the other
    ''' handlers and differs only in its event and event-arguments type.
    ''' </summary>
    Private Sub OnJK_usun_srodek_trwalyOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_srodek_trwalyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed arguments receive the same Results array, whose first element is the
            ' string returned by the server.
            RaiseEvent JK_usun_srodek_trwalyCompleted(Me, New JK_usun_srodek_trwalyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends seven string parameters in this exact order. _poczOORok, _poczOOMiesiac, _dlugoscOO,
    ''' _rokAM and _miesiacAM go as text, so no numeric range or format is checked here; whatever
    ''' the caller supplies reaches the server unchanged.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_generuj_AM_srodek_trwaly", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_generuj_AM_srodek_trwaly(ByVal _SrT_SrTID As String, ByVal _poczOORok As String, ByVal _poczOOMiesiac As String, ByVal _dlugoscOO As String, ByVal _rokAM As String, ByVal _miesiacAM As String, ByVal _KEY As String) As String
        ' Parameters are serialized by position from this array. Swapping two entries would send
        ' values under the wrong element names, and the compiler cannot catch it, because every
        ' parameter is a String.
        Dim results() As Object = Me.Invoke("JK_generuj_AM_srodek_trwaly", New Object() {_SrT_SrTID, _poczOORok, _poczOOMiesiac, _dlugoscOO, _rokAM, _miesiacAM, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_generuj_AM_srodek_trwalyAsync(ByVal _SrT_SrTID As String, ByVal _poczOORok As String, ByVal _poczOOMiesiac As String, ByVal _dlugoscOO As String, ByVal _rokAM As String, ByVal _miesiacAM As String, ByVal _KEY As String)
        ' Forwards all seven values unchanged to the overload with a user state, giving Nothing as
        ' that state.
        Me.JK_generuj_AM_srodek_trwalyAsync(_SrT_SrTID, _poczOORok, _poczOOMiesiac, _dlugoscOO, _rokAM, _miesiacAM, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_generuj_AM_srodek_trwalyAsync(ByVal _SrT_SrTID As String, ByVal _poczOORok As String, ByVal _poczOOMiesiac As String, ByVal _dlugoscOO As String, ByVal _rokAM As String, ByVal _miesiacAM As String, ByVal _KEY As String, ByVal userState As Object)
        ' Because the delegate is bound on first use, an instance that never calls this operation
        ' asynchronously never creates its callback.
        If (Me.JK_generuj_AM_srodek_trwalyOperationCompleted Is Nothing) Then
            Me.JK_generuj_AM_srodek_trwalyOperationCompleted = AddressOf Me.OnJK_generuj_AM_srodek_trwalyOperationCompleted
        End If
        ' The argument array follows the same order as the blocking method, so both paths produce
        ' the same request body.
        Me.InvokeAsync("JK_generuj_AM_srodek_trwaly", New Object() {_SrT_SrTID, _poczOORok, _poczOOMiesiac, _dlugoscOO, _rokAM, _miesiacAM, _KEY}, Me.JK_generuj_AM_srodek_trwalyOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Handler for JK_generuj_AM_srodek_trwaly. The cast to InvokeCompletedEventArgs relies on the
    ''' base class's async machinery always passing that type here.
    ''' </summary>
    Private Sub OnJK_generuj_AM_srodek_trwalyOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_generuj_AM_srodek_trwalyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_generuj_AM_srodek_trwalyCompleted(Me, New JK_generuj_AM_srodek_trwalyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes _SrH_SrHID, not the _SrT_SrTID used by the neighbouring operations. Both are plain
    ''' strings, so the compiler cannot catch one passed in place of the other.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_Ksieguj_AM_srodek_trwaly_do_KPiR", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_Ksieguj_AM_srodek_trwaly_do_KPiR(ByVal _SrH_SrHID As String, ByVal _KEY As String) As String
        ' Like the other blocking calls here, this blocks the calling thread until the HTTP
        ' response is read or the proxy's Timeout elapses.
        Dim results() As Object = Me.Invoke("JK_Ksieguj_AM_srodek_trwaly_do_KPiR", New Object() {_SrH_SrHID, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_Ksieguj_AM_srodek_trwaly_do_KPiRAsync(ByVal _SrH_SrHID As String, ByVal _KEY As String)
        ' Passes Nothing as userState, which leaves nothing to match on when several of these
        ' calls run at once.
        Me.JK_Ksieguj_AM_srodek_trwaly_do_KPiRAsync(_SrH_SrHID, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_Ksieguj_AM_srodek_trwaly_do_KPiRAsync(ByVal _SrH_SrHID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_Ksieguj_AM_srodek_trwaly_do_KPiROperationCompleted Is Nothing) Then
            Me.JK_Ksieguj_AM_srodek_trwaly_do_KPiROperationCompleted = AddressOf Me.OnJK_Ksieguj_AM_srodek_trwaly_do_KPiROperationCompleted
        End If
        ' The same _SrH_SrHID and _KEY pair as the blocking form is sent, in the same order.
        Me.InvokeAsync("JK_Ksieguj_AM_srodek_trwaly_do_KPiR", New Object() {_SrH_SrHID, _KEY}, Me.JK_Ksieguj_AM_srodek_trwaly_do_KPiROperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_Ksieguj_AM_srodek_trwaly_do_KPiROperationCompleted(ByVal arg As Object)
        ' With no subscriber, the completion of this operation is ignored.
        If (Not (Me.JK_Ksieguj_AM_srodek_trwaly_do_KPiRCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_Ksieguj_AM_srodek_trwaly_do_KPiRCompleted(Me, New JK_Ksieguj_AM_srodek_trwaly_do_KPiRCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' _JSON is sent as an opaque string inside its SOAP element. This proxy neither builds nor
    ''' parses it, so its structure is known only to the caller and the server.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_srodek_transportu", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_srodek_transportu(ByVal _JSON As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_dodaj_srodek_transportu", New Object() {_JSON, _KEY})
        ' The returned string is passed back as it is. Any status or identifier it contains must
        ' be read by the caller.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_dodaj_srodek_transportuAsync(ByVal _JSON As String, ByVal _KEY As String)
        ' Forwards with Nothing as userState.
        Me.JK_dodaj_srodek_transportuAsync(_JSON, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_dodaj_srodek_transportuAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_srodek_transportuOperationCompleted Is Nothing) Then
            ' The handler method is bound to the field once and reused by later calls of this
            ' operation.
            Me.JK_dodaj_srodek_transportuOperationCompleted = AddressOf Me.OnJK_dodaj_srodek_transportuOperationCompleted
        End If
        Me.InvokeAsync("JK_dodaj_srodek_transportu", New Object() {_JSON, _KEY}, Me.JK_dodaj_srodek_transportuOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_srodek_transportuOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_srodek_transportuCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The new event arguments carry any error from the transport or from a SOAP fault,
            ' instead of throwing it as the blocking form does.
            RaiseEvent JK_dodaj_srodek_transportuCompleted(Me, New JK_dodaj_srodek_transportuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Edit operations send the JSON body first, then the record identifier _AuE_AuEID, then _KEY.
    ''' Delete takes only the identifier and _KEY.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_edytuj_srodek_transportu", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_edytuj_srodek_transportu(ByVal _JSON As String, ByVal _AuE_AuEID As String, ByVal _KEY As String) As String
        ' The argument order here must match the parameter list, because elements are named from
        ' the method's parameters by position.
        Dim results() As Object = Me.Invoke("JK_edytuj_srodek_transportu", New Object() {_JSON, _AuE_AuEID, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_edytuj_srodek_transportuAsync(ByVal _JSON As String, ByVal _AuE_AuEID As String, ByVal _KEY As String)
        ' Forwards with Nothing as userState.
        Me.JK_edytuj_srodek_transportuAsync(_JSON, _AuE_AuEID, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_edytuj_srodek_transportuAsync(ByVal _JSON As String, ByVal _AuE_AuEID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_edytuj_srodek_transportuOperationCompleted Is Nothing) Then
            Me.JK_edytuj_srodek_transportuOperationCompleted = AddressOf Me.OnJK_edytuj_srodek_transportuOperationCompleted
        End If
        ' Sends the same three values as the blocking edit, so results seen through the event
        ' match what the blocking call would return.
        Me.InvokeAsync("JK_edytuj_srodek_transportu", New Object() {_JSON, _AuE_AuEID, _KEY}, Me.JK_edytuj_srodek_transportuOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_edytuj_srodek_transportuOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_edytuj_srodek_transportuCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_edytuj_srodek_transportuCompleted(Me, New JK_edytuj_srodek_transportuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Deletes by _AuE_AuEID alone, sending no JSON body.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_srodek_transportu", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_srodek_transportu(ByVal _AuE_AuEID As String, ByVal _KEY As String) As String
        ' With Nothing as _AuE_AuEID, the identifier element is still part of the request, and
        ' whatever the server does with it decides the result.
        Dim results() As Object = Me.Invoke("JK_usun_srodek_transportu", New Object() {_AuE_AuEID, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_usun_srodek_transportuAsync(ByVal _AuE_AuEID As String, ByVal _KEY As String)
        ' Forwards with Nothing as userState.
        Me.JK_usun_srodek_transportuAsync(_AuE_AuEID, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_usun_srodek_transportuAsync(ByVal _AuE_AuEID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_usun_srodek_transportuOperationCompleted Is Nothing) Then
            Me.JK_usun_srodek_transportuOperationCompleted = AddressOf Me.OnJK_usun_srodek_transportuOperationCompleted
        End If
        ' The userState object also lets the caller cancel this pending call later through the
        ' inherited CancelAsync.
        Me.InvokeAsync("JK_usun_srodek_transportu", New Object() {_AuE_AuEID, _KEY}, Me.JK_usun_srodek_transportuOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_usun_srodek_transportuOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_srodek_transportuCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' If the call was cancelled, Cancelled is set in the arguments passed on, and Results
            ' should not be relied on.
            RaiseEvent JK_usun_srodek_transportuCompleted(Me, New JK_usun_srodek_transportuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same add pattern as the other operations: a JSON body plus _KEY, returning the server's
    ''' string.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_forme_platnosci", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_forme_platnosci(ByVal _JSON As String, ByVal _KEY As String) As String
        ' The Invoke name string must keep matching the function name after any rename.
        Dim results() As Object = Me.Invoke("JK_dodaj_forme_platnosci", New Object() {_JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_dodaj_forme_platnosciAsync(ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_dodaj_forme_platnosciAsync(_JSON, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' First use binds the handler. Later calls of this operation reuse it, so concurrent calls
    ''' share one callback and are told apart only by userState.
    ''' </summary>
    Public Overloads Sub JK_dodaj_forme_platnosciAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_forme_platnosciOperationCompleted Is Nothing) Then
            Me.JK_dodaj_forme_platnosciOperationCompleted = AddressOf Me.OnJK_dodaj_forme_platnosciOperationCompleted
        End If
        Me.InvokeAsync("JK_dodaj_forme_platnosci", New Object() {_JSON, _KEY}, Me.JK_dodaj_forme_platnosciOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_forme_platnosciOperationCompleted(ByVal arg As Object)
        ' Completions with no subscriber attached are discarded here.
        If (Not (Me.JK_dodaj_forme_platnosciCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_dodaj_forme_platnosciCompleted(Me, New JK_dodaj_forme_platnosciCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' _BRa_BRaID identifies the record being edited; the delete operation that follows uses the
    ''' same identifier.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_edytuj_forme_platnosci", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_edytuj_forme_platnosci(ByVal _JSON As String, ByVal _BRa_BRaID As String, ByVal _KEY As String) As String
        ' JSON comes first and the identifier second, matching the parameter order of this
        ' function.
        Dim results() As Object = Me.Invoke("JK_edytuj_forme_platnosci", New Object() {_JSON, _BRa_BRaID, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_edytuj_forme_platnosciAsync(ByVal _JSON As String, ByVal _BRa_BRaID As String, ByVal _KEY As String)
        Me.JK_edytuj_forme_platnosciAsync(_JSON, _BRa_BRaID, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_edytuj_forme_platnosciAsync(ByVal _JSON As String, ByVal _BRa_BRaID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_edytuj_forme_platnosciOperationCompleted Is Nothing) Then
            Me.JK_edytuj_forme_platnosciOperationCompleted = AddressOf Me.OnJK_edytuj_forme_platnosciOperationCompleted
        End If
        ' Sends the same ordered values as the blocking edit.
        Me.InvokeAsync("JK_edytuj_forme_platnosci", New Object() {_JSON, _BRa_BRaID, _KEY}, Me.JK_edytuj_forme_platnosciOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_edytuj_forme_platnosciOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_edytuj_forme_platnosciCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_edytuj_forme_platnosciCompleted(Me, New JK_edytuj_forme_platnosciCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Deletes by _BRa_BRaID with _KEY and no JSON.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_forme_platnosci", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_forme_platnosci(ByVal _BRa_BRaID As String, ByVal _KEY As String) As String
        ' The string result is cast from element 0 and is Nothing if the response carries no
        ' value.
        Dim results() As Object = Me.Invoke("JK_usun_forme_platnosci", New Object() {_BRa_BRaID, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_usun_forme_platnosciAsync(ByVal _BRa_BRaID As String, ByVal _KEY As String)
        Me.JK_usun_forme_platnosciAsync(_BRa_BRaID, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_usun_forme_platnosciAsync(ByVal _BRa_BRaID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_usun_forme_platnosciOperationCompleted Is Nothing) Then
            Me.JK_usun_forme_platnosciOperationCompleted = AddressOf Me.OnJK_usun_forme_platnosciOperationCompleted
        End If
        ' The pending call is tracked by the base class together with userState until its callback
        ' runs.
        Me.InvokeAsync("JK_usun_forme_platnosci", New Object() {_BRa_BRaID, _KEY}, Me.JK_usun_forme_platnosciOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_usun_forme_platnosciOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_forme_platnosciCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_usun_forme_platnosciCompleted(Me, New JK_usun_forme_platnosciCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The raport_KB operations follow the same add, edit and delete pattern as the groups above,
    ''' with _BRp_BRpID as their identifier.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_raport_KB", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_raport_KB(ByVal _JSON As String, ByVal _KEY As String) As String
        ' A JSON body and _KEY are sent, and the single string result is returned.
        Dim results() As Object = Me.Invoke("JK_dodaj_raport_KB", New Object() {_JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_dodaj_raport_KBAsync(ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_dodaj_raport_KBAsync(_JSON, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' The delegate is bound once, then InvokeAsync starts the request without blocking.
    ''' </summary>
    Public Overloads Sub JK_dodaj_raport_KBAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_raport_KBOperationCompleted Is Nothing) Then
            Me.JK_dodaj_raport_KBOperationCompleted = AddressOf Me.OnJK_dodaj_raport_KBOperationCompleted
        End If
        Me.InvokeAsync("JK_dodaj_raport_KB", New Object() {_JSON, _KEY}, Me.JK_dodaj_raport_KBOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_raport_KBOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_raport_KBCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed event is raised on the captured context, carrying Results, Error,
            ' Cancelled and UserState.
            RaiseEvent JK_dodaj_raport_KBCompleted(Me, New JK_dodaj_raport_KBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Edits the record named by _BRp_BRpID using the JSON body.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_edytuj_raport_KB", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_edytuj_raport_KB(ByVal _JSON As String, ByVal _BRp_BRpID As String, ByVal _KEY As String) As String
        ' The array order, JSON then _BRp_BRpID then _KEY, must match the parameter list.
        Dim results() As Object = Me.Invoke("JK_edytuj_raport_KB", New Object() {_JSON, _BRp_BRpID, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_edytuj_raport_KBAsync(ByVal _JSON As String, ByVal _BRp_BRpID As String, ByVal _KEY As String)
        Me.JK_edytuj_raport_KBAsync(_JSON, _BRp_BRpID, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_edytuj_raport_KBAsync(ByVal _JSON As String, ByVal _BRp_BRpID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_edytuj_raport_KBOperationCompleted Is Nothing) Then
            Me.JK_edytuj_raport_KBOperationCompleted = AddressOf Me.OnJK_edytuj_raport_KBOperationCompleted
        End If
        ' The same three values as the blocking edit are sent, in the same order.
        Me.InvokeAsync("JK_edytuj_raport_KB", New Object() {_JSON, _BRp_BRpID, _KEY}, Me.JK_edytuj_raport_KBOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_edytuj_raport_KBOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_edytuj_raport_KBCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_edytuj_raport_KBCompleted(Me, New JK_edytuj_raport_KBCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Deletes the raport_KB record identified by _BRp_BRpID, sending no JSON.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_raport_KB", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_raport_KB(ByVal _BRp_BRpID As String, ByVal _KEY As String) As String
        ' A SOAP fault raised by the server surfaces as an exception from this Invoke call.
        Dim results() As Object = Me.Invoke("JK_usun_raport_KB", New Object() {_BRp_BRpID, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_usun_raport_KBAsync(ByVal _BRp_BRpID As String, ByVal _KEY As String)
        ' Forwards with Nothing as userState.
        Me.JK_usun_raport_KBAsync(_BRp_BRpID, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_usun_raport_KBAsync(ByVal _BRp_BRpID As String, ByVal _KEY As String, ByVal userState As Object)
        ' Binds OnJK_usun_raport_KBOperationCompleted the first time the asynchronous delete is
        ' used.
        If (Me.JK_usun_raport_KBOperationCompleted Is Nothing) Then
            Me.JK_usun_raport_KBOperationCompleted = AddressOf Me.OnJK_usun_raport_KBOperationCompleted
        End If
        ' The completion is delivered through the delegate stored above, in the same way as for
        ' the other operations.
        Me.InvokeAsync("JK_usun_raport_KB", New Object() {_BRp_BRpID, _KEY}, Me.JK_usun_raport_KBOperationCompleted, userState)
    End Sub
    
End Class
