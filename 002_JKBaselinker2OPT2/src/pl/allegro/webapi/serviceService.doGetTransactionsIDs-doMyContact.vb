' Exposes remote SOAP operations as typed methods on a client proxy class, each in up to three
' forms: a blocking call, an asynchronous call without a state object, and an asynchronous call
' that takes one. A blocking form puts its arguments into an object array in declared order,
' passes it to the base class's Invoke under the operation name, and casts the returned array
' back: element 0 is the return value and later elements fill the ByRef outputs. An asynchronous
' form creates its operation's completion callback on first use, stores it in an instance field,
' and passes it to InvokeAsync. The matching private handler turns the base class's
' InvokeCompletedEventArgs into an operation-specific completed-event args object and raises that
' operation's event. Each operation has its own cached callback and its own event on the instance,
' so concurrent operations on one proxy do not share completion state.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace pl.allegro.webapi
    
    Partial Public Class serviceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Blocking call that sends a list of item ids, a role string and a list of shipment ids,
        ''' and returns an array of transaction ids. The attribute sets the SOAPAction value and the
        ''' wrapped literal request element name and namespace. The return attributes name the
        ''' response array "transactionsIdsArray" with "item" children; renaming them breaks
        ''' deserialization. The call throws on a SOAP fault or a transport failure instead of
        ''' returning.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetTransactionsIDs", RequestElementName:="DoGetTransactionsIDsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetTransactionsIDs(ByVal sessionHandle As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemsIdArray() As Long, ByVal userRole As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal shipmentIdArray() As Long) As <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false),  _
            System.Xml.Serialization.XmlArrayAttribute("transactionsIdsArray")> Long()
            ' The base class finds the serialization metadata by this method name, so the string
            ' must match the function name exactly. The array must list the parameters in their
            ' declared order because they are mapped by position.
            Dim results() As Object = Me.Invoke("doGetTransactionsIDs", New Object() {sessionHandle, itemsIdArray, userRole, shipmentIdArray})
            ' The response has one part and no ByRef outputs, so only element 0 is read, and it is
            ' already a Long array when deserialized.
            Return CType(results(0),Long())
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState. Completion is still reported
        ''' through doGetTransactionsIDsCompleted.
        ''' </summary>
        Public Overloads Sub doGetTransactionsIDsAsync(ByVal sessionHandle As String, ByVal itemsIdArray() As Long, ByVal userRole As String, ByVal shipmentIdArray() As Long)
            Me.doGetTransactionsIDsAsync(sessionHandle, itemsIdArray, userRole, shipmentIdArray, Nothing)
        End Sub
        
        ''' <summary>
        ''' The completion callback is created on first use and reused for later calls, so every
        ''' asynchronous call for this operation goes through the same handler.
        ''' </summary>
        Public Overloads Sub doGetTransactionsIDsAsync(ByVal sessionHandle As String, ByVal itemsIdArray() As Long, ByVal userRole As String, ByVal shipmentIdArray() As Long, ByVal userState As Object)
            If (Me.doGetTransactionsIDsOperationCompleted Is Nothing) Then
                Me.doGetTransactionsIDsOperationCompleted = AddressOf Me.OndoGetTransactionsIDsOperationCompleted
            End If
            ' Returns at once; the request runs in the background and the cached callback runs
            ' when it finishes. userState comes back unchanged in the event args so the caller can
            ' tell overlapping calls apart.
            Me.InvokeAsync("doGetTransactionsIDs", New Object() {sessionHandle, itemsIdArray, userRole, shipmentIdArray}, Me.doGetTransactionsIDsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' In VB, an event X has a hidden field XEvent holding its handler delegate. If no handler
        ''' is attached, the test fails and the completed result, including any error, is discarded
        ''' without notice.
        ''' </summary>
        Private Sub OndoGetTransactionsIDsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetTransactionsIDsCompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs to this callback, so the
                ' cast holds. Results, Error, Cancelled and UserState are copied unchanged into
                ' the operation-specific args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetTransactionsIDsCompleted(Me, New doGetTransactionsIDsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Looks up a numeric user id from a country id, a login and an email, using a key string
        ''' instead of a session handle. The result is read from the "userId" response element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetUserID", RequestElementName:="DoGetUserIDRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetUserID(ByVal countryId As Integer, ByVal userLogin As String, ByVal userEmail As String, ByVal webapiKey As String) As <System.Xml.Serialization.XmlElementAttribute("userId")> Integer
            ' The operation name string and the parameter order must match this function's
            ' declaration for the request to serialize correctly.
            Dim results() As Object = Me.Invoke("doGetUserID", New Object() {countryId, userLogin, userEmail, webapiKey})
            ' Element 0 is unboxed to Integer. Option Strict Off allows implicit narrowing
            ' elsewhere in this file, but this conversion is explicit.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState and leaves everything else to the full overload.
        ''' </summary>
        Public Overloads Sub doGetUserIDAsync(ByVal countryId As Integer, ByVal userLogin As String, ByVal userEmail As String, ByVal webapiKey As String)
            Me.doGetUserIDAsync(countryId, userLogin, userEmail, webapiKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback field is set only while it is still Nothing, so repeated calls do not
        ''' allocate new delegates.
        ''' </summary>
        Public Overloads Sub doGetUserIDAsync(ByVal countryId As Integer, ByVal userLogin As String, ByVal userEmail As String, ByVal webapiKey As String, ByVal userState As Object)
            If (Me.doGetUserIDOperationCompleted Is Nothing) Then
                Me.doGetUserIDOperationCompleted = AddressOf Me.OndoGetUserIDOperationCompleted
            End If
            ' Runs in the background; the result arrives only through doGetUserIDCompleted and is
            ' not returned here.
            Me.InvokeAsync("doGetUserID", New Object() {countryId, userLogin, userEmail, webapiKey}, Me.doGetUserIDOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doGetUserIDCompleted only when a handler is attached. Otherwise the response,
        ''' including a fault stored in Error, is dropped.
        ''' </summary>
        Private Sub OndoGetUserIDOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetUserIDCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetUserIDCompleted(Me, New doGetUserIDCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the session handle and reads the "getDateValue" response element, converting
        ''' it to Single.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetUserLicenceDate", RequestElementName:="DoGetUserLicenceDateRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetUserLicenceDate(ByVal sessionHandle As String) As <System.Xml.Serialization.XmlElementAttribute("getDateValue")> Single
            Dim results() As Object = Me.Invoke("doGetUserLicenceDate", New Object() {sessionHandle})
            ' The cast assumes the deserializer produced a Single for element 0, as the return
            ' attribute declares.
            Return CType(results(0),Single)
        End Function
        
        ''' <summary>
        ''' Forwards to the two-argument overload with Nothing as userState.
        ''' </summary>
        Public Overloads Sub doGetUserLicenceDateAsync(ByVal sessionHandle As String)
            Me.doGetUserLicenceDateAsync(sessionHandle, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback field is created on first use; the call then returns before the request
        ''' completes.
        ''' </summary>
        Public Overloads Sub doGetUserLicenceDateAsync(ByVal sessionHandle As String, ByVal userState As Object)
            If (Me.doGetUserLicenceDateOperationCompleted Is Nothing) Then
                Me.doGetUserLicenceDateOperationCompleted = AddressOf Me.OndoGetUserLicenceDateOperationCompleted
            End If
            ' The request array holds only the session handle, matching the one-parameter blocking
            ' form.
            Me.InvokeAsync("doGetUserLicenceDate", New Object() {sessionHandle}, Me.doGetUserLicenceDateOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Copies the four InvokeCompletedEventArgs properties into
        ''' doGetUserLicenceDateCompletedEventArgs and raises the event, but only if a handler is
        ''' attached.
        ''' </summary>
        Private Sub OndoGetUserLicenceDateOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetUserLicenceDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetUserLicenceDateCompleted(Me, New doGetUserLicenceDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reverse of doGetUserID: takes a country id, a numeric user id and a key string, and
        ''' returns the login string from the "userLogin" element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetUserLogin", RequestElementName:="DoGetUserLoginRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetUserLogin(ByVal countryId As Integer, ByVal userId As Integer, ByVal webapiKey As String) As <System.Xml.Serialization.XmlElementAttribute("userLogin")> String
            Dim results() As Object = Me.Invoke("doGetUserLogin", New Object() {countryId, userId, webapiKey})
            ' A String cast on element 0; no ByRef outputs follow.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub doGetUserLoginAsync(ByVal countryId As Integer, ByVal userId As Integer, ByVal webapiKey As String)
            Me.doGetUserLoginAsync(countryId, userId, webapiKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily caches OndoGetUserLoginOperationCompleted as the callback, then starts the
        ''' request without blocking.
        ''' </summary>
        Public Overloads Sub doGetUserLoginAsync(ByVal countryId As Integer, ByVal userId As Integer, ByVal webapiKey As String, ByVal userState As Object)
            If (Me.doGetUserLoginOperationCompleted Is Nothing) Then
                Me.doGetUserLoginOperationCompleted = AddressOf Me.OndoGetUserLoginOperationCompleted
            End If
            ' The three inputs go in the same order as in the blocking form, so both forms send
            ' identical requests.
            Me.InvokeAsync("doGetUserLogin", New Object() {countryId, userId, webapiKey}, Me.doGetUserLoginOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Discards the completion silently when doGetUserLoginCompleted has no handler attached.
        ''' </summary>
        Private Sub OndoGetUserLoginOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetUserLoginCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetUserLoginCompleted(Me, New doGetUserLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Fetches a page of waiting-feedback entries. Under the XmlSerializer convention,
        ''' offsetSpecified controls whether offset is sent: with offset=20 and
        ''' offsetSpecified=False, no offset element is written. XmlIgnore keeps the flag itself out
        ''' of the request. packageSize has no flag and is always sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetWaitingFeedbacks", RequestElementName:="DoGetWaitingFeedbacksRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetWaitingFeedbacks(ByVal sessionHandle As String, ByVal offset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal offsetSpecified As Boolean, ByVal packageSize As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false), System.Xml.Serialization.XmlArrayAttribute("feWaitList")> WaitFeedbackStruct()
            ' offsetSpecified must stay in the array directly after offset, because the serializer
            ' pairs the flag with its value by parameter position.
            Dim results() As Object = Me.Invoke("doGetWaitingFeedbacks", New Object() {sessionHandle, offset, offsetSpecified, packageSize})
            Return CType(results(0),WaitFeedbackStruct())
        End Function
        
        ''' <summary>
        ''' Forwards all four inputs, including the offsetSpecified flag, with Nothing as userState.
        ''' </summary>
        Public Overloads Sub doGetWaitingFeedbacksAsync(ByVal sessionHandle As String, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal packageSize As Integer)
            Me.doGetWaitingFeedbacksAsync(sessionHandle, offset, offsetSpecified, packageSize, Nothing)
        End Sub
        
        ''' <summary>
        ''' The asynchronous form has the same offset and offsetSpecified rules as the blocking
        ''' form, because the same argument array is built.
        ''' </summary>
        Public Overloads Sub doGetWaitingFeedbacksAsync(ByVal sessionHandle As String, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal packageSize As Integer, ByVal userState As Object)
            If (Me.doGetWaitingFeedbacksOperationCompleted Is Nothing) Then
                Me.doGetWaitingFeedbacksOperationCompleted = AddressOf Me.OndoGetWaitingFeedbacksOperationCompleted
            End If
            ' The request runs in the background and the cached callback reports completion.
            Me.InvokeAsync("doGetWaitingFeedbacks", New Object() {sessionHandle, offset, offsetSpecified, packageSize}, Me.doGetWaitingFeedbacksOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' When a handler is attached, wraps the results in doGetWaitingFeedbacksCompletedEventArgs
        ''' and raises the event on this proxy.
        ''' </summary>
        Private Sub OndoGetWaitingFeedbacksOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetWaitingFeedbacksCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetWaitingFeedbacksCompleted(Me, New doGetWaitingFeedbacksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the number of waiting feedback entries for the session as an Integer read from
        ''' "feedbackCount".
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetWaitingFeedbacksCount", RequestElementName:="DoGetWaitingFeedbacksCountRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetWaitingFeedbacksCount(ByVal sessionHandle As String) As <System.Xml.Serialization.XmlElementAttribute("feedbackCount")> Integer
            Dim results() As Object = Me.Invoke("doGetWaitingFeedbacksCount", New Object() {sessionHandle})
            ' Unboxes element 0 to Integer; a SOAP fault throws before this line runs.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub doGetWaitingFeedbacksCountAsync(ByVal sessionHandle As String)
            Me.doGetWaitingFeedbacksCountAsync(sessionHandle, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the completion callback once, then issues the non-blocking request.
        ''' </summary>
        Public Overloads Sub doGetWaitingFeedbacksCountAsync(ByVal sessionHandle As String, ByVal userState As Object)
            If (Me.doGetWaitingFeedbacksCountOperationCompleted Is Nothing) Then
                Me.doGetWaitingFeedbacksCountOperationCompleted = AddressOf Me.OndoGetWaitingFeedbacksCountOperationCompleted
            End If
            ' Passes only the session handle, matching the blocking form.
            Me.InvokeAsync("doGetWaitingFeedbacksCount", New Object() {sessionHandle}, Me.doGetWaitingFeedbacksCountOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doGetWaitingFeedbacksCountCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OndoGetWaitingFeedbacksCountOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetWaitingFeedbacksCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetWaitingFeedbacksCountCompleted(Me, New doGetWaitingFeedbacksCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Logs in with a plain password and returns the "sessionHandlePart" string. userId and
        ''' serverTime are ByRef outputs only: they are not sent in the request, and the response
        ''' overwrites them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doLogin", RequestElementName:="DoLoginRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doLogin(ByVal userLogin As String, ByVal userPassword As String, ByVal countryCode As Integer, ByVal webapiKey As String, ByVal localVersion As Long, ByRef userId As Long, ByRef serverTime As Long) As <System.Xml.Serialization.XmlElementAttribute("sessionHandlePart")> String
            ' The ByRef userId and serverTime are left out of this array because they appear only
            ' in the response.
            Dim results() As Object = Me.Invoke("doLogin", New Object() {userLogin, userPassword, countryCode, webapiKey, localVersion})
            ' Response parts follow the return value in parameter order, so index 1 is userId and
            ' index 2 is serverTime. Reordering the ByRef parameters would swap them.
            userId = CType(results(1),Long)
            serverTime = CType(results(2),Long)
            ' The session string is read last, after both ByRef outputs have been assigned, so
            ' those outputs are set whenever a session string is returned.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the five request inputs with Nothing as userState. The ByRef outputs have no
        ''' counterpart here; they are reached through the completed event args.
        ''' </summary>
        Public Overloads Sub doLoginAsync(ByVal userLogin As String, ByVal userPassword As String, ByVal countryCode As Integer, ByVal webapiKey As String, ByVal localVersion As Long)
            Me.doLoginAsync(userLogin, userPassword, countryCode, webapiKey, localVersion, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the callback on first use and starts the login request without waiting for it.
        ''' </summary>
        Public Overloads Sub doLoginAsync(ByVal userLogin As String, ByVal userPassword As String, ByVal countryCode As Integer, ByVal webapiKey As String, ByVal localVersion As Long, ByVal userState As Object)
            If (Me.doLoginOperationCompleted Is Nothing) Then
                Me.doLoginOperationCompleted = AddressOf Me.OndoLoginOperationCompleted
            End If
            ' The argument array matches the blocking form's request array and leaves out the
            ' output-only values.
            Me.InvokeAsync("doLogin", New Object() {userLogin, userPassword, countryCode, webapiKey, localVersion}, Me.doLoginOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doLoginCompleted with the full results array, which includes the user id and
        ''' server time after the session string, when a handler is attached.
        ''' </summary>
        Private Sub OndoLoginOperationCompleted(ByVal arg As Object)
            If (Not (Me.doLoginCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doLoginCompleted(Me, New doLoginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same shape as doLogin, but the second input is userHashPassword and the operation name
        ''' is different. The results come back at the same indexes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doLoginEnc", RequestElementName:="DoLoginEncRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doLoginEnc(ByVal userLogin As String, ByVal userHashPassword As String, ByVal countryCode As Integer, ByVal webapiKey As String, ByVal localVersion As Long, ByRef userId As Long, ByRef serverTime As Long) As <System.Xml.Serialization.XmlElementAttribute("sessionHandlePart")> String
            ' The operation name string selects the doLoginEnc metadata; the inputs are in the
            ' same order as in doLogin.
            Dim results() As Object = Me.Invoke("doLoginEnc", New Object() {userLogin, userHashPassword, countryCode, webapiKey, localVersion})
            ' Index 1 is userId and index 2 is serverTime, following the ByRef parameter order.
            userId = CType(results(1),Long)
            serverTime = CType(results(2),Long)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub doLoginEncAsync(ByVal userLogin As String, ByVal userHashPassword As String, ByVal countryCode As Integer, ByVal webapiKey As String, ByVal localVersion As Long)
            Me.doLoginEncAsync(userLogin, userHashPassword, countryCode, webapiKey, localVersion, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is created once per proxy instance for this operation, and then the request
        ''' starts in the background.
        ''' </summary>
        Public Overloads Sub doLoginEncAsync(ByVal userLogin As String, ByVal userHashPassword As String, ByVal countryCode As Integer, ByVal webapiKey As String, ByVal localVersion As Long, ByVal userState As Object)
            If (Me.doLoginEncOperationCompleted Is Nothing) Then
                Me.doLoginEncOperationCompleted = AddressOf Me.OndoLoginEncOperationCompleted
            End If
            ' Only the five request inputs are sent; the outputs arrive through the completed
            ' event.
            Me.InvokeAsync("doLoginEnc", New Object() {userLogin, userHashPassword, countryCode, webapiKey, localVersion}, Me.doLoginEncOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the completed results in doLoginEncCompletedEventArgs and raises the event when a
        ''' handler is attached.
        ''' </summary>
        Private Sub OndoLoginEncOperationCompleted(ByVal arg As Object)
            If (Not (Me.doLoginEncCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doLoginEncCompleted(Me, New doLoginEncCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Logs in with an access token instead of a login and password and returns the same three
        ''' outputs as the other login operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doLoginWithAccessToken", RequestElementName:="DoLoginWithAccessTokenRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doLoginWithAccessToken(ByVal accessToken As String, ByVal countryCode As Integer, ByVal webapiKey As String, ByRef userId As Long, ByRef serverTime As Long) As <System.Xml.Serialization.XmlElementAttribute("sessionHandlePart")> String
            ' The request has three inputs, so the array is shorter than in the password logins,
            ' while the response has the same layout.
            Dim results() As Object = Me.Invoke("doLoginWithAccessToken", New Object() {accessToken, countryCode, webapiKey})
            ' The indexes match doLogin: 1 for userId and 2 for serverTime.
            userId = CType(results(1),Long)
            serverTime = CType(results(2),Long)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards the token, country code and key string with Nothing as userState.
        ''' </summary>
        Public Overloads Sub doLoginWithAccessTokenAsync(ByVal accessToken As String, ByVal countryCode As Integer, ByVal webapiKey As String)
            Me.doLoginWithAccessTokenAsync(accessToken, countryCode, webapiKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback field is assigned only on the first call for this operation.
        ''' </summary>
        Public Overloads Sub doLoginWithAccessTokenAsync(ByVal accessToken As String, ByVal countryCode As Integer, ByVal webapiKey As String, ByVal userState As Object)
            If (Me.doLoginWithAccessTokenOperationCompleted Is Nothing) Then
                Me.doLoginWithAccessTokenOperationCompleted = AddressOf Me.OndoLoginWithAccessTokenOperationCompleted
            End If
            ' Starts the token login without blocking; the outputs come back through
            ' doLoginWithAccessTokenCompleted.
            Me.InvokeAsync("doLoginWithAccessToken", New Object() {accessToken, countryCode, webapiKey}, Me.doLoginWithAccessTokenOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Skips raising the event, and so drops the result, when no handler is attached.
        ''' </summary>
        Private Sub OndoLoginWithAccessTokenOperationCompleted(ByVal arg As Object)
            If (Not (Me.doLoginWithAccessTokenCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doLoginWithAccessTokenCompleted(Me, New doLoginWithAccessTokenCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns a list of account entries filtered by an account type and an item id array. Both
        ''' offset and limit use the Specified-flag convention: when a flag is False, its value is
        ''' left out of the request no matter what it is set to.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doMyAccount2", RequestElementName:="DoMyAccount2Request", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doMyAccount2(ByVal sessionHandle As String, ByVal accountType As String, ByVal offset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal offsetSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemsArray() As Long, ByVal limit As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal limitSpecified As Boolean) As <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false), System.Xml.Serialization.XmlArrayAttribute("myaccountList")> MyAccountStruct2()
            ' Each Specified flag must follow its value in this array (offset then
            ' offsetSpecified, limit then limitSpecified), matching the declared parameter order.
            Dim results() As Object = Me.Invoke("doMyAccount2", New Object() {sessionHandle, accountType, offset, offsetSpecified, itemsArray, limit, limitSpecified})
            Return CType(results(0),MyAccountStruct2())
        End Function
        
        ''' <summary>
        ''' Forwards all seven inputs, including both Specified flags, with Nothing as userState.
        ''' </summary>
        Public Overloads Sub doMyAccount2Async(ByVal sessionHandle As String, ByVal accountType As String, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal itemsArray() As Long, ByVal limit As Integer, ByVal limitSpecified As Boolean)
            Me.doMyAccount2Async(sessionHandle, accountType, offset, offsetSpecified, itemsArray, limit, limitSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Creates the completion callback on first use, then builds the same argument array as the
        ''' blocking form.
        ''' </summary>
        Public Overloads Sub doMyAccount2Async(ByVal sessionHandle As String, ByVal accountType As String, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal itemsArray() As Long, ByVal limit As Integer, ByVal limitSpecified As Boolean, ByVal userState As Object)
            If (Me.doMyAccount2OperationCompleted Is Nothing) Then
                Me.doMyAccount2OperationCompleted = AddressOf Me.OndoMyAccount2OperationCompleted
            End If
            ' Runs in the background, and the result is reported only through
            ' doMyAccount2Completed.
            Me.InvokeAsync("doMyAccount2", New Object() {sessionHandle, accountType, offset, offsetSpecified, itemsArray, limit, limitSpecified}, Me.doMyAccount2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' When a handler is attached, copies the completion data into
        ''' doMyAccount2CompletedEventArgs and raises the event.
        ''' </summary>
        Private Sub OndoMyAccount2OperationCompleted(ByVal arg As Object)
            If (Not (Me.doMyAccount2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doMyAccount2Completed(Me, New doMyAccount2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Counts entries for an account type and an item id array, reading the Integer from
        ''' "myaccountItemsCount". It has no offset or limit inputs, unlike doMyAccount2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doMyAccountItemsCount", RequestElementName:="DoMyAccountItemsCountRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doMyAccountItemsCount(ByVal sessionHandle As String, ByVal accountType As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemsArray() As Long) As <System.Xml.Serialization.XmlElementAttribute("myaccountItemsCount")> Integer
            ' The three inputs are in declared order; the operation name must match this
            ' function's name.
            Dim results() As Object = Me.Invoke("doMyAccountItemsCount", New Object() {sessionHandle, accountType, itemsArray})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Supplies Nothing as userState and defers to the four-argument overload.
        ''' </summary>
        Public Overloads Sub doMyAccountItemsCountAsync(ByVal sessionHandle As String, ByVal accountType As String, ByVal itemsArray() As Long)
            Me.doMyAccountItemsCountAsync(sessionHandle, accountType, itemsArray, Nothing)
        End Sub
        
        ''' <summary>
        ''' The cached callback is created the first time only and then reused.
        ''' </summary>
        Public Overloads Sub doMyAccountItemsCountAsync(ByVal sessionHandle As String, ByVal accountType As String, ByVal itemsArray() As Long, ByVal userState As Object)
            If (Me.doMyAccountItemsCountOperationCompleted Is Nothing) Then
                Me.doMyAccountItemsCountOperationCompleted = AddressOf Me.OndoMyAccountItemsCountOperationCompleted
            End If
            ' Starts the count request; the caller receives it in doMyAccountItemsCountCompleted.
            Me.InvokeAsync("doMyAccountItemsCount", New Object() {sessionHandle, accountType, itemsArray}, Me.doMyAccountItemsCountOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the count's completed event only when a handler is attached.
        ''' </summary>
        Private Sub OndoMyAccountItemsCountOperationCompleted(ByVal arg As Object)
            If (Not (Me.doMyAccountItemsCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doMyAccountItemsCountCompleted(Me, New doMyAccountItemsCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the session handle and returns a single string from the "myBilling" element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doMyBilling", RequestElementName:="DoMyBillingRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doMyBilling(ByVal sessionHandle As String) As <System.Xml.Serialization.XmlElementAttribute("myBilling")> String
            Dim results() As Object = Me.Invoke("doMyBilling", New Object() {sessionHandle})
            ' The String cast on element 0 is the whole result; there are no ByRef outputs.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub doMyBillingAsync(ByVal sessionHandle As String)
            Me.doMyBillingAsync(sessionHandle, Nothing)
        End Sub
        
        ''' <summary>
        ''' Initializes the callback field on first use, then sends the request asynchronously.
        ''' </summary>
        Public Overloads Sub doMyBillingAsync(ByVal sessionHandle As String, ByVal userState As Object)
            If (Me.doMyBillingOperationCompleted Is Nothing) Then
                Me.doMyBillingOperationCompleted = AddressOf Me.OndoMyBillingOperationCompleted
            End If
            ' The array holds only the session handle.
            Me.InvokeAsync("doMyBilling", New Object() {sessionHandle}, Me.doMyBillingOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doMyBillingCompleted only when a handler is attached.
        ''' </summary>
        Private Sub OndoMyBillingOperationCompleted(ByVal arg As Object)
            If (Not (Me.doMyBillingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doMyBillingCompleted(Me, New doMyBillingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes one item id and an option string and returns two arrays of ItemBilling:
        ''' "entryFees" as the return value and endingFees through ByRef. endingFees is output-only;
        ''' whatever the caller passes in is not sent and is replaced.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doMyBillingItem", RequestElementName:="DoMyBillingItemRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doMyBillingItem(ByVal sessionHandle As String, ByVal itemId As Long, ByVal [option] As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef endingFees() As ItemBilling) As <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false), System.Xml.Serialization.XmlArrayAttribute("entryFees")> ItemBilling()
            ' [option] is bracketed because Option is a VB keyword. The brackets only escape the
            ' name and do not change the parameter.
            Dim results() As Object = Me.Invoke("doMyBillingItem", New Object() {sessionHandle, itemId, [option]})
            ' The second response part, at index 1, goes to endingFees; the return value stays at
            ' index 0.
            endingFees = CType(results(1),ItemBilling())
            Return CType(results(0),ItemBilling())
        End Function
        
        ''' <summary>
        ''' Forwards the three request inputs with Nothing as userState. endingFees is reached
        ''' through the completed event args.
        ''' </summary>
        Public Overloads Sub doMyBillingItemAsync(ByVal sessionHandle As String, ByVal itemId As Long, ByVal [option] As String)
            Me.doMyBillingItemAsync(sessionHandle, itemId, [option], Nothing)
        End Sub
        
        ''' <summary>
        ''' The callback is created once and cached before the request starts.
        ''' </summary>
        Public Overloads Sub doMyBillingItemAsync(ByVal sessionHandle As String, ByVal itemId As Long, ByVal [option] As String, ByVal userState As Object)
            If (Me.doMyBillingItemOperationCompleted Is Nothing) Then
                Me.doMyBillingItemOperationCompleted = AddressOf Me.OndoMyBillingItemOperationCompleted
            End If
            ' The request sends only the session handle, the item id and the option, as in the
            ' blocking form.
            Me.InvokeAsync("doMyBillingItem", New Object() {sessionHandle, itemId, [option]}, Me.doMyBillingItemOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' When a handler is attached, raises doMyBillingItemCompleted with the results array,
        ''' which includes both fee arrays.
        ''' </summary>
        Private Sub OndoMyBillingItemOperationCompleted(ByVal arg As Object)
            If (Not (Me.doMyBillingItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doMyBillingItemCompleted(Me, New doMyBillingItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns contact list entries for a list of auction ids. offset and desc each have a
        ''' Specified flag: with desc=1 and descSpecified=False, no desc element is sent. The flags
        ''' are XmlIgnore, so they are never sent themselves.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doMyContact", RequestElementName:="DoMyContactRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doMyContact(ByVal sessionHandle As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal auctionIdList() As Long, ByVal offset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal offsetSpecified As Boolean, ByVal desc As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal descSpecified As Boolean) As <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false), System.Xml.Serialization.XmlArrayAttribute("mycontactList")> MyContactList()
            ' The array alternates each value with its flag (offset, offsetSpecified, desc,
            ' descSpecified), in declared order.
            Dim results() As Object = Me.Invoke("doMyContact", New Object() {sessionHandle, auctionIdList, offset, offsetSpecified, desc, descSpecified})
            Return CType(results(0),MyContactList())
        End Function
        
        ''' <summary>
        ''' Convenience overload for doMyContact that supplies Nothing as userState.
        ''' </summary>
        Public Overloads Sub doMyContactAsync(ByVal sessionHandle As String, ByVal auctionIdList() As Long, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal desc As Integer, ByVal descSpecified As Boolean)
            ' Delegates to the seven-argument overload, which issues the request and reports it
            ' through the operation's completed event.
            Me.doMyContactAsync(sessionHandle, auctionIdList, offset, offsetSpecified, desc, descSpecified, Nothing)
        End Sub
        
    End Class
    
End Namespace
