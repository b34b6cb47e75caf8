Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class GarlaTo_WS_Optima
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    Private Sub OnJK_edytuj_kontrahentaOperationCompleted(ByVal arg As Object)
        ' If no handler is attached when the call completes, its result and any error are
        ' discarded without notice. Attach the handler before starting the call, not inside
        ' another completion.
        If (Not (Me.JK_edytuj_kontrahentaCompletedEvent) Is Nothing) Then
            ' Needs no type check because the base class passes its own InvokeCompletedEventArgs
            ' to the callback it was given. Results there is the same object array that the
            ' synchronous Invoke would return.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' InvokeAsync captures the synchronization context current when the call starts.
            ' When it is started from the Windows Forms UI thread, this event is raised on
            ' that thread and handlers may touch controls. Error and Cancelled are passed
            ' through unchanged, so a failed or cancelled call still raises the event and the
            ' handler must check them before reading the result.
            RaiseEvent JK_edytuj_kontrahentaCompleted(Me, New JK_edytuj_kontrahentaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The string passed to Invoke and InvokeAsync below must stay equal to this function's
    ''' name. The base class looks the method up by that name to read this attribute and the
    ''' parameter list. In literal, wrapped style each parameter is sent as a child element
    ''' named after the parameter, so renaming _PRA_PraId or _KEY changes the request the
    ''' service receives.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_pracownika", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_pracownika(ByVal _PRA_PraId As String, ByVal _KEY As String) As String
        ' Invoke blocks the calling thread until the reply arrives or the Timeout inherited from
        ' the base class runs out. A network failure also ends in an exception, so a call made on
        ' a UI thread freezes it for the whole round trip.
        Dim results() As Object = Me.Invoke("JK_usun_pracownika", New Object() {_PRA_PraId, _KEY})
        ' A SOAP fault makes Invoke throw, so this line runs only on success. results(0) is
        ' the single return value of the wrapped response. It is Nothing when the response
        ' element carries no value.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_usun_pracownikaAsync(ByVal _PRA_PraId As String, ByVal _KEY As String)
        ' This overload passes Nothing as userState, so its completion cannot be told apart
        ' from other pending calls of the same operation, and it has no token of its own for
        ' CancelAsync. Use the other overload when several calls may overlap.
        Me.JK_usun_pracownikaAsync(_PRA_PraId, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Returns as soon as the request is started. The reply reaches the caller only through
    ''' JK_usun_pracownikaCompleted, raised by OnJK_usun_pracownikaOperationCompleted below.
    ''' </summary>
    Public Overloads Sub JK_usun_pracownikaAsync(ByVal _PRA_PraId As String, ByVal _KEY As String, ByVal userState As Object)
        ' The callback delegate is created once and kept in the field, so later calls reuse
        ' the same instance instead of building a new one each time.
        If (Me.JK_usun_pracownikaOperationCompleted Is Nothing) Then
            Me.JK_usun_pracownikaOperationCompleted = AddressOf Me.OnJK_usun_pracownikaOperationCompleted
        End If
        ' An asynchronous failure does not throw here. It arrives later in the Error of the
        ' completion event. The object array is positional and must follow the parameter order
        ' of the synchronous method above, or values are sent under the wrong element names.
        Me.InvokeAsync("JK_usun_pracownika", New Object() {_PRA_PraId, _KEY}, Me.JK_usun_pracownikaOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The base class calls this once when the asynchronous JK_usun_pracownika call started above
    ''' ends, whether it succeeded, faulted or was cancelled.
    ''' </summary>
    Private Sub OnJK_usun_pracownikaOperationCompleted(ByVal arg As Object)
        ' JK_usun_pracownikaCompletedEvent is the hidden backing field Visual Basic creates for
        ' the JK_usun_pracownikaCompleted event. Testing it first skips building the event
        ' arguments when no handler is attached.
        If (Not (Me.JK_usun_pracownikaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results is handed over as the raw object array, so the operation's string still sits
            ' at index 0 inside it. UserState is the object given to the four-argument overload,
            ' or Nothing from the shorter one.
            RaiseEvent JK_usun_pracownikaCompleted(Me, New JK_usun_pracownikaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends _JSON and _KEY as two child elements. The JSON text passes through untouched, so
    ''' building and escaping it is left to the caller, and checking it is left to the service.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_pracownika", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_pracownika(ByVal _JSON As String, ByVal _KEY As String) As String
        ' The array holds exactly two entries, one per parameter of this function. An extra or
        ' missing entry would no longer match the parameter list the base class reads from this
        ' method.
        Dim results() As Object = Me.Invoke("JK_dodaj_pracownika", New Object() {_JSON, _KEY})
        ' The reply string is returned unparsed. If the service reports a problem inside that
        ' string rather than as a SOAP fault, this method still returns normally, and the caller
        ' has to inspect the text.
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_dodaj_pracownikaAsync(ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_dodaj_pracownikaAsync(_JSON, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Each operation has its own callback field and its own event. A JK_dodaj_pracownika
    ''' completion therefore raises only JK_dodaj_pracownikaCompleted, even when other operations
    ''' are pending on the same proxy.
    ''' </summary>
    Public Overloads Sub JK_dodaj_pracownikaAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_pracownikaOperationCompleted Is Nothing) Then
            Me.JK_dodaj_pracownikaOperationCompleted = AddressOf Me.OnJK_dodaj_pracownikaOperationCompleted
        End If
        ' The name string must be the same as in the synchronous call. The base class finds the
        ' SoapDocumentMethod attribute above through it, for both paths.
        Me.InvokeAsync("JK_dodaj_pracownika", New Object() {_JSON, _KEY}, Me.JK_dodaj_pracownikaOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_pracownikaOperationCompleted(ByVal arg As Object)
        ' With no handler attached, the finished call's result is dropped. Attach
        ' JK_dodaj_pracownikaCompleted before calling JK_dodaj_pracownikaAsync.
        If (Not (Me.JK_dodaj_pracownikaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_dodaj_pracownikaCompleted(Me, New JK_dodaj_pracownikaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The id parameter here is named _PRE_PraId, unlike the _PRA_PraId used by other operations in
    ''' this class. In wrapped literal style that name becomes the XML element the service receives,
    ''' so it must stay as written.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_edytuj_pracownika", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_edytuj_pracownika(ByVal _JSON As String, ByVal _PRE_PraId As String, ByVal _KEY As String) As String
        ' Positions decide element names. Calling JK_edytuj_pracownika(json, "15", key) builds
        ' {json, "15", key}, so index 0 goes out as _JSON, "15" as _PRE_PraId and key as _KEY.
        Dim results() As Object = Me.Invoke("JK_edytuj_pracownika", New Object() {_JSON, _PRE_PraId, _KEY})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState. A completion from this overload cannot be matched to its call
    ''' when several edits are in flight.
    ''' </summary>
    Public Overloads Sub JK_edytuj_pracownikaAsync(ByVal _JSON As String, ByVal _PRE_PraId As String, ByVal _KEY As String)
        Me.JK_edytuj_pracownikaAsync(_JSON, _PRE_PraId, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_edytuj_pracownikaAsync(ByVal _JSON As String, ByVal _PRE_PraId As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_edytuj_pracownikaOperationCompleted Is Nothing) Then
            Me.JK_edytuj_pracownikaOperationCompleted = AddressOf Me.OnJK_edytuj_pracownikaOperationCompleted
        End If
        ' This three-entry array must match the one in the synchronous JK_edytuj_pracownika, in
        ' count and order. Otherwise the asynchronous request differs from the synchronous one.
        Me.InvokeAsync("JK_edytuj_pracownika", New Object() {_JSON, _PRE_PraId, _KEY}, Me.JK_edytuj_pracownikaOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_edytuj_pracownikaOperationCompleted(ByVal arg As Object)
        ' The test reads the hidden event field once, then RaiseEvent calls every handler attached
        ' at that moment with the same event arguments.
        If (Not (Me.JK_edytuj_pracownikaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled travel with Results. A handler that reads the result without
            ' checking them first may be acting on a failed call.
            RaiseEvent JK_edytuj_pracownikaCompleted(Me, New JK_edytuj_pracownikaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The id is a String, so the caller does the formatting. An id of 42 must be passed as "42",
    ''' and it goes out as that text with no conversion here.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_liste_plac", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_liste_plac(ByVal _LPL_LplId As String, ByVal _KEY As String) As String
        ' Id first, key second. Same two-entry shape as JK_usun_pracownika, but a different method
        ' name and SOAP action, so the two are not interchangeable.
        Dim results() As Object = Me.Invoke("JK_usun_liste_plac", New Object() {_LPL_LplId, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_usun_liste_placAsync(ByVal _LPL_LplId As String, ByVal _KEY As String)
        Me.JK_usun_liste_placAsync(_LPL_LplId, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Lazy creation of the callback is not locked. Two threads starting the first call together
    ''' may each assign the field, and both assignments point at the same method.
    ''' </summary>
    Public Overloads Sub JK_usun_liste_placAsync(ByVal _LPL_LplId As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_usun_liste_placOperationCompleted Is Nothing) Then
            Me.JK_usun_liste_placOperationCompleted = AddressOf Me.OnJK_usun_liste_placOperationCompleted
        End If
        ' userState travels with the request and comes back in the completion event. It is the
        ' only link between a JK_usun_liste_plac reply and the call that caused it.
        Me.InvokeAsync("JK_usun_liste_plac", New Object() {_LPL_LplId, _KEY}, Me.JK_usun_liste_placOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_usun_liste_placOperationCompleted(ByVal arg As Object)
        ' Checked on the context captured when the call started. A handler removed before the call
        ' finishes is no longer called.
        If (Not (Me.JK_usun_liste_placCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_usun_liste_placCompleted(Me, New JK_usun_liste_placCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same argument shape as JK_dodaj_pracownika, _JSON then _KEY. The different method name and
    ''' SOAP action decide which service operation receives the text.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_liste_plac", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_liste_plac(ByVal _JSON As String, ByVal _KEY As String) As String
        ' The name string, the SOAP action in the attribute and the function name are all
        ' JK_dodaj_liste_plac. The base class ties them together through this name.
        Dim results() As Object = Me.Invoke("JK_dodaj_liste_plac", New Object() {_JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_dodaj_liste_placAsync(ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_dodaj_liste_placAsync(_JSON, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_dodaj_liste_placAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_liste_placOperationCompleted Is Nothing) Then
            Me.JK_dodaj_liste_placOperationCompleted = AddressOf Me.OnJK_dodaj_liste_placOperationCompleted
        End If
        ' Failures do not throw from this line. They come back in Error of
        ' JK_dodaj_liste_placCompleted.
        Me.InvokeAsync("JK_dodaj_liste_plac", New Object() {_JSON, _KEY}, Me.JK_dodaj_liste_placOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_liste_placOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_liste_placCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_dodaj_liste_placCompleted(Me, New JK_dodaj_liste_placCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' _JSON comes first and the id second. That is the reverse of JK_usun_liste_plac, where the id
    ''' leads. Argument order cannot be reused when switching between the two calls.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_edytuj_liste_plac", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_edytuj_liste_plac(ByVal _JSON As String, ByVal _LPL_LplId As String, ByVal _KEY As String) As String
        ' Three entries in the order _JSON, _LPL_LplId, _KEY. Reordering the parameters without
        ' reordering this array would send the id under the _JSON element.
        Dim results() As Object = Me.Invoke("JK_edytuj_liste_plac", New Object() {_JSON, _LPL_LplId, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_edytuj_liste_placAsync(ByVal _JSON As String, ByVal _LPL_LplId As String, ByVal _KEY As String)
        Me.JK_edytuj_liste_placAsync(_JSON, _LPL_LplId, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Mirrors the synchronous call. The same three values in the same order go into InvokeAsync,
    ''' and the completion goes to OnJK_edytuj_liste_placOperationCompleted.
    ''' </summary>
    Public Overloads Sub JK_edytuj_liste_placAsync(ByVal _JSON As String, ByVal _LPL_LplId As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_edytuj_liste_placOperationCompleted Is Nothing) Then
            Me.JK_edytuj_liste_placOperationCompleted = AddressOf Me.OnJK_edytuj_liste_placOperationCompleted
        End If
        Me.InvokeAsync("JK_edytuj_liste_plac", New Object() {_JSON, _LPL_LplId, _KEY}, Me.JK_edytuj_liste_placOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_edytuj_liste_placOperationCompleted(ByVal arg As Object)
        ' Nothing is raised when no handler is attached. The reply of a fire-and-forget call is
        ' never seen.
        If (Not (Me.JK_edytuj_liste_placCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_edytuj_liste_placCompleted(Me, New JK_edytuj_liste_placCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The widest call in the class: five strings in fixed order. _PPM_Rok and _PPM_Miesia are
    ''' strings as well, so a value such as 3 is sent as "3" unless the caller pads it. No
    ''' formatting happens here.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_kwote_deklaracji_PIT36", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_kwote_deklaracji_PIT36(ByVal _PraID As String, ByVal _PPM_Rok As String, ByVal _PPM_Miesia As String, ByVal _JSON As String, ByVal _KEY As String) As String
        ' Index 0 is _PraID, 1 is _PPM_Rok, 2 is _PPM_Miesia, 3 is _JSON and 4 is _KEY. Each index
        ' must keep its place for the value to arrive under the right element name.
        Dim results() As Object = Me.Invoke("JK_dodaj_kwote_deklaracji_PIT36", New Object() {_PraID, _PPM_Rok, _PPM_Miesia, _JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_dodaj_kwote_deklaracji_PIT36Async(ByVal _PraID As String, ByVal _PPM_Rok As String, ByVal _PPM_Miesia As String, ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_dodaj_kwote_deklaracji_PIT36Async(_PraID, _PPM_Rok, _PPM_Miesia, _JSON, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Six parameters: the five sent to the service plus userState, which never leaves the client
    ''' and only comes back in the completion event.
    ''' </summary>
    Public Overloads Sub JK_dodaj_kwote_deklaracji_PIT36Async(ByVal _PraID As String, ByVal _PPM_Rok As String, ByVal _PPM_Miesia As String, ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_kwote_deklaracji_PIT36OperationCompleted Is Nothing) Then
            Me.JK_dodaj_kwote_deklaracji_PIT36OperationCompleted = AddressOf Me.OnJK_dodaj_kwote_deklaracji_PIT36OperationCompleted
        End If
        ' The array here must list the same five values in the same order as the synchronous
        ' JK_dodaj_kwote_deklaracji_PIT36.
        Me.InvokeAsync("JK_dodaj_kwote_deklaracji_PIT36", New Object() {_PraID, _PPM_Rok, _PPM_Miesia, _JSON, _KEY}, Me.JK_dodaj_kwote_deklaracji_PIT36OperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_kwote_deklaracji_PIT36OperationCompleted(ByVal arg As Object)
        ' Raised on the captured synchronization context. A handler that updates the UI must have
        ' started the call from the UI thread.
        If (Not (Me.JK_dodaj_kwote_deklaracji_PIT36CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_dodaj_kwote_deklaracji_PIT36Completed(Me, New JK_dodaj_kwote_deklaracji_PIT36CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Needs only the single _PPM_PPMId and the key, not the four values the matching add call
    ''' takes.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_kwote_deklaracji_PIT36", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_kwote_deklaracji_PIT36(ByVal _PPM_PPMId As String, ByVal _KEY As String) As String
        ' Two entries, id then key. The result comes back as the first and only element of
        ' results.
        Dim results() As Object = Me.Invoke("JK_usun_kwote_deklaracji_PIT36", New Object() {_PPM_PPMId, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_usun_kwote_deklaracji_PIT36Async(ByVal _PPM_PPMId As String, ByVal _KEY As String)
        Me.JK_usun_kwote_deklaracji_PIT36Async(_PPM_PPMId, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starting a second call before the first ends is allowed. Without distinct userState values,
    ''' the completions cannot be matched to their calls.
    ''' </summary>
    Public Overloads Sub JK_usun_kwote_deklaracji_PIT36Async(ByVal _PPM_PPMId As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_usun_kwote_deklaracji_PIT36OperationCompleted Is Nothing) Then
            Me.JK_usun_kwote_deklaracji_PIT36OperationCompleted = AddressOf Me.OnJK_usun_kwote_deklaracji_PIT36OperationCompleted
        End If
        Me.InvokeAsync("JK_usun_kwote_deklaracji_PIT36", New Object() {_PPM_PPMId, _KEY}, Me.JK_usun_kwote_deklaracji_PIT36OperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_usun_kwote_deklaracji_PIT36OperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_kwote_deklaracji_PIT36CompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_usun_kwote_deklaracji_PIT36Completed(Me, New JK_usun_kwote_deklaracji_PIT36CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends the JSON text and the key. Whatever identifies the record must be inside the JSON,
    ''' since no separate id parameter exists.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_umowe_C_P", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_umowe_C_P(ByVal _JSON As String, ByVal _KEY As String) As String
        ' Blocks until the service replies. A SOAP fault surfaces as an exception from Invoke
        ' rather than as a returned string.
        Dim results() As Object = Me.Invoke("JK_dodaj_umowe_C_P", New Object() {_JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_dodaj_umowe_C_PAsync(ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_dodaj_umowe_C_PAsync(_JSON, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_dodaj_umowe_C_PAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_umowe_C_POperationCompleted Is Nothing) Then
            Me.JK_dodaj_umowe_C_POperationCompleted = AddressOf Me.OnJK_dodaj_umowe_C_POperationCompleted
        End If
        ' Unlike the synchronous call, a fault here is reported through the event's Error and not
        ' thrown to the caller.
        Me.InvokeAsync("JK_dodaj_umowe_C_P", New Object() {_JSON, _KEY}, Me.JK_dodaj_umowe_C_POperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_umowe_C_POperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_umowe_C_PCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_dodaj_umowe_C_PCompleted(Me, New JK_dodaj_umowe_C_PCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes two ids, _PRA_PraId and _UMW_UmwId, both as strings, with the JSON ahead of them and
    ''' the key last.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_edytuj_umowe_C_P", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_edytuj_umowe_C_P(ByVal _JSON As String, ByVal _PRA_PraId As String, ByVal _UMW_UmwId As String, ByVal _KEY As String) As String
        ' Four entries. Calling it with (json, "5", "9", key) sends "5" as _PRA_PraId and "9" as
        ' _UMW_UmwId. Swapping the two ids in the array would swap them in the message.
        Dim results() As Object = Me.Invoke("JK_edytuj_umowe_C_P", New Object() {_JSON, _PRA_PraId, _UMW_UmwId, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_edytuj_umowe_C_PAsync(ByVal _JSON As String, ByVal _PRA_PraId As String, ByVal _UMW_UmwId As String, ByVal _KEY As String)
        Me.JK_edytuj_umowe_C_PAsync(_JSON, _PRA_PraId, _UMW_UmwId, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' The callback field is shared by every JK_edytuj_umowe_C_P call on this instance. Only
    ''' userState tells their completions apart.
    ''' </summary>
    Public Overloads Sub JK_edytuj_umowe_C_PAsync(ByVal _JSON As String, ByVal _PRA_PraId As String, ByVal _UMW_UmwId As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_edytuj_umowe_C_POperationCompleted Is Nothing) Then
            Me.JK_edytuj_umowe_C_POperationCompleted = AddressOf Me.OnJK_edytuj_umowe_C_POperationCompleted
        End If
        Me.InvokeAsync("JK_edytuj_umowe_C_P", New Object() {_JSON, _PRA_PraId, _UMW_UmwId, _KEY}, Me.JK_edytuj_umowe_C_POperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_edytuj_umowe_C_POperationCompleted(ByVal arg As Object)
        ' When no handler is attached, the call's result and any error are lost without notice.
        If (Not (Me.JK_edytuj_umowe_C_PCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_edytuj_umowe_C_PCompleted(Me, New JK_edytuj_umowe_C_PCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_umowe_C_P", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_umowe_C_P(ByVal _PRA_PraId As Integer, ByVal _UMW_UmwId As String, ByVal _KEY As String) As String
        ' This is the only operation whose employee id is an Integer, so it is serialized as a
        ' numeric schema value while every other operation sends ids as text. Changing its
        ' type changes the message. The array order must stay id, contract id, key, matching
        ' the signature.
        Dim results() As Object = Me.Invoke("JK_usun_umowe_C_P", New Object() {_PRA_PraId, _UMW_UmwId, _KEY})
        ' The Integer argument changes only the request. The reply is still a single string at
        ' index 0.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' These overloads take an Integer too. A caller compiled with Option Strict Off may pass a
    ''' String, which is converted at the call and throws InvalidCastException if the text is not a
    ''' number.
    ''' </summary>
    Public Overloads Sub JK_usun_umowe_C_PAsync(ByVal _PRA_PraId As Integer, ByVal _UMW_UmwId As String, ByVal _KEY As String)
        Me.JK_usun_umowe_C_PAsync(_PRA_PraId, _UMW_UmwId, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_usun_umowe_C_PAsync(ByVal _PRA_PraId As Integer, ByVal _UMW_UmwId As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_usun_umowe_C_POperationCompleted Is Nothing) Then
            Me.JK_usun_umowe_C_POperationCompleted = AddressOf Me.OnJK_usun_umowe_C_POperationCompleted
        End If
        ' The Integer goes into the object array boxed. The serializer then writes it in the
        ' schema's numeric form, not as the caller's string.
        Me.InvokeAsync("JK_usun_umowe_C_P", New Object() {_PRA_PraId, _UMW_UmwId, _KEY}, Me.JK_usun_umowe_C_POperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_usun_umowe_C_POperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_umowe_C_PCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_usun_umowe_C_PCompleted(Me, New JK_usun_umowe_C_PCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes only the JSON text and the key. As in the other add operations, any identifiers travel
    ''' inside the JSON.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_nieobecnosc", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_nieobecnosc(ByVal _JSON As String, ByVal _KEY As String) As String
        ' Same synchronous path as the other operations: build the two-entry array, let Invoke
        ' send and parse it, and take index 0.
        Dim results() As Object = Me.Invoke("JK_dodaj_nieobecnosc", New Object() {_JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_dodaj_nieobecnoscAsync(ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_dodaj_nieobecnoscAsync(_JSON, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the call and returns at once. The reply arrives through
    ''' JK_dodaj_nieobecnoscCompleted, so a handler should be attached before this call.
    ''' </summary>
    Public Overloads Sub JK_dodaj_nieobecnoscAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_nieobecnoscOperationCompleted Is Nothing) Then
            Me.JK_dodaj_nieobecnoscOperationCompleted = AddressOf Me.OnJK_dodaj_nieobecnoscOperationCompleted
        End If
        Me.InvokeAsync("JK_dodaj_nieobecnosc", New Object() {_JSON, _KEY}, Me.JK_dodaj_nieobecnoscOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_nieobecnoscOperationCompleted(ByVal arg As Object)
        ' As for every operation in this class, the event fires only when a handler is attached at
        ' the moment the call completes.
        If (Not (Me.JK_dodaj_nieobecnoscCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error, Cancelled and UserState are passed with Results, so a handler can tell a
            ' failed or cancelled call from a finished one before reading Results.
            RaiseEvent JK_dodaj_nieobecnoscCompleted(Me, New JK_dodaj_nieobecnoscCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
