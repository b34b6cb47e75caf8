' Wraps a set of remote SOAP operations so callers can run each one either blocking or through an
' event. Every operation has the same shape. A public function packs its string arguments, in
' declared order, into an object array and hands it to the inherited Invoke, which serializes a
' wrapped literal request, sends it and returns the response parts; the first part is cast to
' String and returned. Two Async overloads pass the same array to InvokeAsync along with a
' per-operation callback delegate that is created on first use and cached in an instance field.
' When the call finishes, that callback repackages the outcome into operation-specific args and
' raises the matching Completed event, but only if a handler is attached.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Partial Public Class GarlaTo_WS_Optima
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' The first attribute argument is sent as the SOAPAction header. With Wrapped style, the
    ''' parameters become child elements of a wrapper element named after this method in the request
    ''' namespace. Literal use writes them without SOAP encoding type attributes. Renaming this
    ''' method or any of its parameters therefore changes the message the server receives.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_nieobecnosc", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_nieobecnosc(ByVal _PNB_PnbId As String, ByVal _KEY As String) As String
        ' Invoke finds this method by the string name and reflects over its attribute and
        ' parameter list. The string must equal the method name, and the array must hold the
        ' values in the same order as the parameters. A SOAP fault returned by the server surfaces
        ' here as a SoapException, not as a return value.
        Dim results() As Object = Me.Invoke("JK_usun_nieobecnosc", New Object() {_PNB_PnbId, _KEY})
        ' The response carries one part, the String result, so element 0 holds it. Under Option
        ' Strict Off this CType is a runtime conversion of that Object, and a Nothing element
        ' becomes Nothing for the caller.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState, so the completion args carry no caller token, and a handler
    ''' cannot tell this call apart from other untokened calls of the same operation.
    ''' </summary>
    Public Overloads Sub JK_usun_nieobecnoscAsync(ByVal _PNB_PnbId As String, ByVal _KEY As String)
        Me.JK_usun_nieobecnoscAsync(_PNB_PnbId, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Returns at once; the result arrives later through JK_usun_nieobecnoscCompleted. userState
    ''' comes back unchanged in the event args' UserState and is the token that CancelAsync takes to
    ''' cancel this particular call.
    ''' </summary>
    Public Overloads Sub JK_usun_nieobecnoscAsync(ByVal _PNB_PnbId As String, ByVal _KEY As String, ByVal userState As Object)
        ' The delegate is built on the first async call and reused afterwards, so later calls
        ' allocate no new delegate and every call of this operation shares one callback.
        If (Me.JK_usun_nieobecnoscOperationCompleted Is Nothing) Then
            Me.JK_usun_nieobecnoscOperationCompleted = AddressOf Me.OnJK_usun_nieobecnoscOperationCompleted
        End If
        ' Uses the same name string and argument order as the blocking call. The base class runs
        ' the request in the background and later posts the cached callback, with an
        ' InvokeCompletedEventArgs, through the synchronization context that was current when this
        ' line ran, for example a UI thread.
        Me.InvokeAsync("JK_usun_nieobecnosc", New Object() {_PNB_PnbId, _KEY}, Me.JK_usun_nieobecnoscOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs once per finished async call of this operation; arg is typed Object only because the
    ''' method serves as a SendOrPostCallback target.
    ''' </summary>
    Private Sub OnJK_usun_nieobecnoscOperationCompleted(ByVal arg As Object)
        ' JK_usun_nieobecnoscCompletedEvent is the hidden backing field VB creates for the event,
        ' so this test is true only when a handler is subscribed. With no handler, the result, any
        ' error and the cancelled flag are dropped silently.
        If (Not (Me.JK_usun_nieobecnoscCompletedEvent) Is Nothing) Then
            ' The cast holds because InvokeAsync passes an InvokeCompletedEventArgs to the
            ' completion callback.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied into an args object specific to
            ' this operation, so handlers of different operations receive the same outcome data in
            ' distinct types.
            RaiseEvent JK_usun_nieobecnoscCompleted(Me, New JK_usun_nieobecnoscCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Uses the same binding as the removal call above, but this wrapper carries three children,
    ''' _JSON, _PNB_PnbId and _KEY, in that order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_edytuj_nieobecnosc", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_edytuj_nieobecnosc(ByVal _JSON As String, ByVal _PNB_PnbId As String, ByVal _KEY As String) As String
        ' _JSON travels as an opaque string: nothing here parses or checks it, and the XML
        ' serializer only escapes characters such as ampersand and angle brackets in the element
        ' text.
        Dim results() As Object = Me.Invoke("JK_edytuj_nieobecnosc", New Object() {_JSON, _PNB_PnbId, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_edytuj_nieobecnoscAsync(ByVal _JSON As String, ByVal _PNB_PnbId As String, ByVal _KEY As String)
        Me.JK_edytuj_nieobecnoscAsync(_JSON, _PNB_PnbId, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' The JSON body comes before the identifier here, unlike the removal call, and the array below
    ''' must keep exactly that order.
    ''' </summary>
    Public Overloads Sub JK_edytuj_nieobecnoscAsync(ByVal _JSON As String, ByVal _PNB_PnbId As String, ByVal _KEY As String, ByVal userState As Object)
        ' Each operation has its own cached delegate field, so the completion of this call never
        ' reaches another operation's event.
        If (Me.JK_edytuj_nieobecnoscOperationCompleted Is Nothing) Then
            Me.JK_edytuj_nieobecnoscOperationCompleted = AddressOf Me.OnJK_edytuj_nieobecnoscOperationCompleted
        End If
        Me.InvokeAsync("JK_edytuj_nieobecnosc", New Object() {_JSON, _PNB_PnbId, _KEY}, Me.JK_edytuj_nieobecnoscOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_edytuj_nieobecnoscOperationCompleted(ByVal arg As Object)
        ' Handlers attached after the call was started still receive this result, because the
        ' check runs only at completion time.
        If (Not (Me.JK_edytuj_nieobecnoscCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_edytuj_nieobecnoscCompleted(Me, New JK_edytuj_nieobecnoscCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same wrapped literal binding; the single identifier plus _KEY make a two-child request
    ''' element.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_ksieguj_liste_plac_do_KPiR", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_ksieguj_liste_plac_do_KPiR(ByVal _LPL_LplId As String, ByVal _KEY As String) As String
        ' For example, JK_ksieguj_liste_plac_do_KPiR("7", key) builds {"7", key} and sends
        ' _LPL_LplId with text 7 followed by _KEY. The identifier is a string, so no numeric check
        ' happens on this side.
        Dim results() As Object = Me.Invoke("JK_ksieguj_liste_plac_do_KPiR", New Object() {_LPL_LplId, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_ksieguj_liste_plac_do_KPiRAsync(ByVal _LPL_LplId As String, ByVal _KEY As String)
        Me.JK_ksieguj_liste_plac_do_KPiRAsync(_LPL_LplId, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_ksieguj_liste_plac_do_KPiRAsync(ByVal _LPL_LplId As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_ksieguj_liste_plac_do_KPiROperationCompleted Is Nothing) Then
            Me.JK_ksieguj_liste_plac_do_KPiROperationCompleted = AddressOf Me.OnJK_ksieguj_liste_plac_do_KPiROperationCompleted
        End If
        ' A result or fault for this operation comes back only through the event raised by the
        ' handler below; InvokeAsync itself raises no exception for a server fault.
        Me.InvokeAsync("JK_ksieguj_liste_plac_do_KPiR", New Object() {_LPL_LplId, _KEY}, Me.JK_ksieguj_liste_plac_do_KPiROperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_ksieguj_liste_plac_do_KPiROperationCompleted(ByVal arg As Object)
        ' Any error, including a SOAP fault, reaches handlers in the args' Error property, so they
        ' should inspect Error and Cancelled before reading the result.
        If (Not (Me.JK_ksieguj_liste_plac_do_KPiRCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_ksieguj_liste_plac_do_KPiRCompleted(Me, New JK_ksieguj_liste_plac_do_KPiRCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes only the JSON body and _KEY, with no identifier parameter.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_dodatki_per_pracownik", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_dodatki_per_pracownik(ByVal _JSON As String, ByVal _KEY As String) As String
        ' If _JSON is Nothing, the array element is Nothing and the serializer omits the value or
        ' marks it nil instead of sending an empty string.
        Dim results() As Object = Me.Invoke("JK_dodaj_dodatki_per_pracownik", New Object() {_JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_dodaj_dodatki_per_pracownikAsync(ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_dodaj_dodatki_per_pracownikAsync(_JSON, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_dodaj_dodatki_per_pracownikAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_dodatki_per_pracownikOperationCompleted Is Nothing) Then
            Me.JK_dodaj_dodatki_per_pracownikOperationCompleted = AddressOf Me.OnJK_dodaj_dodatki_per_pracownikOperationCompleted
        End If
        Me.InvokeAsync("JK_dodaj_dodatki_per_pracownik", New Object() {_JSON, _KEY}, Me.JK_dodaj_dodatki_per_pracownikOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_dodatki_per_pracownikOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_dodatki_per_pracownikCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_dodaj_dodatki_per_pracownikCompleted(Me, New JK_dodaj_dodatki_per_pracownikCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Here the identifier comes before the JSON, the reverse of JK_edytuj_nieobecnosc and
    ''' JK_edytuj_srodek_trwaly. Because every parameter is a String, a swapped pair still compiles
    ''' and is sent as written.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_edytuj_dodatek_per_pracownik", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_edytuj_dodatek_per_pracownik(ByVal _DOH_DohId As String, ByVal _JSON As String, ByVal _KEY As String) As String
        ' The values must follow the declared parameter order _DOH_DohId, _JSON, _KEY, since
        ' Invoke matches array positions to parameters and not names.
        Dim results() As Object = Me.Invoke("JK_edytuj_dodatek_per_pracownik", New Object() {_DOH_DohId, _JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_edytuj_dodatek_per_pracownikAsync(ByVal _DOH_DohId As String, ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_edytuj_dodatek_per_pracownikAsync(_DOH_DohId, _JSON, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_edytuj_dodatek_per_pracownikAsync(ByVal _DOH_DohId As String, ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_edytuj_dodatek_per_pracownikOperationCompleted Is Nothing) Then
            Me.JK_edytuj_dodatek_per_pracownikOperationCompleted = AddressOf Me.OnJK_edytuj_dodatek_per_pracownikOperationCompleted
        End If
        Me.InvokeAsync("JK_edytuj_dodatek_per_pracownik", New Object() {_DOH_DohId, _JSON, _KEY}, Me.JK_edytuj_dodatek_per_pracownikOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_edytuj_dodatek_per_pracownikOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_edytuj_dodatek_per_pracownikCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_edytuj_dodatek_per_pracownikCompleted(Me, New JK_edytuj_dodatek_per_pracownikCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_dodatek_per_pracownik", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_dodatek_per_pracownik(ByVal _DOH_DohId As String, ByVal _KEY As String) As String
        ' Shares the _DOH_DohId parameter name with the edit call above, so both wrappers carry an
        ' identically named element.
        Dim results() As Object = Me.Invoke("JK_usun_dodatek_per_pracownik", New Object() {_DOH_DohId, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_usun_dodatek_per_pracownikAsync(ByVal _DOH_DohId As String, ByVal _KEY As String)
        Me.JK_usun_dodatek_per_pracownikAsync(_DOH_DohId, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_usun_dodatek_per_pracownikAsync(ByVal _DOH_DohId As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_usun_dodatek_per_pracownikOperationCompleted Is Nothing) Then
            Me.JK_usun_dodatek_per_pracownikOperationCompleted = AddressOf Me.OnJK_usun_dodatek_per_pracownikOperationCompleted
        End If
        ' Concurrent calls of this operation share one callback, and only userState distinguishes
        ' their completions.
        Me.InvokeAsync("JK_usun_dodatek_per_pracownik", New Object() {_DOH_DohId, _KEY}, Me.JK_usun_dodatek_per_pracownikOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_usun_dodatek_per_pracownikOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_dodatek_per_pracownikCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_usun_dodatek_per_pracownikCompleted(Me, New JK_usun_dodatek_per_pracownikCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes two identifiers, _PLN_PraId then _PLN_PlnId, and no JSON body.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_przelicz_limity_pracownika", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_przelicz_limity_pracownika(ByVal _PLN_PraId As String, ByVal _PLN_PlnId As String, ByVal _KEY As String) As String
        ' The order here is PraId, then PlnId. JK_usun_limit_pracownika and
        ' JK_edytuj_limit_pracownika take the same two identifiers in the opposite order, and
        ' because both are strings a mix-up compiles cleanly and is sent as given.
        Dim results() As Object = Me.Invoke("JK_przelicz_limity_pracownika", New Object() {_PLN_PraId, _PLN_PlnId, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_przelicz_limity_pracownikaAsync(ByVal _PLN_PraId As String, ByVal _PLN_PlnId As String, ByVal _KEY As String)
        Me.JK_przelicz_limity_pracownikaAsync(_PLN_PraId, _PLN_PlnId, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_przelicz_limity_pracownikaAsync(ByVal _PLN_PraId As String, ByVal _PLN_PlnId As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_przelicz_limity_pracownikaOperationCompleted Is Nothing) Then
            Me.JK_przelicz_limity_pracownikaOperationCompleted = AddressOf Me.OnJK_przelicz_limity_pracownikaOperationCompleted
        End If
        ' The argument order in this array must match the blocking call's order above, because
        ' both reach the server through the same reflected method description.
        Me.InvokeAsync("JK_przelicz_limity_pracownika", New Object() {_PLN_PraId, _PLN_PlnId, _KEY}, Me.JK_przelicz_limity_pracownikaOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_przelicz_limity_pracownikaOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_przelicz_limity_pracownikaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_przelicz_limity_pracownikaCompleted(Me, New JK_przelicz_limity_pracownikaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The parameter is spelled _PLN_PraID, with a capital D. With wrapped style it becomes the
    ''' element name, and XML names are case-sensitive, so it differs on the wire from _PLN_PraId
    ''' used by the other operations.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_limit_pracownika", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_limit_pracownika(ByVal _PLN_PraID As String, ByVal _JSON As String, ByVal _KEY As String) As String
        ' The name string and the array passed to Invoke both follow the capital-D parameter;
        ' renaming it to match the other operations would change the element the server reads.
        Dim results() As Object = Me.Invoke("JK_dodaj_limit_pracownika", New Object() {_PLN_PraID, _JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_dodaj_limit_pracownikaAsync(ByVal _PLN_PraID As String, ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_dodaj_limit_pracownikaAsync(_PLN_PraID, _JSON, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_dodaj_limit_pracownikaAsync(ByVal _PLN_PraID As String, ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_limit_pracownikaOperationCompleted Is Nothing) Then
            Me.JK_dodaj_limit_pracownikaOperationCompleted = AddressOf Me.OnJK_dodaj_limit_pracownikaOperationCompleted
        End If
        Me.InvokeAsync("JK_dodaj_limit_pracownika", New Object() {_PLN_PraID, _JSON, _KEY}, Me.JK_dodaj_limit_pracownikaOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_limit_pracownikaOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_limit_pracownikaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_dodaj_limit_pracownikaCompleted(Me, New JK_dodaj_limit_pracownikaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Puts _PLN_PlnId first, then _PLN_PraId, the reverse of the recalculation operation.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_limit_pracownika", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_limit_pracownika(ByVal _PLN_PlnId As String, ByVal _PLN_PraId As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_usun_limit_pracownika", New Object() {_PLN_PlnId, _PLN_PraId, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_usun_limit_pracownikaAsync(ByVal _PLN_PlnId As String, ByVal _PLN_PraId As String, ByVal _KEY As String)
        Me.JK_usun_limit_pracownikaAsync(_PLN_PlnId, _PLN_PraId, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_usun_limit_pracownikaAsync(ByVal _PLN_PlnId As String, ByVal _PLN_PraId As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_usun_limit_pracownikaOperationCompleted Is Nothing) Then
            Me.JK_usun_limit_pracownikaOperationCompleted = AddressOf Me.OnJK_usun_limit_pracownikaOperationCompleted
        End If
        Me.InvokeAsync("JK_usun_limit_pracownika", New Object() {_PLN_PlnId, _PLN_PraId, _KEY}, Me.JK_usun_limit_pracownikaOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_usun_limit_pracownikaOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_limit_pracownikaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_usun_limit_pracownikaCompleted(Me, New JK_usun_limit_pracownikaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Carries four values, more than any other operation here: PlnId, PraId, the JSON body, and
    ''' then _KEY.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_edytuj_limit_pracownika", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_edytuj_limit_pracownika(ByVal _PLN_PlnId As String, ByVal _PLN_PraId As String, ByVal _JSON As String, ByVal _KEY As String) As String
        ' Worked order: JK_edytuj_limit_pracownika("3", "9", json, key) builds {"3", "9", json,
        ' key}, so the server receives _PLN_PlnId 3 and _PLN_PraId 9.
        Dim results() As Object = Me.Invoke("JK_edytuj_limit_pracownika", New Object() {_PLN_PlnId, _PLN_PraId, _JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_edytuj_limit_pracownikaAsync(ByVal _PLN_PlnId As String, ByVal _PLN_PraId As String, ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_edytuj_limit_pracownikaAsync(_PLN_PlnId, _PLN_PraId, _JSON, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' userState is the fifth parameter and goes to InvokeAsync separately, never into the request
    ''' array, so it is never sent to the server.
    ''' </summary>
    Public Overloads Sub JK_edytuj_limit_pracownikaAsync(ByVal _PLN_PlnId As String, ByVal _PLN_PraId As String, ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_edytuj_limit_pracownikaOperationCompleted Is Nothing) Then
            Me.JK_edytuj_limit_pracownikaOperationCompleted = AddressOf Me.OnJK_edytuj_limit_pracownikaOperationCompleted
        End If
        Me.InvokeAsync("JK_edytuj_limit_pracownika", New Object() {_PLN_PlnId, _PLN_PraId, _JSON, _KEY}, Me.JK_edytuj_limit_pracownikaOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_edytuj_limit_pracownikaOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_edytuj_limit_pracownikaCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_edytuj_limit_pracownikaCompleted(Me, New JK_edytuj_limit_pracownikaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes only the JSON body and _KEY, the same shape as JK_dodaj_dodatki_per_pracownik.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_srodek_trwaly", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_srodek_trwaly(ByVal _JSON As String, ByVal _KEY As String) As String
        Dim results() As Object = Me.Invoke("JK_dodaj_srodek_trwaly", New Object() {_JSON, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_dodaj_srodek_trwalyAsync(ByVal _JSON As String, ByVal _KEY As String)
        Me.JK_dodaj_srodek_trwalyAsync(_JSON, _KEY, Nothing)
    End Sub
    
    Public Overloads Sub JK_dodaj_srodek_trwalyAsync(ByVal _JSON As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_dodaj_srodek_trwalyOperationCompleted Is Nothing) Then
            Me.JK_dodaj_srodek_trwalyOperationCompleted = AddressOf Me.OnJK_dodaj_srodek_trwalyOperationCompleted
        End If
        ' A fresh object array is built for each call, so no request state is shared between
        ' overlapping async calls apart from the cached delegate.
        Me.InvokeAsync("JK_dodaj_srodek_trwaly", New Object() {_JSON, _KEY}, Me.JK_dodaj_srodek_trwalyOperationCompleted, userState)
    End Sub
    
    Private Sub OnJK_dodaj_srodek_trwalyOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_srodek_trwalyCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_dodaj_srodek_trwalyCompleted(Me, New JK_dodaj_srodek_trwalyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' The JSON body comes first and the _SrT_SrTID identifier second, the same order as
    ''' JK_edytuj_nieobecnosc.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_edytuj_srodek_trwaly", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_edytuj_srodek_trwaly(ByVal _JSON As String, ByVal _SrT_SrTID As String, ByVal _KEY As String) As String
        ' Like every blocking call here, this waits on the HTTP round trip and throws if the
        ' request fails, times out or returns a fault.
        Dim results() As Object = Me.Invoke("JK_edytuj_srodek_trwaly", New Object() {_JSON, _SrT_SrTID, _KEY})
        Return CType(results(0),String)
    End Function
    
    Public Overloads Sub JK_edytuj_srodek_trwalyAsync(ByVal _JSON As String, ByVal _SrT_SrTID As String, ByVal _KEY As String)
        Me.JK_edytuj_srodek_trwalyAsync(_JSON, _SrT_SrTID, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Follows the same cache-then-invoke sequence as the other operations. The delegate field must
    ''' be set before InvokeAsync so that a completion callback exists when the call finishes.
    ''' </summary>
    Public Overloads Sub JK_edytuj_srodek_trwalyAsync(ByVal _JSON As String, ByVal _SrT_SrTID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_edytuj_srodek_trwalyOperationCompleted Is Nothing) Then
            Me.JK_edytuj_srodek_trwalyOperationCompleted = AddressOf Me.OnJK_edytuj_srodek_trwalyOperationCompleted
        End If
        Me.InvokeAsync("JK_edytuj_srodek_trwaly", New Object() {_JSON, _SrT_SrTID, _KEY}, Me.JK_edytuj_srodek_trwalyOperationCompleted, userState)
    End Sub
    
End Class
