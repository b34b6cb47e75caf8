' Calls remote SOAP operations over HTTP. Each operation has a blocking function and a pair of
' event-based asynchronous overloads. A blocking call packs its arguments, in signature order,
' into an Object array. It hands that array and the operation name to the inherited Invoke and
' casts the single result to String. An asynchronous call caches a completion delegate in a field
' on first use and starts InvokeAsync with the same array and the caller's userState. The private
' handler then wraps the library's completion data in an operation-specific args object and raises
' that operation's Completed event. Every operation takes _KEY as its last argument, and each
' overload without userState forwards Nothing.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class GarlaTo_WS_Optima
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    '''<remarks/>
    Public Overloads Sub JK_ksieguj_HA_do_KHAsync(ByVal _TypDok As String, ByVal _DataKs As String, ByVal _TrN_TrNID As String, ByVal _SKN_SKNID As String, ByVal _KEY As String, ByVal userState As Object)
        ' The completion delegate is built on first use and kept in this field. Every later
        ' asynchronous call of this operation reuses the same SendOrPostCallback instead of
        ' allocating a new one.
        If (Me.JK_ksieguj_HA_do_KHOperationCompleted Is Nothing) Then
            Me.JK_ksieguj_HA_do_KHOperationCompleted = AddressOf Me.OnJK_ksieguj_HA_do_KHOperationCompleted
        End If
        ' InvokeAsync returns at once and queues the request. The array order must match the
        ' parameter order the operation declares, because the library binds values by position.
        ' userState travels untouched to the completion handler, so a caller running several calls
        ' can tell the results apart.
        Me.InvokeAsync("JK_ksieguj_HA_do_KH", New Object() {_TypDok, _DataKs, _TrN_TrNID, _SKN_SKNID, _KEY}, Me.JK_ksieguj_HA_do_KHOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the asynchronous request ends, whether it succeeded, failed or was cancelled.
    ''' InvokeAsync posts this callback through the synchronization context captured when the call
    ''' started, so in a UI application it runs on the thread that began the call.
    ''' </summary>
    Private Sub OnJK_ksieguj_HA_do_KHOperationCompleted(ByVal arg As Object)
        ' Checks the event's hidden backing field to see whether any handler is subscribed. With
        ' none, the result is silently dropped. A handler that subscribes after the request
        ' finishes never sees it.
        If (Not (Me.JK_ksieguj_HA_do_KHCompletedEvent) Is Nothing) Then
            ' The cast is needed because SendOrPostCallback delivers its state as Object. It
            ' throws InvalidCastException if anything other than InvokeCompletedEventArgs arrives.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState pass through exactly as received. On a
            ' failed or cancelled call the results are not a usable return value, so subscribers
            ' should inspect Error and Cancelled before reading the outcome.
            RaiseEvent JK_ksieguj_HA_do_KHCompleted(Me, New JK_ksieguj_HA_do_KHCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_Wydruk_Generuj", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_Wydruk_Generuj(ByVal _Wydruk_Filtr As String, ByVal _Wydruk_TYP As String, ByVal _Wydruk_ID As String, ByVal _Wydruk_Nazwa As String, ByVal _KEY As String) As String
        ' Blocks the calling thread until the response arrives. Invoke looks up the operation's
        ' metadata by this exact name, so the string must stay equal to the function's own name. A
        ' SOAP fault from the server surfaces as an exception thrown here, not as a return value.
        Dim results() As Object = Me.Invoke("JK_Wydruk_Generuj", New Object() {_Wydruk_Filtr, _Wydruk_TYP, _Wydruk_ID, _Wydruk_Nazwa, _KEY})
        ' The wrapped literal response carries one return element, so results has a single entry.
        ' CType converts it to String without any further parsing.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_Wydruk_GenerujAsync(ByVal _Wydruk_Filtr As String, ByVal _Wydruk_TYP As String, ByVal _Wydruk_ID As String, ByVal _Wydruk_Nazwa As String, ByVal _KEY As String)
        ' Forwards Nothing as userState. Completion handlers then see Nothing in UserState and
        ' cannot use it to tell two such calls apart.
        Me.JK_Wydruk_GenerujAsync(_Wydruk_Filtr, _Wydruk_TYP, _Wydruk_ID, _Wydruk_Nazwa, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_Wydruk_GenerujAsync(ByVal _Wydruk_Filtr As String, ByVal _Wydruk_TYP As String, ByVal _Wydruk_ID As String, ByVal _Wydruk_Nazwa As String, ByVal _KEY As String, ByVal userState As Object)
        ' Skipping this check would build a new delegate on every call. The cached delegate always
        ' points at the private handler below, which is the only place this operation's Completed
        ' event is raised.
        If (Me.JK_Wydruk_GenerujOperationCompleted Is Nothing) Then
            Me.JK_Wydruk_GenerujOperationCompleted = AddressOf Me.OnJK_Wydruk_GenerujOperationCompleted
        End If
        ' Sends the same five values, in the same order, as JK_Wydruk_Generuj. A change to one
        ' argument list has to be mirrored in the other, or the asynchronous call will bind values
        ' to the wrong parameters.
        Me.InvokeAsync("JK_Wydruk_Generuj", New Object() {_Wydruk_Filtr, _Wydruk_TYP, _Wydruk_ID, _Wydruk_Nazwa, _KEY}, Me.JK_Wydruk_GenerujOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_Wydruk_GenerujOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_Wydruk_GenerujCompletedEvent) Is Nothing) Then
            ' Same conversion as in every completion handler here: the boxed state becomes the
            ' library's InvokeCompletedEventArgs, from which the typed args are built.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers get the raw Results array inside the typed args. The array is not
            ' unpacked here, so reading the returned string is left to that args class.
            RaiseEvent JK_Wydruk_GenerujCompleted(Me, New JK_Wydruk_GenerujCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_Wydruk_Spis", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_Wydruk_Spis(ByVal _Warunek As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' All four values are sent as strings exactly as given. The client converts and validates
        ' nothing, so formatting them is entirely up to the caller.
        Dim results() As Object = Me.Invoke("JK_Wydruk_Spis", New Object() {_Warunek, _Od, _Ile, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_Wydruk_SpisAsync(ByVal _Warunek As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        ' Overload without userState: it supplies Nothing and otherwise behaves identically to the
        ' five-argument form.
        Me.JK_Wydruk_SpisAsync(_Warunek, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_Wydruk_SpisAsync(ByVal _Warunek As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_Wydruk_SpisOperationCompleted Is Nothing) Then
            Me.JK_Wydruk_SpisOperationCompleted = AddressOf Me.OnJK_Wydruk_SpisOperationCompleted
        End If
        ' Four arguments rather than five, in the order _Warunek, _Od, _Ile, _KEY. This matches
        ' the synchronous JK_Wydruk_Spis, whose signature drives serialization.
        Me.InvokeAsync("JK_Wydruk_Spis", New Object() {_Warunek, _Od, _Ile, _KEY}, Me.JK_Wydruk_SpisOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_Wydruk_SpisOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_Wydruk_SpisCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raised only when at least one handler is attached, as the check above ensures.
            RaiseEvent JK_Wydruk_SpisCompleted(Me, New JK_Wydruk_SpisCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_Sprawdz_Cron", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_Sprawdz_Cron(ByVal _Cron_ID As String, ByVal _Cron_KEY As String, ByVal _KEY As String) As String
        ' In the wrapped literal style, the parameter names of this function become the XML
        ' element names in the request body. Renaming _Cron_ID, _Cron_KEY or _KEY changes what the
        ' server receives, even though the array itself is positional.
        Dim results() As Object = Me.Invoke("JK_Sprawdz_Cron", New Object() {_Cron_ID, _Cron_KEY, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_Sprawdz_CronAsync(ByVal _Cron_ID As String, ByVal _Cron_KEY As String, ByVal _KEY As String)
        ' Delegates to the four-argument overload with Nothing as the state object.
        Me.JK_Sprawdz_CronAsync(_Cron_ID, _Cron_KEY, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_Sprawdz_CronAsync(ByVal _Cron_ID As String, ByVal _Cron_KEY As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_Sprawdz_CronOperationCompleted Is Nothing) Then
            Me.JK_Sprawdz_CronOperationCompleted = AddressOf Me.OnJK_Sprawdz_CronOperationCompleted
        End If
        ' Two keys travel in this request, _Cron_KEY and then _KEY, after _Cron_ID. Swapping them
        ' in the array would send each value under the other's element.
        Me.InvokeAsync("JK_Sprawdz_Cron", New Object() {_Cron_ID, _Cron_KEY, _KEY}, Me.JK_Sprawdz_CronOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_Sprawdz_CronOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_Sprawdz_CronCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the sender as Me, so one handler can serve several client instances and still
            ' know which one completed.
            RaiseEvent JK_Sprawdz_CronCompleted(Me, New JK_Sprawdz_CronCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_zapis_VAT", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_zapis_VAT(ByVal _JSON_Nag As String, ByVal _JSON_Elem As String, ByVal _JSON_KwotyDod As String, ByVal _JSON_Platnosci As String, ByVal _KEY As String) As String
        ' The four JSON arguments are plain strings to this client. Nothing is parsed or checked
        ' before sending, so malformed text reaches the server and any complaint comes back from
        ' there, either as a fault or in the returned string.
        Dim results() As Object = Me.Invoke("JK_dodaj_zapis_VAT", New Object() {_JSON_Nag, _JSON_Elem, _JSON_KwotyDod, _JSON_Platnosci, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_zapis_VATAsync(ByVal _JSON_Nag As String, ByVal _JSON_Elem As String, ByVal _JSON_KwotyDod As String, ByVal _JSON_Platnosci As String, ByVal _KEY As String)
        ' Convenience overload that passes Nothing for userState.
        Me.JK_dodaj_zapis_VATAsync(_JSON_Nag, _JSON_Elem, _JSON_KwotyDod, _JSON_Platnosci, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_zapis_VATAsync(ByVal _JSON_Nag As String, ByVal _JSON_Elem As String, ByVal _JSON_KwotyDod As String, ByVal _JSON_Platnosci As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_zapis_VATOperationCompleted Is Nothing) Then
            Me.JK_dodaj_zapis_VATOperationCompleted = AddressOf Me.OnJK_dodaj_zapis_VATOperationCompleted
        End If
        ' Reuses the one cached delegate. Concurrent calls of this operation all finish through
        ' the same handler and are distinguished only by userState.
        Me.InvokeAsync("JK_dodaj_zapis_VAT", New Object() {_JSON_Nag, _JSON_Elem, _JSON_KwotyDod, _JSON_Platnosci, _KEY}, Me.JK_dodaj_zapis_VATOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_zapis_VATOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_zapis_VATCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The event args carry this operation's results. No retry or error handling happens
            ' here; a failed call is simply reported through Error.
            RaiseEvent JK_dodaj_zapis_VATCompleted(Me, New JK_dodaj_zapis_VATCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_JSON_dodaj_zapis_VAT", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_JSON_dodaj_zapis_VAT(ByVal _JSON_Nag As String, ByVal _JSON_Elem As String, ByVal _JSON_KwotyDod As String, ByVal _JSON_Platnosci As String, ByVal _KEY As String) As String
        ' Takes exactly the same five arguments as JK_dodaj_zapis_VAT but names a different server
        ' operation. Which one runs depends only on the function called, so the two must not be
        ' swapped by mistake.
        Dim results() As Object = Me.Invoke("JK_JSON_dodaj_zapis_VAT", New Object() {_JSON_Nag, _JSON_Elem, _JSON_KwotyDod, _JSON_Platnosci, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_JSON_dodaj_zapis_VATAsync(ByVal _JSON_Nag As String, ByVal _JSON_Elem As String, ByVal _JSON_KwotyDod As String, ByVal _JSON_Platnosci As String, ByVal _KEY As String)
        ' Forwards Nothing as userState to the six-argument overload.
        Me.JK_JSON_dodaj_zapis_VATAsync(_JSON_Nag, _JSON_Elem, _JSON_KwotyDod, _JSON_Platnosci, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_JSON_dodaj_zapis_VATAsync(ByVal _JSON_Nag As String, ByVal _JSON_Elem As String, ByVal _JSON_KwotyDod As String, ByVal _JSON_Platnosci As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_JSON_dodaj_zapis_VATOperationCompleted Is Nothing) Then
            Me.JK_JSON_dodaj_zapis_VATOperationCompleted = AddressOf Me.OnJK_JSON_dodaj_zapis_VATOperationCompleted
        End If
        ' The argument order mirrors JK_JSON_dodaj_zapis_VAT: header JSON, element JSON,
        ' additional-amount JSON, payment JSON, then _KEY.
        Me.InvokeAsync("JK_JSON_dodaj_zapis_VAT", New Object() {_JSON_Nag, _JSON_Elem, _JSON_KwotyDod, _JSON_Platnosci, _KEY}, Me.JK_JSON_dodaj_zapis_VATOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_JSON_dodaj_zapis_VATOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_JSON_dodaj_zapis_VATCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Fires this operation's own event, separate from JK_dodaj_zapis_VATCompleted.
            ' Subscribers to one never hear completions of the other.
            RaiseEvent JK_JSON_dodaj_zapis_VATCompleted(Me, New JK_JSON_dodaj_zapis_VATCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_zapis_VAT", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_zapis_VAT(ByVal _VaN_VaNID As String, ByVal _KEY As String) As String
        ' Only an identifier and _KEY are sent. The identifier is a string, so no range or format
        ' check happens on this side.
        Dim results() As Object = Me.Invoke("JK_usun_zapis_VAT", New Object() {_VaN_VaNID, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_usun_zapis_VATAsync(ByVal _VaN_VaNID As String, ByVal _KEY As String)
        ' Supplies Nothing as userState.
        Me.JK_usun_zapis_VATAsync(_VaN_VaNID, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_usun_zapis_VATAsync(ByVal _VaN_VaNID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_usun_zapis_VATOperationCompleted Is Nothing) Then
            Me.JK_usun_zapis_VATOperationCompleted = AddressOf Me.OnJK_usun_zapis_VATOperationCompleted
        End If
        ' Two-element array, identifier first and then _KEY, matching the synchronous
        ' JK_usun_zapis_VAT.
        Me.InvokeAsync("JK_usun_zapis_VAT", New Object() {_VaN_VaNID, _KEY}, Me.JK_usun_zapis_VATOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_usun_zapis_VATOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_zapis_VATCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' As in every handler here, the library's args are rewrapped without inspecting Error
            ' or Cancelled.
            RaiseEvent JK_usun_zapis_VATCompleted(Me, New JK_usun_zapis_VATCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_ksieguj_VAT_do_KH", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_ksieguj_VAT_do_KH(ByVal _rejestr_Z_S As String, ByVal _DataKs As String, ByVal _VaN_VaNId As String, ByVal _SKN_SKNID As String, ByVal _KEY As String) As String
        ' _rejestr_Z_S leads the argument list, ahead of _DataKs, _VaN_VaNId and _SKN_SKNID. Order
        ' matters because values bind to parameters by position, and all of them are strings, so a
        ' swap would not be caught when compiling.
        Dim results() As Object = Me.Invoke("JK_ksieguj_VAT_do_KH", New Object() {_rejestr_Z_S, _DataKs, _VaN_VaNId, _SKN_SKNID, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_ksieguj_VAT_do_KHAsync(ByVal _rejestr_Z_S As String, ByVal _DataKs As String, ByVal _VaN_VaNId As String, ByVal _SKN_SKNID As String, ByVal _KEY As String)
        ' Delegates with a Nothing state object.
        Me.JK_ksieguj_VAT_do_KHAsync(_rejestr_Z_S, _DataKs, _VaN_VaNId, _SKN_SKNID, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_ksieguj_VAT_do_KHAsync(ByVal _rejestr_Z_S As String, ByVal _DataKs As String, ByVal _VaN_VaNId As String, ByVal _SKN_SKNID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_ksieguj_VAT_do_KHOperationCompleted Is Nothing) Then
            Me.JK_ksieguj_VAT_do_KHOperationCompleted = AddressOf Me.OnJK_ksieguj_VAT_do_KHOperationCompleted
        End If
        ' The array repeats the synchronous call's five values in identical order.
        Me.InvokeAsync("JK_ksieguj_VAT_do_KH", New Object() {_rejestr_Z_S, _DataKs, _VaN_VaNId, _SKN_SKNID, _KEY}, Me.JK_ksieguj_VAT_do_KHOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_ksieguj_VAT_do_KHOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_ksieguj_VAT_do_KHCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Completion is reported through JK_ksieguj_VAT_do_KHCompleted only if a subscriber
            ' exists at that moment.
            RaiseEvent JK_ksieguj_VAT_do_KHCompleted(Me, New JK_ksieguj_VAT_do_KHCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_ksieguj_VAT_do_KPiR", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_ksieguj_VAT_do_KPiR(ByVal _VaN_VaNID As String, ByVal _KEY As String) As String
        ' Sends an identifier and _KEY. The single returned string is passed back without
        ' interpretation.
        Dim results() As Object = Me.Invoke("JK_ksieguj_VAT_do_KPiR", New Object() {_VaN_VaNID, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_ksieguj_VAT_do_KPiRAsync(ByVal _VaN_VaNID As String, ByVal _KEY As String)
        ' Nothing becomes the userState seen by completion handlers.
        Me.JK_ksieguj_VAT_do_KPiRAsync(_VaN_VaNID, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_ksieguj_VAT_do_KPiRAsync(ByVal _VaN_VaNID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_ksieguj_VAT_do_KPiROperationCompleted Is Nothing) Then
            Me.JK_ksieguj_VAT_do_KPiROperationCompleted = AddressOf Me.OnJK_ksieguj_VAT_do_KPiROperationCompleted
        End If
        ' Starts the request and returns immediately; the outcome arrives through the cached
        ' callback.
        Me.InvokeAsync("JK_ksieguj_VAT_do_KPiR", New Object() {_VaN_VaNID, _KEY}, Me.JK_ksieguj_VAT_do_KPiROperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_ksieguj_VAT_do_KPiROperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_ksieguj_VAT_do_KPiRCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args wrap the library's Results array, Error, Cancelled flag and UserState
            ' unchanged.
            RaiseEvent JK_ksieguj_VAT_do_KPiRCompleted(Me, New JK_ksieguj_VAT_do_KPiRCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_zapis_ED", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_zapis_ED(ByVal _JSON_Nag As String, ByVal _JSON_KwotyDod As String, ByVal _KEY As String) As String
        ' Three arguments: two JSON strings and _KEY. That is fewer than the five of
        ' JK_dodaj_zapis_VAT, so the arrays of the two operations are not interchangeable.
        Dim results() As Object = Me.Invoke("JK_dodaj_zapis_ED", New Object() {_JSON_Nag, _JSON_KwotyDod, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_zapis_EDAsync(ByVal _JSON_Nag As String, ByVal _JSON_KwotyDod As String, ByVal _KEY As String)
        ' Forwards Nothing for userState.
        Me.JK_dodaj_zapis_EDAsync(_JSON_Nag, _JSON_KwotyDod, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_zapis_EDAsync(ByVal _JSON_Nag As String, ByVal _JSON_KwotyDod As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_zapis_EDOperationCompleted Is Nothing) Then
            Me.JK_dodaj_zapis_EDOperationCompleted = AddressOf Me.OnJK_dodaj_zapis_EDOperationCompleted
        End If
        ' Three-element array matching the synchronous JK_dodaj_zapis_ED: header JSON,
        ' additional-amount JSON, _KEY.
        Me.InvokeAsync("JK_dodaj_zapis_ED", New Object() {_JSON_Nag, _JSON_KwotyDod, _KEY}, Me.JK_dodaj_zapis_EDOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_zapis_EDOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_zapis_EDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Subscribers receive this instance as sender together with the operation's result
            ' wrapper.
            RaiseEvent JK_dodaj_zapis_EDCompleted(Me, New JK_dodaj_zapis_EDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_zapis_ED", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_zapis_ED(ByVal _EdN_EdNID As String, ByVal _KEY As String) As String
        ' Identifier and _KEY only; as elsewhere, the returned string is the server's reply, cast
        ' with no further processing.
        Dim results() As Object = Me.Invoke("JK_usun_zapis_ED", New Object() {_EdN_EdNID, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_usun_zapis_EDAsync(ByVal _EdN_EdNID As String, ByVal _KEY As String)
        ' Convenience overload with Nothing as userState.
        Me.JK_usun_zapis_EDAsync(_EdN_EdNID, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_usun_zapis_EDAsync(ByVal _EdN_EdNID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_usun_zapis_EDOperationCompleted Is Nothing) Then
            Me.JK_usun_zapis_EDOperationCompleted = AddressOf Me.OnJK_usun_zapis_EDOperationCompleted
        End If
        ' Positional array of the identifier and _KEY, in the order the synchronous function
        ' declares them.
        Me.InvokeAsync("JK_usun_zapis_ED", New Object() {_EdN_EdNID, _KEY}, Me.JK_usun_zapis_EDOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_usun_zapis_EDOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_zapis_EDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Raises the completion event only when handlers are attached; otherwise the outcome
            ' is discarded.
            RaiseEvent JK_usun_zapis_EDCompleted(Me, New JK_usun_zapis_EDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_zapis_KPiR", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_zapis_KPiR(ByVal _JSON As String, ByVal _KEY As String) As String
        ' Sends one JSON string and _KEY under the JK_dodaj_zapis_KPiR operation name, which must
        ' equal this function's name for Invoke to find its metadata.
        Dim results() As Object = Me.Invoke("JK_dodaj_zapis_KPiR", New Object() {_JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_zapis_KPiRAsync(ByVal _JSON As String, ByVal _KEY As String)
        ' Supplies Nothing as userState to the three-argument overload.
        Me.JK_dodaj_zapis_KPiRAsync(_JSON, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_zapis_KPiRAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        ' Lazily stores the completion delegate so repeated asynchronous calls of this operation
        ' share it.
        If (Me.JK_dodaj_zapis_KPiROperationCompleted Is Nothing) Then
            Me.JK_dodaj_zapis_KPiROperationCompleted = AddressOf Me.OnJK_dodaj_zapis_KPiROperationCompleted
        End If
        ' Like every asynchronous overload in this class, this is a Sub that returns immediately.
        ' The outcome arrives only through the cached callback, never as a return value.
        Me.InvokeAsync("JK_dodaj_zapis_KPiR", New Object() {_JSON, _KEY}, Me.JK_dodaj_zapis_KPiROperationCompleted, userState)
    End Sub
    
End Class
