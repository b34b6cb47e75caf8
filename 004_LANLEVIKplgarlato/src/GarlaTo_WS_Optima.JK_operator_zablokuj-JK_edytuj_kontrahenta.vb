Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class GarlaTo_WS_Optima
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_operator_zablokuj", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_operator_zablokuj(ByVal _Kod_Operatora As String, ByVal _KEY As String) As String
        ' Invoke finds the SOAP metadata by the method name passed as a string, so that string
        ' must match this method's name. The array is serialized by position against the parameter
        ' list, so its order must follow the signature. A SOAP fault from the service is thrown
        ' here as a SoapException, and nothing is returned.
        Dim results() As Object = Me.Invoke("JK_operator_zablokuj", New Object() {_Kod_Operatora, _KEY})
        ' With Wrapped style, the single return value is the first element of the result array.
        ' CType turns a Nothing element into a Nothing string rather than throwing.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' This overload passes no user state, so the completion event carries Nothing in UserState and
    ''' overlapping calls of this operation cannot be told apart by state.
    ''' </summary>
    Public Overloads Sub JK_operator_zablokujAsync(ByVal _Kod_Operatora As String, ByVal _KEY As String)
        Me.JK_operator_zablokujAsync(_Kod_Operatora, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Starts the call without blocking. userState comes back unchanged in the completion event
    ''' args, and it is the token the base class CancelAsync accepts to cancel this particular call.
    ''' </summary>
    Public Overloads Sub JK_operator_zablokujAsync(ByVal _Kod_Operatora As String, ByVal _KEY As String, ByVal userState As Object)
        ' The callback delegate is built on the first async call and kept in the field, so every
        ' later async call of this operation on this proxy reuses the same instance.
        If (Me.JK_operator_zablokujOperationCompleted Is Nothing) Then
            Me.JK_operator_zablokujOperationCompleted = AddressOf Me.OnJK_operator_zablokujOperationCompleted
        End If
        ' InvokeAsync returns at once. When the response or an error arrives, the base class calls
        ' the delegate with an InvokeCompletedEventArgs, posted to the synchronization context
        ' that was current when this method ran (for example a Windows Forms UI thread).
        Me.InvokeAsync("JK_operator_zablokuj", New Object() {_Kod_Operatora, _KEY}, Me.JK_operator_zablokujOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' arg is typed Object because the callback is a SendOrPostCallback. The cast below relies on
    ''' the base class passing an InvokeCompletedEventArgs.
    ''' </summary>
    Private Sub OnJK_operator_zablokujOperationCompleted(ByVal arg As Object)
        ' Tests the event's VB backing delegate, so no args object is built when nobody has
        ' subscribed.
        If (Not (Me.JK_operator_zablokujCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied across unchanged. Handlers should
            ' check Error and Cancelled before reading the result.
            RaiseEvent JK_operator_zablokujCompleted(Me, New JK_operator_zablokujCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same binding as JK_operator_zablokuj and the same pair of arguments. The operation name in
    ''' the attribute and in the Invoke string is the only thing that tells the two apart on the
    ''' wire.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_operator_odblokuj", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_operator_odblokuj(ByVal _Kod_Operatora As String, ByVal _KEY As String) As String
        ' Arguments go out as _Kod_Operatora then _KEY. Swapping them in the array would pair each
        ' value with the wrong element.
        Dim results() As Object = Me.Invoke("JK_operator_odblokuj", New Object() {_Kod_Operatora, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_operator_odblokujAsync(ByVal _Kod_Operatora As String, ByVal _KEY As String)
        Me.JK_operator_odblokujAsync(_Kod_Operatora, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Each operation keeps its own delegate field and event, so a JK_operator_zablokuj completion
    ''' never fires this event, even when both run at once on the same proxy.
    ''' </summary>
    Public Overloads Sub JK_operator_odblokujAsync(ByVal _Kod_Operatora As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_operator_odblokujOperationCompleted Is Nothing) Then
            Me.JK_operator_odblokujOperationCompleted = AddressOf Me.OnJK_operator_odblokujOperationCompleted
        End If
        Me.InvokeAsync("JK_operator_odblokuj", New Object() {_Kod_Operatora, _KEY}, Me.JK_operator_odblokujOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs on the context captured when JK_operator_odblokujAsync was called. An exception thrown
    ''' by a subscriber is not caught here.
    ''' </summary>
    Private Sub OnJK_operator_odblokujOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_operator_odblokujCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_operator_odblokujCompleted(Me, New JK_operator_odblokujCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Three-argument operation: _NazaBazy, _NazaBazyWzoru and _KEY travel as three sibling
    ''' elements inside the JK_dodaj_firme wrapper, in this order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_firme", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_firme(ByVal _NazaBazy As String, ByVal _NazaBazyWzoru As String, ByVal _KEY As String) As String
        ' Blocks the calling thread until the service replies, or until the proxy's Timeout
        ' expires, in which case a WebException is thrown instead.
        Dim results() As Object = Me.Invoke("JK_dodaj_firme", New Object() {_NazaBazy, _NazaBazyWzoru, _KEY})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as user state. Use the four-argument overload to tag the call for matching or
    ''' cancellation.
    ''' </summary>
    Public Overloads Sub JK_dodaj_firmeAsync(ByVal _NazaBazy As String, ByVal _NazaBazyWzoru As String, ByVal _KEY As String)
        Me.JK_dodaj_firmeAsync(_NazaBazy, _NazaBazyWzoru, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_dodaj_firmeAsync(ByVal _NazaBazy As String, ByVal _NazaBazyWzoru As String, ByVal _KEY As String, ByVal userState As Object)
        ' The check and the assignment are not synchronized, so two threads making their first
        ' call together may each create a delegate. Both point at the same handler, so the outcome
        ' is the same.
        If (Me.JK_dodaj_firmeOperationCompleted Is Nothing) Then
            Me.JK_dodaj_firmeOperationCompleted = AddressOf Me.OnJK_dodaj_firmeOperationCompleted
        End If
        Me.InvokeAsync("JK_dodaj_firme", New Object() {_NazaBazy, _NazaBazyWzoru, _KEY}, Me.JK_dodaj_firmeOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_firmeOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_firmeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' The result string reaches subscribers through JK_dodaj_firmeCompletedEventArgs,
            ' built from the same four values the base args carry.
            RaiseEvent JK_dodaj_firmeCompleted(Me, New JK_dodaj_firmeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The only operation here with a single argument: its wrapper element carries just _KEY.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_wykonaj_kopie_firmy", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_wykonaj_kopie_firmy(ByVal _KEY As String) As String
        ' Even a single argument must be passed in an array, because Invoke takes the parameters
        ' as an array matching the signature.
        Dim results() As Object = Me.Invoke("JK_wykonaj_kopie_firmy", New Object() {_KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_wykonaj_kopie_firmyAsync(ByVal _KEY As String)
        Me.JK_wykonaj_kopie_firmyAsync(_KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Results and errors of the async form reach the caller only through
    ''' JK_wykonaj_kopie_firmyCompleted. A caller that does not subscribe never sees them.
    ''' </summary>
    Public Overloads Sub JK_wykonaj_kopie_firmyAsync(ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_wykonaj_kopie_firmyOperationCompleted Is Nothing) Then
            Me.JK_wykonaj_kopie_firmyOperationCompleted = AddressOf Me.OnJK_wykonaj_kopie_firmyOperationCompleted
        End If
        Me.InvokeAsync("JK_wykonaj_kopie_firmy", New Object() {_KEY}, Me.JK_wykonaj_kopie_firmyOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_wykonaj_kopie_firmyOperationCompleted(ByVal arg As Object)
        ' With no subscriber the reply is dropped silently, including any Error it carries.
        If (Not (Me.JK_wykonaj_kopie_firmyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_wykonaj_kopie_firmyCompleted(Me, New JK_wykonaj_kopie_firmyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes _NazaBazy then _KEY. The base name is sent as an ordinary string, with no check on
    ''' this side.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_przywroc_kopie_firmy", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_przywroc_kopie_firmy(ByVal _NazaBazy As String, ByVal _KEY As String) As String
        ' For example, JK_przywroc_kopie_firmy("a", "k") sends two elements, "a" under _NazaBazy
        ' and "k" under _KEY, and returns the first element of the reply.
        Dim results() As Object = Me.Invoke("JK_przywroc_kopie_firmy", New Object() {_NazaBazy, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_przywroc_kopie_firmyAsync(ByVal _NazaBazy As String, ByVal _KEY As String)
        Me.JK_przywroc_kopie_firmyAsync(_NazaBazy, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_przywroc_kopie_firmyAsync(ByVal _NazaBazy As String, ByVal _KEY As String, ByVal userState As Object)
        ' Lazy creation of the delegate, shared by every async call of this operation on this
        ' proxy instance.
        If (Me.JK_przywroc_kopie_firmyOperationCompleted Is Nothing) Then
            Me.JK_przywroc_kopie_firmyOperationCompleted = AddressOf Me.OnJK_przywroc_kopie_firmyOperationCompleted
        End If
        Me.InvokeAsync("JK_przywroc_kopie_firmy", New Object() {_NazaBazy, _KEY}, Me.JK_przywroc_kopie_firmyOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_przywroc_kopie_firmyOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_przywroc_kopie_firmyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_przywroc_kopie_firmyCompleted(Me, New JK_przywroc_kopie_firmyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' _JSON is sent as a string element, so the XML serializer escapes characters such as &lt; or
    ''' &amp; inside it. The proxy neither parses nor validates the JSON.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_edytuj_pieczatke_firmy", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_edytuj_pieczatke_firmy(ByVal _JSON As String, ByVal _KEY As String) As String
        ' The JSON text is passed through as is. Its shape is whatever the service expects.
        Dim results() As Object = Me.Invoke("JK_edytuj_pieczatke_firmy", New Object() {_JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_edytuj_pieczatke_firmyAsync(ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_edytuj_pieczatke_firmyAsync(_JSON, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_edytuj_pieczatke_firmyAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        ' Same lazily created callback as the other operations, kept per proxy instance.
        If (Me.JK_edytuj_pieczatke_firmyOperationCompleted Is Nothing) Then
            Me.JK_edytuj_pieczatke_firmyOperationCompleted = AddressOf Me.OnJK_edytuj_pieczatke_firmyOperationCompleted
        End If
        Me.InvokeAsync("JK_edytuj_pieczatke_firmy", New Object() {_JSON, _KEY}, Me.JK_edytuj_pieczatke_firmyOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_edytuj_pieczatke_firmyOperationCompleted(ByVal arg As Object)
        ' The handler reads nothing from the response itself. It only forwards what the base class
        ' gathered.
        If (Not (Me.JK_edytuj_pieczatke_firmyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_edytuj_pieczatke_firmyCompleted(Me, New JK_edytuj_pieczatke_firmyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same argument shape as JK_edytuj_pieczatke_firmy and JK_dodaj_kontrahenta: a JSON string
    ''' followed by _KEY.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_kategorie", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_kategorie(ByVal _JSON As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_dodaj_kategorie", New Object() {_JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_dodaj_kategorieAsync(ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_dodaj_kategorieAsync(_JSON, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_dodaj_kategorieAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        ' The delegate field persists between calls, so after the first call this check is always
        ' false for this proxy.
        If (Me.JK_dodaj_kategorieOperationCompleted Is Nothing) Then
            Me.JK_dodaj_kategorieOperationCompleted = AddressOf Me.OnJK_dodaj_kategorieOperationCompleted
        End If
        Me.InvokeAsync("JK_dodaj_kategorie", New Object() {_JSON, _KEY}, Me.JK_dodaj_kategorieOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_kategorieOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_kategorieCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_dodaj_kategorieCompleted(Me, New JK_dodaj_kategorieCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' _Kat_KatID sits between _JSON and _KEY here, while JK_usun_kategorie puts it first. Each
    ''' operation's own order must be kept.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_edytuj_kategorie", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_edytuj_kategorie(ByVal _JSON As String, ByVal _Kat_KatID As String, ByVal _KEY As String) As String
        ' For example, JK_edytuj_kategorie("{}", "7", k) sends three elements in order: "{}" as
        ' _JSON, "7" as _Kat_KatID, and k as _KEY.
        Dim results() As Object = Me.Invoke("JK_edytuj_kategorie", New Object() {_JSON, _Kat_KatID, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_edytuj_kategorieAsync(ByVal _JSON As String, ByVal _Kat_KatID As String, ByVal _KEY As String)
        Me.JK_edytuj_kategorieAsync(_JSON, _Kat_KatID, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_edytuj_kategorieAsync(ByVal _JSON As String, ByVal _Kat_KatID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_edytuj_kategorieOperationCompleted Is Nothing) Then
            Me.JK_edytuj_kategorieOperationCompleted = AddressOf Me.OnJK_edytuj_kategorieOperationCompleted
        End If
        ' The array passed here must match the order used in the blocking call above, since both
        ' are serialized against the same method signature.
        Me.InvokeAsync("JK_edytuj_kategorie", New Object() {_JSON, _Kat_KatID, _KEY}, Me.JK_edytuj_kategorieOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_edytuj_kategorieOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_edytuj_kategorieCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_edytuj_kategorieCompleted(Me, New JK_edytuj_kategorieCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The identifier is a string on the wire, so a numeric id must be converted by the caller
    ''' before the call.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_kategorie", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_kategorie(ByVal _Kat_KatID As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_usun_kategorie", New Object() {_Kat_KatID, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_usun_kategorieAsync(ByVal _Kat_KatID As String, ByVal _KEY As String)
        Me.JK_usun_kategorieAsync(_Kat_KatID, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_usun_kategorieAsync(ByVal _Kat_KatID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_usun_kategorieOperationCompleted Is Nothing) Then
            Me.JK_usun_kategorieOperationCompleted = AddressOf Me.OnJK_usun_kategorieOperationCompleted
        End If
        ' Argument order is _Kat_KatID then _KEY, matching the signature of JK_usun_kategorie.
        Me.InvokeAsync("JK_usun_kategorie", New Object() {_Kat_KatID, _KEY}, Me.JK_usun_kategorieOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_usun_kategorieOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_kategorieCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_usun_kategorieCompleted(Me, New JK_usun_kategorieCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Returns the service's reply string. Its content is not interpreted by the proxy.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_kontrahenta", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_kontrahenta(ByVal _JSON As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_dodaj_kontrahenta", New Object() {_JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_dodaj_kontrahentaAsync(ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_dodaj_kontrahentaAsync(_JSON, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_dodaj_kontrahentaAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_kontrahentaOperationCompleted Is Nothing) Then
            Me.JK_dodaj_kontrahentaOperationCompleted = AddressOf Me.OnJK_dodaj_kontrahentaOperationCompleted
        End If
        ' userState is carried through InvokeAsync into the completion args unchanged.
        Me.InvokeAsync("JK_dodaj_kontrahenta", New Object() {_JSON, _KEY}, Me.JK_dodaj_kontrahentaOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_kontrahentaOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_kontrahentaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_dodaj_kontrahentaCompleted(Me, New JK_dodaj_kontrahentaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Declared as a Sub, so the wrapped response carries no return value. The blocking form
    ''' returns nothing, and only exceptions signal failure.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_JSON_dodaj_kontrahenta", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub JK_JSON_dodaj_kontrahenta(ByVal _JSON As String, ByVal _KEY As String)
        ' The result array from Invoke is discarded, since the operation defines no return
        ' element.
        Me.Invoke("JK_JSON_dodaj_kontrahenta", New Object() {_JSON, _KEY})
    End Sub
    
    Public Overloads Sub JK_JSON_dodaj_kontrahentaAsync(ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_JSON_dodaj_kontrahentaAsync(_JSON, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_JSON_dodaj_kontrahentaAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_JSON_dodaj_kontrahentaOperationCompleted Is Nothing) Then
            Me.JK_JSON_dodaj_kontrahentaOperationCompleted = AddressOf Me.OnJK_JSON_dodaj_kontrahentaOperationCompleted
        End If
        ' The same callback pattern applies even though no result will be delivered.
        Me.InvokeAsync("JK_JSON_dodaj_kontrahenta", New Object() {_JSON, _KEY}, Me.JK_JSON_dodaj_kontrahentaOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_JSON_dodaj_kontrahentaOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_JSON_dodaj_kontrahentaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Uses the plain AsyncCompletedEventArgs, which has no Results, because this operation
            ' yields no value. Only Error, Cancelled and UserState reach subscribers.
            RaiseEvent JK_JSON_dodaj_kontrahentaCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes _KnT_KnTID then _KEY, the same shape as JK_usun_kategorie.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_kontrahenta", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_kontrahenta(ByVal _KnT_KnTID As String, ByVal _KEY As String) As String
        ' As in every blocking call here, a transport failure or SOAP fault propagates to the
        ' caller as an exception.
        Dim results() As Object = Me.Invoke("JK_usun_kontrahenta", New Object() {_KnT_KnTID, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_usun_kontrahentaAsync(ByVal _KnT_KnTID As String, ByVal _KEY As String)
        Me.JK_usun_kontrahentaAsync(_KnT_KnTID, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_usun_kontrahentaAsync(ByVal _KnT_KnTID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_usun_kontrahentaOperationCompleted Is Nothing) Then
            Me.JK_usun_kontrahentaOperationCompleted = AddressOf Me.OnJK_usun_kontrahentaOperationCompleted
        End If
        Me.InvokeAsync("JK_usun_kontrahenta", New Object() {_KnT_KnTID, _KEY}, Me.JK_usun_kontrahentaOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_usun_kontrahentaOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_kontrahentaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_usun_kontrahentaCompleted(Me, New JK_usun_kontrahentaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The argument order _JSON, _KnT_KnTID, _KEY mirrors JK_edytuj_kategorie.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_edytuj_kontrahenta", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_edytuj_kontrahenta(ByVal _JSON As String, ByVal _KnT_KnTID As String, ByVal _KEY As String) As String
        ' For example, JK_edytuj_kontrahenta(j, "15", k) sends j, "15" and k as _JSON, _KnT_KnTID
        ' and _KEY, in that order.
        Dim results() As Object = Me.Invoke("JK_edytuj_kontrahenta", New Object() {_JSON, _KnT_KnTID, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_edytuj_kontrahentaAsync(ByVal _JSON As String, ByVal _KnT_KnTID As String, ByVal _KEY As String)
        Me.JK_edytuj_kontrahentaAsync(_JSON, _KnT_KnTID, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_edytuj_kontrahentaAsync(ByVal _JSON As String, ByVal _KnT_KnTID As String, ByVal _KEY As String, ByVal userState As Object)
        ' The callback delegate is created on the first async call and reused afterwards, as for
        ' the other operations.
        If (Me.JK_edytuj_kontrahentaOperationCompleted Is Nothing) Then
            Me.JK_edytuj_kontrahentaOperationCompleted = AddressOf Me.OnJK_edytuj_kontrahentaOperationCompleted
        End If
        ' The array order must match the blocking JK_edytuj_kontrahenta call, since both are
        ' serialized against the same signature.
        Me.InvokeAsync("JK_edytuj_kontrahenta", New Object() {_JSON, _KnT_KnTID, _KEY}, Me.JK_edytuj_kontrahentaOperationCompleted, userState)
    End Sub
    
End Class
