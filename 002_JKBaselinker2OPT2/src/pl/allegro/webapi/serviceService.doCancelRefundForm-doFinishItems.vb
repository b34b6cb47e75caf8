' Wraps remote SOAP operations on a session: cancelling refund forms, refund warnings and
' transactions, changing item fields, price and quantity, checking descriptions and new listings,
' creating item templates, sending feedback, and finishing one or many items. Each operation has a
' blocking function that calls the inherited Invoke and casts the returned object array. It also
' has a pair of Async subs that call InvokeAsync with a cached callback delegate. When an
' asynchronous request ends, the private On...OperationCompleted handler repackages the library's
' InvokeCompletedEventArgs into the operation's own args type and raises the operation's Completed
' event. The per-operation callback fields and events are instance state, filled lazily on the
' first asynchronous call. The attribute on each function tells the library the SOAP action,
' wrapper element and namespaces used to build the request and read the reply.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace pl.allegro.webapi

    Partial Public Class serviceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' The library reads this attribute by reflection when Invoke is called with the string
        ''' "doCancelRefundForm", so the function name and that string must stay identical or the
        ''' lookup fails at run time. Wrapped style puts each parameter inside a
        ''' DoCancelRefundFormRequest element, and the Boolean result is read from the response
        ''' child named cancellationResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doCancelRefundForm", RequestElementName:="DoCancelRefundFormRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doCancelRefundForm(ByVal sessionId As String, ByVal refundId As Integer) As <System.Xml.Serialization.XmlElementAttribute("cancellationResult")> Boolean
            ' Blocks the calling thread until the reply is parsed. A SOAP fault is thrown from
            ' Invoke as a SoapException, so the cast below is reached only on a normal reply.
            Dim results() As Object = Me.Invoke("doCancelRefundForm", New Object() {sessionId, refundId})
            ' Index 0 of the array always holds the return value. Any ByRef values follow at 1, 2,
            ' … in parameter order, as doChangeQuantityItem shows.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Passes Nothing as userState, so the completed event reports Nothing as its UserState and
        ''' a handler cannot tell overlapping calls apart by state.
        ''' </summary>
        Public Overloads Sub doCancelRefundFormAsync(ByVal sessionId As String, ByVal refundId As Integer)
            Me.doCancelRefundFormAsync(sessionId, refundId, Nothing)
        End Sub

        ''' <summary>
        ''' Returns at once and reports the result through doCancelRefundFormCompleted. userState
        ''' comes back unchanged in the event args. The library rejects a non-Nothing userState that
        ''' is already in use by a call still pending on this instance.
        ''' </summary>
        Public Overloads Sub doCancelRefundFormAsync(ByVal sessionId As String, ByVal refundId As Integer, ByVal userState As Object)
            ' The callback delegate is built on first use and reused by every later call of this
            ' operation on the same instance.
            If (Me.doCancelRefundFormOperationCompleted Is Nothing) Then
                Me.doCancelRefundFormOperationCompleted = AddressOf Me.OndoCancelRefundFormOperationCompleted
            End If
            ' The values must match the synchronous function's parameters in count and order. The
            ' library takes the message layout from that function's metadata through the name
            ' string, not from this sub's signature.
            Me.InvokeAsync("doCancelRefundForm", New Object() {sessionId, refundId}, Me.doCancelRefundFormOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Runs when the request ends, on the synchronization context captured by InvokeAsync,
        ''' which is the UI thread in a Windows Forms or WPF app.
        ''' </summary>
        Private Sub OndoCancelRefundFormOperationCompleted(ByVal arg As Object)
            ' doCancelRefundFormCompletedEvent is the event's backing delegate and is Nothing
            ' while no handler is attached. In that case the result, including any error, is
            ' dropped without notice.
            If (Not (Me.doCancelRefundFormCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. On failure or
                ' cancellation the results may be absent, so handlers must check Error and
                ' Cancelled before reading the result.
                RaiseEvent doCancelRefundFormCompleted(Me, New doCancelRefundFormCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Has the same shape as doCancelRefundForm and differs only in SOAP action and request
        ''' element. Both read their Boolean from a response element named cancellationResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doCancelRefundWarning", RequestElementName:="DoCancelRefundWarningRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doCancelRefundWarning(ByVal sessionId As String, ByVal refundId As Integer) As <System.Xml.Serialization.XmlElementAttribute("cancellationResult")> Boolean
            ' A False result arrives as a normal reply; only a SOAP fault or a transport failure
            ' raises an exception here.
            Dim results() As Object = Me.Invoke("doCancelRefundWarning", New Object() {sessionId, refundId})
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Convenience overload that sends Nothing as the user state.
        ''' </summary>
        Public Overloads Sub doCancelRefundWarningAsync(ByVal sessionId As String, ByVal refundId As Integer)
            Me.doCancelRefundWarningAsync(sessionId, refundId, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the warning cancellation without blocking. The outcome is delivered through
        ''' doCancelRefundWarningCompleted.
        ''' </summary>
        Public Overloads Sub doCancelRefundWarningAsync(ByVal sessionId As String, ByVal refundId As Integer, ByVal userState As Object)
            If (Me.doCancelRefundWarningOperationCompleted Is Nothing) Then
                Me.doCancelRefundWarningOperationCompleted = AddressOf Me.OndoCancelRefundWarningOperationCompleted
            End If
            ' The arguments are boxed into a fresh array on each call, so later changes to the
            ' caller's variables do not affect a request already started.
            Me.InvokeAsync("doCancelRefundWarning", New Object() {sessionId, refundId}, Me.doCancelRefundWarningOperationCompleted, userState)
        End Sub

        Private Sub OndoCancelRefundWarningOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the finished call has no effect on the caller.
            If (Not (Me.doCancelRefundWarningCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doCancelRefundWarningCompleted(Me, New doCancelRefundWarningCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' transactionId is a 64-bit Long, unlike the Integer refundId above. The
        ''' cancellationResult element is read as an Integer here, not a Boolean, so the two refund
        ''' calls and this one are not interchangeable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doCancelTransaction", RequestElementName:="DoCancelTransactionRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doCancelTransaction(ByVal sessionId As String, ByVal transactionId As Long) As <System.Xml.Serialization.XmlElementAttribute("cancellationResult")> Integer
            Dim results() As Object = Me.Invoke("doCancelTransaction", New Object() {sessionId, transactionId})
            ' CType unboxes the value produced by the serializer for the Integer return type
            ' declared above.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' Sends Nothing as userState.
        ''' </summary>
        Public Overloads Sub doCancelTransactionAsync(ByVal sessionId As String, ByVal transactionId As Long)
            Me.doCancelTransactionAsync(sessionId, transactionId, Nothing)
        End Sub

        ''' <summary>
        ''' Reports through doCancelTransactionCompleted. The Long id is boxed into the argument
        ''' array unchanged.
        ''' </summary>
        Public Overloads Sub doCancelTransactionAsync(ByVal sessionId As String, ByVal transactionId As Long, ByVal userState As Object)
            If (Me.doCancelTransactionOperationCompleted Is Nothing) Then
                Me.doCancelTransactionOperationCompleted = AddressOf Me.OndoCancelTransactionOperationCompleted
            End If
            Me.InvokeAsync("doCancelTransaction", New Object() {sessionId, transactionId}, Me.doCancelTransactionOperationCompleted, userState)
        End Sub

        Private Sub OndoCancelTransactionOperationCompleted(ByVal arg As Object)
            ' The handler check and raise follow the same pattern as the refund operations.
            If (Not (Me.doCancelTransactionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doCancelTransactionCompleted(Me, New doCancelTransactionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Each array goes out as a wrapper element with one item child per entry, and
        ''' IsNullable:=False keeps Nothing entries from being written as nil items.
        ''' previewOnlySpecified is marked XmlIgnore and is never sent itself. By the XmlSerializer
        ''' Specified convention, False leaves previewOnly out of the request, so previewOnly = 1
        ''' with previewOnlySpecified = False sends no preview element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doChangeItemFields", RequestElementName:="DoChangeItemFieldsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doChangeItemFields(ByVal sessionId As String, ByVal itemId As Long, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> ByVal fieldsToModify() As FieldsValue, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> ByVal fieldsToRemove() As Integer, ByVal previewOnly As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal previewOnlySpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> ByVal variants() As VariantStruct, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> ByVal tags() As TagNameStruct) As <System.Xml.Serialization.XmlElementAttribute("changedItem")> ChangedItemStruct
            ' previewOnlySpecified stays in the array at its declared position even though it is
            ' not written. Invoke maps values to parameters by position, so dropping it would
            ' shift variants and tags into the wrong slots.
            Dim results() As Object = Me.Invoke("doChangeItemFields", New Object() {sessionId, itemId, fieldsToModify, fieldsToRemove, previewOnly, previewOnlySpecified, variants, tags})
            ' The response element changedItem is deserialized into ChangedItemStruct.
            Return CType(results(0), ChangedItemStruct)
        End Function

        ''' <summary>
        ''' Convenience overload that adds Nothing as userState.
        ''' </summary>
        Public Overloads Sub doChangeItemFieldsAsync(ByVal sessionId As String, ByVal itemId As Long, ByVal fieldsToModify() As FieldsValue, ByVal fieldsToRemove() As Integer, ByVal previewOnly As Integer, ByVal previewOnlySpecified As Boolean, ByVal variants() As VariantStruct, ByVal tags() As TagNameStruct)
            Me.doChangeItemFieldsAsync(sessionId, itemId, fieldsToModify, fieldsToRemove, previewOnly, previewOnlySpecified, variants, tags, Nothing)
        End Sub

        ''' <summary>
        ''' Carries none of the XmlIgnore or array-item attributes. Serialization still follows the
        ''' synchronous doChangeItemFields, because InvokeAsync names that method.
        ''' </summary>
        Public Overloads Sub doChangeItemFieldsAsync(ByVal sessionId As String, ByVal itemId As Long, ByVal fieldsToModify() As FieldsValue, ByVal fieldsToRemove() As Integer, ByVal previewOnly As Integer, ByVal previewOnlySpecified As Boolean, ByVal variants() As VariantStruct, ByVal tags() As TagNameStruct, ByVal userState As Object)
            If (Me.doChangeItemFieldsOperationCompleted Is Nothing) Then
                Me.doChangeItemFieldsOperationCompleted = AddressOf Me.OndoChangeItemFieldsOperationCompleted
            End If
            ' The eight values keep the synchronous order, including the Specified flag at
            ' position six.
            Me.InvokeAsync("doChangeItemFields", New Object() {sessionId, itemId, fieldsToModify, fieldsToRemove, previewOnly, previewOnlySpecified, variants, tags}, Me.doChangeItemFieldsOperationCompleted, userState)
        End Sub

        Private Sub OndoChangeItemFieldsOperationCompleted(ByVal arg As Object)
            ' Raises doChangeItemFieldsCompleted only when a handler is attached.
            If (Not (Me.doChangeItemFieldsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doChangeItemFieldsCompleted(Me, New doChangeItemFieldsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' itemId is ByRef and travels both ways: it is sent and then replaced by the value in the
        ''' reply. Each price has its own Specified flag, and a False flag leaves that price out of
        ''' the request. For example, to change only the buy-now price, pass newBuyNowPriceSpecified
        ''' = True and the other two flags False; the request then carries the session, itemId and
        ''' the buy-now price only.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doChangePriceItem", RequestElementName:="DoChangePriceItemRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doChangePriceItem(ByVal sessionHandle As String, ByRef itemId As Long, ByVal newStartingPrice As Single, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal newStartingPriceSpecified As Boolean, ByVal newReservePrice As Single, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal newReservePriceSpecified As Boolean, ByVal newBuyNowPrice As Single, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal newBuyNowPriceSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("itemInfo")> String
            ' All eight parameters are sent in declared order. The three flags fill their
            ' positions but are not written as elements.
            Dim results() As Object = Me.Invoke("doChangePriceItem", New Object() {sessionHandle, itemId, newStartingPrice, newStartingPriceSpecified, newReservePrice, newReservePriceSpecified, newBuyNowPrice, newBuyNowPriceSpecified})
            ' results(1) is the itemId returned by the reply and overwrites the caller's variable.
            ' This happens before the itemInfo string is returned.
            itemId = CType(results(1), Long)
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' In the async overloads itemId is ByVal. The value the reply returns reaches the caller
        ''' only through the Results handed to doChangePriceItemCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub doChangePriceItemAsync(ByVal sessionHandle As String, ByVal itemId As Long, ByVal newStartingPrice As Single, ByVal newStartingPriceSpecified As Boolean, ByVal newReservePrice As Single, ByVal newReservePriceSpecified As Boolean, ByVal newBuyNowPrice As Single, ByVal newBuyNowPriceSpecified As Boolean)
            Me.doChangePriceItemAsync(sessionHandle, itemId, newStartingPrice, newStartingPriceSpecified, newReservePrice, newReservePriceSpecified, newBuyNowPrice, newBuyNowPriceSpecified, Nothing)
        End Sub

        ''' <summary>
        ''' Reports through doChangePriceItemCompleted. The userState rules are the same as for the
        ''' other async calls.
        ''' </summary>
        Public Overloads Sub doChangePriceItemAsync(ByVal sessionHandle As String, ByVal itemId As Long, ByVal newStartingPrice As Single, ByVal newStartingPriceSpecified As Boolean, ByVal newReservePrice As Single, ByVal newReservePriceSpecified As Boolean, ByVal newBuyNowPrice As Single, ByVal newBuyNowPriceSpecified As Boolean, ByVal userState As Object)
            If (Me.doChangePriceItemOperationCompleted Is Nothing) Then
                Me.doChangePriceItemOperationCompleted = AddressOf Me.OndoChangePriceItemOperationCompleted
            End If
            ' The price values are boxed as Single, matching the synchronous signature, so the
            ' serializer writes them with the same element types.
            Me.InvokeAsync("doChangePriceItem", New Object() {sessionHandle, itemId, newStartingPrice, newStartingPriceSpecified, newReservePrice, newReservePriceSpecified, newBuyNowPrice, newBuyNowPriceSpecified}, Me.doChangePriceItemOperationCompleted, userState)
        End Sub

        Private Sub OndoChangePriceItemOperationCompleted(ByVal arg As Object)
            ' If nobody is subscribed, the returned item id and info are lost for asynchronous
            ' callers.
            If (Not (Me.doChangePriceItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doChangePriceItemCompleted(Me, New doChangePriceItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Only sessionHandle, itemId and newItemQuantity are sent. itemQuantityLeft and
        ''' itemQuantitySold are ByRef outputs, and whatever the caller passes in for them is
        ''' ignored. itemId is sent and also overwritten from the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doChangeQuantityItem", RequestElementName:="DoChangeQuantityItemRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doChangeQuantityItem(ByVal sessionHandle As String, ByRef itemId As Long, ByVal newItemQuantity As Integer, ByRef itemQuantityLeft As Integer, ByRef itemQuantitySold As Integer) As <System.Xml.Serialization.XmlElementAttribute("itemInfo")> String
            ' The request array holds three values even though the function declares five
            ' parameters, because the last two are outputs only.
            Dim results() As Object = Me.Invoke("doChangeQuantityItem", New Object() {sessionHandle, itemId, newItemQuantity})
            ' Example: if Invoke returns {info, 4711, 5, 2}, itemId becomes 4711, itemQuantityLeft
            ' becomes 5, itemQuantitySold becomes 2, and the function returns info.
            itemId = CType(results(1), Long)
            itemQuantityLeft = CType(results(2), Integer)
            itemQuantitySold = CType(results(3), Integer)
            ' The itemInfo string comes last, after all three ByRef variables have been assigned.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Takes only the three values that are sent. The id and both quantities from the reply
        ''' reach the caller only through the event's results.
        ''' </summary>
        Public Overloads Sub doChangeQuantityItemAsync(ByVal sessionHandle As String, ByVal itemId As Long, ByVal newItemQuantity As Integer)
            Me.doChangeQuantityItemAsync(sessionHandle, itemId, newItemQuantity, Nothing)
        End Sub

        ''' <summary>
        ''' Reports through doChangeQuantityItemCompleted. userState lets a handler match replies
        ''' when several quantity changes are pending.
        ''' </summary>
        Public Overloads Sub doChangeQuantityItemAsync(ByVal sessionHandle As String, ByVal itemId As Long, ByVal newItemQuantity As Integer, ByVal userState As Object)
            If (Me.doChangeQuantityItemOperationCompleted Is Nothing) Then
                Me.doChangeQuantityItemOperationCompleted = AddressOf Me.OndoChangeQuantityItemOperationCompleted
            End If
            ' The array matches the request part of the synchronous signature, so its length is
            ' three here too.
            Me.InvokeAsync("doChangeQuantityItem", New Object() {sessionHandle, itemId, newItemQuantity}, Me.doChangeQuantityItemOperationCompleted, userState)
        End Sub

        Private Sub OndoChangeQuantityItemOperationCompleted(ByVal arg As Object)
            ' Does nothing when no handler is attached.
            If (Not (Me.doChangeQuantityItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doChangeQuantityItemCompleted(Me, New doChangeQuantityItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' descriptionContent is sent as a single string element. The serializer escapes characters
        ''' such as &lt; and &amp;, so markup in the description travels as text. The reply element
        ''' itemDescription becomes ItemDescriptionStruct.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doCheckItemDescription", RequestElementName:="DoCheckItemDescriptionRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doCheckItemDescription(ByVal sessionId As String, ByVal descriptionContent As String) As <System.Xml.Serialization.XmlElementAttribute("itemDescription")> ItemDescriptionStruct
            ' Sends the description to be checked and blocks until the check result arrives.
            Dim results() As Object = Me.Invoke("doCheckItemDescription", New Object() {sessionId, descriptionContent})
            Return CType(results(0), ItemDescriptionStruct)
        End Function

        ''' <summary>
        ''' Sends Nothing as userState.
        ''' </summary>
        Public Overloads Sub doCheckItemDescriptionAsync(ByVal sessionId As String, ByVal descriptionContent As String)
            Me.doCheckItemDescriptionAsync(sessionId, descriptionContent, Nothing)
        End Sub

        ''' <summary>
        ''' Reports through doCheckItemDescriptionCompleted.
        ''' </summary>
        Public Overloads Sub doCheckItemDescriptionAsync(ByVal sessionId As String, ByVal descriptionContent As String, ByVal userState As Object)
            If (Me.doCheckItemDescriptionOperationCompleted Is Nothing) Then
                Me.doCheckItemDescriptionOperationCompleted = AddressOf Me.OndoCheckItemDescriptionOperationCompleted
            End If
            Me.InvokeAsync("doCheckItemDescription", New Object() {sessionId, descriptionContent}, Me.doCheckItemDescriptionOperationCompleted, userState)
        End Sub

        Private Sub OndoCheckItemDescriptionOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the check result of an asynchronous call is discarded.
            If (Not (Me.doCheckItemDescriptionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doCheckItemDescriptionCompleted(Me, New doCheckItemDescriptionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The three arrays are sent with item children, like doChangeItemFields. itemPriceDesc and
        ''' itemIsAllegroStandard are outputs only and are filled from the reply. The return value
        ''' is the string from the itemPrice element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doCheckNewAuctionExt", RequestElementName:="DoCheckNewAuctionExtRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doCheckNewAuctionExt(ByVal sessionHandle As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> ByVal fields() As FieldsValue, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> ByVal variants() As VariantStruct, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> ByVal tags() As TagNameStruct, ByRef itemPriceDesc As String, ByRef itemIsAllegroStandard As Integer) As <System.Xml.Serialization.XmlElementAttribute("itemPrice")> String
            ' Four values go out; the two ByRef outputs are not part of the request.
            Dim results() As Object = Me.Invoke("doCheckNewAuctionExt", New Object() {sessionHandle, fields, variants, tags})
            ' Reply order: results(0) is itemPrice, results(1) goes to itemPriceDesc and
            ' results(2) to itemIsAllegroStandard. Reordering these casts would mix the string and
            ' Integer slots and throw an InvalidCastException.
            itemPriceDesc = CType(results(1), String)
            itemIsAllegroStandard = CType(results(2), Integer)
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Omits the ByRef outputs. In the asynchronous path they are available only from the
        ''' event's results.
        ''' </summary>
        Public Overloads Sub doCheckNewAuctionExtAsync(ByVal sessionHandle As String, ByVal fields() As FieldsValue, ByVal variants() As VariantStruct, ByVal tags() As TagNameStruct)
            Me.doCheckNewAuctionExtAsync(sessionHandle, fields, variants, tags, Nothing)
        End Sub

        ''' <summary>
        ''' Reports through doCheckNewAuctionExtCompleted.
        ''' </summary>
        Public Overloads Sub doCheckNewAuctionExtAsync(ByVal sessionHandle As String, ByVal fields() As FieldsValue, ByVal variants() As VariantStruct, ByVal tags() As TagNameStruct, ByVal userState As Object)
            If (Me.doCheckNewAuctionExtOperationCompleted Is Nothing) Then
                Me.doCheckNewAuctionExtOperationCompleted = AddressOf Me.OndoCheckNewAuctionExtOperationCompleted
            End If
            ' The arrays are passed by reference to the library. Changing their contents before
            ' the request is serialized can change what is sent.
            Me.InvokeAsync("doCheckNewAuctionExt", New Object() {sessionHandle, fields, variants, tags}, Me.doCheckNewAuctionExtOperationCompleted, userState)
        End Sub

        Private Sub OndoCheckNewAuctionExtOperationCompleted(ByVal arg As Object)
            ' Raises the typed event only when a handler is attached.
            If (Not (Me.doCheckNewAuctionExtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doCheckNewAuctionExtCompleted(Me, New doCheckNewAuctionExtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Sends a template name and an array of FieldsValue. The createdItemTemplate element in
        ''' the reply is read into CreatedItemTemplateStruct.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doCreateItemTemplate", RequestElementName:="DoCreateItemTemplateRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doCreateItemTemplate(ByVal sessionId As String, ByVal itemTemplateName As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> ByVal itemTemplateFields() As FieldsValue) As <System.Xml.Serialization.XmlElementAttribute("createdItemTemplate")> CreatedItemTemplateStruct
            ' Blocks until the server replies with the created template or a fault.
            Dim results() As Object = Me.Invoke("doCreateItemTemplate", New Object() {sessionId, itemTemplateName, itemTemplateFields})
            Return CType(results(0), CreatedItemTemplateStruct)
        End Function

        ''' <summary>
        ''' Sends Nothing as userState.
        ''' </summary>
        Public Overloads Sub doCreateItemTemplateAsync(ByVal sessionId As String, ByVal itemTemplateName As String, ByVal itemTemplateFields() As FieldsValue)
            Me.doCreateItemTemplateAsync(sessionId, itemTemplateName, itemTemplateFields, Nothing)
        End Sub

        ''' <summary>
        ''' Reports through doCreateItemTemplateCompleted.
        ''' </summary>
        Public Overloads Sub doCreateItemTemplateAsync(ByVal sessionId As String, ByVal itemTemplateName As String, ByVal itemTemplateFields() As FieldsValue, ByVal userState As Object)
            If (Me.doCreateItemTemplateOperationCompleted Is Nothing) Then
                Me.doCreateItemTemplateOperationCompleted = AddressOf Me.OndoCreateItemTemplateOperationCompleted
            End If
            Me.InvokeAsync("doCreateItemTemplate", New Object() {sessionId, itemTemplateName, itemTemplateFields}, Me.doCreateItemTemplateOperationCompleted, userState)
        End Sub

        Private Sub OndoCreateItemTemplateOperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is attached.
            If (Not (Me.doCreateItemTemplateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doCreateItemTemplateCompleted(Me, New doCreateItemTemplateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Only feUseCommentTemplate has a Specified flag. The other value-type parameters,
        ''' feItemId, feToUserId and feOp, are always written, even when they are 0. feComment or
        ''' feCommentType set to Nothing is left out of the request rather than sent empty. feRating
        ''' entries go out as item children.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doFeedback", RequestElementName:="DoFeedbackRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doFeedback(ByVal sessionHandle As String, ByVal feItemId As Long, ByVal feUseCommentTemplate As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal feUseCommentTemplateSpecified As Boolean, ByVal feToUserId As Integer, ByVal feComment As String, ByVal feCommentType As String, ByVal feOp As Integer, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> ByVal feRating() As SellRatingEstimationStruct) As <System.Xml.Serialization.XmlElementAttribute("feedbackId")> Integer
            ' Nine values in declared order, including the flag at position four.
            Dim results() As Object = Me.Invoke("doFeedback", New Object() {sessionHandle, feItemId, feUseCommentTemplate, feUseCommentTemplateSpecified, feToUserId, feComment, feCommentType, feOp, feRating})
            ' Returns the Integer read from the feedbackId element.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' Sends Nothing as userState.
        ''' </summary>
        Public Overloads Sub doFeedbackAsync(ByVal sessionHandle As String, ByVal feItemId As Long, ByVal feUseCommentTemplate As Integer, ByVal feUseCommentTemplateSpecified As Boolean, ByVal feToUserId As Integer, ByVal feComment As String, ByVal feCommentType As String, ByVal feOp As Integer, ByVal feRating() As SellRatingEstimationStruct)
            Me.doFeedbackAsync(sessionHandle, feItemId, feUseCommentTemplate, feUseCommentTemplateSpecified, feToUserId, feComment, feCommentType, feOp, feRating, Nothing)
        End Sub

        ''' <summary>
        ''' Reports through doFeedbackCompleted. Several feedback calls can be pending at once if
        ''' each has its own userState.
        ''' </summary>
        Public Overloads Sub doFeedbackAsync(ByVal sessionHandle As String, ByVal feItemId As Long, ByVal feUseCommentTemplate As Integer, ByVal feUseCommentTemplateSpecified As Boolean, ByVal feToUserId As Integer, ByVal feComment As String, ByVal feCommentType As String, ByVal feOp As Integer, ByVal feRating() As SellRatingEstimationStruct, ByVal userState As Object)
            If (Me.doFeedbackOperationCompleted Is Nothing) Then
                Me.doFeedbackOperationCompleted = AddressOf Me.OndoFeedbackOperationCompleted
            End If
            ' The arguments follow the synchronous order so the library can map them by position.
            Me.InvokeAsync("doFeedback", New Object() {sessionHandle, feItemId, feUseCommentTemplate, feUseCommentTemplateSpecified, feToUserId, feComment, feCommentType, feOp, feRating}, Me.doFeedbackOperationCompleted, userState)
        End Sub

        Private Sub OndoFeedbackOperationCompleted(ByVal arg As Object)
            ' Raises doFeedbackCompleted only if subscribed.
            If (Not (Me.doFeedbackCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doFeedbackCompleted(Me, New doFeedbackCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Sends many feedback entries in one request. The reply's feResults wrapper holds one item
        ''' per result, which becomes a FeedbackResultStruct array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doFeedbackMany", RequestElementName:="DoFeedbackManyRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doFeedbackMany(ByVal sessionHandle As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> ByVal feedbacksList() As FeedbackManyStruct) As <System.Xml.Serialization.XmlArrayAttribute("feResults"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> FeedbackResultStruct()
            ' One round trip replaces calling doFeedback once per entry.
            Dim results() As Object = Me.Invoke("doFeedbackMany", New Object() {sessionHandle, feedbacksList})
            ' The cast is to an array type, so the serializer must have produced
            ' FeedbackResultStruct() for index 0.
            Return CType(results(0), FeedbackResultStruct())
        End Function

        ''' <summary>
        ''' Sends Nothing as userState.
        ''' </summary>
        Public Overloads Sub doFeedbackManyAsync(ByVal sessionHandle As String, ByVal feedbacksList() As FeedbackManyStruct)
            Me.doFeedbackManyAsync(sessionHandle, feedbacksList, Nothing)
        End Sub

        ''' <summary>
        ''' Reports through doFeedbackManyCompleted.
        ''' </summary>
        Public Overloads Sub doFeedbackManyAsync(ByVal sessionHandle As String, ByVal feedbacksList() As FeedbackManyStruct, ByVal userState As Object)
            If (Me.doFeedbackManyOperationCompleted Is Nothing) Then
                Me.doFeedbackManyOperationCompleted = AddressOf Me.OndoFeedbackManyOperationCompleted
            End If
            Me.InvokeAsync("doFeedbackMany", New Object() {sessionHandle, feedbacksList}, Me.doFeedbackManyOperationCompleted, userState)
        End Sub

        Private Sub OndoFeedbackManyOperationCompleted(ByVal arg As Object)
            ' Results are dropped when no handler is attached.
            If (Not (Me.doFeedbackManyCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doFeedbackManyCompleted(Me, New doFeedbackManyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' finishCancelAllBids is written only when finishCancelAllBidsSpecified is True.
        ''' finishCancelReason set to Nothing is left out of the request. The Integer result comes
        ''' from the finishValue element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doFinishItem", RequestElementName:="DoFinishItemRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doFinishItem(ByVal sessionHandle As String, ByVal finishItemId As Long, ByVal finishCancelAllBids As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal finishCancelAllBidsSpecified As Boolean, ByVal finishCancelReason As String) As <System.Xml.Serialization.XmlElementAttribute("finishValue")> Integer
            ' Five values are sent, in declared order.
            Dim results() As Object = Me.Invoke("doFinishItem", New Object() {sessionHandle, finishItemId, finishCancelAllBids, finishCancelAllBidsSpecified, finishCancelReason})
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' Sends Nothing as userState.
        ''' </summary>
        Public Overloads Sub doFinishItemAsync(ByVal sessionHandle As String, ByVal finishItemId As Long, ByVal finishCancelAllBids As Integer, ByVal finishCancelAllBidsSpecified As Boolean, ByVal finishCancelReason As String)
            Me.doFinishItemAsync(sessionHandle, finishItemId, finishCancelAllBids, finishCancelAllBidsSpecified, finishCancelReason, Nothing)
        End Sub

        ''' <summary>
        ''' Reports through doFinishItemCompleted. The Specified flag keeps its own position in the
        ''' argument array here as well.
        ''' </summary>
        Public Overloads Sub doFinishItemAsync(ByVal sessionHandle As String, ByVal finishItemId As Long, ByVal finishCancelAllBids As Integer, ByVal finishCancelAllBidsSpecified As Boolean, ByVal finishCancelReason As String, ByVal userState As Object)
            If (Me.doFinishItemOperationCompleted Is Nothing) Then
                Me.doFinishItemOperationCompleted = AddressOf Me.OndoFinishItemOperationCompleted
            End If
            ' Uses the same layout as the synchronous call; the flag is not written but holds its
            ' slot.
            Me.InvokeAsync("doFinishItem", New Object() {sessionHandle, finishItemId, finishCancelAllBids, finishCancelAllBidsSpecified, finishCancelReason}, Me.doFinishItemOperationCompleted, userState)
        End Sub

        Private Sub OndoFinishItemOperationCompleted(ByVal arg As Object)
            ' Raises doFinishItemCompleted only when subscribed.
            If (Not (Me.doFinishItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doFinishItemCompleted(Me, New doFinishItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Finishes a list of items in one call. Successes come back as the Long array from
        ''' finishItemsSucceed, and failures arrive through the ByRef finishItemsFailed. Whatever
        ''' array the caller passes in finishItemsFailed is not sent and is replaced.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doFinishItems", RequestElementName:="DoFinishItemsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doFinishItems(ByVal sessionHandle As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> ByVal finishItemsList() As FinishItemsStruct, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> ByRef finishItemsFailed() As FinishFailureStruct) As <System.Xml.Serialization.XmlArrayAttribute("finishItemsSucceed"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> Long()
            ' Only the session and the list are sent.
            Dim results() As Object = Me.Invoke("doFinishItems", New Object() {sessionHandle, finishItemsList})
            ' Example: if Invoke returns {{101, 103}, {f}}, finishItemsFailed becomes the
            ' one-element array {f} and the function returns {101, 103}.
            finishItemsFailed = CType(results(1), FinishFailureStruct())
            ' The failures are assigned before the successful ids are returned, so both outputs
            ' describe the same reply.
            Return CType(results(0), Long())
        End Function

        ''' <summary>
        ''' Sends Nothing as userState by delegating to the overload that takes one. The failed-item
        ''' list has no parameter here because it is an output only.
        ''' </summary>
        Public Overloads Sub doFinishItemsAsync(ByVal sessionHandle As String, ByVal finishItemsList() As FinishItemsStruct)
            Me.doFinishItemsAsync(sessionHandle, finishItemsList, Nothing)
        End Sub

    End Class

End Namespace
