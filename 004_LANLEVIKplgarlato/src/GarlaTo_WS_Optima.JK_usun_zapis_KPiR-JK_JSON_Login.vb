' Wraps a set of remote SOAP operations so each can be run either blocking or asynchronously
' through the base SoapHttpClientProtocol. Most operations come as a blocking function, a pair of
' Async overloads and a private completion handler. The function hands its string arguments, in
' declared order, to Invoke and casts the first returned value to String. The shorter Async
' overload forwards Nothing as userState, and the longer one lazily creates a callback delegate
' and passes it to InvokeAsync. The handler repackages the base class's InvokeCompletedEventArgs
' into an operation-specific Completed event, and the per-operation callback fields and events are
' the only state these methods share.
Option Strict Off
Option Explicit On



Partial Public Class GarlaTo_WS_Optima
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Runs when the asynchronous call finishes, with arg being the InvokeCompletedEventArgs that
    ''' InvokeAsync supplies. The base class routes it through the AsyncOperation it created, so it
    ''' normally runs on the synchronization context that was current when the Async method was
    ''' called, such as a UI thread. The hidden event backing field is tested first so no event-args
    ''' object is built when nobody has subscribed.
    ''' </summary>
    Private Sub OnJK_dodaj_zapis_KPiROperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_zapis_KPiRCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState are copied unchanged, so a failed call
            ' reaches subscribers with Error set rather than as an exception thrown here.
            RaiseEvent JK_dodaj_zapis_KPiRCompleted(Me, New JK_dodaj_zapis_KPiRCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_zapis_KPiR", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_zapis_KPiR(ByVal _KPR_KPRID As String, ByVal _KEY As String) As String
        ' Invoke looks up this proxy method's SOAP metadata by the name given, so the string must
        ' equal this method's own name and the array must follow its parameter order. A server
        ' fault surfaces as an exception thrown from this call.
        Dim results() As Object = Me.Invoke("JK_usun_zapis_KPiR", New Object() {_KPR_KPRID, _KEY})
        ' The wrapped response carries a single return value at index 0. If that slot is Nothing,
        ' CType yields Nothing, so callers may receive Nothing instead of a string.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_usun_zapis_KPiRAsync(ByVal _KPR_KPRID As String, ByVal _KEY As String)
        ' Passing Nothing as userState leaves no token to single this call out later, for example
        ' with CancelAsync, which matches outstanding operations by their userState.
        Me.JK_usun_zapis_KPiRAsync(_KPR_KPRID, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_usun_zapis_KPiRAsync(ByVal _KPR_KPRID As String, ByVal _KEY As String, ByVal userState As Object)
        ' The delegate is created on the first asynchronous call and kept in the field, so later
        ' calls reuse the same SendOrPostCallback instead of allocating a new one each time.
        If (Me.JK_usun_zapis_KPiROperationCompleted Is Nothing) Then
            Me.JK_usun_zapis_KPiROperationCompleted = AddressOf Me.OnJK_usun_zapis_KPiROperationCompleted
        End If
        ' Returns at once. The outcome arrives only through the completion handler, and the
        ' argument order here must match the synchronous method named by the string.
        Me.InvokeAsync("JK_usun_zapis_KPiR", New Object() {_KPR_KPRID, _KEY}, Me.JK_usun_zapis_KPiROperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The cast relies on InvokeAsync passing InvokeCompletedEventArgs. Subscribers should check
    ''' Error and Cancelled before trusting Results, because a failed or cancelled call still raises
    ''' this event.
    ''' </summary>
    Private Sub OnJK_usun_zapis_KPiROperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_zapis_KPiRCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_usun_zapis_KPiRCompleted(Me, New JK_usun_zapis_KPiRCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_dodaj_dekret_KH", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_dodaj_dekret_KH(ByVal _Acc_OObId As String, ByVal _JSON_Nag As String, ByVal _JSON_Elem As String, ByVal _KEY As String) As String
        ' Four strings go out in this order. Two of them are named as JSON, but nothing here
        ' parses or checks them, so the text is serialized exactly as the caller built it.
        Dim results() As Object = Me.Invoke("JK_dodaj_dekret_KH", New Object() {_Acc_OObId, _JSON_Nag, _JSON_Elem, _KEY})
        ' As with the other functions, only index 0 of the result array is read and converted to
        ' String.
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_dekret_KHAsync(ByVal _Acc_OObId As String, ByVal _JSON_Nag As String, ByVal _JSON_Elem As String, ByVal _KEY As String)
        ' Convenience overload with no correlation token. If the caller needs to tell several
        ' outstanding calls apart in the Completed event, it should use the overload that takes
        ' userState instead.
        Me.JK_dodaj_dekret_KHAsync(_Acc_OObId, _JSON_Nag, _JSON_Elem, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_dodaj_dekret_KHAsync(ByVal _Acc_OObId As String, ByVal _JSON_Nag As String, ByVal _JSON_Elem As String, ByVal _KEY As String, ByVal userState As Object)
        ' Lazily wires the completion handler once per proxy instance. Later calls reuse the same
        ' delegate stored in the field.
        If (Me.JK_dodaj_dekret_KHOperationCompleted Is Nothing) Then
            Me.JK_dodaj_dekret_KHOperationCompleted = AddressOf Me.OnJK_dodaj_dekret_KHOperationCompleted
        End If
        ' The argument array repeats the four parameters in signature order. Swapping the two JSON
        ' strings would still compile, because both are String, but it would send each one in the
        ' other's element.
        Me.InvokeAsync("JK_dodaj_dekret_KH", New Object() {_Acc_OObId, _JSON_Nag, _JSON_Elem, _KEY}, Me.JK_dodaj_dekret_KHOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Forwards the base class's completion data into this operation's own event, and skips the
    ''' work when the event has no handlers.
    ''' </summary>
    Private Sub OnJK_dodaj_dekret_KHOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_dodaj_dekret_KHCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_dodaj_dekret_KHCompleted(Me, New JK_dodaj_dekret_KHCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_dekret_KH", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_dekret_KH(ByVal _DeN_DeNId As String, ByVal _KEY As String) As String
        ' Two-argument request: an identifier string followed by _KEY, mapped by position onto the
        ' method's parameters.
        Dim results() As Object = Me.Invoke("JK_usun_dekret_KH", New Object() {_DeN_DeNId, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_usun_dekret_KHAsync(ByVal _DeN_DeNId As String, ByVal _KEY As String)
        ' Delegates to the userState overload with Nothing, so completion handlers see Nothing in
        ' UserState for calls started this way.
        Me.JK_usun_dekret_KHAsync(_DeN_DeNId, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_usun_dekret_KHAsync(ByVal _DeN_DeNId As String, ByVal _KEY As String, ByVal userState As Object)
        ' The callback field is checked for Nothing so the handler is bound only on the first
        ' asynchronous use.
        If (Me.JK_usun_dekret_KHOperationCompleted Is Nothing) Then
            Me.JK_usun_dekret_KHOperationCompleted = AddressOf Me.OnJK_usun_dekret_KHOperationCompleted
        End If
        ' The same two values as the blocking call, in the same order. userState is handed to the
        ' base class untouched and comes back in the completion event.
        Me.InvokeAsync("JK_usun_dekret_KH", New Object() {_DeN_DeNId, _KEY}, Me.JK_usun_dekret_KHOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Builds the typed event args only when a subscriber exists. Otherwise the completed call's
    ''' results are dropped.
    ''' </summary>
    Private Sub OnJK_usun_dekret_KHOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_dekret_KHCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_usun_dekret_KHCompleted(Me, New JK_usun_dekret_KHCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_przelicz_Zestawienie_KH", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_przelicz_Zestawienie_KH(ByVal _ZKN_ZKNId As String, ByVal _KEY As String) As String
        ' The identifier and _KEY are sent as strings. No numeric validation happens here, so an
        ' ill-formed identifier is only rejected, if ever, on the remote side.
        Dim results() As Object = Me.Invoke("JK_przelicz_Zestawienie_KH", New Object() {_ZKN_ZKNId, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_przelicz_Zestawienie_KHAsync(ByVal _ZKN_ZKNId As String, ByVal _KEY As String)
        ' Short form of the asynchronous call, with Nothing as userState.
        Me.JK_przelicz_Zestawienie_KHAsync(_ZKN_ZKNId, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_przelicz_Zestawienie_KHAsync(ByVal _ZKN_ZKNId As String, ByVal _KEY As String, ByVal userState As Object)
        ' The first asynchronous call binds the handler, and every later call reuses the stored
        ' delegate.
        If (Me.JK_przelicz_Zestawienie_KHOperationCompleted Is Nothing) Then
            Me.JK_przelicz_Zestawienie_KHOperationCompleted = AddressOf Me.OnJK_przelicz_Zestawienie_KHOperationCompleted
        End If
        ' Both the operation name string and the argument order must stay in step with the
        ' synchronous function that declares this operation.
        Me.InvokeAsync("JK_przelicz_Zestawienie_KH", New Object() {_ZKN_ZKNId, _KEY}, Me.JK_przelicz_Zestawienie_KHOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Repackages the completion data for this operation's subscribers.
    ''' </summary>
    Private Sub OnJK_przelicz_Zestawienie_KHOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_przelicz_Zestawienie_KHCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_przelicz_Zestawienie_KHCompleted(Me, New JK_przelicz_Zestawienie_KHCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_Deklaracja_Zablokuj", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_Deklaracja_Zablokuj(ByVal _DkN_DkNID As String, ByVal _Zablokuj As String, ByVal _KEY As String) As String
        ' _Zablokuj travels as a string rather than a Boolean, so whatever text the caller passes
        ' is serialized as is and its meaning is decided by the service.
        Dim results() As Object = Me.Invoke("JK_Deklaracja_Zablokuj", New Object() {_DkN_DkNID, _Zablokuj, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_Deklaracja_ZablokujAsync(ByVal _DkN_DkNID As String, ByVal _Zablokuj As String, ByVal _KEY As String)
        ' Forwards all three arguments plus Nothing as userState.
        Me.JK_Deklaracja_ZablokujAsync(_DkN_DkNID, _Zablokuj, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_Deklaracja_ZablokujAsync(ByVal _DkN_DkNID As String, ByVal _Zablokuj As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_Deklaracja_ZablokujOperationCompleted Is Nothing) Then
            Me.JK_Deklaracja_ZablokujOperationCompleted = AddressOf Me.OnJK_Deklaracja_ZablokujOperationCompleted
        End If
        ' Three-element argument array, in the same order as the blocking function: identifier,
        ' _Zablokuj, then _KEY.
        Me.InvokeAsync("JK_Deklaracja_Zablokuj", New Object() {_DkN_DkNID, _Zablokuj, _KEY}, Me.JK_Deklaracja_ZablokujOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises this operation's event only when someone is listening, copying the error and
    ''' cancellation flags unchanged.
    ''' </summary>
    Private Sub OnJK_Deklaracja_ZablokujOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_Deklaracja_ZablokujCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_Deklaracja_ZablokujCompleted(Me, New JK_Deklaracja_ZablokujCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_generuj_deklaracje", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_generuj_deklaracje(ByVal _DkN_TypDeklar As String, ByVal _DkN_Wersja As String, ByVal _DkN_RokMiesiac As String, ByVal _KEY As String) As String
        ' The declaration type, version and year-month values are passed as plain strings with no
        ' format check. Whatever form the caller gives _DkN_RokMiesiac is what the service
        ' receives.
        Dim results() As Object = Me.Invoke("JK_generuj_deklaracje", New Object() {_DkN_TypDeklar, _DkN_Wersja, _DkN_RokMiesiac, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_generuj_deklaracjeAsync(ByVal _DkN_TypDeklar As String, ByVal _DkN_Wersja As String, ByVal _DkN_RokMiesiac As String, ByVal _KEY As String)
        ' Passes Nothing as userState, so concurrent calls of this operation cannot be told apart
        ' in the Completed event.
        Me.JK_generuj_deklaracjeAsync(_DkN_TypDeklar, _DkN_Wersja, _DkN_RokMiesiac, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_generuj_deklaracjeAsync(ByVal _DkN_TypDeklar As String, ByVal _DkN_Wersja As String, ByVal _DkN_RokMiesiac As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_generuj_deklaracjeOperationCompleted Is Nothing) Then
            Me.JK_generuj_deklaracjeOperationCompleted = AddressOf Me.OnJK_generuj_deklaracjeOperationCompleted
        End If
        ' Four values in declared order, ending with _KEY.
        Me.InvokeAsync("JK_generuj_deklaracje", New Object() {_DkN_TypDeklar, _DkN_Wersja, _DkN_RokMiesiac, _KEY}, Me.JK_generuj_deklaracjeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Delivers this operation's result through its own Completed event.
    ''' </summary>
    Private Sub OnJK_generuj_deklaracjeOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_generuj_deklaracjeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_generuj_deklaracjeCompleted(Me, New JK_generuj_deklaracjeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_generuj_deklaracje_per_pracownik", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_generuj_deklaracje_per_pracownik(ByVal _DkN_TypDeklar As String, ByVal _DkN_Wersja As String, ByVal _DkN_RokMiesiac As String, ByVal _DkN_PraID As String, ByVal _KEY As String) As String
        ' Takes the same first three values as JK_generuj_deklaracje, with _DkN_PraID inserted
        ' before _KEY. Inserting or reordering parameters without updating this array shifts every
        ' later value into the wrong element.
        Dim results() As Object = Me.Invoke("JK_generuj_deklaracje_per_pracownik", New Object() {_DkN_TypDeklar, _DkN_Wersja, _DkN_RokMiesiac, _DkN_PraID, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_generuj_deklaracje_per_pracownikAsync(ByVal _DkN_TypDeklar As String, ByVal _DkN_Wersja As String, ByVal _DkN_RokMiesiac As String, ByVal _DkN_PraID As String, ByVal _KEY As String)
        ' Forwards all five arguments with Nothing as userState.
        Me.JK_generuj_deklaracje_per_pracownikAsync(_DkN_TypDeklar, _DkN_Wersja, _DkN_RokMiesiac, _DkN_PraID, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_generuj_deklaracje_per_pracownikAsync(ByVal _DkN_TypDeklar As String, ByVal _DkN_Wersja As String, ByVal _DkN_RokMiesiac As String, ByVal _DkN_PraID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_generuj_deklaracje_per_pracownikOperationCompleted Is Nothing) Then
            Me.JK_generuj_deklaracje_per_pracownikOperationCompleted = AddressOf Me.OnJK_generuj_deklaracje_per_pracownikOperationCompleted
        End If
        ' The five-element array must stay aligned with the synchronous signature, because
        ' InvokeAsync maps values to parameters by position.
        Me.InvokeAsync("JK_generuj_deklaracje_per_pracownik", New Object() {_DkN_TypDeklar, _DkN_Wersja, _DkN_RokMiesiac, _DkN_PraID, _KEY}, Me.JK_generuj_deklaracje_per_pracownikOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Repackages the completion data as the typed event for this operation.
    ''' </summary>
    Private Sub OnJK_generuj_deklaracje_per_pracownikOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_generuj_deklaracje_per_pracownikCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_generuj_deklaracje_per_pracownikCompleted(Me, New JK_generuj_deklaracje_per_pracownikCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_deklaracje", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_deklaracje(ByVal _DkN_DkNID As String, ByVal _KEY As String) As String
        ' Sends a single identifier plus _KEY and returns the service's string reply unchanged.
        Dim results() As Object = Me.Invoke("JK_usun_deklaracje", New Object() {_DkN_DkNID, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_usun_deklaracjeAsync(ByVal _DkN_DkNID As String, ByVal _KEY As String)
        ' Shorthand that supplies Nothing as userState.
        Me.JK_usun_deklaracjeAsync(_DkN_DkNID, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_usun_deklaracjeAsync(ByVal _DkN_DkNID As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_usun_deklaracjeOperationCompleted Is Nothing) Then
            Me.JK_usun_deklaracjeOperationCompleted = AddressOf Me.OnJK_usun_deklaracjeOperationCompleted
        End If
        ' Starts the request without blocking, and the reply comes back through the handler below.
        Me.InvokeAsync("JK_usun_deklaracje", New Object() {_DkN_DkNID, _KEY}, Me.JK_usun_deklaracjeOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Checks for subscribers before building the typed event args.
    ''' </summary>
    Private Sub OnJK_usun_deklaracjeOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_deklaracjeCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_usun_deklaracjeCompleted(Me, New JK_usun_deklaracjeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_usun_deklaracje_rokmiesiac", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_usun_deklaracje_rokmiesiac(ByVal _DkN_RokMiesiac As String, ByVal _DkN_TypDeklar As String, ByVal _KEY As String) As String
        ' Here the year-month value comes before the type, the reverse of JK_generuj_deklaracje.
        ' Because both are String, passing them in the other method's order compiles but sends
        ' each value in the wrong element.
        Dim results() As Object = Me.Invoke("JK_usun_deklaracje_rokmiesiac", New Object() {_DkN_RokMiesiac, _DkN_TypDeklar, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_usun_deklaracje_rokmiesiacAsync(ByVal _DkN_RokMiesiac As String, ByVal _DkN_TypDeklar As String, ByVal _KEY As String)
        ' Keeps the same year-month-then-type order as the blocking function and adds Nothing as
        ' userState.
        Me.JK_usun_deklaracje_rokmiesiacAsync(_DkN_RokMiesiac, _DkN_TypDeklar, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_usun_deklaracje_rokmiesiacAsync(ByVal _DkN_RokMiesiac As String, ByVal _DkN_TypDeklar As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_usun_deklaracje_rokmiesiacOperationCompleted Is Nothing) Then
            Me.JK_usun_deklaracje_rokmiesiacOperationCompleted = AddressOf Me.OnJK_usun_deklaracje_rokmiesiacOperationCompleted
        End If
        ' The array order mirrors this method's own signature, not the order used by the
        ' declaration-generating calls.
        Me.InvokeAsync("JK_usun_deklaracje_rokmiesiac", New Object() {_DkN_RokMiesiac, _DkN_TypDeklar, _KEY}, Me.JK_usun_deklaracje_rokmiesiacOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the typed completion event for this operation when it has handlers.
    ''' </summary>
    Private Sub OnJK_usun_deklaracje_rokmiesiacOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_usun_deklaracje_rokmiesiacCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_usun_deklaracje_rokmiesiacCompleted(Me, New JK_usun_deklaracje_rokmiesiacCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_pobierz_liste_baz", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_baz(ByVal _Co_Oddac As String, ByVal _KEY As String) As String
        ' _Co_Oddac is sent as given alongside _KEY, and the reply is read from the single return
        ' value.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_baz", New Object() {_Co_Oddac, _KEY})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_bazAsync(ByVal _Co_Oddac As String, ByVal _KEY As String)
        ' Forwards with Nothing as userState.
        Me.JK_pobierz_liste_bazAsync(_Co_Oddac, _KEY, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_pobierz_liste_bazAsync(ByVal _Co_Oddac As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_bazOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_bazOperationCompleted = AddressOf Me.OnJK_pobierz_liste_bazOperationCompleted
        End If
        ' Non-blocking form, with the same two arguments in the same order as the synchronous
        ' call.
        Me.InvokeAsync("JK_pobierz_liste_baz", New Object() {_Co_Oddac, _KEY}, Me.JK_pobierz_liste_bazOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Hands the completion data to this operation's subscribers.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_bazOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_pobierz_liste_bazCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_pobierz_liste_bazCompleted(Me, New JK_pobierz_liste_bazCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_Login", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_Login(ByVal _Baza As String, ByVal _User As String, ByVal _Pass As String) As String
        ' Unlike the other operations, this takes no _KEY. It sends the base, user and password
        ' strings and returns the service's string reply.
        Dim results() As Object = Me.Invoke("JK_Login", New Object() {_Baza, _User, _Pass})
        Return CType(results(0),String)
    End Function
    
    '''<remarks/>
    Public Overloads Sub JK_LoginAsync(ByVal _Baza As String, ByVal _User As String, ByVal _Pass As String)
        ' Supplies Nothing as userState for callers that do not need to correlate the reply.
        Me.JK_LoginAsync(_Baza, _User, _Pass, Nothing)
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_LoginAsync(ByVal _Baza As String, ByVal _User As String, ByVal _Pass As String, ByVal userState As Object)
        If (Me.JK_LoginOperationCompleted Is Nothing) Then
            Me.JK_LoginOperationCompleted = AddressOf Me.OnJK_LoginOperationCompleted
        End If
        ' Three arguments in the same order as the synchronous login.
        Me.InvokeAsync("JK_Login", New Object() {_Baza, _User, _Pass}, Me.JK_LoginOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises the login completion event, passing Error and Cancelled through so callers can tell a
    ''' failed login call from a completed one.
    ''' </summary>
    Private Sub OnJK_LoginOperationCompleted(ByVal arg As Object)
        If (Not (Me.JK_LoginCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent JK_LoginCompleted(Me, New JK_LoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    '''<remarks/>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.pl/wsdl/JK_JSON_Login", RequestNamespace:="http://garlato.pl/wsdl/", ResponseNamespace:="http://garlato.pl/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Sub JK_JSON_Login(ByVal _Baza As String, ByVal _User As String, ByVal _Pass As String)
        ' Declared as Sub, so the result array from Invoke is discarded and any reply content is
        ' ignored. Only a fault, thrown as an exception, tells the caller that something went
        ' wrong.
        Me.Invoke("JK_JSON_Login", New Object() {_Baza, _User, _Pass})
    End Sub
    
    '''<remarks/>
    Public Overloads Sub JK_JSON_LoginAsync(ByVal _Baza As String, ByVal _User As String, ByVal _Pass As String)
        ' Forwards with Nothing as userState to the overload that also accepts userState.
        Me.JK_JSON_LoginAsync(_Baza, _User, _Pass, Nothing)
    End Sub
    
End Class
