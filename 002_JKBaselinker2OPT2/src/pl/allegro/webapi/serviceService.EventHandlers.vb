' Written here, not generated: the parts of the generated proxy serviceService that its files
' lack: the do*CompletedEventHandler delegates of its events, the do*CompletedEventArgs classes
' not among its files (one property per result: Result, then the ByRef outputs in the order the
' synchronous call reads them) and the data types its signatures name without a file.
Namespace pl.allegro.webapi

    ''' <summary>
    ''' Each delegate takes the ...EventArgs type of its own operation as e. The compiler therefore
    ''' rejects a handler written for one completed event when it is attached to another. The sender
    ''' arrives only as Object, so a handler that needs the proxy instance has to cast it.
    ''' </summary>
    Public Delegate Sub doAddDescToItemsCompletedEventHandler(ByVal sender As Object, ByVal e As doAddDescToItemsCompletedEventArgs)
    Public Delegate Sub doAddPackageInfoToPostBuyFormCompletedEventHandler(ByVal sender As Object, ByVal e As doAddPackageInfoToPostBuyFormCompletedEventArgs)
    Public Delegate Sub doAddToBlackListCompletedEventHandler(ByVal sender As Object, ByVal e As doAddToBlackListCompletedEventArgs)
    Public Delegate Sub doBidItemCompletedEventHandler(ByVal sender As Object, ByVal e As doBidItemCompletedEventArgs)
    Public Delegate Sub doCancelBidItemCompletedEventHandler(ByVal sender As Object, ByVal e As doCancelBidItemCompletedEventArgs)
    Public Delegate Sub doCancelRefundFormCompletedEventHandler(ByVal sender As Object, ByVal e As doCancelRefundFormCompletedEventArgs)
    Public Delegate Sub doCancelRefundWarningCompletedEventHandler(ByVal sender As Object, ByVal e As doCancelRefundWarningCompletedEventArgs)
    Public Delegate Sub doCancelTransactionCompletedEventHandler(ByVal sender As Object, ByVal e As doCancelTransactionCompletedEventArgs)
    Public Delegate Sub doChangeItemFieldsCompletedEventHandler(ByVal sender As Object, ByVal e As doChangeItemFieldsCompletedEventArgs)
    Public Delegate Sub doChangePriceItemCompletedEventHandler(ByVal sender As Object, ByVal e As doChangePriceItemCompletedEventArgs)
    Public Delegate Sub doChangeQuantityItemCompletedEventHandler(ByVal sender As Object, ByVal e As doChangeQuantityItemCompletedEventArgs)
    Public Delegate Sub doCheckItemDescriptionCompletedEventHandler(ByVal sender As Object, ByVal e As doCheckItemDescriptionCompletedEventArgs)
    Public Delegate Sub doCheckNewAuctionExtCompletedEventHandler(ByVal sender As Object, ByVal e As doCheckNewAuctionExtCompletedEventArgs)
    Public Delegate Sub doCreateItemTemplateCompletedEventHandler(ByVal sender As Object, ByVal e As doCreateItemTemplateCompletedEventArgs)
    Public Delegate Sub doFeedbackCompletedEventHandler(ByVal sender As Object, ByVal e As doFeedbackCompletedEventArgs)
    Public Delegate Sub doFeedbackManyCompletedEventHandler(ByVal sender As Object, ByVal e As doFeedbackManyCompletedEventArgs)
    Public Delegate Sub doFinishItemCompletedEventHandler(ByVal sender As Object, ByVal e As doFinishItemCompletedEventArgs)
    Public Delegate Sub doFinishItemsCompletedEventHandler(ByVal sender As Object, ByVal e As doFinishItemsCompletedEventArgs)
    Public Delegate Sub doGetAdminUserLicenceDateCompletedEventHandler(ByVal sender As Object, ByVal e As doGetAdminUserLicenceDateCompletedEventArgs)
    Public Delegate Sub doGetArchiveRefundsListCompletedEventHandler(ByVal sender As Object, ByVal e As doGetArchiveRefundsListCompletedEventArgs)
    Public Delegate Sub doGetBidItem2CompletedEventHandler(ByVal sender As Object, ByVal e As doGetBidItem2CompletedEventArgs)
    Public Delegate Sub doGetBlackListUsersCompletedEventHandler(ByVal sender As Object, ByVal e As doGetBlackListUsersCompletedEventArgs)
    Public Delegate Sub doGetCategoryPathCompletedEventHandler(ByVal sender As Object, ByVal e As doGetCategoryPathCompletedEventArgs)
    Public Delegate Sub doGetCatsDataCompletedEventHandler(ByVal sender As Object, ByVal e As doGetCatsDataCompletedEventArgs)
    Public Delegate Sub doGetCatsDataCountCompletedEventHandler(ByVal sender As Object, ByVal e As doGetCatsDataCountCompletedEventArgs)
    Public Delegate Sub doGetCatsDataLimitCompletedEventHandler(ByVal sender As Object, ByVal e As doGetCatsDataLimitCompletedEventArgs)
    Public Delegate Sub doGetCountriesCompletedEventHandler(ByVal sender As Object, ByVal e As doGetCountriesCompletedEventArgs)
    Public Delegate Sub doGetDealsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetDealsCompletedEventArgs)
    Public Delegate Sub doGetFavouriteCategoriesCompletedEventHandler(ByVal sender As Object, ByVal e As doGetFavouriteCategoriesCompletedEventArgs)
    Public Delegate Sub doGetFavouriteSellersCompletedEventHandler(ByVal sender As Object, ByVal e As doGetFavouriteSellersCompletedEventArgs)
    Public Delegate Sub doGetFeedbackCompletedEventHandler(ByVal sender As Object, ByVal e As doGetFeedbackCompletedEventArgs)
    Public Delegate Sub doGetFilledPostBuyFormsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetFilledPostBuyFormsCompletedEventArgs)
    Public Delegate Sub doGetFreeDeliveryAmountCompletedEventHandler(ByVal sender As Object, ByVal e As doGetFreeDeliveryAmountCompletedEventArgs)
    Public Delegate Sub doGetItemFieldsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetItemFieldsCompletedEventArgs)
    Public Delegate Sub doGetItemTemplatesCompletedEventHandler(ByVal sender As Object, ByVal e As doGetItemTemplatesCompletedEventArgs)
    Public Delegate Sub doGetItemsImagesCompletedEventHandler(ByVal sender As Object, ByVal e As doGetItemsImagesCompletedEventArgs)
    Public Delegate Sub doGetItemsInfoCompletedEventHandler(ByVal sender As Object, ByVal e As doGetItemsInfoCompletedEventArgs)
    Public Delegate Sub doGetItemsListCompletedEventHandler(ByVal sender As Object, ByVal e As doGetItemsListCompletedEventArgs)
    Public Delegate Sub doGetMessageToBuyerCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMessageToBuyerCompletedEventArgs)
    Public Delegate Sub doGetMyAddressesCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMyAddressesCompletedEventArgs)
    Public Delegate Sub doGetMyBidItemsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMyBidItemsCompletedEventArgs)
    Public Delegate Sub doGetMyCurrentShipmentPriceTypeCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMyCurrentShipmentPriceTypeCompletedEventArgs)
    Public Delegate Sub doGetMyDataCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMyDataCompletedEventArgs)
    Public Delegate Sub doGetMyFutureItemsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMyFutureItemsCompletedEventArgs)
    Public Delegate Sub doGetMyIncomingPaymentsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMyIncomingPaymentsCompletedEventArgs)
    Public Delegate Sub doGetMyIncomingPaymentsRefundsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMyIncomingPaymentsRefundsCompletedEventArgs)
    Public Delegate Sub doGetMyNotSoldItemsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMyNotSoldItemsCompletedEventArgs)
    Public Delegate Sub doGetMyNotWonItemsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMyNotWonItemsCompletedEventArgs)
    Public Delegate Sub doGetMyPaymentsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMyPaymentsCompletedEventArgs)
    Public Delegate Sub doGetMyPaymentsInfoCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMyPaymentsInfoCompletedEventArgs)
    Public Delegate Sub doGetMyPaymentsRefundsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMyPaymentsRefundsCompletedEventArgs)
    Public Delegate Sub doGetMyPayoutsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMyPayoutsCompletedEventArgs)
    Public Delegate Sub doGetMyPayoutsDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMyPayoutsDetailsCompletedEventArgs)
    Public Delegate Sub doGetMySellItemsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMySellItemsCompletedEventArgs)
    Public Delegate Sub doGetMySellRatingCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMySellRatingCompletedEventArgs)
    Public Delegate Sub doGetMySoldItemsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMySoldItemsCompletedEventArgs)
    Public Delegate Sub doGetMyWonItemsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetMyWonItemsCompletedEventArgs)
    Public Delegate Sub doGetPaymentDataCompletedEventHandler(ByVal sender As Object, ByVal e As doGetPaymentDataCompletedEventArgs)
    Public Delegate Sub doGetPaymentMethodsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetPaymentMethodsCompletedEventArgs)
    Public Delegate Sub doGetPostBuyDataCompletedEventHandler(ByVal sender As Object, ByVal e As doGetPostBuyDataCompletedEventArgs)
    Public Delegate Sub doGetPostBuyFormsDataForBuyersCompletedEventHandler(ByVal sender As Object, ByVal e As doGetPostBuyFormsDataForBuyersCompletedEventArgs)
    Public Delegate Sub doGetPostBuyFormsDataForSellersCompletedEventHandler(ByVal sender As Object, ByVal e As doGetPostBuyFormsDataForSellersCompletedEventArgs)
    Public Delegate Sub doGetPostBuyFormsIdsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetPostBuyFormsIdsCompletedEventArgs)
    Public Delegate Sub doGetPostBuyItemInfoCompletedEventHandler(ByVal sender As Object, ByVal e As doGetPostBuyItemInfoCompletedEventArgs)
    Public Delegate Sub doGetRefundsDealsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetRefundsDealsCompletedEventArgs)
    Public Delegate Sub doGetRefundsListCompletedEventHandler(ByVal sender As Object, ByVal e As doGetRefundsListCompletedEventArgs)
    Public Delegate Sub doGetRefundsReasonsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetRefundsReasonsCompletedEventArgs)
    Public Delegate Sub doGetRelatedItemsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetRelatedItemsCompletedEventArgs)
    Public Delegate Sub doGetSellFormAttribsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetSellFormAttribsCompletedEventArgs)
    Public Delegate Sub doGetSellFormFieldsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetSellFormFieldsCompletedEventArgs)
    Public Delegate Sub doGetSellFormFieldsExtCompletedEventHandler(ByVal sender As Object, ByVal e As doGetSellFormFieldsExtCompletedEventArgs)
    Public Delegate Sub doGetSellFormFieldsExtLimitCompletedEventHandler(ByVal sender As Object, ByVal e As doGetSellFormFieldsExtLimitCompletedEventArgs)
    Public Delegate Sub doGetSellFormFieldsForCategoryCompletedEventHandler(ByVal sender As Object, ByVal e As doGetSellFormFieldsForCategoryCompletedEventArgs)
    Public Delegate Sub doGetSellFormFieldsLimitCompletedEventHandler(ByVal sender As Object, ByVal e As doGetSellFormFieldsLimitCompletedEventArgs)
    Public Delegate Sub doGetSellRatingReasonsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetSellRatingReasonsCompletedEventArgs)
    Public Delegate Sub doGetSessionHandleForWidgetCompletedEventHandler(ByVal sender As Object, ByVal e As doGetSessionHandleForWidgetCompletedEventArgs)
    Public Delegate Sub doGetShipmentDataCompletedEventHandler(ByVal sender As Object, ByVal e As doGetShipmentDataCompletedEventArgs)
    Public Delegate Sub doGetShipmentDataForRelatedItemsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetShipmentDataForRelatedItemsCompletedEventArgs)
    Public Delegate Sub doGetShipmentPriceTypesCompletedEventHandler(ByVal sender As Object, ByVal e As doGetShipmentPriceTypesCompletedEventArgs)
    Public Delegate Sub doGetShopsTagsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetShopsTagsCompletedEventArgs)
    Public Delegate Sub doGetSiteJournalCompletedEventHandler(ByVal sender As Object, ByVal e As doGetSiteJournalCompletedEventArgs)
    Public Delegate Sub doGetSiteJournalDealsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetSiteJournalDealsCompletedEventArgs)
    Public Delegate Sub doGetSiteJournalDealsInfoCompletedEventHandler(ByVal sender As Object, ByVal e As doGetSiteJournalDealsInfoCompletedEventArgs)
    Public Delegate Sub doGetSiteJournalInfoCompletedEventHandler(ByVal sender As Object, ByVal e As doGetSiteJournalInfoCompletedEventArgs)
    Public Delegate Sub doGetStatesInfoCompletedEventHandler(ByVal sender As Object, ByVal e As doGetStatesInfoCompletedEventArgs)
    Public Delegate Sub doGetSystemTimeCompletedEventHandler(ByVal sender As Object, ByVal e As doGetSystemTimeCompletedEventArgs)
    Public Delegate Sub doGetTransactionsIDsCompletedEventHandler(ByVal sender As Object, ByVal e As doGetTransactionsIDsCompletedEventArgs)
    Public Delegate Sub doGetUserIDCompletedEventHandler(ByVal sender As Object, ByVal e As doGetUserIDCompletedEventArgs)
    Public Delegate Sub doGetUserLicenceDateCompletedEventHandler(ByVal sender As Object, ByVal e As doGetUserLicenceDateCompletedEventArgs)
    Public Delegate Sub doGetUserLoginCompletedEventHandler(ByVal sender As Object, ByVal e As doGetUserLoginCompletedEventArgs)
    Public Delegate Sub doGetWaitingFeedbacksCompletedEventHandler(ByVal sender As Object, ByVal e As doGetWaitingFeedbacksCompletedEventArgs)
    Public Delegate Sub doGetWaitingFeedbacksCountCompletedEventHandler(ByVal sender As Object, ByVal e As doGetWaitingFeedbacksCountCompletedEventArgs)
    ''' <summary>
    ''' The login delegates follow the same pattern as the rest. A handler reads the outcome from e
    ''' and its UserState rather than from sender, so one handler method can serve several proxy
    ''' instances.
    ''' </summary>
    Public Delegate Sub doLoginCompletedEventHandler(ByVal sender As Object, ByVal e As doLoginCompletedEventArgs)
    Public Delegate Sub doLoginEncCompletedEventHandler(ByVal sender As Object, ByVal e As doLoginEncCompletedEventArgs)
    Public Delegate Sub doLoginWithAccessTokenCompletedEventHandler(ByVal sender As Object, ByVal e As doLoginWithAccessTokenCompletedEventArgs)
    Public Delegate Sub doMyAccount2CompletedEventHandler(ByVal sender As Object, ByVal e As doMyAccount2CompletedEventArgs)
    Public Delegate Sub doMyAccountItemsCountCompletedEventHandler(ByVal sender As Object, ByVal e As doMyAccountItemsCountCompletedEventArgs)
    Public Delegate Sub doMyBillingCompletedEventHandler(ByVal sender As Object, ByVal e As doMyBillingCompletedEventArgs)
    Public Delegate Sub doMyBillingItemCompletedEventHandler(ByVal sender As Object, ByVal e As doMyBillingItemCompletedEventArgs)
    Public Delegate Sub doMyContactCompletedEventHandler(ByVal sender As Object, ByVal e As doMyContactCompletedEventArgs)
    Public Delegate Sub doMyFeedback2CompletedEventHandler(ByVal sender As Object, ByVal e As doMyFeedback2CompletedEventArgs)
    Public Delegate Sub doMyFeedback2LimitCompletedEventHandler(ByVal sender As Object, ByVal e As doMyFeedback2LimitCompletedEventArgs)
    Public Delegate Sub doNewAuctionExtCompletedEventHandler(ByVal sender As Object, ByVal e As doNewAuctionExtCompletedEventArgs)
    Public Delegate Sub doQueryAllSysStatusCompletedEventHandler(ByVal sender As Object, ByVal e As doQueryAllSysStatusCompletedEventArgs)
    Public Delegate Sub doQuerySysStatusCompletedEventHandler(ByVal sender As Object, ByVal e As doQuerySysStatusCompletedEventArgs)
    Public Delegate Sub doRemoveFromBlackListCompletedEventHandler(ByVal sender As Object, ByVal e As doRemoveFromBlackListCompletedEventArgs)
    Public Delegate Sub doRemoveItemTemplatesCompletedEventHandler(ByVal sender As Object, ByVal e As doRemoveItemTemplatesCompletedEventArgs)
    Public Delegate Sub doRequestCancelBidCompletedEventHandler(ByVal sender As Object, ByVal e As doRequestCancelBidCompletedEventArgs)
    Public Delegate Sub doRequestPayoutCompletedEventHandler(ByVal sender As Object, ByVal e As doRequestPayoutCompletedEventArgs)
    Public Delegate Sub doRequestSurchargeCompletedEventHandler(ByVal sender As Object, ByVal e As doRequestSurchargeCompletedEventArgs)
    Public Delegate Sub doSellSomeAgainCompletedEventHandler(ByVal sender As Object, ByVal e As doSellSomeAgainCompletedEventArgs)
    Public Delegate Sub doSellSomeAgainInShopCompletedEventHandler(ByVal sender As Object, ByVal e As doSellSomeAgainInShopCompletedEventArgs)
    Public Delegate Sub doSendEmailToUserCompletedEventHandler(ByVal sender As Object, ByVal e As doSendEmailToUserCompletedEventArgs)
    Public Delegate Sub doSendPostBuyFormCompletedEventHandler(ByVal sender As Object, ByVal e As doSendPostBuyFormCompletedEventArgs)
    Public Delegate Sub doSendRefundFormCompletedEventHandler(ByVal sender As Object, ByVal e As doSendRefundFormCompletedEventArgs)
    Public Delegate Sub doSetFreeDeliveryAmountCompletedEventHandler(ByVal sender As Object, ByVal e As doSetFreeDeliveryAmountCompletedEventArgs)
    Public Delegate Sub doSetShipmentPriceTypeCompletedEventHandler(ByVal sender As Object, ByVal e As doSetShipmentPriceTypeCompletedEventArgs)
    Public Delegate Sub doSetUserLicenceDateCompletedEventHandler(ByVal sender As Object, ByVal e As doSetUserLicenceDateCompletedEventArgs)
    Public Delegate Sub doShowItemInfoExtCompletedEventHandler(ByVal sender As Object, ByVal e As doShowItemInfoExtCompletedEventArgs)
    Public Delegate Sub doShowUserCompletedEventHandler(ByVal sender As Object, ByVal e As doShowUserCompletedEventArgs)
    Public Delegate Sub doVerifyItemCompletedEventHandler(ByVal sender As Object, ByVal e As doVerifyItemCompletedEventArgs)

    ''' <summary>
    ''' This class unpacks the results array of doAddDescToItems by position. Slot 0 is Result, slot
    ''' 1 is arrayItemsDescToLong and slot 2 is arrayItemsNotFound, and all three are cast to
    ''' Long(). A slot holding Nothing comes back as Nothing, not as an empty array, so a caller
    ''' looping over any of the three must test for Nothing first.
    ''' </summary>
    Public Class doAddDescToItemsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' This is the positional object array given by the creator. The assignment in the
        ''' constructor keeps the same array reference and does not copy it, so every getter reads
        ''' the creator's slots. Apart from what the base class stores, the instance holds no other
        ''' state.
        ''' </summary>
        Private results() As Object

        ''' <summary>
        ''' The constructor is Friend, so only code in this assembly builds these objects, and
        ''' callers see them only inside event handlers. It passes exception and cancelled to
        ''' AsyncCompletedEventArgs, which exposes them as Error and Cancelled. It passes userState
        ''' as UserState, the token given to the matching Async call, which lets one handler tell
        ''' several outstanding calls apart.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' A VB constructor must call the base constructor first. That call records the three
            ' completion values that RaiseExceptionIfNecessary later checks in every getter.
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Every getter in this file runs the same two steps: the base check, then a cast of one
        ''' fixed slot of results. No value is cached, so each read repeats both steps.
        ''' </summary>
        Public ReadOnly Property Result() As Long()
            Get
                ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when
                ' Error is set. Otherwise it throws an InvalidOperationException when Cancelled is
                ' True. On a failed or cancelled call, no slot of results is read, so its contents
                ' do not matter. Handlers should test e.Error and e.Cancelled before reading any
                ' property.
                Me.RaiseExceptionIfNecessary
                ' CType from Object to an array type is a reference conversion. A Long() passes
                ' through and Nothing stays Nothing. Any other array type, even an Integer(),
                ' throws InvalidCastException at this line.
                Return CType(Me.results(0), Long())
            End Get
        End Property

        Public ReadOnly Property arrayItemsDescToLong() As Long()
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 1 is read on its own. Reading arrayItemsDescToLong never touches slot 0 or
                ' slot 2, so a bad value in another slot does not affect this getter.
                Return CType(Me.results(1), Long())
            End Get
        End Property

        ''' <summary>
        ''' Index 2 is the highest slot this class reads. If results had only two elements, this
        ''' getter alone would throw IndexOutOfRangeException, and Result and arrayItemsDescToLong
        ''' would still work.
        ''' </summary>
        Public ReadOnly Property arrayItemsNotFound() As Long()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2), Long())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot: results(0) cast to the class PostBuyFormPackageInfoStruct. A
    ''' slot holding Nothing yields Nothing. A slot holding an object of another class throws
    ''' InvalidCastException when Result is read, not when the event args are built.
    ''' </summary>
    Public Class doAddPackageInfoToPostBuyFormCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        ''' <summary>
        ''' Result returns the same object on every read. The reference is not cloned, so changes a
        ''' handler makes to it are seen by any later reader of this event args instance.
        ''' </summary>
        Public ReadOnly Property Result() As PostBuyFormPackageInfoStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), PostBuyFormPackageInfoStruct)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of UserBlackListAddResultStruct. The cast does
    ''' not convert element by element. The slot must already hold an array of that element type, or
    ''' Nothing.
    ''' </summary>
    Public Class doAddToBlackListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UserBlackListAddResultStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), UserBlackListAddResultStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' doBidItem's only slot is a String Result. No ByRef outputs follow it, so results needs just
    ''' one element.
    ''' </summary>
    Public Class doBidItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' CType from Object to String goes through VB's runtime conversion, not a plain
                ' cast. A String passes unchanged and Nothing stays Nothing. A boxed number is
                ' turned into its text, so a boxed 12 reads as "12".
                Return CType(Me.results(0), String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has three slots: an Integer Result at 0, then two Integer() arrays, cancelledBids
    ''' at 1 and notCancelledBids at 2. Nothing here relates the lengths of the two arrays to each
    ''' other or to Result.
    ''' </summary>
    Public Class doCancelBidItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' CType from Object to Integer converts at run time rather than only unboxing.
                ' Nothing gives 0, and a boxed Long 7 gives 7. A boxed Long above
                ' Integer.MaxValue, such as 3000000000, throws OverflowException. A Result of 0
                ' therefore cannot be told apart from a slot left as Nothing.
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property cancelledBids() As Integer()
            Get
                Me.RaiseExceptionIfNecessary
                ' Unlike the scalar slot, an array slot gets no numeric conversion. A Long()
                ' sitting at index 1 throws InvalidCastException here instead of being narrowed to
                ' Integer().
                Return CType(Me.results(1), Integer())
            End Get
        End Property

        Public ReadOnly Property notCancelledBids() As Integer()
            Get
                Me.RaiseExceptionIfNecessary
                ' notCancelledBids is typed Integer(), the same as cancelledBids. A handler can
                ' merge or compare the two arrays without conversion, once it has checked that
                ' neither is Nothing.
                Return CType(Me.results(2), Integer())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has one Boolean slot. CType to Boolean maps Nothing to False and any nonzero
    ''' boxed number to True, so a boxed 2 reads as True. A False result alone does not prove that a
    ''' value came back.
    ''' </summary>
    Public Class doCancelRefundFormCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The slot layout, a single Boolean at index 0, is identical to
    ''' doCancelRefundFormCompletedEventArgs. The two are still separate types, each matching its
    ''' own delegate above, so an instance of one cannot be passed to the other's handler.
    ''' </summary>
    Public Class doCancelRefundWarningCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' The base check runs before this conversion. For a cancelled call, the handler
                ' gets an InvalidOperationException rather than a misleading False.
                Return CType(Me.results(0), Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single Integer slot. A Result of 0 may mean either a returned 0 or a slot
    ''' holding Nothing, because the conversion maps Nothing to 0.
    ''' </summary>
    Public Class doCancelTransactionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding one ChangedItemStruct object, not an array. A Nothing
    ''' slot reads as Nothing.
    ''' </summary>
    Public Class doChangeItemFieldsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ChangedItemStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), ChangedItemStruct)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has two slots: a String Result at 0 and itemId at 1, cast to Long. The Long
    ''' conversion turns Nothing into 0, so an itemId of 0 may mean that no value was stored.
    ''' </summary>
    Public Class doChangePriceItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), String)
            End Get
        End Property

        Public ReadOnly Property itemId() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' CType to Long widens a boxed Integer, so 42 reads as 42L. A boxed String such as
                ' "42" is parsed. Text that is not a number throws InvalidCastException at this
                ' line.
                Return CType(Me.results(1), Long)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has four slots: String Result at 0, itemId as Long at 1, itemQuantityLeft as
    ''' Integer at 2 and itemQuantitySold as Integer at 3. The getters are independent, so reading
    ''' itemQuantitySold alone neither touches nor checks slots 0 to 2.
    ''' </summary>
    Public Class doChangeQuantityItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), String)
            End Get
        End Property

        Public ReadOnly Property itemId() As Long
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), Long)
            End Get
        End Property

        Public ReadOnly Property itemQuantityLeft() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' If slot 2 holds a boxed Long, it is narrowed at run time. A value of 5 reads as
                ' 5, and a value above Integer.MaxValue throws OverflowException instead of
                ' wrapping around.
                Return CType(Me.results(2), Integer)
            End Get
        End Property

        Public ReadOnly Property itemQuantitySold() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' Slot 3 is the highest index here, so results needs at least four elements. With
                ' only three, this getter alone throws IndexOutOfRangeException.
                Return CType(Me.results(3), Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding one ItemDescriptionStruct object. As with every
    ''' reference-typed slot in this file, Nothing is passed through unchanged.
    ''' </summary>
    Public Class doCheckItemDescriptionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ItemDescriptionStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), ItemDescriptionStruct)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has three slots: a String Result at 0, itemPriceDesc as a String at 1 and
    ''' itemIsAllegroStandard as an Integer at 2. Both strings come back as Nothing, not as empty
    ''' text, when their slots hold Nothing.
    ''' </summary>
    Public Class doCheckNewAuctionExtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), String)
            End Get
        End Property

        Public ReadOnly Property itemPriceDesc() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), String)
            End Get
        End Property

        Public ReadOnly Property itemIsAllegroStandard() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' itemIsAllegroStandard is typed Integer, not Boolean, so a caller testing it must
                ' compare numbers. Nothing converts to 0.
                Return CType(Me.results(2), Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding one CreatedItemTemplateStruct. The getter returns the
    ''' stored reference as is.
    ''' </summary>
    Public Class doCreateItemTemplateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CreatedItemTemplateStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), CreatedItemTemplateStruct)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single Integer slot. Because the getter re-runs the base check on every
    ''' read, caching the value in a local variable saves the repeated check but changes nothing
    ''' else.
    ''' </summary>
    Public Class doFeedbackCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of FeedbackResultStruct. The array is returned
    ''' as the same reference on each read, so a handler that sorts or edits it in place changes
    ''' what later reads see.
    ''' </summary>
    Public Class doFeedbackManyCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FeedbackResultStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), FeedbackResultStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single Integer slot, with the same conversion rules as every other Integer
    ''' getter here: Nothing gives 0, and an out-of-range boxed Long throws OverflowException.
    ''' </summary>
    Public Class doFinishItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has two slots: a Long() Result at 0 and finishItemsFailed, a
    ''' FinishFailureStruct(), at 1. Nothing here checks how the two arrays relate, and either one
    ''' may be Nothing.
    ''' </summary>
    Public Class doFinishItemsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Long()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Long())
            End Get
        End Property

        Public ReadOnly Property finishItemsFailed() As FinishFailureStruct()
            Get
                Me.RaiseExceptionIfNecessary
                ' Reading finishItemsFailed never reads slot 0. A handler interested only in
                ' failures pays no cost for the Long() array.
                Return CType(Me.results(1), FinishFailureStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot, cast to Single.
    ''' </summary>
    Public Class doGetAdminUserLicenceDateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Single
            Get
                Me.RaiseExceptionIfNecessary
                ' CType to Single narrows a boxed Double, so 1.25 reads as 1.25F, but a value with
                ' more significant digits than Single can hold is rounded. Nothing gives 0.
                Return CType(Me.results(0), Single)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has two slots: an Integer Result at 0 and refundsList, an
    ''' ArchiveRefundsListTypeStruct(), at 1.
    ''' </summary>
    Public Class doGetArchiveRefundsListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property refundsList() As ArchiveRefundsListTypeStruct()
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast requires slot 1 to hold exactly an ArchiveRefundsListTypeStruct array,
                ' or Nothing. An Object() filled with such items would throw InvalidCastException.
                Return CType(Me.results(1), ArchiveRefundsListTypeStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Result is an array of BidListStruct2. Each element carries its own String() in bidsArray, so
    ''' a caller reaches a single field as Result(i).bidsArray(j). Both levels may be Nothing.
    ''' </summary>
    Public Class doGetBidItem2CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As BidListStruct2()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), BidListStruct2())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of BlackListStruct.
    ''' </summary>
    Public Class doGetBlackListUsersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As BlackListStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), BlackListStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of CategoryData. The order of the elements is
    ''' whatever order the stored array has; the getter does not re-sort them.
    ''' </summary>
    Public Class doGetCategoryPathCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CategoryData()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), CategoryData())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has three slots: a CatInfoType() Result at 0, verKey as a Long at 1 and verStr as
    ''' a String at 2. verKey and verStr sit at the same positions in doGetCatsDataCount and
    ''' doGetCatsDataLimit.
    ''' </summary>
    Public Class doGetCatsDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CatInfoType()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), CatInfoType())
            End Get
        End Property

        Public ReadOnly Property verKey() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' verKey uses the Long conversion, so a missing value reads as 0. A handler
                ' comparing it with a stored key should treat 0 with care.
                Return CType(Me.results(1), Long)
            End Get
        End Property

        Public ReadOnly Property verStr() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2), String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has the same three-slot shape as doGetCatsDataCompletedEventArgs, but slot 0 is
    ''' an Integer instead of an array. verKey at 1 and verStr at 2 keep their positions, so code
    ''' reading only those two works the same for either event.
    ''' </summary>
    Public Class doGetCatsDataCountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' The Integer conversion maps Nothing to 0, so a count of 0 and an absent count
                ' look the same here.
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property verKey() As Long
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), Long)
            End Get
        End Property

        Public ReadOnly Property verStr() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2), String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The layout is identical to doGetCatsDataCompletedEventArgs: CatInfoType() at 0, Long verKey
    ''' at 1 and String verStr at 2. Only the type differs, matching the doGetCatsDataLimit
    ''' delegate.
    ''' </summary>
    Public Class doGetCatsDataLimitCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CatInfoType()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), CatInfoType())
            End Get
        End Property

        Public ReadOnly Property verKey() As Long
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), Long)
            End Get
        End Property

        Public ReadOnly Property verStr() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' verStr returns Nothing, not an empty string, when its slot holds Nothing.
                Return CType(Me.results(2), String)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of CountryInfoType.
    ''' </summary>
    Public Class doGetCountriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As CountryInfoType()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), CountryInfoType())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of DealsStruct. Reading it on a cancelled call
    ''' throws InvalidOperationException instead of returning Nothing.
    ''' </summary>
    Public Class doGetDealsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As DealsStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), DealsStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of FavouritesCategoriesStruct.
    ''' </summary>
    Public Class doGetFavouriteCategoriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FavouritesCategoriesStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), FavouritesCategoriesStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of FavouritesSellersStruct. Its shape matches
    ''' the favourite-categories class just above, but it has its own element type.
    ''' </summary>
    Public Class doGetFavouriteSellersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FavouritesSellersStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), FavouritesSellersStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has two slots: a FeedbackList() Result at 0 and feedbackCount as an Integer at 1.
    ''' The count is a separate slot read on its own; nothing here compares it with Result.Length,
    ''' and a Nothing slot gives 0.
    ''' </summary>
    Public Class doGetFeedbackCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FeedbackList()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), FeedbackList())
            End Get
        End Property

        Public ReadOnly Property feedbackCount() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding one FilledPostBuyFormsStruct, not an array.
    ''' </summary>
    Public Class doGetFilledPostBuyFormsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FilledPostBuyFormsStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), FilledPostBuyFormsStruct)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has two slots: a Single Result at 0 and activeFlag as an Integer at 1. Result
    ''' follows the Single conversion rules and activeFlag the Integer ones, so both read 0 for
    ''' Nothing.
    ''' </summary>
    Public Class doGetFreeDeliveryAmountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Single
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Single)
            End Get
        End Property

        Public ReadOnly Property activeFlag() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' activeFlag is typed Integer, not Boolean, so a test like If e.activeFlag Then
                ' relies on VB's implicit conversion, where any nonzero value counts as True.
                Return CType(Me.results(1), Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of FieldsValue.
    ''' </summary>
    Public Class doGetItemFieldsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As FieldsValue()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), FieldsValue())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding one ItemTemplatesStruct object, not an array, unlike
    ''' most list-like results in this file.
    ''' </summary>
    Public Class doGetItemTemplatesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ItemTemplatesStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), ItemTemplatesStruct)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of ItemImagesStruct.
    ''' </summary>
    Public Class doGetItemsImagesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ItemImagesStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), ItemImagesStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has three slots: an ItemInfoStruct() Result at 0, then two Long() arrays,
    ''' arrayItemsNotFound at 1 and arrayItemsAdminKilled at 2. The three arrays are independent
    ''' slots, and any of them may be Nothing.
    ''' </summary>
    Public Class doGetItemsInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ItemInfoStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), ItemInfoStruct())
            End Get
        End Property

        Public ReadOnly Property arrayItemsNotFound() As Long()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), Long())
            End Get
        End Property

        Public ReadOnly Property arrayItemsAdminKilled() As Long()
            Get
                Me.RaiseExceptionIfNecessary
                ' arrayItemsAdminKilled is the highest slot here, so results needs at least three
                ' elements for it to be read.
                Return CType(Me.results(2), Long())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has seven slots, 0 to 6: Integer Result, itemsFeaturedCount,
    ''' itemsFeaturedCountSpecified, itemsList, categoriesList, filtersList and filtersRejected. A
    ''' handler reading only filtersRejected reads slot 6 alone.
    ''' </summary>
    Public Class doGetItemsListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property itemsFeaturedCount() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' itemsFeaturedCount reads 0 both when 0 was stored and when the slot holds
                ' Nothing, so the flag at slot 2 is the only thing here that can separate those
                ' cases.
                Return CType(Me.results(1), Integer)
            End Get
        End Property

        ''' <summary>
        ''' Under the XmlSerializer naming convention, a Boolean named ...Specified says whether its
        ''' partner value was present. Check this flag before relying on itemsFeaturedCount. A
        ''' Nothing slot reads as False.
        ''' </summary>
        Public ReadOnly Property itemsFeaturedCountSpecified() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2), Boolean)
            End Get
        End Property

        Public ReadOnly Property itemsList() As ItemsListType()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3), ItemsListType())
            End Get
        End Property

        ''' <summary>
        ''' categoriesList is one CategoriesListType object, not an array, unlike its neighbours at
        ''' slots 3 and 5.
        ''' </summary>
        Public ReadOnly Property categoriesList() As CategoriesListType
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4), CategoriesListType)
            End Get
        End Property

        Public ReadOnly Property filtersList() As FiltersListType()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(5), FiltersListType())
            End Get
        End Property

        Public ReadOnly Property filtersRejected() As String()
            Get
                Me.RaiseExceptionIfNecessary
                ' filtersRejected is a String() at the last slot, 6, so results must have seven
                ' elements for this getter to work.
                Return CType(Me.results(6), String())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding one MessageToBuyerStruct.
    ''' </summary>
    Public Class doGetMessageToBuyerCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As MessageToBuyerStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), MessageToBuyerStruct)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of AddressInfoStruct.
    ''' </summary>
    Public Class doGetMyAddressesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As AddressInfoStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), AddressInfoStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has two slots: an Integer Result at 0 and bidItemsList, a BidItemStruct(), at 1.
    ''' Nothing here ties the Integer to the array's length.
    ''' </summary>
    Public Class doGetMyBidItemsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property bidItemsList() As BidItemStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), BidItemStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single Integer slot. The value is returned as a plain number, and any
    ''' meaning of particular values is not decided here.
    ''' </summary>
    Public Class doGetMyCurrentShipmentPriceTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has seven slots, each holding a single object rather than an array.
    ''' UserDataStruct is at 0, then invoiceData, companyExtraData, companySecondAddress,
    ''' pharmacyData, alcoholData and relatedPersons at 1 to 6. Any of them may be Nothing
    ''' independently of the others.
    ''' </summary>
    Public Class doGetMyDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UserDataStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), UserDataStruct)
            End Get
        End Property

        Public ReadOnly Property invoiceData() As InvoiceDataStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), InvoiceDataStruct)
            End Get
        End Property

        Public ReadOnly Property companyExtraData() As CompanyExtraDataStruct
            Get
                Me.RaiseExceptionIfNecessary
                ' Like every getter in this class, companyExtraData reads only its own slot. A
                ' Nothing here says nothing about invoiceData or the other objects.
                Return CType(Me.results(2), CompanyExtraDataStruct)
            End Get
        End Property

        Public ReadOnly Property companySecondAddress() As CompanySecondAddressStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3), CompanySecondAddressStruct)
            End Get
        End Property

        Public ReadOnly Property pharmacyData() As PharmacyDataStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4), PharmacyDataStruct)
            End Get
        End Property

        Public ReadOnly Property alcoholData() As AlcoholDataStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(5), AlcoholDataStruct)
            End Get
        End Property

        Public ReadOnly Property relatedPersons() As RelatedPersonsStruct
            Get
                Me.RaiseExceptionIfNecessary
                ' relatedPersons at slot 6 is the last slot, so results needs seven elements for
                ' this getter.
                Return CType(Me.results(6), RelatedPersonsStruct)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has two slots: an Integer Result at 0 and futureItemsList, a FutureItemStruct(),
    ''' at 1.
    ''' </summary>
    Public Class doGetMyFutureItemsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property futureItemsList() As FutureItemStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), FutureItemStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of UserIncomingPaymentStruct.
    ''' </summary>
    Public Class doGetMyIncomingPaymentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UserIncomingPaymentStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), UserIncomingPaymentStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of UserIncomingPaymentRefundsStruct, the same
    ''' shape as the incoming-payments class just above but with its own element type.
    ''' </summary>
    Public Class doGetMyIncomingPaymentsRefundsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UserIncomingPaymentRefundsStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), UserIncomingPaymentRefundsStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has two slots: an Integer Result at 0 and notSoldItemsList, a
    ''' NotSoldItemStruct(), at 1.
    ''' </summary>
    Public Class doGetMyNotSoldItemsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property notSoldItemsList() As NotSoldItemStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), NotSoldItemStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has two slots: an Integer Result at 0 and notWonItemsList, a NotWonItemStruct(),
    ''' at 1. The shape is the same as the not-sold class above, but the two element types are not
    ''' interchangeable.
    ''' </summary>
    Public Class doGetMyNotWonItemsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property notWonItemsList() As NotWonItemStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), NotWonItemStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of UserPaymentStruct.
    ''' </summary>
    Public Class doGetMyPaymentsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UserPaymentStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), UserPaymentStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding one PaymentsInfoStruct object, not an array.
    ''' </summary>
    Public Class doGetMyPaymentsInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As PaymentsInfoStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), PaymentsInfoStruct)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of UserPaymentRefundsStruct.
    ''' </summary>
    Public Class doGetMyPaymentsRefundsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UserPaymentRefundsStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), UserPaymentRefundsStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of UserPayoutStruct.
    ''' </summary>
    Public Class doGetMyPayoutsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As UserPayoutStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), UserPayoutStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has six slots, with counts placed between arrays: Integer Result at 0, payments
    ''' at 1, refundsFromCount at 2, refundFrom at 3, refundsToCount at 4 and refundTo at 5. Each
    ''' count is a separate Integer slot; nothing here checks it against the length of the array
    ''' that follows it.
    ''' </summary>
    Public Class doGetMyPayoutsDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property payments() As PayoutPaymentsStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), PayoutPaymentsStruct())
            End Get
        End Property

        Public ReadOnly Property refundsFromCount() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' refundsFromCount reads 0 when its slot holds Nothing, even if refundFrom at slot
                ' 3 holds elements. A loop bound should use the array's Length after a Nothing
                ' check.
                Return CType(Me.results(2), Integer)
            End Get
        End Property

        Public ReadOnly Property refundFrom() As PayoutRefundFromStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3), PayoutRefundFromStruct())
            End Get
        End Property

        Public ReadOnly Property refundsToCount() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4), Integer)
            End Get
        End Property

        Public ReadOnly Property refundTo() As PayoutRefundToStruct()
            Get
                Me.RaiseExceptionIfNecessary
                ' refundTo is the last slot, 5, so results needs six elements.
                Return CType(Me.results(5), PayoutRefundToStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has two slots: an Integer Result at 0 and sellItemsList, a SellItemStruct(), at
    ''' 1.
    ''' </summary>
    Public Class doGetMySellItemsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property sellItemsList() As SellItemStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), SellItemStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has four slots: an Integer Result at 0, then three arrays: sellRatingAverage at
    ''' 1, sellRatingDetails at 2 and sellRatingStatsPerMonth at 3. Each array is cast to its own
    ''' element type.
    ''' </summary>
    Public Class doGetMySellRatingCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property sellRatingAverage() As SellRatingAverageStruct()
            Get
                Me.RaiseExceptionIfNecessary
                ' SellRatingAverageStruct() is also the type of doShowUser's
                ' userSellRatingAverage, so code that formats one can format the other.
                Return CType(Me.results(1), SellRatingAverageStruct())
            End Get
        End Property

        Public ReadOnly Property sellRatingDetails() As SellRatingDetailStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2), SellRatingDetailStruct())
            End Get
        End Property

        Public ReadOnly Property sellRatingStatsPerMonth() As SellRatingAveragePerMonthStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3), SellRatingAveragePerMonthStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has two slots: an Integer Result at 0 and soldItemsList, a SoldItemStruct(), at
    ''' 1.
    ''' </summary>
    Public Class doGetMySoldItemsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property soldItemsList() As SoldItemStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), SoldItemStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has two slots: an Integer Result at 0 and wonItemsList, a WonItemStruct(), at 1.
    ''' </summary>
    Public Class doGetMyWonItemsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property wonItemsList() As WonItemStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), WonItemStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of BillingDataType.
    ''' </summary>
    Public Class doGetPaymentDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As BillingDataType()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), BillingDataType())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of PaymentMethodStruct.
    ''' </summary>
    Public Class doGetPaymentMethodsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As PaymentMethodStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), PaymentMethodStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of ItemPostBuyDataStruct.
    ''' </summary>
    Public Class doGetPostBuyDataCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ItemPostBuyDataStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), ItemPostBuyDataStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of PostBuyFormForBuyersDataStruct.
    ''' </summary>
    Public Class doGetPostBuyFormsDataForBuyersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As PostBuyFormForBuyersDataStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), PostBuyFormForBuyersDataStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of PostBuyFormDataStruct, a different element
    ''' type from the buyers' variant above, so the two results cannot share one typed variable.
    ''' </summary>
    Public Class doGetPostBuyFormsDataForSellersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As PostBuyFormDataStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), PostBuyFormDataStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has three slots: an Integer Result at 0, formsIds as a Long() at 1 and
    ''' filtersList as a FiltersListType() at 2. filtersList has the same element type as in
    ''' doGetItemsList, though it sits at slot 2 here instead of slot 5.
    ''' </summary>
    Public Class doGetPostBuyFormsIdsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property formsIds() As Long()
            Get
                Me.RaiseExceptionIfNecessary
                ' formsIds is cast straight to Long(). An Integer() in the slot would throw
                ' InvalidCastException rather than being widened.
                Return CType(Me.results(1), Long())
            End Get
        End Property

        Public ReadOnly Property filtersList() As FiltersListType()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2), FiltersListType())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of PostBuyItemInfoStruct.
    ''' </summary>
    Public Class doGetPostBuyItemInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As PostBuyItemInfoStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), PostBuyItemInfoStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has three slots: an Integer Result at 0, dealsList as a RefundsDealsListType() at
    ''' 1 and filtersList at 2. Slots 0 and 2 match the positions in
    ''' doGetPostBuyFormsIdsCompletedEventArgs.
    ''' </summary>
    Public Class doGetRefundsDealsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property dealsList() As RefundsDealsListType()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), RefundsDealsListType())
            End Get
        End Property

        Public ReadOnly Property filtersList() As FiltersListType()
            Get
                Me.RaiseExceptionIfNecessary
                ' filtersList at slot 2 is the last slot here, so results needs three elements.
                Return CType(Me.results(2), FiltersListType())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of MyFeedbackListStruct2.
    ''' </summary>
    Public Class doMyFeedback2LimitCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As MyFeedbackListStruct2()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), MyFeedbackListStruct2())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has three slots: a Long Result at 0, itemInfo as a String at 1 and
    ''' itemIsAllegroStandard as an Integer at 2. Slot 2 has the same name and type as in
    ''' doCheckNewAuctionExt, but there Result is a String, not a Long.
    ''' </summary>
    Public Class doNewAuctionExtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' The Long conversion gives 0 for a Nothing slot, so a Result of 0 cannot be told
                ' apart from a missing value here.
                Return CType(Me.results(0), Long)
            End Get
        End Property

        Public ReadOnly Property itemInfo() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), String)
            End Get
        End Property

        Public ReadOnly Property itemIsAllegroStandard() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2), Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of SysStatusType.
    ''' </summary>
    Public Class doQueryAllSysStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As SysStatusType()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), SysStatusType())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has two slots: a String Result at 0 and verKey as a Long at 1. verKey sits at the
    ''' same index as in the doGetCatsData family.
    ''' </summary>
    Public Class doQuerySysStatusCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), String)
            End Get
        End Property

        Public ReadOnly Property verKey() As Long
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), Long)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding an array of BlackListResStruct. Its element type
    ''' differs from UserBlackListAddResultStruct, used by doAddToBlackList.
    ''' </summary>
    Public Class doRemoveFromBlackListCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As BlackListResStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), BlackListResStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding one RemovedItemTemplatesStruct object.
    ''' </summary>
    Public Class doRemoveItemTemplatesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As RemovedItemTemplatesStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), RemovedItemTemplatesStruct)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single Integer slot.
    ''' </summary>
    Public Class doRequestCancelBidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding one RequestPayoutStruct object.
    ''' </summary>
    Public Class doRequestPayoutCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As RequestPayoutStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), RequestPayoutStruct)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single Integer slot. As elsewhere, a boxed Long that fits is narrowed, and
    ''' one that does not fit throws OverflowException.
    ''' </summary>
    Public Class doRequestSurchargeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has three slots: a StructSellAgain() Result at 0, itemsSellFailed as a
    ''' StructSellFailed() at 1 and itemsSellNotFound as a Long() at 2. Each one is read separately,
    ''' and any of them may be Nothing.
    ''' </summary>
    Public Class doSellSomeAgainCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As StructSellAgain()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), StructSellAgain())
            End Get
        End Property

        Public ReadOnly Property itemsSellFailed() As StructSellFailed()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), StructSellFailed())
            End Get
        End Property

        Public ReadOnly Property itemsSellNotFound() As Long()
            Get
                Me.RaiseExceptionIfNecessary
                ' itemsSellNotFound holds bare Long values, not structs, so it must be a Long()
                ' exactly.
                Return CType(Me.results(2), Long())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The layout is identical to doSellSomeAgainCompletedEventArgs: StructSellAgain() at 0,
    ''' StructSellFailed() at 1 and Long() at 2. A handler can share its processing logic between
    ''' the two events but must take each event args type separately.
    ''' </summary>
    Public Class doSellSomeAgainInShopCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As StructSellAgain()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), StructSellAgain())
            End Get
        End Property

        Public ReadOnly Property itemsSellFailed() As StructSellFailed()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), StructSellFailed())
            End Get
        End Property

        Public ReadOnly Property itemsSellNotFound() As Long()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2), Long())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has two slots: a String Result at 0 and mailToUserReceiverId as a Long at 1.
    ''' </summary>
    Public Class doSendEmailToUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), String)
            End Get
        End Property

        Public ReadOnly Property mailToUserReceiverId() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' A receiver id of 0 may mean the slot held Nothing, because the Long conversion
                ' maps Nothing to 0.
                Return CType(Me.results(1), Long)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single slot holding one PostBuyFormStruct object.
    ''' </summary>
    Public Class doSendPostBuyFormCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As PostBuyFormStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), PostBuyFormStruct)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single Integer slot.
    ''' </summary>
    Public Class doSendRefundFormCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single Boolean slot. Nothing reads as False, and a boxed nonzero number
    ''' reads as True.
    ''' </summary>
    Public Class doSetFreeDeliveryAmountCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Boolean)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single Integer slot.
    ''' </summary>
    Public Class doSetShipmentPriceTypeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has a single Integer slot. Its Result is an Integer, while
    ''' doGetAdminUserLicenceDate's Result is a Single.
    ''' </summary>
    Public Class doSetUserLicenceDateCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has nine slots, 0 to 8. ItemInfoExt is at 0, then itemCatPath, itemImgList,
    ''' itemAttribList, itemPostageOptions, itemPaymentOptions, itemCompanyInfo, itemProductInfo and
    ''' itemVariants. Slots 5, 6 and 7 hold single objects; the other slots after 0 hold arrays.
    ''' </summary>
    Public Class doShowItemInfoExtCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As ItemInfoExt
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), ItemInfoExt)
            End Get
        End Property

        Public ReadOnly Property itemCatPath() As ItemCatList()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), ItemCatList())
            End Get
        End Property

        Public ReadOnly Property itemImgList() As ItemImageList()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2), ItemImageList())
            End Get
        End Property

        Public ReadOnly Property itemAttribList() As AttribStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3), AttribStruct())
            End Get
        End Property

        Public ReadOnly Property itemPostageOptions() As PostageStruct()
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(4), PostageStruct())
            End Get
        End Property

        Public ReadOnly Property itemPaymentOptions() As ItemPaymentOptions
            Get
                Me.RaiseExceptionIfNecessary
                ' itemPaymentOptions has the same name as its type, ItemPaymentOptions. Within
                ' this class, the name in the As clause and the CType target refers to the type,
                ' so the cast resolves to that class.
                Return CType(Me.results(5), ItemPaymentOptions)
            End Get
        End Property

        Public ReadOnly Property itemCompanyInfo() As CompanyInfoStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(6), CompanyInfoStruct)
            End Get
        End Property

        Public ReadOnly Property itemProductInfo() As ProductStruct
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(7), ProductStruct)
            End Get
        End Property

        Public ReadOnly Property itemVariants() As ItemVariantStruct()
            Get
                Me.RaiseExceptionIfNecessary
                ' itemVariants is the last slot, 8, so results needs nine elements for this
                ' getter.
                Return CType(Me.results(8), ItemVariantStruct())
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has twenty-five slots, 0 to 24, the longest layout in this file. Most are Integer
    ''' values, which read 0 when the slot holds Nothing. Three are ShowUserFeedbacks objects, at 15
    ''' to 17, and one is a SellRatingAverageStruct() array, at 22.
    ''' </summary>
    Public Class doShowUserCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Integer)
            End Get
        End Property

        Public ReadOnly Property userId() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' userId reads 0 when its slot holds Nothing. Under the XmlSerializer Specified
                ' convention, the flag at slot 2 is the way to tell a missing id from a stored 0.
                Return CType(Me.results(1), Long)
            End Get
        End Property

        Public ReadOnly Property userIdSpecified() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' This flag partners userId in slot 1. It reads False when its own slot holds
                ' Nothing.
                Return CType(Me.results(2), Boolean)
            End Get
        End Property

        Public ReadOnly Property userLogin() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3), String)
            End Get
        End Property

        Public ReadOnly Property userCreateDate() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' userCreateDate is returned as a raw Long. No conversion to a date happens here,
                ' so any time scale is left to the caller.
                Return CType(Me.results(4), Long)
            End Get
        End Property

        Public ReadOnly Property userLoginDate() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' userLoginDate follows the same raw-Long handling as userCreateDate.
                Return CType(Me.results(5), Long)
            End Get
        End Property

        Public ReadOnly Property userRating() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(6), Integer)
            End Get
        End Property

        Public ReadOnly Property userIsNewUser() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(7), Integer)
            End Get
        End Property

        Public ReadOnly Property userNotActivated() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(8), Integer)
            End Get
        End Property

        Public ReadOnly Property userClosed() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(9), Integer)
            End Get
        End Property

        Public ReadOnly Property userBlocked() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(10), Integer)
            End Get
        End Property

        Public ReadOnly Property userTerminated() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(11), Integer)
            End Get
        End Property

        Public ReadOnly Property userHasPage() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(12), Integer)
            End Get
        End Property

        Public ReadOnly Property userIsSseller() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' The property name userIsSseller is used exactly as spelled. Renaming it would
                ' break any handler code that reads it.
                Return CType(Me.results(13), Integer)
            End Get
        End Property

        Public ReadOnly Property userIsEco() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(14), Integer)
            End Get
        End Property

        Public ReadOnly Property userPositiveFeedback() As ShowUserFeedbacks
            Get
                Me.RaiseExceptionIfNecessary
                ' The three feedback getters at slots 15, 16 and 17 share the type
                ' ShowUserFeedbacks. Swapping their indices would still compile but return the
                ' wrong groups.
                Return CType(Me.results(15), ShowUserFeedbacks)
            End Get
        End Property

        Public ReadOnly Property userNegativeFeedback() As ShowUserFeedbacks
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(16), ShowUserFeedbacks)
            End Get
        End Property

        Public ReadOnly Property userNeutralFeedback() As ShowUserFeedbacks
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(17), ShowUserFeedbacks)
            End Get
        End Property

        Public ReadOnly Property userJuniorStatus() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(18), Integer)
            End Get
        End Property

        Public ReadOnly Property userHasShop() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(19), Integer)
            End Get
        End Property

        Public ReadOnly Property userCompanyIcon() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(20), Integer)
            End Get
        End Property

        Public ReadOnly Property userSellRatingCount() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(21), Integer)
            End Get
        End Property

        Public ReadOnly Property userSellRatingAverage() As SellRatingAverageStruct()
            Get
                Me.RaiseExceptionIfNecessary
                ' This array getter gets no numeric conversion, unlike the Integer getters around
                ' it. Slot 22 must hold a SellRatingAverageStruct array or Nothing.
                Return CType(Me.results(22), SellRatingAverageStruct())
            End Get
        End Property

        Public ReadOnly Property userIsAllegroStandard() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(23), Integer)
            End Get
        End Property

        Public ReadOnly Property userIsB2cSeller() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                ' userIsB2cSeller reads the last slot, 24, so results needs twenty-five elements.
                ' With fewer, only the getters past the end throw IndexOutOfRangeException.
                Return CType(Me.results(24), Integer)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' This class has three slots: a Long Result at 0, itemListed as an Integer at 1 and
    ''' itemStartingTime as a Long at 2. The two Long slots convert Nothing to 0.
    ''' </summary>
    Public Class doVerifyItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0), Long)
            End Get
        End Property

        Public ReadOnly Property itemListed() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1), Integer)
            End Get
        End Property

        Public ReadOnly Property itemStartingTime() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' itemStartingTime is a raw Long with no date conversion here, like the time
                ' values in doShowUser.
                Return CType(Me.results(2), Long)
            End Get
        End Property
    End Class

    ''' <summary>A bid of an offer (doGetBidItem2): its fields as the strings of bidsArray.</summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class BidListStruct2
        ''' <summary>
        ''' XmlArrayItemAttribute makes XmlSerializer write and read each string of bidsArray as an
        ''' element named item inside the bidsArray wrapper. With IsNullable False, Nothing entries
        ''' get no xsi:nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)>
        Public Property bidsArray() As String()
    End Class

    ''' <summary>
    ''' Serializable allows runtime serialization of this class. XmlTypeAttribute places it in the
    ''' service's namespace, so XmlSerializer matches it to the schema type of the same name, the
    ''' element type of refundsList.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class ArchiveRefundsListTypeStruct
    End Class

    ''' <summary>
    ''' This class is the element type of doGetBlackListUsers's Result. It is mapped by name into
    ''' the same service namespace as every other type here.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class BlackListStruct
    End Class

    ''' <summary>
    ''' CatInfoType is the element type shared by doGetCatsData's and doGetCatsDataLimit's Result
    ''' arrays.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class CatInfoType
    End Class

    ''' <summary>
    ''' CategoryData is the element type of doGetCategoryPath's Result.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class CategoryData
    End Class

    ''' <summary>
    ''' ChangedItemStruct is the single object returned by doChangeItemFields.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class ChangedItemStruct
    End Class

    ''' <summary>
    ''' CountryInfoType is the element type of doGetCountries's Result.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class CountryInfoType
    End Class

    ''' <summary>
    ''' CreatedItemTemplateStruct is the single object returned by doCreateItemTemplate.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class CreatedItemTemplateStruct
    End Class

    ''' <summary>
    ''' DealsStruct is the element type of doGetDeals's Result.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class DealsStruct
    End Class

    ''' <summary>
    ''' FavouritesCategoriesStruct is the element type of doGetFavouriteCategories's Result.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class FavouritesCategoriesStruct
    End Class

    ''' <summary>
    ''' FavouritesSellersStruct is the element type of doGetFavouriteSellers's Result.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class FavouritesSellersStruct
    End Class

    ''' <summary>
    ''' FeedbackList is the element type of doGetFeedback's Result. Its partner count is the
    ''' separate feedbackCount slot.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class FeedbackList
    End Class

    ''' <summary>
    ''' This type is mapped into the service's namespace under its own class name, so its XML type
    ''' name changes if the class is renamed.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class FeedbackManyStruct
    End Class

    ''' <summary>
    ''' FeedbackResultStruct is the element type of doFeedbackMany's Result.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class FeedbackResultStruct
    End Class

    ''' <summary>
    ''' FieldsValue is the element type of doGetItemFields's Result.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class FieldsValue
    End Class

    ''' <summary>
    ''' FilledPostBuyFormsStruct is the single object returned by doGetFilledPostBuyForms.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class FilledPostBuyFormsStruct
    End Class

    ''' <summary>
    ''' FinishFailureStruct is the element type of doFinishItems's finishItemsFailed array at slot
    ''' 1.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class FinishFailureStruct
    End Class

    ''' <summary>
    ''' This type is mapped by class name into the service namespace, like its neighbours.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class FinishItemsStruct
    End Class

    ''' <summary>
    ''' ItemDescriptionStruct is the single object returned by doCheckItemDescription.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class ItemDescriptionStruct
    End Class

    ''' <summary>
    ''' ItemTemplatesStruct is the single object returned by doGetItemTemplates.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class ItemTemplatesStruct
    End Class

    ''' <summary>
    ''' This type keeps the service namespace through XmlTypeAttribute, which XmlSerializer needs to
    ''' match its XML type name.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class PharmacyRecipientDataStruct
    End Class

    ''' <summary>
    ''' PostBuyFormPackageInfoStruct is the single object returned by doAddPackageInfoToPostBuyForm.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class PostBuyFormPackageInfoStruct
    End Class

    ''' <summary>
    ''' This type is mapped by class name into the service namespace, so renaming the class changes
    ''' the XML type name XmlSerializer expects.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class SellRatingEstimationStruct
    End Class

    ''' <summary>
    ''' This type carries the same Serializable and XmlType pairing as the other data types in this
    ''' namespace.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class TagNameStruct
    End Class

    ''' <summary>
    ''' UserBlackListAddResultStruct is the element type of doAddToBlackList's Result.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class UserBlackListAddResultStruct
    End Class

    ''' <summary>
    ''' This type is mapped by class name into the service namespace. It is a different type from
    ''' BlackListStruct and BlackListResStruct, so arrays of one cannot be cast to arrays of
    ''' another.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class UserBlackListStruct
    End Class

    ''' <summary>
    ''' This type is mapped by class name into the service namespace, like every other data type
    ''' declared here.
    ''' </summary>
    <System.SerializableAttribute(), System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>
    Public Class VariantStruct
    End Class

End Namespace
