' Wraps a series of remote SOAP operations, from finishing items through fetching feedback, with
' each one offered as a blocking call and as an event-based asynchronous call on top of
' SoapHttpClientProtocol. A blocking call packs its inputs into an object array in parameter order
' and passes it to Invoke under the operation's own name. It then unpacks the returned array: slot
' 0 is the declared return value, and later slots fill the ByRef outputs in response order. An
' asynchronous call creates its completion delegate once, keeps it in a per-operation field, and
' passes it with the same inputs and an optional userState to InvokeAsync. The matching private
' handler then repackages the library's InvokeCompletedEventArgs as that operation's own
' completed-event arguments and raises the event only when a handler is attached.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace pl.allegro.webapi
    
    Partial Public Class serviceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Starts the finish-items operation without blocking. The session handle and the whole
        ''' FinishItemsStruct array go out as two request parameters, and the outcome reaches the
        ''' caller only through doFinishItemsCompleted, never as a return value.
        ''' </summary>
        Public Overloads Sub doFinishItemsAsync(ByVal sessionHandle As String, ByVal finishItemsList() As FinishItemsStruct, ByVal userState As Object)
            ' The completion delegate is created on the first asynchronous call and then reused.
            ' Every later call of this operation shares one delegate instance instead of
            ' allocating a new one each time.
            If (Me.doFinishItemsOperationCompleted Is Nothing) Then
                Me.doFinishItemsOperationCompleted = AddressOf Me.OndoFinishItemsOperationCompleted
            End If
            ' InvokeAsync looks up the method's SOAP metadata by the exact operation name, so this
            ' string must match that name. The inputs are matched to parameters by position.
            ' userState travels with the call, comes back in the event arguments, and can be
            ' passed to CancelAsync to cancel this particular call.
            Me.InvokeAsync("doFinishItems", New Object() {sessionHandle, finishItemsList}, Me.doFinishItemsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the asynchronous call ends, whether it succeeded, failed or was cancelled. The
        ''' outcome arrives inside the argument and is not thrown here.
        ''' </summary>
        Private Sub OndoFinishItemsOperationCompleted(ByVal arg As Object)
            ' Tests the event's backing field so no arguments object is built when nobody has
            ' subscribed. In that case the response, including any error it carried, is dropped
            ' without notice.
            If (Not (Me.doFinishItemsCompletedEvent) Is Nothing) Then
                ' The library delivers the completion data typed as Object. Casting it back to
                ' InvokeCompletedEventArgs exposes Results, Error, Cancelled and UserState.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four values are passed on unchanged. A handler should check Error and
                ' Cancelled before reading any result, because a failed or cancelled call need not
                ' carry a usable Results array.
                RaiseEvent doFinishItemsCompleted(Me, New doFinishItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the wrapped, literal document binding. The request body is a single
        ''' DoGetAdminUserLicenceDateRequest element in the service namespace, with one child
        ''' element per parameter, and the response is read from the same namespace. The first
        ''' attribute value is sent as the SOAPAction header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetAdminUserLicenceDate", RequestElementName:="DoGetAdminUserLicenceDateRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetAdminUserLicenceDate(ByVal adminSessionHandle As String, ByVal userLicLogin As String) As <System.Xml.Serialization.XmlElementAttribute("getDateValue")> Single
            ' Blocks until the reply arrives. A SOAP fault or transport failure surfaces as an
            ' exception from Invoke rather than as a special return value.
            Dim results() As Object = Me.Invoke("doGetAdminUserLicenceDate", New Object() {adminSessionHandle, userLicLogin})
            ' The getDateValue element is read as a Single from slot 0. If that slot is Nothing,
            ' CType in Visual Basic yields 0 rather than throwing.
            Return CType(results(0),Single)
        End Function
        
        ''' <summary>
        ''' Convenience overload that forwards Nothing as userState, so handlers of the completed
        ''' event see Nothing in UserState.
        ''' </summary>
        Public Overloads Sub doGetAdminUserLicenceDateAsync(ByVal adminSessionHandle As String, ByVal userLicLogin As String)
            Me.doGetAdminUserLicenceDateAsync(adminSessionHandle, userLicLogin, Nothing)
        End Sub
        
        Public Overloads Sub doGetAdminUserLicenceDateAsync(ByVal adminSessionHandle As String, ByVal userLicLogin As String, ByVal userState As Object)
            ' Follows the same lazy rule: there is one completion delegate per operation, and it
            ' lives as long as the proxy instance.
            If (Me.doGetAdminUserLicenceDateOperationCompleted Is Nothing) Then
                Me.doGetAdminUserLicenceDateOperationCompleted = AddressOf Me.OndoGetAdminUserLicenceDateOperationCompleted
            End If
            ' The inputs keep the order of the blocking signature. Swapping them here would send
            ' each value under the wrong element name, because the parameters are matched by
            ' position.
            Me.InvokeAsync("doGetAdminUserLicenceDate", New Object() {adminSessionHandle, userLicLogin}, Me.doGetAdminUserLicenceDateOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetAdminUserLicenceDateOperationCompleted(ByVal arg As Object)
            ' When nobody listens for doGetAdminUserLicenceDateCompleted, the licence date fetched
            ' in the background is discarded.
            If (Not (Me.doGetAdminUserLicenceDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetAdminUserLicenceDateCompleted(Me, New doGetAdminUserLicenceDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The response carries two parts: the refundsCount element, which becomes the return
        ''' value, and the refund list, which comes back through the ByRef refundsList parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetArchiveRefundsList", RequestElementName:="DoGetArchiveRefundsListRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetArchiveRefundsList(ByVal sessionId As String, ByVal itemId As Long, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef refundsList() As ArchiveRefundsListTypeStruct) As <System.Xml.Serialization.XmlElementAttribute("refundsCount")> Integer
            ' Only sessionId and itemId are placed in the request array. Whatever the caller
            ' passes in refundsList is not sent and is replaced when the call returns.
            Dim results() As Object = Me.Invoke("doGetArchiveRefundsList", New Object() {sessionId, itemId})
            ' Output slots follow response order, so slot 1 holds the refund array. For example, a
            ' reply with a count of 3 and three items gives results(0) = 3 and results(1) = an
            ' array of length 3. The array is assigned before the count is returned.
            refundsList = CType(results(1),ArchiveRefundsListTypeStruct())
            ' The count comes from its own response element and is returned as is; it is not
            ' computed from the length of refundsList.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Overload without userState that forwards Nothing.
        ''' </summary>
        Public Overloads Sub doGetArchiveRefundsListAsync(ByVal sessionId As String, ByVal itemId As Long)
            Me.doGetArchiveRefundsListAsync(sessionId, itemId, Nothing)
        End Sub
        
        Public Overloads Sub doGetArchiveRefundsListAsync(ByVal sessionId As String, ByVal itemId As Long, ByVal userState As Object)
            ' As with every operation here, the delegate field is filled on the first asynchronous
            ' call only.
            If (Me.doGetArchiveRefundsListOperationCompleted Is Nothing) Then
                Me.doGetArchiveRefundsListOperationCompleted = AddressOf Me.OndoGetArchiveRefundsListOperationCompleted
            End If
            ' The asynchronous request carries the same two inputs. The refund list and the count
            ' come back only through the completed event's arguments, because there is no ByRef
            ' variable to fill.
            Me.InvokeAsync("doGetArchiveRefundsList", New Object() {sessionId, itemId}, Me.doGetArchiveRefundsListOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetArchiveRefundsListOperationCompleted(ByVal arg As Object)
            ' Without subscribers, a refunds list fetched in the background is simply dropped.
            If (Not (Me.doGetArchiveRefundsListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetArchiveRefundsListCompleted(Me, New doGetArchiveRefundsListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The reply is a biditemList element whose item children are each deserialised into a
        ''' BidListStruct2. IsNullable False means no item is written as an explicit nil.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetBidItem2", RequestElementName:="DoGetBidItem2Request", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetBidItem2(ByVal sessionHandle As String, ByVal itemId As Long) As <System.Xml.Serialization.XmlArrayAttribute("biditemList"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> BidListStruct2()
            ' Invoke looks up the SOAP metadata by the string doGetBidItem2, so renaming the
            ' method without changing this string breaks the call.
            Dim results() As Object = Me.Invoke("doGetBidItem2", New Object() {sessionHandle, itemId})
            ' Converting to an array type with CType keeps Nothing as Nothing. A caller that loops
            ' over the result should test for Nothing before reading its length.
            Return CType(results(0),BidListStruct2())
        End Function
        
        Public Overloads Sub doGetBidItem2Async(ByVal sessionHandle As String, ByVal itemId As Long)
            ' Passes Nothing as userState to the full overload.
            Me.doGetBidItem2Async(sessionHandle, itemId, Nothing)
        End Sub
        
        Public Overloads Sub doGetBidItem2Async(ByVal sessionHandle As String, ByVal itemId As Long, ByVal userState As Object)
            If (Me.doGetBidItem2OperationCompleted Is Nothing) Then
                Me.doGetBidItem2OperationCompleted = AddressOf Me.OndoGetBidItem2OperationCompleted
            End If
            ' itemId stays a Long in the boxed array, so it is written as a long element, matching
            ' the blocking call.
            Me.InvokeAsync("doGetBidItem2", New Object() {sessionHandle, itemId}, Me.doGetBidItem2OperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetBidItem2OperationCompleted(ByVal arg As Object)
            ' Skips building event arguments when nobody has subscribed to doGetBidItem2Completed.
            If (Not (Me.doGetBidItem2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetBidItem2Completed(Me, New doGetBidItem2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the session handle. The blackListUsers element in the reply holds item
        ''' children, each read as a BlackListStruct.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetBlackListUsers", RequestElementName:="DoGetBlackListUsersRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetBlackListUsers(ByVal sessionHandle As String) As <System.Xml.Serialization.XmlArrayAttribute("blackListUsers"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> BlackListStruct()
            ' Even with a single input, Invoke takes an object array, not the bare string.
            Dim results() As Object = Me.Invoke("doGetBlackListUsers", New Object() {sessionHandle})
            ' Slot 0 is the whole black list. As with the other array results, it may be Nothing
            ' after CType.
            Return CType(results(0),BlackListStruct())
        End Function
        
        Public Overloads Sub doGetBlackListUsersAsync(ByVal sessionHandle As String)
            Me.doGetBlackListUsersAsync(sessionHandle, Nothing)
        End Sub
        
        Public Overloads Sub doGetBlackListUsersAsync(ByVal sessionHandle As String, ByVal userState As Object)
            If (Me.doGetBlackListUsersOperationCompleted Is Nothing) Then
                Me.doGetBlackListUsersOperationCompleted = AddressOf Me.OndoGetBlackListUsersOperationCompleted
            End If
            ' The one-element parameter array must stay in step with the single-parameter
            ' signature of the blocking call.
            Me.InvokeAsync("doGetBlackListUsers", New Object() {sessionHandle}, Me.doGetBlackListUsersOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetBlackListUsersOperationCompleted(ByVal arg As Object)
            ' Without subscribers, a black list loaded in the background goes unused.
            If (Not (Me.doGetBlackListUsersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetBlackListUsersCompleted(Me, New doGetBlackListUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends a session id and an integer category id, and reads the categoryPath element as an
        ''' array of CategoryData items.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetCategoryPath", RequestElementName:="DoGetCategoryPathRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetCategoryPath(ByVal sessionId As String, ByVal categoryId As Integer) As <System.Xml.Serialization.XmlArrayAttribute("categoryPath"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> CategoryData()
            ' categoryId is boxed as an Integer, so it is written as an int element.
            Dim results() As Object = Me.Invoke("doGetCategoryPath", New Object() {sessionId, categoryId})
            Return CType(results(0),CategoryData())
        End Function
        
        Public Overloads Sub doGetCategoryPathAsync(ByVal sessionId As String, ByVal categoryId As Integer)
            Me.doGetCategoryPathAsync(sessionId, categoryId, Nothing)
        End Sub
        
        Public Overloads Sub doGetCategoryPathAsync(ByVal sessionId As String, ByVal categoryId As Integer, ByVal userState As Object)
            If (Me.doGetCategoryPathOperationCompleted Is Nothing) Then
                Me.doGetCategoryPathOperationCompleted = AddressOf Me.OndoGetCategoryPathOperationCompleted
            End If
            ' Same two inputs as the blocking form; the path arrives in
            ' doGetCategoryPathCompleted.
            Me.InvokeAsync("doGetCategoryPath", New Object() {sessionId, categoryId}, Me.doGetCategoryPathOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetCategoryPathOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetCategoryPathCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetCategoryPathCompleted(Me, New doGetCategoryPathCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' localVersionSpecified is marked XmlIgnore, so it is never written as an element of its
        ''' own. By the XmlSerializer naming convention, it instead decides whether localVersion is
        ''' written at all.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetCatsData", RequestElementName:="DoGetCatsDataRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetCatsData(ByVal countryId As Integer, ByVal localVersion As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal localVersionSpecified As Boolean, ByVal webapiKey As String, ByRef verKey As Long, ByRef verStr As String) As <System.Xml.Serialization.XmlArrayAttribute("catsList"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> CatInfoType()
            ' The flag is passed positionally alongside its value. For example, the inputs (1, 0,
            ' False, key) send countryId and webapiKey but leave out localVersion, while (1, 0,
            ' True, key) also send localVersion as 0.
            Dim results() As Object = Me.Invoke("doGetCatsData", New Object() {countryId, localVersion, localVersionSpecified, webapiKey})
            ' Slots 1 and 2 hold the verKey and verStr outputs, after the catsList array in slot
            ' 0. A Nothing in slot 1 becomes 0 through CType, while a Nothing in slot 2 stays
            ' Nothing as a String.
            verKey = CType(results(1),Long)
            verStr = CType(results(2),String)
            ' The category list is returned only after both ByRef outputs have been assigned.
            Return CType(results(0),CatInfoType())
        End Function
        
        ''' <summary>
        ''' The short overload still requires the flag. There is no overload that infers it from
        ''' localVersion, so passing False drops the version from the request.
        ''' </summary>
        Public Overloads Sub doGetCatsDataAsync(ByVal countryId As Integer, ByVal localVersion As Long, ByVal localVersionSpecified As Boolean, ByVal webapiKey As String)
            Me.doGetCatsDataAsync(countryId, localVersion, localVersionSpecified, webapiKey, Nothing)
        End Sub
        
        Public Overloads Sub doGetCatsDataAsync(ByVal countryId As Integer, ByVal localVersion As Long, ByVal localVersionSpecified As Boolean, ByVal webapiKey As String, ByVal userState As Object)
            If (Me.doGetCatsDataOperationCompleted Is Nothing) Then
                Me.doGetCatsDataOperationCompleted = AddressOf Me.OndoGetCatsDataOperationCompleted
            End If
            ' The asynchronous request has the same four-part layout as the blocking one. verKey
            ' and verStr reach the caller only through the completed event's arguments.
            Me.InvokeAsync("doGetCatsData", New Object() {countryId, localVersion, localVersionSpecified, webapiKey}, Me.doGetCatsDataOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetCatsDataOperationCompleted(ByVal arg As Object)
            ' As elsewhere, the handler does nothing when doGetCatsDataCompleted has no
            ' subscribers.
            If (Not (Me.doGetCatsDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetCatsDataCompleted(Me, New doGetCatsDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same inputs and returns the same version outputs as doGetCatsData, but the
        ''' reply carries the catsCount integer element in place of the list.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetCatsDataCount", RequestElementName:="DoGetCatsDataCountRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetCatsDataCount(ByVal countryId As Integer, ByVal localVersion As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal localVersionSpecified As Boolean, ByVal webapiKey As String, ByRef verKey As Long, ByRef verStr As String) As <System.Xml.Serialization.XmlElementAttribute("catsCount")> Integer
            ' localVersionSpecified controls whether localVersion is sent, exactly as in
            ' doGetCatsData.
            Dim results() As Object = Me.Invoke("doGetCatsDataCount", New Object() {countryId, localVersion, localVersionSpecified, webapiKey})
            ' Uses the same slot layout as doGetCatsData: 1 for verKey, 2 for verStr and 0 for the
            ' count.
            verKey = CType(results(1),Long)
            verStr = CType(results(2),String)
            ' The integer count comes from slot 0 and is 0 if that slot is Nothing.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub doGetCatsDataCountAsync(ByVal countryId As Integer, ByVal localVersion As Long, ByVal localVersionSpecified As Boolean, ByVal webapiKey As String)
            Me.doGetCatsDataCountAsync(countryId, localVersion, localVersionSpecified, webapiKey, Nothing)
        End Sub
        
        Public Overloads Sub doGetCatsDataCountAsync(ByVal countryId As Integer, ByVal localVersion As Long, ByVal localVersionSpecified As Boolean, ByVal webapiKey As String, ByVal userState As Object)
            If (Me.doGetCatsDataCountOperationCompleted Is Nothing) Then
                Me.doGetCatsDataCountOperationCompleted = AddressOf Me.OndoGetCatsDataCountOperationCompleted
            End If
            ' Same inputs in the same order; the count and the version values return through
            ' doGetCatsDataCountCompleted.
            Me.InvokeAsync("doGetCatsDataCount", New Object() {countryId, localVersion, localVersionSpecified, webapiKey}, Me.doGetCatsDataCountOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetCatsDataCountOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetCatsDataCountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetCatsDataCountCompleted(Me, New doGetCatsDataCountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Three inputs are optional, each paired with its own XmlIgnore flag: localVersion, offset
        ''' and packageElement. Each value-and-flag pair decides independently whether that value is
        ''' written.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetCatsDataLimit", RequestElementName:="DoGetCatsDataLimitRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetCatsDataLimit(ByVal countryId As Integer, ByVal localVersion As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal localVersionSpecified As Boolean, ByVal webapiKey As String, ByVal offset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal offsetSpecified As Boolean, ByVal packageElement As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal packageElementSpecified As Boolean, ByRef verKey As Long, ByRef verStr As String) As <System.Xml.Serialization.XmlArrayAttribute("catsList"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> CatInfoType()
            ' The array interleaves each optional value with its flag in parameter order. For
            ' example, offset 100 with offsetSpecified True and packageElement 50 with
            ' packageElementSpecified False sends offset 100 but omits packageElement.
            Dim results() As Object = Me.Invoke("doGetCatsDataLimit", New Object() {countryId, localVersion, localVersionSpecified, webapiKey, offset, offsetSpecified, packageElement, packageElementSpecified})
            ' The paging inputs do not change the output layout: slot 0 is the catsList page, and
            ' slots 1 and 2 carry verKey and verStr.
            verKey = CType(results(1),Long)
            verStr = CType(results(2),String)
            Return CType(results(0),CatInfoType())
        End Function
        
        ''' <summary>
        ''' The short overload keeps all eight inputs and drops only userState, which it forwards as
        ''' Nothing.
        ''' </summary>
        Public Overloads Sub doGetCatsDataLimitAsync(ByVal countryId As Integer, ByVal localVersion As Long, ByVal localVersionSpecified As Boolean, ByVal webapiKey As String, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal packageElement As Integer, ByVal packageElementSpecified As Boolean)
            Me.doGetCatsDataLimitAsync(countryId, localVersion, localVersionSpecified, webapiKey, offset, offsetSpecified, packageElement, packageElementSpecified, Nothing)
        End Sub
        
        Public Overloads Sub doGetCatsDataLimitAsync(ByVal countryId As Integer, ByVal localVersion As Long, ByVal localVersionSpecified As Boolean, ByVal webapiKey As String, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal packageElement As Integer, ByVal packageElementSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetCatsDataLimitOperationCompleted Is Nothing) Then
                Me.doGetCatsDataLimitOperationCompleted = AddressOf Me.OndoGetCatsDataLimitOperationCompleted
            End If
            ' The eight inputs must stay in exactly this order. Moving a flag away from its value
            ' would make it control the wrong element.
            Me.InvokeAsync("doGetCatsDataLimit", New Object() {countryId, localVersion, localVersionSpecified, webapiKey, offset, offsetSpecified, packageElement, packageElementSpecified}, Me.doGetCatsDataLimitOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetCatsDataLimitOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the fetched page of categories is discarded.
            If (Not (Me.doGetCatsDataLimitCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetCatsDataLimitCompleted(Me, New doGetCatsDataLimitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' countryCode and webapiKey are the only inputs. The reply is a countryArray of item
        ''' elements, each read as a CountryInfoType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetCountries", RequestElementName:="DoGetCountriesRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetCountries(ByVal countryCode As Integer, ByVal webapiKey As String) As <System.Xml.Serialization.XmlArrayAttribute("countryArray"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> CountryInfoType()
            Dim results() As Object = Me.Invoke("doGetCountries", New Object() {countryCode, webapiKey})
            ' Slot 0 holds the country array and may be Nothing after CType.
            Return CType(results(0),CountryInfoType())
        End Function
        
        Public Overloads Sub doGetCountriesAsync(ByVal countryCode As Integer, ByVal webapiKey As String)
            Me.doGetCountriesAsync(countryCode, webapiKey, Nothing)
        End Sub
        
        Public Overloads Sub doGetCountriesAsync(ByVal countryCode As Integer, ByVal webapiKey As String, ByVal userState As Object)
            If (Me.doGetCountriesOperationCompleted Is Nothing) Then
                Me.doGetCountriesOperationCompleted = AddressOf Me.OndoGetCountriesOperationCompleted
            End If
            ' Same two inputs as the blocking call; the array arrives in doGetCountriesCompleted.
            Me.InvokeAsync("doGetCountries", New Object() {countryCode, webapiKey}, Me.doGetCountriesOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetCountriesOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetCountriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetCountriesCompleted(Me, New doGetCountriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends three inputs in this order: the session handle, an item id as Long, and a buyer id
        ''' as Integer. None of them is optional, so all three are always written.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetDeals", RequestElementName:="DoGetDealsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetDeals(ByVal sessionHandle As String, ByVal itemId As Long, ByVal buyerId As Integer) As <System.Xml.Serialization.XmlArrayAttribute("dealsList"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> DealsStruct()
            Dim results() As Object = Me.Invoke("doGetDeals", New Object() {sessionHandle, itemId, buyerId})
            ' The dealsList items are returned as an array of DealsStruct taken from slot 0.
            Return CType(results(0),DealsStruct())
        End Function
        
        Public Overloads Sub doGetDealsAsync(ByVal sessionHandle As String, ByVal itemId As Long, ByVal buyerId As Integer)
            Me.doGetDealsAsync(sessionHandle, itemId, buyerId, Nothing)
        End Sub
        
        Public Overloads Sub doGetDealsAsync(ByVal sessionHandle As String, ByVal itemId As Long, ByVal buyerId As Integer, ByVal userState As Object)
            If (Me.doGetDealsOperationCompleted Is Nothing) Then
                Me.doGetDealsOperationCompleted = AddressOf Me.OndoGetDealsOperationCompleted
            End If
            ' The three inputs go in the same order as in the blocking call.
            Me.InvokeAsync("doGetDeals", New Object() {sessionHandle, itemId, buyerId}, Me.doGetDealsOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetDealsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetDealsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetDealsCompleted(Me, New doGetDealsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the session handle. The sFavouriteCategoriesList element in the reply is read
        ''' as an array of FavouritesCategoriesStruct.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetFavouriteCategories", RequestElementName:="DoGetFavouriteCategoriesRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetFavouriteCategories(ByVal sessionHandle As String) As <System.Xml.Serialization.XmlArrayAttribute("sFavouriteCategoriesList"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> FavouritesCategoriesStruct()
            Dim results() As Object = Me.Invoke("doGetFavouriteCategories", New Object() {sessionHandle})
            Return CType(results(0),FavouritesCategoriesStruct())
        End Function
        
        Public Overloads Sub doGetFavouriteCategoriesAsync(ByVal sessionHandle As String)
            Me.doGetFavouriteCategoriesAsync(sessionHandle, Nothing)
        End Sub
        
        Public Overloads Sub doGetFavouriteCategoriesAsync(ByVal sessionHandle As String, ByVal userState As Object)
            If (Me.doGetFavouriteCategoriesOperationCompleted Is Nothing) Then
                Me.doGetFavouriteCategoriesOperationCompleted = AddressOf Me.OndoGetFavouriteCategoriesOperationCompleted
            End If
            ' A single-element array, as in the other session-only operations.
            Me.InvokeAsync("doGetFavouriteCategories", New Object() {sessionHandle}, Me.doGetFavouriteCategoriesOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetFavouriteCategoriesOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetFavouriteCategoriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetFavouriteCategoriesCompleted(Me, New doGetFavouriteCategoriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Mirrors doGetFavouriteCategories, but reads sFavouriteSellersList items as
        ''' FavouritesSellersStruct.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetFavouriteSellers", RequestElementName:="DoGetFavouriteSellersRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetFavouriteSellers(ByVal sessionHandle As String) As <System.Xml.Serialization.XmlArrayAttribute("sFavouriteSellersList"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> FavouritesSellersStruct()
            Dim results() As Object = Me.Invoke("doGetFavouriteSellers", New Object() {sessionHandle})
            Return CType(results(0),FavouritesSellersStruct())
        End Function
        
        Public Overloads Sub doGetFavouriteSellersAsync(ByVal sessionHandle As String)
            Me.doGetFavouriteSellersAsync(sessionHandle, Nothing)
        End Sub
        
        Public Overloads Sub doGetFavouriteSellersAsync(ByVal sessionHandle As String, ByVal userState As Object)
            If (Me.doGetFavouriteSellersOperationCompleted Is Nothing) Then
                Me.doGetFavouriteSellersOperationCompleted = AddressOf Me.OndoGetFavouriteSellersOperationCompleted
            End If
            ' The sellers list returns through doGetFavouriteSellersCompleted.
            Me.InvokeAsync("doGetFavouriteSellers", New Object() {sessionHandle}, Me.doGetFavouriteSellersOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetFavouriteSellersOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetFavouriteSellersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetFavouriteSellersCompleted(Me, New doGetFavouriteSellersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Of the inputs, only feedbackOffset has an XmlIgnore flag, so it is the one integer that
        ''' can be left out. feedbackFrom and feedbackTo are written whatever their values,
        ''' including 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetFeedback", RequestElementName:="DoGetFeedbackRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetFeedback(ByVal sessionHandle As String, ByVal feedbackFrom As Integer, ByVal feedbackTo As Integer, ByVal feedbackOffset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal feedbackOffsetSpecified As Boolean, ByVal feedbackKindList As String, ByRef feedbackCount As Integer) As <System.Xml.Serialization.XmlArrayAttribute("feedbackList"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> FeedbackList()
            ' With feedbackOffsetSpecified False, the offset is not sent; for example, an offset
            ' of 25 with the flag False is dropped, and the flag must be True for 25 to reach the
            ' request.
            Dim results() As Object = Me.Invoke("doGetFeedback", New Object() {sessionHandle, feedbackFrom, feedbackTo, feedbackOffset, feedbackOffsetSpecified, feedbackKindList})
            ' feedbackCount is filled from slot 1, after the feedbackList array in slot 0. It
            ' comes from its own response element and is not derived from the array length.
            feedbackCount = CType(results(1),Integer)
            Return CType(results(0),FeedbackList())
        End Function
        
        ''' <summary>
        ''' Forwards the same six inputs with Nothing as userState.
        ''' </summary>
        Public Overloads Sub doGetFeedbackAsync(ByVal sessionHandle As String, ByVal feedbackFrom As Integer, ByVal feedbackTo As Integer, ByVal feedbackOffset As Integer, ByVal feedbackOffsetSpecified As Boolean, ByVal feedbackKindList As String)
            Me.doGetFeedbackAsync(sessionHandle, feedbackFrom, feedbackTo, feedbackOffset, feedbackOffsetSpecified, feedbackKindList, Nothing)
        End Sub
        
        Public Overloads Sub doGetFeedbackAsync(ByVal sessionHandle As String, ByVal feedbackFrom As Integer, ByVal feedbackTo As Integer, ByVal feedbackOffset As Integer, ByVal feedbackOffsetSpecified As Boolean, ByVal feedbackKindList As String, ByVal userState As Object)
            If (Me.doGetFeedbackOperationCompleted Is Nothing) Then
                Me.doGetFeedbackOperationCompleted = AddressOf Me.OndoGetFeedbackOperationCompleted
            End If
            ' The asynchronous form returns neither the list nor feedbackCount directly; both
            ' arrive in the doGetFeedbackCompleted arguments, built from the Results array.
            Me.InvokeAsync("doGetFeedback", New Object() {sessionHandle, feedbackFrom, feedbackTo, feedbackOffset, feedbackOffsetSpecified, feedbackKindList}, Me.doGetFeedbackOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetFeedbackOperationCompleted(ByVal arg As Object)
            ' Like the other handlers, it passes on Error and Cancelled instead of throwing, so a
            ' failed feedback request shows only in the event arguments, and only if someone has
            ' subscribed.
            If (Not (Me.doGetFeedbackCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetFeedbackCompleted(Me, New doGetFeedbackCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
