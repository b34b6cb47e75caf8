' Wraps a group of remote SOAP operations (post-buy forms, refunds, related items and sell-form
' field definitions) as blocking calls and event-based asynchronous calls on one client class.
' Each synchronous function packs its arguments into an object array in declaration order and
' calls Invoke. It then unpacks the returned array: element 0 is the return value and the later
' elements fill the ByRef parameters in order. For each asynchronous operation, a short overload
' forwards Nothing as user state to a long overload, which caches a completion delegate in a field
' and calls InvokeAsync. The base class later calls the private On...Completed handler, which
' wraps the raw results in typed event arguments and raises the matching event only when it has a
' subscriber.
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
        ''' Starts the call without blocking. The transaction id array goes out as the second
        ''' request value after the session id. userState is handed back untouched in the completed
        ''' event, so a handler can tell overlapping calls apart.
        ''' </summary>
        Public Overloads Sub doGetPostBuyFormsDataForSellersAsync(ByVal sessionId As String, ByVal transactionsIdsArray() As Long, ByVal userState As Object)
            ' The completion delegate is created on first use and kept in the field, so later
            ' calls on the same client instance reuse one callback instead of building a new
            ' delegate each time.
            If (Me.doGetPostBuyFormsDataForSellersOperationCompleted Is Nothing) Then
                Me.doGetPostBuyFormsDataForSellersOperationCompleted = AddressOf Me.OndoGetPostBuyFormsDataForSellersOperationCompleted
            End If
            ' The array must list the values in the same order as the parameters of the
            ' operation's synchronous method, because the base class pairs them with request
            ' elements by position. Swapping two entries would send each value under the wrong
            ' element name.
            Me.InvokeAsync("doGetPostBuyFormsDataForSellers", New Object() {sessionId, transactionsIdsArray}, Me.doGetPostBuyFormsDataForSellersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called by the base class when the request finishes, fails or is cancelled. arg carries
        ''' the InvokeCompletedEventArgs that InvokeAsync builds for the operation.
        ''' </summary>
        Private Sub OndoGetPostBuyFormsDataForSellersOperationCompleted(ByVal arg As Object)
            ' Tests the event's backing delegate. With no subscriber the outcome, including any
            ' error, is silently dropped.
            If (Not (Me.doGetPostBuyFormsDataForSellersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied as they are into the typed
                ' arguments. After a fault or cancellation Results may be Nothing, so handlers
                ' should look at Error and Cancelled before reading results.
                RaiseEvent doGetPostBuyFormsDataForSellersCompleted(Me, New doGetPostBuyFormsDataForSellersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking paged query. The server fills formsIds and filtersList through the ByRef
        ''' parameters and returns the formsCount element as the function result. Invoke finds this
        ''' method by the string name it is given, reads this attribute for the request wrapper and
        ''' namespace, and matches the array slots to these parameters, so the function name and the
        ''' string passed to Invoke must stay identical.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetPostBuyFormsIds", RequestElementName:="DoGetPostBuyFormsIdsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetPostBuyFormsIds(ByVal sessionId As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal filterOptions() As FilterOptionsType, ByVal resultSize As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal resultSizeSpecified As Boolean, ByVal resultOffset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal resultOffsetSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef formsIds() As Long, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef filtersList() As FiltersListType) As <System.Xml.Serialization.XmlElementAttribute("formsCount")> Integer
            ' Each optional Integer travels with its XmlIgnore Specified flag. Under the
            ' XmlSerializer specified pattern, a False flag leaves the matching element out of the
            ' request. For example, resultSize 0 with resultSizeSpecified False sends no size
            ' element at all, rather than asking for zero rows.
            Dim results() As Object = Me.Invoke("doGetPostBuyFormsIds", New Object() {sessionId, filterOptions, resultSize, resultSizeSpecified, resultOffset, resultOffsetSpecified})
            ' Slots 1 and 2 hold the outputs in the order the ByRef parameters are declared. A
            ' list absent from the response stays Nothing rather than becoming an empty array.
            formsIds = CType(results(1),Long())
            filtersList = CType(results(2),FiltersListType())
            ' The count sits in slot 0. If that slot were Nothing, CType would yield 0, because
            ' converting Nothing to Integer gives the type's default.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as user state. The result still arrives only through the
        ''' doGetPostBuyFormsIdsCompleted event.
        ''' </summary>
        Public Overloads Sub doGetPostBuyFormsIdsAsync(ByVal sessionId As String, ByVal filterOptions() As FilterOptionsType, ByVal resultSize As Integer, ByVal resultSizeSpecified As Boolean, ByVal resultOffset As Integer, ByVal resultOffsetSpecified As Boolean)
            Me.doGetPostBuyFormsIdsAsync(sessionId, filterOptions, resultSize, resultSizeSpecified, resultOffset, resultOffsetSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Unlike the blocking form, this overload takes no ByRef outputs. The id list and filter
        ''' list reach the caller only inside the completed event's results, in the same slot order
        ''' the synchronous call unpacks.
        ''' </summary>
        Public Overloads Sub doGetPostBuyFormsIdsAsync(ByVal sessionId As String, ByVal filterOptions() As FilterOptionsType, ByVal resultSize As Integer, ByVal resultSizeSpecified As Boolean, ByVal resultOffset As Integer, ByVal resultOffsetSpecified As Boolean, ByVal userState As Object)
            ' The handler is bound lazily here, so the delegate field remains Nothing until the
            ' first asynchronous call.
            If (Me.doGetPostBuyFormsIdsOperationCompleted Is Nothing) Then
                Me.doGetPostBuyFormsIdsOperationCompleted = AddressOf Me.OndoGetPostBuyFormsIdsOperationCompleted
            End If
            ' Sends the same six values as the synchronous call, in the same order. Keep both
            ' arrays in step when changing the signature.
            Me.InvokeAsync("doGetPostBuyFormsIds", New Object() {sessionId, filterOptions, resultSize, resultSizeSpecified, resultOffset, resultOffsetSpecified}, Me.doGetPostBuyFormsIdsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the raw result array, whose layout matches the synchronous call (count, then ids,
        ''' then filters), into the typed event arguments.
        ''' </summary>
        Private Sub OndoGetPostBuyFormsIdsOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached. Otherwise the call's outcome is
            ' discarded.
            If (Not (Me.doGetPostBuyFormsIdsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetPostBuyFormsIdsCompleted(Me, New doGetPostBuyFormsIdsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns an array read from the itemPostBuyFormInfo element, with one entry per returned
        ''' item element. There are no ByRef outputs, so only slot 0 of the result array is used.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetPostBuyItemInfo", RequestElementName:="DoGetPostBuyItemInfoRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetPostBuyItemInfo(ByVal sessionId As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemIds() As Long) As <System.Xml.Serialization.XmlArrayAttribute("itemPostBuyFormInfo"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> PostBuyItemInfoStruct()
            ' The item ids are serialized as repeated item elements inside the itemIds wrapper, as
            ' the XmlArrayItem attribute on the parameter sets.
            Dim results() As Object = Me.Invoke("doGetPostBuyItemInfo", New Object() {sessionId, itemIds})
            ' An absent response array comes back as Nothing. Callers should check for it before
            ' looping.
            Return CType(results(0),PostBuyItemInfoStruct())
        End Function
        
        ''' <summary>
        ''' Forwards to the user-state overload with Nothing.
        ''' </summary>
        Public Overloads Sub doGetPostBuyItemInfoAsync(ByVal sessionId As String, ByVal itemIds() As Long)
            Me.doGetPostBuyItemInfoAsync(sessionId, itemIds, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy binding and InvokeAsync pattern as the other operations. Only the operation
        ''' name and the two request values differ.
        ''' </summary>
        Public Overloads Sub doGetPostBuyItemInfoAsync(ByVal sessionId As String, ByVal itemIds() As Long, ByVal userState As Object)
            If (Me.doGetPostBuyItemInfoOperationCompleted Is Nothing) Then
                Me.doGetPostBuyItemInfoOperationCompleted = AddressOf Me.OndoGetPostBuyItemInfoOperationCompleted
            End If
            Me.InvokeAsync("doGetPostBuyItemInfo", New Object() {sessionId, itemIds}, Me.doGetPostBuyItemInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doGetPostBuyItemInfoCompleted with the wrapped results, if there are listeners.
        ''' </summary>
        Private Sub OndoGetPostBuyItemInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetPostBuyItemInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetPostBuyItemInfoCompleted(Me, New doGetPostBuyItemInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking query like doGetRefundsList, with an extra sortOrder string sent between the
        ''' filters and the page size. sortOrder has no Specified flag, so it has no switch to drop
        ''' it the way the paired Integers have. dealsList and filtersList are returned through
        ''' ByRef, and the dealsCount element is the function result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetRefundsDeals", RequestElementName:="DoGetRefundsDealsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetRefundsDeals(ByVal sessionId As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal filterOptions() As FilterOptionsType, ByVal sortOrder As String, ByVal resultSize As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal resultSizeSpecified As Boolean, ByVal resultOffset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal resultOffsetSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef dealsList() As RefundsDealsListType, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef filtersList() As FiltersListType) As <System.Xml.Serialization.XmlElementAttribute("dealsCount")> Integer
            ' Seven request values in declaration order. Moving sortOrder in this array without
            ' moving it in the signature would pair values with the wrong element names.
            Dim results() As Object = Me.Invoke("doGetRefundsDeals", New Object() {sessionId, filterOptions, sortOrder, resultSize, resultSizeSpecified, resultOffset, resultOffsetSpecified})
            ' Slot 1 is the deal list and slot 2 the filter list, matching the ByRef declaration
            ' order.
            dealsList = CType(results(1),RefundsDealsListType())
            filtersList = CType(results(2),FiltersListType())
            ' The count comes from slot 0 and is converted last, after both ByRef outputs have
            ' been set.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as user state to the full overload.
        ''' </summary>
        Public Overloads Sub doGetRefundsDealsAsync(ByVal sessionId As String, ByVal filterOptions() As FilterOptionsType, ByVal sortOrder As String, ByVal resultSize As Integer, ByVal resultSizeSpecified As Boolean, ByVal resultOffset As Integer, ByVal resultOffsetSpecified As Boolean)
            Me.doGetRefundsDealsAsync(sessionId, filterOptions, sortOrder, resultSize, resultSizeSpecified, resultOffset, resultOffsetSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same inputs as the blocking call minus the ByRef outputs, plus userState for
        ''' matching the completion to this request.
        ''' </summary>
        Public Overloads Sub doGetRefundsDealsAsync(ByVal sessionId As String, ByVal filterOptions() As FilterOptionsType, ByVal sortOrder As String, ByVal resultSize As Integer, ByVal resultSizeSpecified As Boolean, ByVal resultOffset As Integer, ByVal resultOffsetSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetRefundsDealsOperationCompleted Is Nothing) Then
                Me.doGetRefundsDealsOperationCompleted = AddressOf Me.OndoGetRefundsDealsOperationCompleted
            End If
            ' The array order here must match the synchronous method's parameter order, sortOrder
            ' included.
            Me.InvokeAsync("doGetRefundsDeals", New Object() {sessionId, filterOptions, sortOrder, resultSize, resultSizeSpecified, resultOffset, resultOffsetSpecified}, Me.doGetRefundsDealsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the untyped callback argument into the operation's typed event arguments and
        ''' raises the event only when it is subscribed.
        ''' </summary>
        Private Sub OndoGetRefundsDealsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetRefundsDealsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetRefundsDealsCompleted(Me, New doGetRefundsDealsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Blocking paged refunds query. It has the same parameter shape as doGetPostBuyFormsIds,
        ''' but the ByRef list is RefundListType and the function result is the refundsCount
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetRefundsList", RequestElementName:="DoGetRefundsListRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetRefundsList(ByVal sessionId As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal filterOptions() As FilterOptionsType, ByVal resultSize As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal resultSizeSpecified As Boolean, ByVal resultOffset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal resultOffsetSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef refundsList() As RefundListType, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef filtersList() As FiltersListType) As <System.Xml.Serialization.XmlElementAttribute("refundsCount")> Integer
            ' resultSizeSpecified and resultOffsetSpecified decide whether resultSize and
            ' resultOffset are written into the request at all.
            Dim results() As Object = Me.Invoke("doGetRefundsList", New Object() {sessionId, filterOptions, resultSize, resultSizeSpecified, resultOffset, resultOffsetSpecified})
            ' Slot 1 fills refundsList and slot 2 fills filtersList.
            refundsList = CType(results(1),RefundListType())
            filtersList = CType(results(2),FiltersListType())
            ' The Integer count is read from slot 0 and returned.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as user state.
        ''' </summary>
        Public Overloads Sub doGetRefundsListAsync(ByVal sessionId As String, ByVal filterOptions() As FilterOptionsType, ByVal resultSize As Integer, ByVal resultSizeSpecified As Boolean, ByVal resultOffset As Integer, ByVal resultOffsetSpecified As Boolean)
            Me.doGetRefundsListAsync(sessionId, filterOptions, resultSize, resultSizeSpecified, resultOffset, resultOffsetSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily binds the completion handler, then queues the six request values with
        ''' InvokeAsync.
        ''' </summary>
        Public Overloads Sub doGetRefundsListAsync(ByVal sessionId As String, ByVal filterOptions() As FilterOptionsType, ByVal resultSize As Integer, ByVal resultSizeSpecified As Boolean, ByVal resultOffset As Integer, ByVal resultOffsetSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetRefundsListOperationCompleted Is Nothing) Then
                Me.doGetRefundsListOperationCompleted = AddressOf Me.OndoGetRefundsListOperationCompleted
            End If
            ' Keeps the same value order as the synchronous call, so the request is serialized
            ' identically.
            Me.InvokeAsync("doGetRefundsList", New Object() {sessionId, filterOptions, resultSize, resultSizeSpecified, resultOffset, resultOffsetSpecified}, Me.doGetRefundsListOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doGetRefundsListCompleted with the raw results, error, cancel flag and user
        ''' state, if anyone listens.
        ''' </summary>
        Private Sub OndoGetRefundsListOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetRefundsListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetRefundsListCompleted(Me, New doGetRefundsListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Looks up reasons for one deal. dealId is a plain Integer with no Specified flag, so it
        ''' is always sent, even when it is 0. The reasons come back through ByRef reasonsList, and
        ''' the function result is the reasonsCount element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetRefundsReasons", RequestElementName:="DoGetRefundsReasonsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetRefundsReasons(ByVal sessionId As String, ByVal dealId As Integer, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef reasonsList() As ReasonInfoType) As <System.Xml.Serialization.XmlElementAttribute("reasonsCount")> Integer
            ' Only two request values, so the wrapper request holds exactly the session id and the
            ' deal id.
            Dim results() As Object = Me.Invoke("doGetRefundsReasons", New Object() {sessionId, dealId})
            ' Slot 1 carries the reasons array. Slot 0, read next, is the count.
            reasonsList = CType(results(1),ReasonInfoType())
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as user state.
        ''' </summary>
        Public Overloads Sub doGetRefundsReasonsAsync(ByVal sessionId As String, ByVal dealId As Integer)
            Me.doGetRefundsReasonsAsync(sessionId, dealId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the same lazy delegate caching as every asynchronous method in the class, keyed by
        ''' its own field.
        ''' </summary>
        Public Overloads Sub doGetRefundsReasonsAsync(ByVal sessionId As String, ByVal dealId As Integer, ByVal userState As Object)
            If (Me.doGetRefundsReasonsOperationCompleted Is Nothing) Then
                Me.doGetRefundsReasonsOperationCompleted = AddressOf Me.OndoGetRefundsReasonsOperationCompleted
            End If
            Me.InvokeAsync("doGetRefundsReasons", New Object() {sessionId, dealId}, Me.doGetRefundsReasonsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the completion to subscribers of doGetRefundsReasonsCompleted, and does nothing
        ''' when there are none.
        ''' </summary>
        Private Sub OndoGetRefundsReasonsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetRefundsReasonsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetRefundsReasonsCompleted(Me, New doGetRefundsReasonsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike most calls here, the response is a single structure in the relatedItems element
        ''' rather than an array, and there are no ByRef outputs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetRelatedItems", RequestElementName:="DoGetRelatedItemsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetRelatedItems(ByVal sessionId As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemIds() As Long) As <System.Xml.Serialization.XmlElementAttribute("relatedItems")> RelatedItemsStruct
            ' itemIds is serialized as repeated item elements after the session id.
            Dim results() As Object = Me.Invoke("doGetRelatedItems", New Object() {sessionId, itemIds})
            ' Slot 0 holds the deserialized structure, or Nothing if the element was absent.
            Return CType(results(0),RelatedItemsStruct)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as user state.
        ''' </summary>
        Public Overloads Sub doGetRelatedItemsAsync(ByVal sessionId As String, ByVal itemIds() As Long)
            Me.doGetRelatedItemsAsync(sessionId, itemIds, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the completion callback on first use and then sends the two request values without
        ''' blocking.
        ''' </summary>
        Public Overloads Sub doGetRelatedItemsAsync(ByVal sessionId As String, ByVal itemIds() As Long, ByVal userState As Object)
            If (Me.doGetRelatedItemsOperationCompleted Is Nothing) Then
                Me.doGetRelatedItemsOperationCompleted = AddressOf Me.OndoGetRelatedItemsOperationCompleted
            End If
            Me.InvokeAsync("doGetRelatedItems", New Object() {sessionId, itemIds}, Me.doGetRelatedItemsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doGetRelatedItemsCompleted with the wrapped results when subscribed.
        ''' </summary>
        Private Sub OndoGetRelatedItemsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetRelatedItemsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetRelatedItemsCompleted(Me, New doGetRelatedItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no session id; the request carries countryId, webapiKey, an optional localVersion
        ''' and catId. Besides the field array it returns two version values, verKey and verStr,
        ''' through ByRef parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSellFormAttribs", RequestElementName:="DoGetSellFormAttribsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetSellFormAttribs(ByVal countryId As Integer, ByVal webapiKey As String, ByVal localVersion As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal localVersionSpecified As Boolean, ByVal catId As Integer, ByRef verKey As Long, ByRef verStr As String) As <System.Xml.Serialization.XmlArrayAttribute("sellFormFields"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> SellFormType()
            ' localVersionSpecified False omits localVersion from the request. With the flag True,
            ' the value is sent even when it is 0.
            Dim results() As Object = Me.Invoke("doGetSellFormAttribs", New Object() {countryId, webapiKey, localVersion, localVersionSpecified, catId})
            ' Slots 1 and 2 carry verKey and verStr in declaration order. CType of a missing Long
            ' would give 0, and a missing string stays Nothing.
            verKey = CType(results(1),Long)
            verStr = CType(results(2),String)
            ' The field array in slot 0 becomes the return value.
            Return CType(results(0),SellFormType())
        End Function
        
        ''' <summary>
        ''' Passes Nothing as user state to the full overload.
        ''' </summary>
        Public Overloads Sub doGetSellFormAttribsAsync(ByVal countryId As Integer, ByVal webapiKey As String, ByVal localVersion As Long, ByVal localVersionSpecified As Boolean, ByVal catId As Integer)
            Me.doGetSellFormAttribsAsync(countryId, webapiKey, localVersion, localVersionSpecified, catId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Sends the same five values as the blocking call, in the same order, and reports through
        ''' doGetSellFormAttribsCompleted.
        ''' </summary>
        Public Overloads Sub doGetSellFormAttribsAsync(ByVal countryId As Integer, ByVal webapiKey As String, ByVal localVersion As Long, ByVal localVersionSpecified As Boolean, ByVal catId As Integer, ByVal userState As Object)
            If (Me.doGetSellFormAttribsOperationCompleted Is Nothing) Then
                Me.doGetSellFormAttribsOperationCompleted = AddressOf Me.OndoGetSellFormAttribsOperationCompleted
            End If
            Me.InvokeAsync("doGetSellFormAttribs", New Object() {countryId, webapiKey, localVersion, localVersionSpecified, catId}, Me.doGetSellFormAttribsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps and raises the completion for subscribers only.
        ''' </summary>
        Private Sub OndoGetSellFormAttribsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetSellFormAttribsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetSellFormAttribsCompleted(Me, New doGetSellFormAttribsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Field query without a category. localVersion has no Specified flag here, so it is always
        ''' sent, 0 included. The parameter order is countryCode, localVersion, webapiKey, unlike
        ''' doGetSellFormAttribs, which puts the key before the version.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSellFormFields", RequestElementName:="DoGetSellFormFieldsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetSellFormFields(ByVal countryCode As Integer, ByVal localVersion As Long, ByVal webapiKey As String, ByRef verKey As Long, ByRef verStr As String) As <System.Xml.Serialization.XmlArrayAttribute("sellFormFields"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> SellFormType()
            ' Three request values, ordered as in the signature and not as in the other field
            ' queries.
            Dim results() As Object = Me.Invoke("doGetSellFormFields", New Object() {countryCode, localVersion, webapiKey})
            ' verKey and verStr are read from slots 1 and 2 before the array is returned from slot
            ' 0.
            verKey = CType(results(1),Long)
            verStr = CType(results(2),String)
            Return CType(results(0),SellFormType())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as user state.
        ''' </summary>
        Public Overloads Sub doGetSellFormFieldsAsync(ByVal countryCode As Integer, ByVal localVersion As Long, ByVal webapiKey As String)
            Me.doGetSellFormFieldsAsync(countryCode, localVersion, webapiKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily binds the completion handler and starts the call. The version outputs arrive only
        ''' inside the event's results.
        ''' </summary>
        Public Overloads Sub doGetSellFormFieldsAsync(ByVal countryCode As Integer, ByVal localVersion As Long, ByVal webapiKey As String, ByVal userState As Object)
            If (Me.doGetSellFormFieldsOperationCompleted Is Nothing) Then
                Me.doGetSellFormFieldsOperationCompleted = AddressOf Me.OndoGetSellFormFieldsOperationCompleted
            End If
            Me.InvokeAsync("doGetSellFormFields", New Object() {countryCode, localVersion, webapiKey}, Me.doGetSellFormFieldsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doGetSellFormFieldsCompleted when a handler is attached.
        ''' </summary>
        Private Sub OndoGetSellFormFieldsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetSellFormFieldsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetSellFormFieldsCompleted(Me, New doGetSellFormFieldsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same outputs as doGetSellFormFields, but localVersion is paired with
        ''' localVersionSpecified, so a caller can leave the version out of the request by passing
        ''' False.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSellFormFieldsExt", RequestElementName:="DoGetSellFormFieldsExtRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetSellFormFieldsExt(ByVal countryCode As Integer, ByVal localVersion As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal localVersionSpecified As Boolean, ByVal webapiKey As String, ByRef verKey As Long, ByRef verStr As String) As <System.Xml.Serialization.XmlArrayAttribute("sellFormFields"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> SellFormType()
            ' Four request values. The flag directly follows its value, matching the parameter
            ' list.
            Dim results() As Object = Me.Invoke("doGetSellFormFieldsExt", New Object() {countryCode, localVersion, localVersionSpecified, webapiKey})
            verKey = CType(results(1),Long)
            verStr = CType(results(2),String)
            Return CType(results(0),SellFormType())
        End Function
        
        ''' <summary>
        ''' Passes Nothing as user state.
        ''' </summary>
        Public Overloads Sub doGetSellFormFieldsExtAsync(ByVal countryCode As Integer, ByVal localVersion As Long, ByVal localVersionSpecified As Boolean, ByVal webapiKey As String)
            Me.doGetSellFormFieldsExtAsync(countryCode, localVersion, localVersionSpecified, webapiKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the four values with the cached completion delegate, creating that delegate first
        ''' if needed.
        ''' </summary>
        Public Overloads Sub doGetSellFormFieldsExtAsync(ByVal countryCode As Integer, ByVal localVersion As Long, ByVal localVersionSpecified As Boolean, ByVal webapiKey As String, ByVal userState As Object)
            If (Me.doGetSellFormFieldsExtOperationCompleted Is Nothing) Then
                Me.doGetSellFormFieldsExtOperationCompleted = AddressOf Me.OndoGetSellFormFieldsExtOperationCompleted
            End If
            Me.InvokeAsync("doGetSellFormFieldsExt", New Object() {countryCode, localVersion, localVersionSpecified, webapiKey}, Me.doGetSellFormFieldsExtOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the result to doGetSellFormFieldsExtCompleted subscribers, if any.
        ''' </summary>
        Private Sub OndoGetSellFormFieldsExtOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetSellFormFieldsExtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetSellFormFieldsExtCompleted(Me, New doGetSellFormFieldsExtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Extends doGetSellFormFieldsExt with offset and packageElement, each with its own
        ''' Specified flag, and a third ByRef output, formFieldsCount. The response array holds four
        ''' slots: 0 is the field array, 1 verKey, 2 verStr, 3 formFieldsCount.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSellFormFieldsExtLimit", RequestElementName:="DoGetSellFormFieldsExtLimitRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetSellFormFieldsExtLimit(ByVal countryCode As Integer, ByVal localVersion As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal localVersionSpecified As Boolean, ByVal webapiKey As String, ByVal offset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal offsetSpecified As Boolean, ByVal packageElement As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal packageElementSpecified As Boolean, ByRef verKey As Long, ByRef verStr As String, ByRef formFieldsCount As Integer) As <System.Xml.Serialization.XmlArrayAttribute("sellFormFields"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> SellFormType()
            ' Eight request values, with each optional Integer directly followed by its flag. For
            ' example, offset 100 with offsetSpecified True is written, while any packageElement
            ' with packageElementSpecified False is left out of the request.
            Dim results() As Object = Me.Invoke("doGetSellFormFieldsExtLimit", New Object() {countryCode, localVersion, localVersionSpecified, webapiKey, offset, offsetSpecified, packageElement, packageElementSpecified})
            verKey = CType(results(1),Long)
            verStr = CType(results(2),String)
            ' The count in slot 3 is the only ByRef Integer here. It is assigned before the array
            ' is returned.
            formFieldsCount = CType(results(3),Integer)
            Return CType(results(0),SellFormType())
        End Function
        
        ''' <summary>
        ''' Forwards all eight values with Nothing as user state.
        ''' </summary>
        Public Overloads Sub doGetSellFormFieldsExtLimitAsync(ByVal countryCode As Integer, ByVal localVersion As Long, ByVal localVersionSpecified As Boolean, ByVal webapiKey As String, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal packageElement As Integer, ByVal packageElementSpecified As Boolean)
            Me.doGetSellFormFieldsExtLimitAsync(countryCode, localVersion, localVersionSpecified, webapiKey, offset, offsetSpecified, packageElement, packageElementSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same request as the blocking call. verKey, verStr and formFieldsCount reach the caller
        ''' only through the completed event.
        ''' </summary>
        Public Overloads Sub doGetSellFormFieldsExtLimitAsync(ByVal countryCode As Integer, ByVal localVersion As Long, ByVal localVersionSpecified As Boolean, ByVal webapiKey As String, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal packageElement As Integer, ByVal packageElementSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetSellFormFieldsExtLimitOperationCompleted Is Nothing) Then
                Me.doGetSellFormFieldsExtLimitOperationCompleted = AddressOf Me.OndoGetSellFormFieldsExtLimitOperationCompleted
            End If
            Me.InvokeAsync("doGetSellFormFieldsExtLimit", New Object() {countryCode, localVersion, localVersionSpecified, webapiKey, offset, offsetSpecified, packageElement, packageElementSpecified}, Me.doGetSellFormFieldsExtLimitOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doGetSellFormFieldsExtLimitCompleted with the wrapped four-slot results when
        ''' subscribed.
        ''' </summary>
        Private Sub OndoGetSellFormFieldsExtLimitOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetSellFormFieldsExtLimitCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetSellFormFieldsExtLimitCompleted(Me, New doGetSellFormFieldsExtLimitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the key, country and category. None of them has a Specified flag, so all three are
        ''' always sent. Returns one structure in the sellFormFieldsForCategory element, with no
        ''' ByRef outputs and no version values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSellFormFieldsForCategory", RequestElementName:="DoGetSellFormFieldsForCategoryRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetSellFormFieldsForCategory(ByVal webapiKey As String, ByVal countryId As Integer, ByVal categoryId As Integer) As <System.Xml.Serialization.XmlElementAttribute("sellFormFieldsForCategory")> SellFormFieldsForCategoryStruct
            ' The key comes first here, while doGetSellFormAttribs puts the country before the
            ' key. Each array must follow its own method's signature.
            Dim results() As Object = Me.Invoke("doGetSellFormFieldsForCategory", New Object() {webapiKey, countryId, categoryId})
            ' Slot 0 is the whole result. An absent element yields Nothing.
            Return CType(results(0),SellFormFieldsForCategoryStruct)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as user state.
        ''' </summary>
        Public Overloads Sub doGetSellFormFieldsForCategoryAsync(ByVal webapiKey As String, ByVal countryId As Integer, ByVal categoryId As Integer)
            Me.doGetSellFormFieldsForCategoryAsync(webapiKey, countryId, categoryId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds the completion callback once, then sends the three request values without
        ''' blocking.
        ''' </summary>
        Public Overloads Sub doGetSellFormFieldsForCategoryAsync(ByVal webapiKey As String, ByVal countryId As Integer, ByVal categoryId As Integer, ByVal userState As Object)
            If (Me.doGetSellFormFieldsForCategoryOperationCompleted Is Nothing) Then
                Me.doGetSellFormFieldsForCategoryOperationCompleted = AddressOf Me.OndoGetSellFormFieldsForCategoryOperationCompleted
            End If
            Me.InvokeAsync("doGetSellFormFieldsForCategory", New Object() {webapiKey, countryId, categoryId}, Me.doGetSellFormFieldsForCategoryOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doGetSellFormFieldsForCategoryCompleted with the wrapped results, error, cancel
        ''' flag and user state, and drops the outcome when there is no subscriber.
        ''' </summary>
        Private Sub OndoGetSellFormFieldsForCategoryOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetSellFormFieldsForCategoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetSellFormFieldsForCategoryCompleted(Me, New doGetSellFormFieldsForCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
