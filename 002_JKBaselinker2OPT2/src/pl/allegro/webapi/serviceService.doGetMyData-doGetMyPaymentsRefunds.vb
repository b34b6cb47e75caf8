' Calls nine SOAP operations of the webapi.allegro.pl service through the SoapHttpClientProtocol
' base class, each in a blocking form and an event-based asynchronous form. The blocking function
' passes its request values to Invoke under the operation's name and then unpacks the returned
' object array: element 0 is the declared return value, and any further elements fill the ByRef
' outputs in declaration order. The asynchronous overloads send the same array through
' InvokeAsync, and the shorter overload of each pair passes Nothing as userState. A per-operation
' callback delegate, stored on first use, turns the base class's InvokeCompletedEventArgs into an
' operation-specific completed event. Each Boolean parameter marked XmlIgnore is never sent
' itself; it tells the serializer whether the value before it goes into the request.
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
        ''' The attribute supplies the SOAPAction, the wrapper element name and the namespaces;
        ''' Invoke finds this metadata by the method name given to it, so the attribute and that
        ''' string must stay in step.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMyData", RequestElementName:="DoGetMyDataRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMyData(ByVal sessionHandle As String, ByRef invoiceData As InvoiceDataStruct, ByRef companyExtraData As CompanyExtraDataStruct, ByRef companySecondAddress As CompanySecondAddressStruct, ByRef pharmacyData As PharmacyDataStruct, ByRef alcoholData As AlcoholDataStruct, ByRef relatedPersons As RelatedPersonsStruct) As <System.Xml.Serialization.XmlElementAttribute("userData")> UserDataStruct
            ' Only sessionHandle goes into the request; the six ByRef structures are outputs and
            ' whatever the caller passes in for them is not sent.
            Dim results() As Object = Me.Invoke("doGetMyData", New Object() {sessionHandle})
            ' The reply array has seven elements in the order of the signature: index 0 is
            ' userData and indexes 1 to 6 match the ByRef parameters in declaration order, so
            ' invoiceData is index 1 and relatedPersons is index 6.
            invoiceData = CType(results(1),InvoiceDataStruct)
            companyExtraData = CType(results(2),CompanyExtraDataStruct)
            companySecondAddress = CType(results(3),CompanySecondAddressStruct)
            pharmacyData = CType(results(4),PharmacyDataStruct)
            alcoholData = CType(results(5),AlcoholDataStruct)
            relatedPersons = CType(results(6),RelatedPersonsStruct)
            ' The return value is read last, but its slot is index 0; reordering the ByRef
            ' parameters in the signature would shift indexes 1 to 6 without any compiler error.
            Return CType(results(0),UserDataStruct)
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState, so completions of such calls
        ''' cannot be told apart by their state object.
        ''' </summary>
        Public Overloads Sub doGetMyDataAsync(ByVal sessionHandle As String)
            Me.doGetMyDataAsync(sessionHandle, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the result arrives later through doGetMyDataCompleted, with userState
        ''' passed back unchanged so the caller can match a reply to its request or name the call to
        ''' CancelAsync.
        ''' </summary>
        Public Overloads Sub doGetMyDataAsync(ByVal sessionHandle As String, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call only and reused by
            ' every later one, which keeps one delegate instance per operation for the life of
            ' this proxy.
            If (Me.doGetMyDataOperationCompleted Is Nothing) Then
                Me.doGetMyDataOperationCompleted = AddressOf Me.OndoGetMyDataOperationCompleted
            End If
            ' The request array must hold the same values in the same order as the blocking
            ' doGetMyData, because both are serialized against that method's signature.
            Me.InvokeAsync("doGetMyData", New Object() {sessionHandle}, Me.doGetMyDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when InvokeAsync finishes, successfully, with a fault or after cancellation; arg is
        ''' the base class's InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OndoGetMyDataOperationCompleted(ByVal arg As Object)
            ' doGetMyDataCompletedEvent is the delegate behind the doGetMyDataCompleted event and
            ' is Nothing while no handler is attached, in which case the reply is silently
            ' dropped.
            If (Not (Me.doGetMyDataCompletedEvent) Is Nothing) Then
                ' The narrowing cast throws InvalidCastException if the base class ever passes any
                ' other argument type.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded as they are, so an error
                ' or a cancellation reaches handlers inside the event arguments instead of being
                ' thrown here.
                RaiseEvent doGetMyDataCompleted(Me, New doGetMyDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Paging and filter values each come with a Specified flag; for example, pageSize 25 with
        ''' pageSizeSpecified False leaves the pageSize element out of the request entirely.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMyFutureItems", RequestElementName:="DoGetMyFutureItemsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMyFutureItems(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal filterOptions As FutureFilterOptionsStruct, ByVal categoryId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal categoryIdSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemIds() As Long, ByVal pageSize As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageNumberSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef futureItemsList() As FutureItemStruct) As <System.Xml.Serialization.XmlElementAttribute("futureItemsCounter")> Integer
            ' Ten values are sent in signature order; futureItemsList is not among them, because
            ' it is filled only from the reply.
            Dim results() As Object = Me.Invoke("doGetMyFutureItems", New Object() {sessionId, sortOptions, filterOptions, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified})
            ' Index 1 holds the item array; CType passes Nothing through, so the caller's array
            ' becomes Nothing if the reply carried none.
            futureItemsList = CType(results(1),FutureItemStruct())
            ' Index 0 is futureItemsCounter; under VB conversion rules a Nothing in this slot
            ' becomes 0 instead of throwing.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Same arguments as the blocking call minus the ByRef list, which arrives through the
        ''' completed event's results; userState is passed as Nothing.
        ''' </summary>
        Public Overloads Sub doGetMyFutureItemsAsync(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal filterOptions As FutureFilterOptionsStruct, ByVal categoryId As Integer, ByVal categoryIdSpecified As Boolean, ByVal itemIds() As Long, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean)
            Me.doGetMyFutureItemsAsync(sessionId, sortOptions, filterOptions, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; completion is reported through doGetMyFutureItemsCompleted.
        ''' </summary>
        Public Overloads Sub doGetMyFutureItemsAsync(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal filterOptions As FutureFilterOptionsStruct, ByVal categoryId As Integer, ByVal categoryIdSpecified As Boolean, ByVal itemIds() As Long, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetMyFutureItemsOperationCompleted Is Nothing) Then
                Me.doGetMyFutureItemsOperationCompleted = AddressOf Me.OndoGetMyFutureItemsOperationCompleted
            End If
            ' The value order must match doGetMyFutureItems exactly: a categoryId of 0 with
            ' categoryIdSpecified True is sent as 0, whereas with the flag False the zero is
            ' omitted.
            Me.InvokeAsync("doGetMyFutureItems", New Object() {sessionId, sortOptions, filterOptions, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified}, Me.doGetMyFutureItemsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays completion to doGetMyFutureItemsCompleted only when a handler is attached;
        ''' otherwise nothing happens and the results are discarded.
        ''' </summary>
        Private Sub OndoGetMyFutureItemsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetMyFutureItemsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetMyFutureItemsCompleted(Me, New doGetMyFutureItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The reply is a bare array with no counter; buyerId, itemId, the transRecvDate range,
        ''' transPageLimit, transOffset and strictedSearch are each optional through their Specified
        ''' flags.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMyIncomingPayments", RequestElementName:="DoGetMyIncomingPaymentsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMyIncomingPayments(ByVal sessionHandle As String, ByVal buyerId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal buyerIdSpecified As Boolean, ByVal itemId As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal itemIdSpecified As Boolean, ByVal transRecvDateFrom As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal transRecvDateFromSpecified As Boolean, ByVal transRecvDateTo As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal transRecvDateToSpecified As Boolean, ByVal transPageLimit As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal transPageLimitSpecified As Boolean, ByVal transOffset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal transOffsetSpecified As Boolean, ByVal strictedSearch As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal strictedSearchSpecified As Boolean) As <System.Xml.Serialization.XmlArrayAttribute("payTransIncome"),  _
            System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> UserIncomingPaymentStruct()
            ' Fifteen values go out, each value directly followed by its flag; inserting a
            ' parameter into the signature without updating this array shifts every later value
            ' onto the wrong element.
            Dim results() As Object = Me.Invoke("doGetMyIncomingPayments", New Object() {sessionHandle, buyerId, buyerIdSpecified, itemId, itemIdSpecified, transRecvDateFrom, transRecvDateFromSpecified, transRecvDateTo, transRecvDateToSpecified, transPageLimit, transPageLimitSpecified, transOffset, transOffsetSpecified, strictedSearch, strictedSearchSpecified})
            ' Index 0 is the only element because the operation has no ByRef outputs; CType yields
            ' Nothing if the reply held no payTransIncome array.
            Return CType(results(0),UserIncomingPaymentStruct())
        End Function
        
        ''' <summary>
        ''' userState is passed as Nothing; results arrive through doGetMyIncomingPaymentsCompleted.
        ''' </summary>
        Public Overloads Sub doGetMyIncomingPaymentsAsync(ByVal sessionHandle As String, ByVal buyerId As Integer, ByVal buyerIdSpecified As Boolean, ByVal itemId As Long, ByVal itemIdSpecified As Boolean, ByVal transRecvDateFrom As Long, ByVal transRecvDateFromSpecified As Boolean, ByVal transRecvDateTo As Long, ByVal transRecvDateToSpecified As Boolean, ByVal transPageLimit As Integer, ByVal transPageLimitSpecified As Boolean, ByVal transOffset As Integer, ByVal transOffsetSpecified As Boolean, ByVal strictedSearch As Integer, ByVal strictedSearchSpecified As Boolean)
            Me.doGetMyIncomingPaymentsAsync(sessionHandle, buyerId, buyerIdSpecified, itemId, itemIdSpecified, transRecvDateFrom, transRecvDateFromSpecified, transRecvDateTo, transRecvDateToSpecified, transPageLimit, transPageLimitSpecified, transOffset, transOffsetSpecified, strictedSearch, strictedSearchSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once after queuing the request; the callback delegate is stored on the first
        ''' call.
        ''' </summary>
        Public Overloads Sub doGetMyIncomingPaymentsAsync(ByVal sessionHandle As String, ByVal buyerId As Integer, ByVal buyerIdSpecified As Boolean, ByVal itemId As Long, ByVal itemIdSpecified As Boolean, ByVal transRecvDateFrom As Long, ByVal transRecvDateFromSpecified As Boolean, ByVal transRecvDateTo As Long, ByVal transRecvDateToSpecified As Boolean, ByVal transPageLimit As Integer, ByVal transPageLimitSpecified As Boolean, ByVal transOffset As Integer, ByVal transOffsetSpecified As Boolean, ByVal strictedSearch As Integer, ByVal strictedSearchSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetMyIncomingPaymentsOperationCompleted Is Nothing) Then
                Me.doGetMyIncomingPaymentsOperationCompleted = AddressOf Me.OndoGetMyIncomingPaymentsOperationCompleted
            End If
            ' The array must mirror the blocking doGetMyIncomingPayments in content and order,
            ' since the same signature drives serialization.
            Me.InvokeAsync("doGetMyIncomingPayments", New Object() {sessionHandle, buyerId, buyerIdSpecified, itemId, itemIdSpecified, transRecvDateFrom, transRecvDateFromSpecified, transRecvDateTo, transRecvDateToSpecified, transPageLimit, transPageLimitSpecified, transOffset, transOffsetSpecified, strictedSearch, strictedSearchSpecified}, Me.doGetMyIncomingPaymentsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doGetMyIncomingPaymentsCompleted only when a handler is attached; errors arrive
        ''' inside the event arguments rather than as exceptions.
        ''' </summary>
        Private Sub OndoGetMyIncomingPaymentsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetMyIncomingPaymentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetMyIncomingPaymentsCompleted(Me, New doGetMyIncomingPaymentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Paged with limit and offset rather than pageSize and pageNumber; each one, like buyerId
        ''' and itemId, is sent only when its Specified flag is True.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMyIncomingPaymentsRefunds", RequestElementName:="DoGetMyIncomingPaymentsRefundsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMyIncomingPaymentsRefunds(ByVal sessionHandle As String, ByVal buyerId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal buyerIdSpecified As Boolean, ByVal itemId As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal itemIdSpecified As Boolean, ByVal limit As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal limitSpecified As Boolean, ByVal offset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal offsetSpecified As Boolean) As <System.Xml.Serialization.XmlArrayAttribute("payTransIncomeRefunds"),  _
            System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> UserIncomingPaymentRefundsStruct()
            ' Nine values: the session handle, then four value and flag pairs in signature order.
            Dim results() As Object = Me.Invoke("doGetMyIncomingPaymentsRefunds", New Object() {sessionHandle, buyerId, buyerIdSpecified, itemId, itemIdSpecified, limit, limitSpecified, offset, offsetSpecified})
            ' Index 0 holds the payTransIncomeRefunds array, and CType passes Nothing through when
            ' the reply held none.
            Return CType(results(0),UserIncomingPaymentRefundsStruct())
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing to the full overload below.
        ''' </summary>
        Public Overloads Sub doGetMyIncomingPaymentsRefundsAsync(ByVal sessionHandle As String, ByVal buyerId As Integer, ByVal buyerIdSpecified As Boolean, ByVal itemId As Long, ByVal itemIdSpecified As Boolean, ByVal limit As Integer, ByVal limitSpecified As Boolean, ByVal offset As Integer, ByVal offsetSpecified As Boolean)
            Me.doGetMyIncomingPaymentsRefundsAsync(sessionHandle, buyerId, buyerIdSpecified, itemId, itemIdSpecified, limit, limitSpecified, offset, offsetSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the reply is delivered through doGetMyIncomingPaymentsRefundsCompleted.
        ''' </summary>
        Public Overloads Sub doGetMyIncomingPaymentsRefundsAsync(ByVal sessionHandle As String, ByVal buyerId As Integer, ByVal buyerIdSpecified As Boolean, ByVal itemId As Long, ByVal itemIdSpecified As Boolean, ByVal limit As Integer, ByVal limitSpecified As Boolean, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetMyIncomingPaymentsRefundsOperationCompleted Is Nothing) Then
                Me.doGetMyIncomingPaymentsRefundsOperationCompleted = AddressOf Me.OndoGetMyIncomingPaymentsRefundsOperationCompleted
            End If
            ' Same nine values in the same order as the blocking call, so both forms put identical
            ' requests on the wire.
            Me.InvokeAsync("doGetMyIncomingPaymentsRefunds", New Object() {sessionHandle, buyerId, buyerIdSpecified, itemId, itemIdSpecified, limit, limitSpecified, offset, offsetSpecified}, Me.doGetMyIncomingPaymentsRefundsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays the InvokeCompletedEventArgs fields into operation-specific event arguments, and
        ''' only when a handler is attached.
        ''' </summary>
        Private Sub OndoGetMyIncomingPaymentsRefundsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetMyIncomingPaymentsRefundsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetMyIncomingPaymentsRefundsCompleted(Me, New doGetMyIncomingPaymentsRefundsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike doGetMyNotWonItems, this operation also takes a NotSoldFilterOptionsStruct;
        ''' searchValue has no Specified flag, so whether a Nothing string is written depends only
        ''' on the serializer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMyNotSoldItems", RequestElementName:="DoGetMyNotSoldItemsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMyNotSoldItems(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal filterOptions As NotSoldFilterOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal categoryIdSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemIds() As Long, ByVal pageSize As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageNumberSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef notSoldItemsList() As NotSoldItemStruct) As <System.Xml.Serialization.XmlElementAttribute("notSoldItemsCounter")> Integer
            ' Eleven values are sent; searchValue sits between filterOptions and categoryId,
            ' matching the signature order the serializer expects.
            Dim results() As Object = Me.Invoke("doGetMyNotSoldItems", New Object() {sessionId, sortOptions, filterOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified})
            ' Index 1 carries the list; whatever array the caller passed in is replaced, not
            ' merged.
            notSoldItemsList = CType(results(1),NotSoldItemStruct())
            ' Index 0 is notSoldItemsCounter, which becomes 0 if the slot is Nothing.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' userState Nothing overload; the notSoldItemsList output comes back only through the
        ''' completed event.
        ''' </summary>
        Public Overloads Sub doGetMyNotSoldItemsAsync(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal filterOptions As NotSoldFilterOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, ByVal categoryIdSpecified As Boolean, ByVal itemIds() As Long, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean)
            Me.doGetMyNotSoldItemsAsync(sessionId, sortOptions, filterOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; completion arrives on doGetMyNotSoldItemsCompleted with the given
        ''' userState.
        ''' </summary>
        Public Overloads Sub doGetMyNotSoldItemsAsync(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal filterOptions As NotSoldFilterOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, ByVal categoryIdSpecified As Boolean, ByVal itemIds() As Long, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetMyNotSoldItemsOperationCompleted Is Nothing) Then
                Me.doGetMyNotSoldItemsOperationCompleted = AddressOf Me.OndoGetMyNotSoldItemsOperationCompleted
            End If
            ' Keeps the eleven values in the same order as the blocking call.
            Me.InvokeAsync("doGetMyNotSoldItems", New Object() {sessionId, sortOptions, filterOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified}, Me.doGetMyNotSoldItemsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Ignores the completion unless doGetMyNotSoldItemsCompleted has a handler.
        ''' </summary>
        Private Sub OndoGetMyNotSoldItemsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetMyNotSoldItemsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetMyNotSoldItemsCompleted(Me, New doGetMyNotSoldItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has no filterOptions parameter, so its request array is one value shorter than the
        ''' not-sold variant; the order is otherwise the same.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMyNotWonItems", RequestElementName:="DoGetMyNotWonItemsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMyNotWonItems(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal categoryIdSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemIds() As Long, ByVal pageSize As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageNumberSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef notWonItemsList() As NotWonItemStruct) As <System.Xml.Serialization.XmlElementAttribute("notWonItemsCounter")> Integer
            ' Ten values in signature order; notWonItemsList is output only and is not sent.
            Dim results() As Object = Me.Invoke("doGetMyNotWonItems", New Object() {sessionId, sortOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified})
            ' Index 1 is the item list and replaces the caller's array.
            notWonItemsList = CType(results(1),NotWonItemStruct())
            ' Index 0 is notWonItemsCounter; a Nothing slot converts to 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub doGetMyNotWonItemsAsync(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, ByVal categoryIdSpecified As Boolean, ByVal itemIds() As Long, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean)
            Me.doGetMyNotWonItemsAsync(sessionId, sortOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the result is delivered by doGetMyNotWonItemsCompleted.
        ''' </summary>
        Public Overloads Sub doGetMyNotWonItemsAsync(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, ByVal categoryIdSpecified As Boolean, ByVal itemIds() As Long, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetMyNotWonItemsOperationCompleted Is Nothing) Then
                Me.doGetMyNotWonItemsOperationCompleted = AddressOf Me.OndoGetMyNotWonItemsOperationCompleted
            End If
            ' Must match the blocking doGetMyNotWonItems array element for element.
            Me.InvokeAsync("doGetMyNotWonItems", New Object() {sessionId, sortOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified}, Me.doGetMyNotWonItemsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Passes results, error, cancellation and userState on to doGetMyNotWonItemsCompleted when
        ''' a handler exists.
        ''' </summary>
        Private Sub OndoGetMyNotWonItemsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetMyNotWonItemsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetMyNotWonItemsCompleted(Me, New doGetMyNotWonItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Filters by sellerId where the incoming-payments call filters by buyerId, and pages with
        ''' pageSize and pageNumber instead of transPageLimit and transOffset; every filter is
        ''' optional through its Specified flag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMyPayments", RequestElementName:="DoGetMyPaymentsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMyPayments(ByVal sessionId As String, ByVal sellerId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal sellerIdSpecified As Boolean, ByVal itemId As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal itemIdSpecified As Boolean, ByVal paymentTimeFrom As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal paymentTimeFromSpecified As Boolean, ByVal paymentTimeTo As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal paymentTimeToSpecified As Boolean, ByVal pageSize As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageNumberSpecified As Boolean, ByVal strictedSearch As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal strictedSearchSpecified As Boolean) As <System.Xml.Serialization.XmlArrayAttribute("payTransPayment"),  _
            System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> UserPaymentStruct()
            ' Fifteen values, each filter value followed by its flag; paymentTimeFrom 0 with
            ' paymentTimeFromSpecified True sends a zero, while False omits it.
            Dim results() As Object = Me.Invoke("doGetMyPayments", New Object() {sessionId, sellerId, sellerIdSpecified, itemId, itemIdSpecified, paymentTimeFrom, paymentTimeFromSpecified, paymentTimeTo, paymentTimeToSpecified, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified, strictedSearch, strictedSearchSpecified})
            ' Index 0 holds the payTransPayment array; there are no other outputs.
            Return CType(results(0),UserPaymentStruct())
        End Function
        
        ''' <summary>
        ''' userState Nothing overload of the call below.
        ''' </summary>
        Public Overloads Sub doGetMyPaymentsAsync(ByVal sessionId As String, ByVal sellerId As Integer, ByVal sellerIdSpecified As Boolean, ByVal itemId As Long, ByVal itemIdSpecified As Boolean, ByVal paymentTimeFrom As Long, ByVal paymentTimeFromSpecified As Boolean, ByVal paymentTimeTo As Long, ByVal paymentTimeToSpecified As Boolean, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean, ByVal strictedSearch As Integer, ByVal strictedSearchSpecified As Boolean)
            Me.doGetMyPaymentsAsync(sessionId, sellerId, sellerIdSpecified, itemId, itemIdSpecified, paymentTimeFrom, paymentTimeFromSpecified, paymentTimeTo, paymentTimeToSpecified, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified, strictedSearch, strictedSearchSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the reply comes through doGetMyPaymentsCompleted.
        ''' </summary>
        Public Overloads Sub doGetMyPaymentsAsync(ByVal sessionId As String, ByVal sellerId As Integer, ByVal sellerIdSpecified As Boolean, ByVal itemId As Long, ByVal itemIdSpecified As Boolean, ByVal paymentTimeFrom As Long, ByVal paymentTimeFromSpecified As Boolean, ByVal paymentTimeTo As Long, ByVal paymentTimeToSpecified As Boolean, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean, ByVal strictedSearch As Integer, ByVal strictedSearchSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetMyPaymentsOperationCompleted Is Nothing) Then
                Me.doGetMyPaymentsOperationCompleted = AddressOf Me.OndoGetMyPaymentsOperationCompleted
            End If
            ' Same fifteen values in the same order as the blocking doGetMyPayments.
            Me.InvokeAsync("doGetMyPayments", New Object() {sessionId, sellerId, sellerIdSpecified, itemId, itemIdSpecified, paymentTimeFrom, paymentTimeFromSpecified, paymentTimeTo, paymentTimeToSpecified, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified, strictedSearch, strictedSearchSpecified}, Me.doGetMyPaymentsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Only raises doGetMyPaymentsCompleted when someone listens; otherwise the reply is
        ''' dropped.
        ''' </summary>
        Private Sub OndoGetMyPaymentsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetMyPaymentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetMyPaymentsCompleted(Me, New doGetMyPaymentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the session identifier and returns a single structure, not an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMyPaymentsInfo", RequestElementName:="DoGetMyPaymentsInfoRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMyPaymentsInfo(ByVal sessionId As String) As <System.Xml.Serialization.XmlElementAttribute("paymentsInfo")> PaymentsInfoStruct
            ' The one-element request array holds just sessionId.
            Dim results() As Object = Me.Invoke("doGetMyPaymentsInfo", New Object() {sessionId})
            Return CType(results(0),PaymentsInfoStruct)
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing.
        ''' </summary>
        Public Overloads Sub doGetMyPaymentsInfoAsync(ByVal sessionId As String)
            Me.doGetMyPaymentsInfoAsync(sessionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; paymentsInfo arrives through doGetMyPaymentsInfoCompleted.
        ''' </summary>
        Public Overloads Sub doGetMyPaymentsInfoAsync(ByVal sessionId As String, ByVal userState As Object)
            If (Me.doGetMyPaymentsInfoOperationCompleted Is Nothing) Then
                Me.doGetMyPaymentsInfoOperationCompleted = AddressOf Me.OndoGetMyPaymentsInfoOperationCompleted
            End If
            ' The callback delegate stored above is handed to InvokeAsync on every call.
            Me.InvokeAsync("doGetMyPaymentsInfo", New Object() {sessionId}, Me.doGetMyPaymentsInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Relays completion to doGetMyPaymentsInfoCompleted when a handler is attached.
        ''' </summary>
        Private Sub OndoGetMyPaymentsInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetMyPaymentsInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetMyPaymentsInfoCompleted(Me, New doGetMyPaymentsInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Mirrors doGetMyIncomingPaymentsRefunds, with sellerId in place of buyerId and
        ''' payTransPaymentRefunds as the reply element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMyPaymentsRefunds", RequestElementName:="DoGetMyPaymentsRefundsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMyPaymentsRefunds(ByVal sessionHandle As String, ByVal sellerId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal sellerIdSpecified As Boolean, ByVal itemId As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal itemIdSpecified As Boolean, ByVal limit As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal limitSpecified As Boolean, ByVal offset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal offsetSpecified As Boolean) As <System.Xml.Serialization.XmlArrayAttribute("payTransPaymentRefunds"),  _
            System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> UserPaymentRefundsStruct()
            ' Nine values: the session handle, then the sellerId, itemId, limit and offset pairs,
            ' each followed by its flag.
            Dim results() As Object = Me.Invoke("doGetMyPaymentsRefunds", New Object() {sessionHandle, sellerId, sellerIdSpecified, itemId, itemIdSpecified, limit, limitSpecified, offset, offsetSpecified})
            ' Index 0 is the only reply element; it is Nothing when the reply held no array.
            Return CType(results(0),UserPaymentRefundsStruct())
        End Function
        
        ''' <summary>
        ''' Forwards with userState Nothing to the full overload.
        ''' </summary>
        Public Overloads Sub doGetMyPaymentsRefundsAsync(ByVal sessionHandle As String, ByVal sellerId As Integer, ByVal sellerIdSpecified As Boolean, ByVal itemId As Long, ByVal itemIdSpecified As Boolean, ByVal limit As Integer, ByVal limitSpecified As Boolean, ByVal offset As Integer, ByVal offsetSpecified As Boolean)
            Me.doGetMyPaymentsRefundsAsync(sessionHandle, sellerId, sellerIdSpecified, itemId, itemIdSpecified, limit, limitSpecified, offset, offsetSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; the reply is delivered by doGetMyPaymentsRefundsCompleted.
        ''' </summary>
        Public Overloads Sub doGetMyPaymentsRefundsAsync(ByVal sessionHandle As String, ByVal sellerId As Integer, ByVal sellerIdSpecified As Boolean, ByVal itemId As Long, ByVal itemIdSpecified As Boolean, ByVal limit As Integer, ByVal limitSpecified As Boolean, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetMyPaymentsRefundsOperationCompleted Is Nothing) Then
                Me.doGetMyPaymentsRefundsOperationCompleted = AddressOf Me.OndoGetMyPaymentsRefundsOperationCompleted
            End If
            ' Keeps the order of the blocking doGetMyPaymentsRefunds so both forms serialize the
            ' same way.
            Me.InvokeAsync("doGetMyPaymentsRefunds", New Object() {sessionHandle, sellerId, sellerIdSpecified, itemId, itemIdSpecified, limit, limitSpecified, offset, offsetSpecified}, Me.doGetMyPaymentsRefundsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the base class's completion arguments for doGetMyPaymentsRefundsCompleted, and
        ''' does nothing when no handler is attached.
        ''' </summary>
        Private Sub OndoGetMyPaymentsRefundsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetMyPaymentsRefundsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers should check Error and Cancelled before reading results, since a
                ' faulted or cancelled call still reaches this event.
                RaiseEvent doGetMyPaymentsRefundsCompleted(Me, New doGetMyPaymentsRefundsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
