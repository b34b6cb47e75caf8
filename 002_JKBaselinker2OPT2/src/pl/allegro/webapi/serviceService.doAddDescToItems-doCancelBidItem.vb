' Client-side wrappers for five operations of the remote SOAP service: adding a description to
' items, attaching package info to a post-buy form, adding users to a blacklist, bidding on an
' item and cancelling bids. Each operation has one blocking function, which sends its arguments
' through Invoke and unpacks the returned object array into the return value and any ByRef
' outputs. Each also has two async overloads that hand the same argument array to InvokeAsync
' together with a per-operation callback delegate field, which is created on first use and reused
' after that. That callback turns the framework's completion arguments into a typed event args
' object and raises the operation's Completed event, but only when a handler is attached.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace pl.allegro.webapi
    
    Partial Public Class serviceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The Wrapped parameter style with Literal use means the parameters become child elements
        ''' of a DoAddDescToItemsRequest element in the service namespace, and the response elements
        ''' are read back the same way. The ByRef arrays are outputs only: their incoming values are
        ''' never sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doAddDescToItems", RequestElementName:="DoAddDescToItemsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doAddDescToItems(ByVal sessionHandle As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemsIdArray() As Long, ByVal itDescription As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef arrayItemsDescToLong() As Long, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef arrayItemsNotFound() As Long) As <System.Xml.Serialization.XmlArrayAttribute("arrayItemsAddId"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> Long()
            ' The object array lists only the three input parameters, in declaration order. Invoke
            ' serializes them by position, so reordering this array without reordering the
            ' signature would send values under the wrong element names.
            Dim results() As Object = Me.Invoke("doAddDescToItems", New Object() {sessionHandle, itemsIdArray, itDescription})
            ' Invoke returns the return value at index 0, followed by the out parameters in
            ' signature order. For this call the array therefore has three slots: 0 holds
            ' arrayItemsAddId, 1 holds arrayItemsDescToLong and 2 holds arrayItemsNotFound.
            arrayItemsDescToLong = CType(results(1),Long())
            arrayItemsNotFound = CType(results(2),Long())
            ' CType on an array type passes Nothing through unchanged, so an empty slot reaches
            ' the caller as Nothing rather than as an empty array.
            Return CType(results(0),Long())
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState, so a completion handler cannot
        ''' tell such calls apart by their state object.
        ''' </summary>
        Public Overloads Sub doAddDescToItemsAsync(ByVal sessionHandle As String, ByVal itemsIdArray() As Long, ByVal itDescription As String)
            Me.doAddDescToItemsAsync(sessionHandle, itemsIdArray, itDescription, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async calls produce no ByRef results. The three output arrays arrive later through
        ''' doAddDescToItemsCompletedEventArgs, built from the same ordered results array.
        ''' </summary>
        Public Overloads Sub doAddDescToItemsAsync(ByVal sessionHandle As String, ByVal itemsIdArray() As Long, ByVal itDescription As String, ByVal userState As Object)
            ' The delegate is created lazily, once per proxy instance, and every later async call
            ' of this operation shares it. Per-call identity therefore travels only in userState.
            If (Me.doAddDescToItemsOperationCompleted Is Nothing) Then
                Me.doAddDescToItemsOperationCompleted = AddressOf Me.OndoAddDescToItemsOperationCompleted
            End If
            Me.InvokeAsync("doAddDescToItems", New Object() {sessionHandle, itemsIdArray, itDescription}, Me.doAddDescToItemsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes, whether the call succeeded, failed or was cancelled. Any
        ''' error is not thrown here but is carried in invokeArgs.Error for the event handler to
        ''' inspect.
        ''' </summary>
        Private Sub OndoAddDescToItemsOperationCompleted(ByVal arg As Object)
            ' doAddDescToItemsCompletedEvent is the hidden backing field that Visual Basic
            ' generates for the doAddDescToItemsCompleted event. It is Nothing while no handler is
            ' attached, and in that case the result is silently dropped.
            If (Not (Me.doAddDescToItemsCompletedEvent) Is Nothing) Then
                ' The cast relies on InvokeAsync always passing an InvokeCompletedEventArgs to its
                ' callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doAddDescToItemsCompleted(Me, New doAddDescToItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the other operations here, this one takes sessionId rather than sessionHandle.
        ''' Its single result element, postBuyFormPackageInfo, is returned as an object, not as an
        ''' array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doAddPackageInfoToPostBuyForm", RequestElementName:="DoAddPackageInfoToPostBuyFormRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doAddPackageInfoToPostBuyForm(ByVal sessionId As String, ByVal transactionId As Long, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal packageInfo() As PackageInfoStruct) As <System.Xml.Serialization.XmlElementAttribute("postBuyFormPackageInfo")> PostBuyFormPackageInfoStruct
            ' There are no out parameters, so the results array carries only the return value, at
            ' index 0.
            Dim results() As Object = Me.Invoke("doAddPackageInfoToPostBuyForm", New Object() {sessionId, transactionId, packageInfo})
            Return CType(results(0),PostBuyFormPackageInfoStruct)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState to the full overload below.
        ''' </summary>
        Public Overloads Sub doAddPackageInfoToPostBuyFormAsync(ByVal sessionId As String, ByVal transactionId As Long, ByVal packageInfo() As PackageInfoStruct)
            Me.doAddPackageInfoToPostBuyFormAsync(sessionId, transactionId, packageInfo, Nothing)
        End Sub
        
        Public Overloads Sub doAddPackageInfoToPostBuyFormAsync(ByVal sessionId As String, ByVal transactionId As Long, ByVal packageInfo() As PackageInfoStruct, ByVal userState As Object)
            If (Me.doAddPackageInfoToPostBuyFormOperationCompleted Is Nothing) Then
                Me.doAddPackageInfoToPostBuyFormOperationCompleted = AddressOf Me.OndoAddPackageInfoToPostBuyFormOperationCompleted
            End If
            Me.InvokeAsync("doAddPackageInfoToPostBuyForm", New Object() {sessionId, transactionId, packageInfo}, Me.doAddPackageInfoToPostBuyFormOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The check and the cast mirror OndoAddDescToItemsOperationCompleted; only the event and
        ''' its args type differ.
        ''' </summary>
        Private Sub OndoAddPackageInfoToPostBuyFormOperationCompleted(ByVal arg As Object)
            If (Not (Me.doAddPackageInfoToPostBuyFormCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doAddPackageInfoToPostBuyFormCompleted(Me, New doAddPackageInfoToPostBuyFormCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The response arrives as an array named userBlackListResultsArr holding item elements.
        ''' IsNullable:=false means a Nothing entry in usersBlackListArray is written with no
        ''' element at all, not as a nil element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doAddToBlackList", RequestElementName:="DoAddToBlackListRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doAddToBlackList(ByVal sessionHandle As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal usersBlackListArray() As UserBlackListStruct) As <System.Xml.Serialization.XmlArrayAttribute("userBlackListResultsArr"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> UserBlackListAddResultStruct()
            ' Only the return value comes back, so results(0) is the whole answer.
            Dim results() As Object = Me.Invoke("doAddToBlackList", New Object() {sessionHandle, usersBlackListArray})
            Return CType(results(0),UserBlackListAddResultStruct())
        End Function
        
        ''' <summary>
        ''' Supplies Nothing as userState and delegates to the three-argument overload.
        ''' </summary>
        Public Overloads Sub doAddToBlackListAsync(ByVal sessionHandle As String, ByVal usersBlackListArray() As UserBlackListStruct)
            Me.doAddToBlackListAsync(sessionHandle, usersBlackListArray, Nothing)
        End Sub
        
        ''' <summary>
        ''' The doAddToBlackListOperationCompleted delegate is shared by every async blacklist call
        ''' made through this proxy instance.
        ''' </summary>
        Public Overloads Sub doAddToBlackListAsync(ByVal sessionHandle As String, ByVal usersBlackListArray() As UserBlackListStruct, ByVal userState As Object)
            If (Me.doAddToBlackListOperationCompleted Is Nothing) Then
                Me.doAddToBlackListOperationCompleted = AddressOf Me.OndoAddToBlackListOperationCompleted
            End If
            Me.InvokeAsync("doAddToBlackList", New Object() {sessionHandle, usersBlackListArray}, Me.doAddToBlackListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doAddToBlackListCompleted only when a handler is attached, wrapping the results,
        ''' error, cancellation flag and user state.
        ''' </summary>
        Private Sub OndoAddToBlackListOperationCompleted(ByVal arg As Object)
            If (Not (Me.doAddToBlackListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doAddToBlackListCompleted(Me, New doAddToBlackListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' bidBuyNowSpecified carries XmlIgnore, so it is never sent as an element of its own.
        ''' Under the XmlSerializer Specified convention it decides whether bidBuyNow is written at
        ''' all: when it is False, bidBuyNow is omitted whatever its value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doBidItem", RequestElementName:="DoBidItemRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doBidItem(ByVal sessionHandle As String, ByVal bidItId As Long, ByVal bidUserPrice As Single, ByVal bidQuantity As Long, ByVal bidBuyNow As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal bidBuyNowSpecified As Boolean, ByVal pharmacyRecipientData As PharmacyRecipientDataStruct, ByVal variantId As String) As <System.Xml.Serialization.XmlElementAttribute("bidPrice")> String
            ' All eight inputs, including bidBuyNowSpecified, go into the array so that the
            ' serializer can apply the Specified rule. The result element bidPrice is read back as
            ' a String, not as a number.
            Dim results() As Object = Me.Invoke("doBidItem", New Object() {sessionHandle, bidItId, bidUserPrice, bidQuantity, bidBuyNow, bidBuyNowSpecified, pharmacyRecipientData, variantId})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards all eight arguments unchanged, adding a Nothing userState.
        ''' </summary>
        Public Overloads Sub doBidItemAsync(ByVal sessionHandle As String, ByVal bidItId As Long, ByVal bidUserPrice As Single, ByVal bidQuantity As Long, ByVal bidBuyNow As Long, ByVal bidBuyNowSpecified As Boolean, ByVal pharmacyRecipientData As PharmacyRecipientDataStruct, ByVal variantId As String)
            Me.doBidItemAsync(sessionHandle, bidItId, bidUserPrice, bidQuantity, bidBuyNow, bidBuyNowSpecified, pharmacyRecipientData, variantId, Nothing)
        End Sub
        
        ''' <summary>
        ''' For the Specified rule to take effect, bidBuyNowSpecified must be True whenever a
        ''' bidBuyNow value is meant to be sent.
        ''' </summary>
        Public Overloads Sub doBidItemAsync(ByVal sessionHandle As String, ByVal bidItId As Long, ByVal bidUserPrice As Single, ByVal bidQuantity As Long, ByVal bidBuyNow As Long, ByVal bidBuyNowSpecified As Boolean, ByVal pharmacyRecipientData As PharmacyRecipientDataStruct, ByVal variantId As String, ByVal userState As Object)
            If (Me.doBidItemOperationCompleted Is Nothing) Then
                Me.doBidItemOperationCompleted = AddressOf Me.OndoBidItemOperationCompleted
            End If
            Me.InvokeAsync("doBidItem", New Object() {sessionHandle, bidItId, bidUserPrice, bidQuantity, bidBuyNow, bidBuyNowSpecified, pharmacyRecipientData, variantId}, Me.doBidItemOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the completion data in doBidItemCompletedEventArgs and raises doBidItemCompleted
        ''' only when a handler is attached.
        ''' </summary>
        Private Sub OndoBidItemOperationCompleted(ByVal arg As Object)
            If (Not (Me.doBidItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doBidItemCompleted(Me, New doBidItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' cancelAddToBlackListSpecified works like bidBuyNowSpecified: when it is False,
        ''' cancelAddToBlackList is left out of the request. The ByRef arrays cancelledBids and
        ''' notCancelledBids are filled only from the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doCancelBidItem", RequestElementName:="DoCancelBidItemRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doCancelBidItem(ByVal sessionHandle As String, ByVal cancelItemId As Long, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal cancelBidsArray() As Integer, ByVal cancelBidsReason As String, ByVal cancelAddToBlackList As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal cancelAddToBlackListSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef cancelledBids() As Integer, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef notCancelledBids() As Integer) As <System.Xml.Serialization.XmlElementAttribute("cancelBidValue")> Integer
            ' The six inputs are sent. The two ByRef arrays are deliberately absent, because they
            ' are outputs only.
            Dim results() As Object = Me.Invoke("doCancelBidItem", New Object() {sessionHandle, cancelItemId, cancelBidsArray, cancelBidsReason, cancelAddToBlackList, cancelAddToBlackListSpecified})
            ' The slots map as follows: index 1 is cancelledBids, index 2 is notCancelledBids and
            ' index 0 is cancelBidValue.
            cancelledBids = CType(results(1),Integer())
            notCancelledBids = CType(results(2),Integer())
            ' Casting Nothing to Integer in Visual Basic gives 0, so a missing cancelBidValue
            ' would reach the caller as 0 rather than raising an error.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. Neither async overload can fill cancelledBids or
        ''' notCancelledBids directly; those values come through the completion event.
        ''' </summary>
        Public Overloads Sub doCancelBidItemAsync(ByVal sessionHandle As String, ByVal cancelItemId As Long, ByVal cancelBidsArray() As Integer, ByVal cancelBidsReason As String, ByVal cancelAddToBlackList As Long, ByVal cancelAddToBlackListSpecified As Boolean)
            Me.doCancelBidItemAsync(sessionHandle, cancelItemId, cancelBidsArray, cancelBidsReason, cancelAddToBlackList, cancelAddToBlackListSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the lazy-delegate pattern again, this time for
        ''' doCancelBidItemOperationCompleted.
        ''' </summary>
        Public Overloads Sub doCancelBidItemAsync(ByVal sessionHandle As String, ByVal cancelItemId As Long, ByVal cancelBidsArray() As Integer, ByVal cancelBidsReason As String, ByVal cancelAddToBlackList As Long, ByVal cancelAddToBlackListSpecified As Boolean, ByVal userState As Object)
            If (Me.doCancelBidItemOperationCompleted Is Nothing) Then
                Me.doCancelBidItemOperationCompleted = AddressOf Me.OndoCancelBidItemOperationCompleted
            End If
            Me.InvokeAsync("doCancelBidItem", New Object() {sessionHandle, cancelItemId, cancelBidsArray, cancelBidsReason, cancelAddToBlackList, cancelAddToBlackListSpecified}, Me.doCancelBidItemOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for every async bid cancellation issued through this proxy instance.
        ''' </summary>
        Private Sub OndoCancelBidItemOperationCompleted(ByVal arg As Object)
            If (Not (Me.doCancelBidItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The full results array, containing the return value and both bid arrays, is
                ' handed to doCancelBidItemCompletedEventArgs to unpack by index.
                RaiseEvent doCancelBidItemCompleted(Me, New doCancelBidItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
