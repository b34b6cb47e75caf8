' Provides a SOAP client for a set of remote list and lookup operations, and exposes each one in
' up to three forms: a blocking call, an asynchronous call with an optional caller token, and a
' private completion handler. A blocking call packs its string arguments into an object array in
' declared order. It hands that array and the operation name to the base protocol's Invoke, and
' returns the first reply element as a String. An asynchronous call lazily creates one reusable
' completion delegate per operation and starts InvokeAsync with it. When the call finishes, the
' handler wraps the generic completion data in an operation-specific args object and raises the
' matching event. All operations share one document-literal wrapped namespace, so the client and
' the service must agree on operation names and argument order.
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
    Public Overloads Sub JK_pobierz_liste_deklaracji_PIT8_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' The completion delegate is built only on the first asynchronous call and then kept, so
        ' later calls reuse the same delegate instance instead of creating a new one.
        If (Me.JK_pobierz_liste_deklaracji_PIT8_paginationOperationCompleted Is Nothing) Then
            ' AddressOf binds the private handler below, and InvokeAsync calls it back once the
            ' reply, an error or a cancellation is known.
            Me.JK_pobierz_liste_deklaracji_PIT8_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_deklaracji_PIT8_paginationOperationCompleted
        End If
        ' The values are serialized by position into the wrapped request, so this array must
        ' follow the operation's parameter order. A non-Nothing userState must differ from every
        ' call still in flight, because the base class uses it as the key for tracking and for
        ' CancelAsync.
        Me.InvokeAsync("JK_pobierz_liste_deklaracji_PIT8_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_deklaracji_PIT8_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Receives the base class's completion data typed as Object and turns it into this operation's
    ''' typed event.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_deklaracji_PIT8_paginationOperationCompleted(ByVal arg As Object)
        ' Tests the event's backing field, so the event is raised only when at least one handler
        ' is attached. With no subscriber, the result and any error are dropped without notice.
        If (Not (Me.JK_pobierz_liste_deklaracji_PIT8_paginationCompletedEvent) Is Nothing) Then
            ' InvokeAsync passes an InvokeCompletedEventArgs to its callback, so this cast matches
            ' what arrives.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are passed through unchanged. A subscriber
            ' should check Error and Cancelled before reading the result, and can use UserState to
            ' match overlapping requests to their replies.
            RaiseEvent JK_pobierz_liste_deklaracji_PIT8_paginationCompleted(Me, New JK_pobierz_liste_deklaracji_PIT8_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap-ws.example/wsdl/JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_pagination", RequestNamespace:="http://soap-ws.example/wsdl/", ResponseNamespace:="http://soap-ws.example/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Invoke blocks until the reply arrives. It uses the name string to find this method and
        ' read its SOAP attribute, so the string must match the method name exactly. It throws on
        ' a SOAP fault or a transport failure rather than returning.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' Element zero of the reply array carries the operation's return value. A reply of Nothing
        ' comes back as Nothing, not as an empty string.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        ' Forwards with userState Nothing, so callers of this overload cannot pick out or cancel
        ' one specific request by its token.
        Me.JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' Same lazy, one-time delegate creation as the other asynchronous methods, kept separately
        ' for this operation.
        If (Me.JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_paginationOperationCompleted Is Nothing) Then
            ' The delegate points at this operation's own handler, so its completion raises only
            ' this operation's event.
            Me.JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_kwot_deklaracji_per_wlasciciel_paginationOperationCompleted
        End If
        ' Sends the same six values in the same order as the blocking version. Reordering them in
        ' only one of the two places would make the two paths disagree.
        Me.InvokeAsync("JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Converts the completion data for this operation into its typed event arguments.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_kwot_deklaracji_per_wlasciciel_paginationOperationCompleted(ByVal arg As Object)
        ' Without subscribers nothing is raised, so a failed call started through this path goes
        ' unnoticed.
        If (Not (Me.JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The typed args carry the raw Results array together with Error and Cancelled, and
            ' reading them is left to the subscriber.
            RaiseEvent JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_paginationCompleted(Me, New JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap-ws.example/wsdl/JK_pobierz_liste_dodatkow_per_pracownik_pagination", RequestNamespace:="http://soap-ws.example/wsdl/", ResponseNamespace:="http://soap-ws.example/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_dodatkow_per_pracownik_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Blocks the calling thread until the service answers. For example, _Od "20" and _Ile "10"
        ' are sent exactly as those strings, with no numeric check or conversion on this side, so
        ' any range rules are enforced only by the service.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_dodatkow_per_pracownik_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' Returns the first reply element, which is the operation's single return value.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_dodatkow_per_pracownik_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        ' The overload without a token passes Nothing, which allows several simultaneous calls but
        ' gives none of them a handle for cancellation.
        Me.JK_pobierz_liste_dodatkow_per_pracownik_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_dodatkow_per_pracownik_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' The delegate is shared by every call to this operation on this client instance.
        If (Me.JK_pobierz_liste_dodatkow_per_pracownik_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_dodatkow_per_pracownik_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_dodatkow_per_pracownik_paginationOperationCompleted
        End If
        ' The argument array here mirrors the blocking call exactly: _Kolumny, _Warunek,
        ' _Sortowanie, _Od, _Ile, then _KEY.
        Me.InvokeAsync("JK_pobierz_liste_dodatkow_per_pracownik_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_dodatkow_per_pracownik_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_dodatkow_per_pracownik_paginationOperationCompleted(ByVal arg As Object)
        ' A missing subscriber means the reply is discarded.
        If (Not (Me.JK_pobierz_liste_dodatkow_per_pracownik_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the typed args from the generic completion data without inspecting Error
            ' first, so a failed call still raises the event.
            RaiseEvent JK_pobierz_liste_dodatkow_per_pracownik_paginationCompleted(Me, New JK_pobierz_liste_dodatkow_per_pracownik_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap-ws.example/wsdl/JK_pobierz_Last_DkN_DkNID", RequestNamespace:="http://soap-ws.example/wsdl/", ResponseNamespace:="http://soap-ws.example/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_Last_DkN_DkNID(ByVal _Warunek As String, ByVal _KEY As String) As String
        ' Only two values are sent, _Warunek then _KEY, unlike the six-value list operations
        ' around it.
        Dim results() As Object = Me.Invoke("JK_pobierz_Last_DkN_DkNID", New Object() {_Warunek, _KEY})
        ' The return value is read from element zero, as in every blocking call here.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_Last_DkN_DkNIDAsync(ByVal _Warunek As String, ByVal _KEY As String)
        ' Passes Nothing as userState, keeping the two-argument form as a shortcut for callers
        ' that need no token.
        Me.JK_pobierz_Last_DkN_DkNIDAsync(_Warunek, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_Last_DkN_DkNIDAsync(ByVal _Warunek As String, ByVal _KEY As String, ByVal userState As Object)
        ' The delegate is created on first use and reused afterwards.
        If (Me.JK_pobierz_Last_DkN_DkNIDOperationCompleted Is Nothing) Then
            Me.JK_pobierz_Last_DkN_DkNIDOperationCompleted = AddressOf Me.OnJK_pobierz_Last_DkN_DkNIDOperationCompleted
        End If
        ' Two-element argument array. Adding a parameter on the service side would require
        ' changing this array, the blocking call and the method signatures together.
        Me.InvokeAsync("JK_pobierz_Last_DkN_DkNID", New Object() {_Warunek, _KEY}, Me.JK_pobierz_Last_DkN_DkNIDOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_Last_DkN_DkNIDOperationCompleted(ByVal arg As Object)
        ' The event is raised only when it has at least one handler.
        If (Not (Me.JK_pobierz_Last_DkN_DkNIDCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the results, error, cancellation flag and userState into the typed args for
            ' this operation.
            RaiseEvent JK_pobierz_Last_DkN_DkNIDCompleted(Me, New JK_pobierz_Last_DkN_DkNIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap-ws.example/wsdl/JK_pobierz_liste_srodkow_trwalych_pagination", RequestNamespace:="http://soap-ws.example/wsdl/", ResponseNamespace:="http://soap-ws.example/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_srodkow_trwalych_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal _Warunek2 As String) As String
        ' _Warunek2 is sent last, after _KEY, so it takes the seventh position. Inserting it
        ' anywhere else would shift every later value in the request.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_srodkow_trwalych_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, _Warunek2})
        ' Converts the first reply element to String, which is Nothing if the service returned no
        ' value.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_srodkow_trwalych_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal _Warunek2 As String)
        ' Forwards all seven values plus a Nothing token, with _Warunek2 placed just before
        ' userState.
        Me.JK_pobierz_liste_srodkow_trwalych_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, _Warunek2, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_srodkow_trwalych_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal _Warunek2 As String, ByVal userState As Object)
        ' The delegate is created lazily, as for the other operations.
        If (Me.JK_pobierz_liste_srodkow_trwalych_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_srodkow_trwalych_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_srodkow_trwalych_paginationOperationCompleted
        End If
        ' Sends seven values in the same order as the blocking call, so both paths produce
        ' identical requests.
        Me.InvokeAsync("JK_pobierz_liste_srodkow_trwalych_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, _Warunek2}, Me.JK_pobierz_liste_srodkow_trwalych_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_srodkow_trwalych_paginationOperationCompleted(ByVal arg As Object)
        ' Skips raising when no subscriber is attached.
        If (Not (Me.JK_pobierz_liste_srodkow_trwalych_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Copies the completion data into this operation's typed args and raises its event.
            RaiseEvent JK_pobierz_liste_srodkow_trwalych_paginationCompleted(Me, New JK_pobierz_liste_srodkow_trwalych_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap-ws.example/wsdl/JK_pobierz_liste_srodkow_trwalych", RequestNamespace:="http://soap-ws.example/wsdl/", ResponseNamespace:="http://soap-ws.example/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_srodkow_trwalych(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String) As String
        ' This variant has no _Od or _Ile values, so it sends four arguments and receives whatever
        ' the service returns for the full request in one reply string.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_srodkow_trwalych", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY})
        ' Returns the first reply element as a String.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_srodkow_trwalychAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        ' Forwards with a Nothing token.
        Me.JK_pobierz_liste_srodkow_trwalychAsync(_Kolumny, _Warunek, _Sortowanie, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_srodkow_trwalychAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String, ByVal userState As Object)
        ' The delegate is built once per client instance on first use.
        If (Me.JK_pobierz_liste_srodkow_trwalychOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_srodkow_trwalychOperationCompleted = AddressOf Me.OnJK_pobierz_liste_srodkow_trwalychOperationCompleted
        End If
        ' The four values must stay in the same order as in the blocking call: _Kolumny, _Warunek,
        ' _Sortowanie, _KEY.
        Me.InvokeAsync("JK_pobierz_liste_srodkow_trwalych", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY}, Me.JK_pobierz_liste_srodkow_trwalychOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_srodkow_trwalychOperationCompleted(ByVal arg As Object)
        ' Raising happens only when a handler is attached.
        If (Not (Me.JK_pobierz_liste_srodkow_trwalychCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Error and Cancelled are carried through unchanged for the subscriber to check.
            RaiseEvent JK_pobierz_liste_srodkow_trwalychCompleted(Me, New JK_pobierz_liste_srodkow_trwalychCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap-ws.example/wsdl/JK_pobierz_liste_dokumentow_srodka_trwalego_pagination", RequestNamespace:="http://soap-ws.example/wsdl/", ResponseNamespace:="http://soap-ws.example/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_dokumentow_srodka_trwalego_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Sends six values; _Od and _Ile are forwarded as the caller's strings without
        ' interpretation.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_dokumentow_srodka_trwalego_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' Returns the first reply element.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_dokumentow_srodka_trwalego_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        ' The token-less overload passes Nothing as userState.
        Me.JK_pobierz_liste_dokumentow_srodka_trwalego_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_dokumentow_srodka_trwalego_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' The delegate is created on first use and then reused.
        If (Me.JK_pobierz_liste_dokumentow_srodka_trwalego_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_dokumentow_srodka_trwalego_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_dokumentow_srodka_trwalego_paginationOperationCompleted
        End If
        ' Uses the same argument order as the blocking call above, so both paths send the same
        ' request.
        Me.InvokeAsync("JK_pobierz_liste_dokumentow_srodka_trwalego_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_dokumentow_srodka_trwalego_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_dokumentow_srodka_trwalego_paginationOperationCompleted(ByVal arg As Object)
        ' When the event has no handler, the completion is ignored.
        If (Not (Me.JK_pobierz_liste_dokumentow_srodka_trwalego_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Builds the typed args from the generic completion values and raises the event.
            RaiseEvent JK_pobierz_liste_dokumentow_srodka_trwalego_paginationCompleted(Me, New JK_pobierz_liste_dokumentow_srodka_trwalego_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap-ws.example/wsdl/JK_pobierz_liste_dokumentow_srodka_trwalego", RequestNamespace:="http://soap-ws.example/wsdl/", ResponseNamespace:="http://soap-ws.example/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_dokumentow_srodka_trwalego(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String) As String
        ' Four-value form of the call above, without the _Od and _Ile values.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_dokumentow_srodka_trwalego", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY})
        ' Returns element zero of the reply as a String.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_dokumentow_srodka_trwalegoAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        ' Forwards with userState Nothing.
        Me.JK_pobierz_liste_dokumentow_srodka_trwalegoAsync(_Kolumny, _Warunek, _Sortowanie, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_dokumentow_srodka_trwalegoAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String, ByVal userState As Object)
        ' The delegate is created lazily and shared by all calls to this operation.
        If (Me.JK_pobierz_liste_dokumentow_srodka_trwalegoOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_dokumentow_srodka_trwalegoOperationCompleted = AddressOf Me.OnJK_pobierz_liste_dokumentow_srodka_trwalegoOperationCompleted
        End If
        ' The argument order matches the blocking call.
        Me.InvokeAsync("JK_pobierz_liste_dokumentow_srodka_trwalego", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY}, Me.JK_pobierz_liste_dokumentow_srodka_trwalegoOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_dokumentow_srodka_trwalegoOperationCompleted(ByVal arg As Object)
        ' Raises the event only when at least one handler is attached.
        If (Not (Me.JK_pobierz_liste_dokumentow_srodka_trwalegoCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the results, error, cancellation flag and token through unchanged.
            RaiseEvent JK_pobierz_liste_dokumentow_srodka_trwalegoCompleted(Me, New JK_pobierz_liste_dokumentow_srodka_trwalegoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap-ws.example/wsdl/JK_pobierz_liste_wyposazenia_pagination", RequestNamespace:="http://soap-ws.example/wsdl/", ResponseNamespace:="http://soap-ws.example/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_wyposazenia_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Blocks until the reply arrives. For example, a call with _Od "0" and _Ile "50" sends
        ' those strings unchanged, after _Sortowanie and before _KEY.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_wyposazenia_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' Returns the first reply element.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_wyposazenia_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        ' Forwards with a Nothing token, so this call cannot be told apart from other token-less
        ' calls.
        Me.JK_pobierz_liste_wyposazenia_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_wyposazenia_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' The delegate is built on first use and then reused.
        If (Me.JK_pobierz_liste_wyposazenia_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_wyposazenia_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_wyposazenia_paginationOperationCompleted
        End If
        ' Six values are sent in the same order as in the blocking call.
        Me.InvokeAsync("JK_pobierz_liste_wyposazenia_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_wyposazenia_paginationOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_wyposazenia_paginationOperationCompleted(ByVal arg As Object)
        ' No handler means no notification, including for errors.
        If (Not (Me.JK_pobierz_liste_wyposazenia_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Wraps the completion data for this operation's event.
            RaiseEvent JK_pobierz_liste_wyposazenia_paginationCompleted(Me, New JK_pobierz_liste_wyposazenia_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://soap-ws.example/wsdl/JK_pobierz_liste_wyposazenia", RequestNamespace:="http://soap-ws.example/wsdl/", ResponseNamespace:="http://soap-ws.example/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_wyposazenia(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String) As String
        ' Four-value, non-paged form of the operation above.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_wyposazenia", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY})
        ' Returns the first reply element as a String.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_wyposazeniaAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String)
        ' Forwards with userState Nothing.
        Me.JK_pobierz_liste_wyposazeniaAsync(_Kolumny, _Warunek, _Sortowanie, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_wyposazeniaAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _KEY As String, ByVal userState As Object)
        ' The delegate is created lazily, once per client instance.
        If (Me.JK_pobierz_liste_wyposazeniaOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_wyposazeniaOperationCompleted = AddressOf Me.OnJK_pobierz_liste_wyposazeniaOperationCompleted
        End If
        ' The argument array keeps the same order as in the blocking call.
        Me.InvokeAsync("JK_pobierz_liste_wyposazenia", New Object() {_Kolumny, _Warunek, _Sortowanie, _KEY}, Me.JK_pobierz_liste_wyposazeniaOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_pobierz_liste_wyposazeniaOperationCompleted(ByVal arg As Object)
        ' Raises the event only when a handler is attached.
        If (Not (Me.JK_pobierz_liste_wyposazeniaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Passes the results, error, cancellation flag and token through to the typed args,
            ' and raises this operation's event.
            RaiseEvent JK_pobierz_liste_wyposazeniaCompleted(Me, New JK_pobierz_liste_wyposazeniaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
End Class
