' Calls remote SOAP operations and maps their XML replies back to typed arrays and counts. It does
' this as one part of a client proxy built on SoapHttpClientProtocol. Each operation has a
' blocking function that passes its arguments to Invoke and unpacks the returned object array,
' plus Async subs where the shorter overload forwards with a Nothing user state. The longer Async
' sub creates a callback in a per-operation field on first use, then starts InvokeAsync, whose
' completion runs a private handler that re-raises the outcome as a typed Completed event. Each
' argument array must list values in the method's parameter order, because the base class binds
' them by position.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace pl.allegro.webapi
    
    Partial Public Class serviceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The document-literal, wrapped binding puts every argument inside one
        ''' DoGetMyPayoutsRequest element. The Boolean Specified parameters carry XmlIgnore, so they
        ''' are never written as elements; under the XmlSerializer Specified pattern they decide
        ''' whether their partner value is sent. For example, transPageLimit 25 with
        ''' transPageLimitSpecified False sends no page-limit element. The reply array is read from
        ''' payTransPayout with item children.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMyPayouts", RequestElementName:="DoGetMyPayoutsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMyPayouts(ByVal sessionHandle As String, ByVal transCreateDateFrom As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal transCreateDateFromSpecified As Boolean, ByVal transCreateDateTo As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal transCreateDateToSpecified As Boolean, ByVal transPageLimit As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal transPageLimitSpecified As Boolean, ByVal transOffset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal transOffsetSpecified As Boolean) As <System.Xml.Serialization.XmlArrayAttribute("payTransPayout"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> UserPayoutStruct()
            ' All nine values, flags included, follow the parameter order, since Invoke matches
            ' them to the method's parameters by position. A SOAP fault from the server surfaces
            ' here as an exception, not as a result.
            Dim results() As Object = Me.Invoke("doGetMyPayouts", New Object() {sessionHandle, transCreateDateFrom, transCreateDateFromSpecified, transCreateDateTo, transCreateDateToSpecified, transPageLimit, transPageLimitSpecified, transOffset, transOffsetSpecified})
            ' Invoke puts the return value first, so index 0 holds the payout array. A Nothing
            ' entry casts to Nothing, so callers should test for it before looping.
            Return CType(results(0),UserPayoutStruct())
        End Function
        
        ''' <summary>
        ''' Forwards every argument with a Nothing user state, so handlers of the Completed event
        ''' cannot tell overlapping calls apart by UserState.
        ''' </summary>
        Public Overloads Sub doGetMyPayoutsAsync(ByVal sessionHandle As String, ByVal transCreateDateFrom As Long, ByVal transCreateDateFromSpecified As Boolean, ByVal transCreateDateTo As Long, ByVal transCreateDateToSpecified As Boolean, ByVal transPageLimit As Integer, ByVal transPageLimitSpecified As Boolean, ByVal transOffset As Integer, ByVal transOffsetSpecified As Boolean)
            Me.doGetMyPayoutsAsync(sessionHandle, transCreateDateFrom, transCreateDateFromSpecified, transCreateDateTo, transCreateDateToSpecified, transPageLimit, transPageLimitSpecified, transOffset, transOffsetSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the call without blocking. The reply, an error or a cancellation arrives only
        ''' through doGetMyPayoutsCompleted, which must have a handler attached by the time the
        ''' reply comes back.
        ''' </summary>
        Public Overloads Sub doGetMyPayoutsAsync(ByVal sessionHandle As String, ByVal transCreateDateFrom As Long, ByVal transCreateDateFromSpecified As Boolean, ByVal transCreateDateTo As Long, ByVal transCreateDateToSpecified As Boolean, ByVal transPageLimit As Integer, ByVal transPageLimitSpecified As Boolean, ByVal transOffset As Integer, ByVal transOffsetSpecified As Boolean, ByVal userState As Object)
            ' The delegate is built once on first use and reused for every later call on this
            ' instance.
            If (Me.doGetMyPayoutsOperationCompleted Is Nothing) Then
                Me.doGetMyPayoutsOperationCompleted = AddressOf Me.OndoGetMyPayoutsOperationCompleted
            End If
            ' Uses the same positional argument array as the blocking call, plus the cached
            ' callback and userState; userState comes back in the event arguments.
            Me.InvokeAsync("doGetMyPayouts", New Object() {sessionHandle, transCreateDateFrom, transCreateDateFromSpecified, transCreateDateTo, transCreateDateToSpecified, transPageLimit, transPageLimitSpecified, transOffset, transOffsetSpecified}, Me.doGetMyPayoutsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the InvokeAsync completion into the typed event. arg is cast, not checked, so it
        ''' must be an InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OndoGetMyPayoutsOperationCompleted(ByVal arg As Object)
            ' doGetMyPayoutsCompletedEvent is the event's hidden backing field. With no handler
            ' attached, the outcome, including any error, is discarded without notice.
            If (Not (Me.doGetMyPayoutsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed into the typed args, so a
                ' handler can check Error and Cancelled before reading the payouts.
                RaiseEvent doGetMyPayoutsCompleted(Me, New doGetMyPayoutsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns paymentsCount as the function value and fills five ByRef outputs from the same
        ''' reply. Only limit and offset can be left off the wire; payoutId, an Integer with no
        ''' flag, is written on every call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMyPayoutsDetails", RequestElementName:="DoGetMyPayoutsDetailsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMyPayoutsDetails(ByVal sessionId As String, ByVal payoutId As Integer, ByVal limit As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal limitSpecified As Boolean, ByVal offset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal offsetSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef payments() As PayoutPaymentsStruct, ByRef refundsFromCount As Integer, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef refundFrom() As PayoutRefundFromStruct, ByRef refundsToCount As Integer, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef refundTo() As PayoutRefundToStruct) As <System.Xml.Serialization.XmlElementAttribute("paymentsCount")> Integer
            ' Only the six request values go out. The ByRef arrays and counts are outputs and are
            ' not part of the request.
            Dim results() As Object = Me.Invoke("doGetMyPayoutsDetails", New Object() {sessionId, payoutId, limit, limitSpecified, offset, offsetSpecified})
            ' Outputs follow the return value in declaration order: 0 paymentsCount, 1 payments, 2
            ' refundsFromCount, 3 refundFrom, 4 refundsToCount, 5 refundTo. Reordering the ByRef
            ' parameters without changing these indexes would break the casts.
            payments = CType(results(1),PayoutPaymentsStruct())
            ' A Nothing slot cast to Integer yields 0, so an absent count reads as zero rather
            ' than raising an error.
            refundsFromCount = CType(results(2),Integer)
            refundFrom = CType(results(3),PayoutRefundFromStruct())
            refundsToCount = CType(results(4),Integer)
            refundTo = CType(results(5),PayoutRefundToStruct())
            ' The return value is read last, so a failed cast on an earlier slot throws before
            ' anything is returned.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState, so the completion carries no caller token.
        ''' </summary>
        Public Overloads Sub doGetMyPayoutsDetailsAsync(ByVal sessionId As String, ByVal payoutId As Integer, ByVal limit As Integer, ByVal limitSpecified As Boolean, ByVal offset As Integer, ByVal offsetSpecified As Boolean)
            Me.doGetMyPayoutsDetailsAsync(sessionId, payoutId, limit, limitSpecified, offset, offsetSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Has the same lazy callback setup as the other Async subs, with its own field, so
        ''' completions of different operations never share a handler.
        ''' </summary>
        Public Overloads Sub doGetMyPayoutsDetailsAsync(ByVal sessionId As String, ByVal payoutId As Integer, ByVal limit As Integer, ByVal limitSpecified As Boolean, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetMyPayoutsDetailsOperationCompleted Is Nothing) Then
                Me.doGetMyPayoutsDetailsOperationCompleted = AddressOf Me.OndoGetMyPayoutsDetailsOperationCompleted
            End If
            ' The six request values keep the blocking call's order; the ByRef outputs come back
            ' inside the event's Results instead.
            Me.InvokeAsync("doGetMyPayoutsDetails", New Object() {sessionId, payoutId, limit, limitSpecified, offset, offsetSpecified}, Me.doGetMyPayoutsDetailsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Turns the completion into doGetMyPayoutsDetailsCompleted; the event args receive the raw
        ''' Results array, whose slots follow the blocking method's output order.
        ''' </summary>
        Private Sub OndoGetMyPayoutsDetailsOperationCompleted(ByVal arg As Object)
            ' Skips raising when nobody listens, so an unobserved failure leaves no trace.
            If (Not (Me.doGetMyPayoutsDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetMyPayoutsDetailsCompleted(Me, New doGetMyPayoutsDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends sort and filter structures, a search string and an itemIds array written as item
        ''' elements, plus optional category, page size and page number. The count comes back as
        ''' sellItemsCounter and the items through sellItemsList.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMySellItems", RequestElementName:="DoGetMySellItemsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMySellItems(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal filterOptions As SellFilterOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal categoryIdSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemIds() As Long, ByVal pageSize As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageNumberSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef sellItemsList() As SellItemStruct) As <System.Xml.Serialization.XmlElementAttribute("sellItemsCounter")> Integer
            ' Eleven values; each Specified flag sits directly after the value it governs, as in
            ' the parameter list.
            Dim results() As Object = Me.Invoke("doGetMySellItems", New Object() {sessionId, sortOptions, filterOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified})
            ' Slot 1 is the item array and slot 0 the counter, so the output is assigned before
            ' the counter is returned.
            sellItemsList = CType(results(1),SellItemStruct())
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state to the overload below.
        ''' </summary>
        Public Overloads Sub doGetMySellItemsAsync(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal filterOptions As SellFilterOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, ByVal categoryIdSpecified As Boolean, ByVal itemIds() As Long, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean)
            Me.doGetMySellItemsAsync(sessionId, sortOptions, filterOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the same positional array as doGetMySellItems, so adding a parameter there means
        ''' adding it here in the same place.
        ''' </summary>
        Public Overloads Sub doGetMySellItemsAsync(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal filterOptions As SellFilterOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, ByVal categoryIdSpecified As Boolean, ByVal itemIds() As Long, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetMySellItemsOperationCompleted Is Nothing) Then
                Me.doGetMySellItemsOperationCompleted = AddressOf Me.OndoGetMySellItemsOperationCompleted
            End If
            ' Completion is routed through the cached callback to
            ' OndoGetMySellItemsOperationCompleted.
            Me.InvokeAsync("doGetMySellItems", New Object() {sessionId, sortOptions, filterOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified}, Me.doGetMySellItemsOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetMySellItemsOperationCompleted(ByVal arg As Object)
            ' Nothing is raised unless a handler is attached to doGetMySellItemsCompleted.
            If (Not (Me.doGetMySellItemsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler gets the counter and item array together in the args' Results, in slot
                ' order 0 then 1.
                RaiseEvent doGetMySellItemsCompleted(Me, New doGetMySellItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the session handle but returns four things: sellRatingTotalCount as the value
        ''' and three arrays as ByRef outputs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMySellRating", RequestElementName:="DoGetMySellRatingRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMySellRating(ByVal sessionHandle As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef sellRatingAverage() As SellRatingAverageStruct, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef sellRatingDetails() As SellRatingDetailStruct, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef sellRatingStatsPerMonth() As SellRatingAveragePerMonthStruct) As <System.Xml.Serialization.XmlElementAttribute("sellRatingTotalCount")> Integer
            ' The request array has a single entry because every other parameter is output-only.
            Dim results() As Object = Me.Invoke("doGetMySellRating", New Object() {sessionHandle})
            ' Slots 1 to 3 map to the average, detail and per-month arrays in declaration order;
            ' the count in slot 0 is returned last.
            sellRatingAverage = CType(results(1),SellRatingAverageStruct())
            sellRatingDetails = CType(results(2),SellRatingDetailStruct())
            sellRatingStatsPerMonth = CType(results(3),SellRatingAveragePerMonthStruct())
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub doGetMySellRatingAsync(ByVal sessionHandle As String)
            Me.doGetMySellRatingAsync(sessionHandle, Nothing)
        End Sub
        
        ''' <summary>
        ''' The delegate field is checked and filled before InvokeAsync starts, so the first
        ''' completion already has a callback to run.
        ''' </summary>
        Public Overloads Sub doGetMySellRatingAsync(ByVal sessionHandle As String, ByVal userState As Object)
            If (Me.doGetMySellRatingOperationCompleted Is Nothing) Then
                Me.doGetMySellRatingOperationCompleted = AddressOf Me.OndoGetMySellRatingOperationCompleted
            End If
            ' Only sessionHandle is sent, matching the blocking call's one-element array.
            Me.InvokeAsync("doGetMySellRating", New Object() {sessionHandle}, Me.doGetMySellRatingOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetMySellRatingOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the rating results are discarded.
            If (Not (Me.doGetMySellRatingCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four rating values reach the handler through Results in the same slot order
                ' as the blocking method.
                RaiseEvent doGetMySellRatingCompleted(Me, New doGetMySellRatingCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Has the same shape as doGetMySellItems but takes a SoldFilterOptionsStruct, and the
        ''' counter and list come back as soldItemsCounter and soldItemsList.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMySoldItems", RequestElementName:="DoGetMySoldItemsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMySoldItems(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal filterOptions As SoldFilterOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal categoryIdSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemIds() As Long, ByVal pageSize As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageNumberSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef soldItemsList() As SoldItemStruct) As <System.Xml.Serialization.XmlElementAttribute("soldItemsCounter")> Integer
            ' Eleven values in parameter order, with the filter structure third.
            Dim results() As Object = Me.Invoke("doGetMySoldItems", New Object() {sessionId, sortOptions, filterOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified})
            ' Slot 1 holds the sold items; slot 0 holds the counter returned below.
            soldItemsList = CType(results(1),SoldItemStruct())
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub doGetMySoldItemsAsync(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal filterOptions As SoldFilterOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, ByVal categoryIdSpecified As Boolean, ByVal itemIds() As Long, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean)
            Me.doGetMySoldItemsAsync(sessionId, sortOptions, filterOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' The sold-items callback field is separate from the sell-items one, so the two operations
        ''' can run side by side without crossing events.
        ''' </summary>
        Public Overloads Sub doGetMySoldItemsAsync(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal filterOptions As SoldFilterOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, ByVal categoryIdSpecified As Boolean, ByVal itemIds() As Long, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetMySoldItemsOperationCompleted Is Nothing) Then
                Me.doGetMySoldItemsOperationCompleted = AddressOf Me.OndoGetMySoldItemsOperationCompleted
            End If
            ' The argument order must stay identical to the blocking call.
            Me.InvokeAsync("doGetMySoldItems", New Object() {sessionId, sortOptions, filterOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified}, Me.doGetMySoldItemsOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetMySoldItemsOperationCompleted(ByVal arg As Object)
            ' Raises only when doGetMySoldItemsCompleted has a subscriber.
            If (Not (Me.doGetMySoldItemsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled travel with the Results so the handler decides whether the
                ' list is usable.
                RaiseEvent doGetMySoldItemsCompleted(Me, New doGetMySoldItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes no filter structure, so searchValue moves to third place and the request array has
        ''' ten values instead of eleven.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMyWonItems", RequestElementName:="DoGetMyWonItemsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMyWonItems(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal categoryIdSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemIds() As Long, ByVal pageSize As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageNumberSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef wonItemsList() As WonItemStruct) As <System.Xml.Serialization.XmlElementAttribute("wonItemsCounter")> Integer
            ' Ten values; shifting one position here without matching the parameter list would
            ' bind values to the wrong parameters.
            Dim results() As Object = Me.Invoke("doGetMyWonItems", New Object() {sessionId, sortOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified})
            ' The won items come from slot 1 and the wonItemsCounter from slot 0.
            wonItemsList = CType(results(1),WonItemStruct())
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub doGetMyWonItemsAsync(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, ByVal categoryIdSpecified As Boolean, ByVal itemIds() As Long, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean)
            Me.doGetMyWonItemsAsync(sessionId, sortOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same lazy callback setup as the other Async subs, in its own field.
        ''' </summary>
        Public Overloads Sub doGetMyWonItemsAsync(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, ByVal categoryIdSpecified As Boolean, ByVal itemIds() As Long, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetMyWonItemsOperationCompleted Is Nothing) Then
                Me.doGetMyWonItemsOperationCompleted = AddressOf Me.OndoGetMyWonItemsOperationCompleted
            End If
            ' Sends the same ten-value array as the blocking call.
            Me.InvokeAsync("doGetMyWonItems", New Object() {sessionId, sortOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified}, Me.doGetMyWonItemsOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetMyWonItemsOperationCompleted(ByVal arg As Object)
            ' An unsubscribed completion is dropped.
            If (Not (Me.doGetMyWonItemsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the completion in doGetMyWonItemsCompletedEventArgs for the handler.
                RaiseEvent doGetMyWonItemsCompleted(Me, New doGetMyWonItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Identifies the caller by countryId and webapiKey rather than a session, and neither has
        ''' a Specified flag, so both are always part of the request. The reply is read from
        ''' paymentList as item elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetPaymentData", RequestElementName:="DoGetPaymentDataRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetPaymentData(ByVal countryId As Integer, ByVal webapiKey As String) As <System.Xml.Serialization.XmlArrayAttribute("paymentList"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> BillingDataType()
            ' Two values in parameter order: country first, then key.
            Dim results() As Object = Me.Invoke("doGetPaymentData", New Object() {countryId, webapiKey})
            ' The billing data array is the only result, in slot 0.
            Return CType(results(0),BillingDataType())
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub doGetPaymentDataAsync(ByVal countryId As Integer, ByVal webapiKey As String)
            Me.doGetPaymentDataAsync(countryId, webapiKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the callback before starting, as with every other operation here.
        ''' </summary>
        Public Overloads Sub doGetPaymentDataAsync(ByVal countryId As Integer, ByVal webapiKey As String, ByVal userState As Object)
            If (Me.doGetPaymentDataOperationCompleted Is Nothing) Then
                Me.doGetPaymentDataOperationCompleted = AddressOf Me.OndoGetPaymentDataOperationCompleted
            End If
            ' Sends the same two values as the blocking call.
            Me.InvokeAsync("doGetPaymentData", New Object() {countryId, webapiKey}, Me.doGetPaymentDataOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetPaymentDataOperationCompleted(ByVal arg As Object)
            ' No subscriber means no notification.
            If (Not (Me.doGetPaymentDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The billing array reaches the handler through Results slot 0.
                RaiseEvent doGetPaymentDataCompleted(Me, New doGetPaymentDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends an itemIds array as item elements and returns the paymentMethods array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetPaymentMethods", RequestElementName:="DoGetPaymentMethodsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetPaymentMethods(ByVal sessionId As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemIds() As Long) As <System.Xml.Serialization.XmlArrayAttribute("paymentMethods"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> PaymentMethodStruct()
            ' Two values: the session, then the id array.
            Dim results() As Object = Me.Invoke("doGetPaymentMethods", New Object() {sessionId, itemIds})
            ' Slot 0 holds the methods; a Nothing entry casts to Nothing.
            Return CType(results(0),PaymentMethodStruct())
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub doGetPaymentMethodsAsync(ByVal sessionId As String, ByVal itemIds() As Long)
            Me.doGetPaymentMethodsAsync(sessionId, itemIds, Nothing)
        End Sub
        
        ''' <summary>
        ''' Fills the callback field on first use, then starts the call.
        ''' </summary>
        Public Overloads Sub doGetPaymentMethodsAsync(ByVal sessionId As String, ByVal itemIds() As Long, ByVal userState As Object)
            If (Me.doGetPaymentMethodsOperationCompleted Is Nothing) Then
                Me.doGetPaymentMethodsOperationCompleted = AddressOf Me.OndoGetPaymentMethodsOperationCompleted
            End If
            ' Sends the same arguments as the blocking call.
            Me.InvokeAsync("doGetPaymentMethods", New Object() {sessionId, itemIds}, Me.doGetPaymentMethodsOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetPaymentMethodsOperationCompleted(ByVal arg As Object)
            ' Raises only when a handler is attached.
            If (Not (Me.doGetPaymentMethodsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results slot 0 carries the payment methods to the handler.
                RaiseEvent doGetPaymentMethodsCompleted(Me, New doGetPaymentMethodsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes two Long arrays, itemsArray and buyerFilterArray, each written as item elements,
        ''' and returns itemsPostBuyData.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetPostBuyData", RequestElementName:="DoGetPostBuyDataRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetPostBuyData(ByVal sessionHandle As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemsArray() As Long, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal buyerFilterArray() As Long) As <System.Xml.Serialization.XmlArrayAttribute("itemsPostBuyData"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ItemPostBuyDataStruct()
            ' Three values in order: handle, items, buyer filter. Swapping the two arrays would
            ' still compile because both are Long arrays.
            Dim results() As Object = Me.Invoke("doGetPostBuyData", New Object() {sessionHandle, itemsArray, buyerFilterArray})
            ' The post-buy data array is the only result.
            Return CType(results(0),ItemPostBuyDataStruct())
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub doGetPostBuyDataAsync(ByVal sessionHandle As String, ByVal itemsArray() As Long, ByVal buyerFilterArray() As Long)
            Me.doGetPostBuyDataAsync(sessionHandle, itemsArray, buyerFilterArray, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the same lazy callback setup, with its own field.
        ''' </summary>
        Public Overloads Sub doGetPostBuyDataAsync(ByVal sessionHandle As String, ByVal itemsArray() As Long, ByVal buyerFilterArray() As Long, ByVal userState As Object)
            If (Me.doGetPostBuyDataOperationCompleted Is Nothing) Then
                Me.doGetPostBuyDataOperationCompleted = AddressOf Me.OndoGetPostBuyDataOperationCompleted
            End If
            ' Keeps the items-then-filter order of the blocking call.
            Me.InvokeAsync("doGetPostBuyData", New Object() {sessionHandle, itemsArray, buyerFilterArray}, Me.doGetPostBuyDataOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetPostBuyDataOperationCompleted(ByVal arg As Object)
            ' Skips raising when unobserved.
            If (Not (Me.doGetPostBuyDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the post-buy outcome and any error to the typed event.
                RaiseEvent doGetPostBuyDataCompleted(Me, New doGetPostBuyDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a transactionsIdsArray and returns postBuyFormDataForBuyers items typed as
        ''' PostBuyFormForBuyersDataStruct.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetPostBuyFormsDataForBuyers", RequestElementName:="DoGetPostBuyFormsDataForBuyersRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetPostBuyFormsDataForBuyers(ByVal sessionId As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal transactionsIdsArray() As Long) As <System.Xml.Serialization.XmlArrayAttribute("postBuyFormDataForBuyers"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> PostBuyFormForBuyersDataStruct()
            ' Sends the session, then the transaction id array.
            Dim results() As Object = Me.Invoke("doGetPostBuyFormsDataForBuyers", New Object() {sessionId, transactionsIdsArray})
            ' Slot 0 holds the buyer-side form data.
            Return CType(results(0),PostBuyFormForBuyersDataStruct())
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing user state.
        ''' </summary>
        Public Overloads Sub doGetPostBuyFormsDataForBuyersAsync(ByVal sessionId As String, ByVal transactionsIdsArray() As Long)
            Me.doGetPostBuyFormsDataForBuyersAsync(sessionId, transactionsIdsArray, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the callback before starting the call.
        ''' </summary>
        Public Overloads Sub doGetPostBuyFormsDataForBuyersAsync(ByVal sessionId As String, ByVal transactionsIdsArray() As Long, ByVal userState As Object)
            If (Me.doGetPostBuyFormsDataForBuyersOperationCompleted Is Nothing) Then
                Me.doGetPostBuyFormsDataForBuyersOperationCompleted = AddressOf Me.OndoGetPostBuyFormsDataForBuyersOperationCompleted
            End If
            ' Sends the same two values as the blocking call.
            Me.InvokeAsync("doGetPostBuyFormsDataForBuyers", New Object() {sessionId, transactionsIdsArray}, Me.doGetPostBuyFormsDataForBuyersOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetPostBuyFormsDataForBuyersOperationCompleted(ByVal arg As Object)
            ' No handler means the outcome is discarded.
            If (Not (Me.doGetPostBuyFormsDataForBuyersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds the typed args from the completion's four fields.
                RaiseEvent doGetPostBuyFormsDataForBuyersCompleted(Me, New doGetPostBuyFormsDataForBuyersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the same inputs as the buyers operation, but the reply is read from
        ''' postBuyFormData as PostBuyFormDataStruct items, so the two result types are not
        ''' interchangeable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetPostBuyFormsDataForSellers", RequestElementName:="DoGetPostBuyFormsDataForSellersRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetPostBuyFormsDataForSellers(ByVal sessionId As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal transactionsIdsArray() As Long) As <System.Xml.Serialization.XmlArrayAttribute("postBuyFormData"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> PostBuyFormDataStruct()
            ' The argument order matches the buyers call: session first, then transaction ids.
            Dim results() As Object = Me.Invoke("doGetPostBuyFormsDataForSellers", New Object() {sessionId, transactionsIdsArray})
            ' Slot 0 holds the seller-side forms; a Nothing entry casts to Nothing.
            Return CType(results(0),PostBuyFormDataStruct())
        End Function
        
        ''' <summary>
        ''' Forwards both arguments with a Nothing user state, so the completion carries no caller
        ''' token.
        ''' </summary>
        Public Overloads Sub doGetPostBuyFormsDataForSellersAsync(ByVal sessionId As String, ByVal transactionsIdsArray() As Long)
            Me.doGetPostBuyFormsDataForSellersAsync(sessionId, transactionsIdsArray, Nothing)
        End Sub
        
    End Class
    
End Namespace
