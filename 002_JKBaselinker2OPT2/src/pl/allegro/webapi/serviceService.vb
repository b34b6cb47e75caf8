Namespace pl.allegro.webapi
    
    '''<remarks/>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0"),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.Web.Services.WebServiceBindingAttribute(Name:="serviceBinding", [Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class serviceService
        Inherits Global.System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each operation of the service has one SendOrPostCallback field here, named after the
        ''' operation plus "OperationCompleted". It pairs with the public event of the same
        ''' operation name plus "Completed" further down. Adding or removing an operation means
        ''' keeping field, event and handler type in step, or an asynchronous call has no completion
        ''' to signal. Every field starts as Nothing, as any unassigned reference field does.
        ''' SendOrPostCallback is the delegate type SoapHttpClientProtocol.InvokeAsync takes for its
        ''' completion step. That step is posted through the synchronization context captured when
        ''' the call starts. A call started on the Windows Forms UI thread therefore completes back
        ''' on that thread, and one started on a worker thread does not. The class is marked
        ''' DebuggerStepThrough, so the debugger steps over its members rather than into them.
        ''' </summary>
        Private doAddDescToItemsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doAddPackageInfoToPostBuyFormCompleted. doSendPostBuyForm is also a
        ''' post-buy-form operation, but it keeps its own field further down, so the two completions
        ''' never share a callback.
        ''' </summary>
        Private doAddPackageInfoToPostBuyFormOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doAddToBlackListCompleted. The reverse operation, doRemoveFromBlackList, and
        ''' the listing operation, doGetBlackListUsers, each keep a separate field, so a handler on
        ''' this event is not raised when either of them completes.
        ''' </summary>
        Private doAddToBlackListOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doBidItemCompleted. A search for "BidItem" also finds doCancelBidItem,
        ''' doGetBidItem2 and doGetMyBidItems, and each of those keeps its own callback, so matching
        ''' must use the full name.
        ''' </summary>
        Private doBidItemOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doCancelBidItemCompleted. doRequestCancelBid, further down, shares the words
        ''' Cancel and Bid but is a distinct operation with its own field and event.
        ''' </summary>
        Private doCancelBidItemOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doCancelRefundFormCompleted. doSendRefundForm has its own field, so cancel
        ''' and send completions arrive on different events even though both names end in
        ''' RefundForm.
        ''' </summary>
        Private doCancelRefundFormOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doCancelRefundWarningCompleted. It is one of four fields whose names start
        ''' with doCancel, and each is matched to its event only by its exact full name.
        ''' </summary>
        Private doCancelRefundWarningOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doCancelTransactionCompleted, whose handler type is
        ''' doCancelTransactionCompletedEventHandler; field, event and handler type all share the
        ''' stem doCancelTransaction.
        ''' </summary>
        Private doCancelTransactionOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doChangeItemFieldsCompleted. doGetItemFields has its own field, so changing
        ''' item fields and reading them report completion on separate events.
        ''' </summary>
        Private doChangeItemFieldsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doChangePriceItemCompleted. Its word order puts Price before Item, unlike
        ''' doChangeItemFields just above, so a name search has to allow for both orders.
        ''' </summary>
        Private doChangePriceItemOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doChangeQuantityItemCompleted. Like doChangePriceItem, it puts the changed
        ''' thing before the word Item.
        ''' </summary>
        Private doChangeQuantityItemOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doCheckItemDescriptionCompleted. doAddDescToItems spells the word as Desc, so
        ''' a text search for one spelling misses the other operation.
        ''' </summary>
        Private doCheckItemDescriptionOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doCheckNewAuctionExtCompleted. doNewAuctionExt has its own field further
        ''' down, and a handler attached here is not raised when that operation completes.
        ''' </summary>
        Private doCheckNewAuctionExtOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doCreateItemTemplateCompleted. Its name is singular, while doGetItemTemplates
        ''' and doRemoveItemTemplates are plural, so the exact spelling matters when matching the
        ''' event.
        ''' </summary>
        Private doCreateItemTemplateOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doFeedbackCompleted. doGetFeedback, further down, also contains the word
        ''' Feedback but is a separate operation with a separate field.
        ''' </summary>
        Private doFeedbackOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' doFeedback and doFeedbackMany are distinct operations with separate callbacks. Their
        ''' names differ only by a suffix, so check each one stays matched to its own Completed
        ''' event when editing.
        ''' </summary>
        Private doFeedbackManyOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doFinishItemCompleted and its handler type doFinishItemCompletedEventHandler.
        ''' All three names are singular, and the plural form belongs only to the next field.
        ''' </summary>
        Private doFinishItemOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' doFinishItem and doFinishItems differ by one letter and are separate operations.
        ''' Swapping their callbacks would signal completion under the other operation's event.
        ''' </summary>
        Private doFinishItemsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetAdminUserLicenceDateCompleted. doGetUserLicenceDate and
        ''' doSetUserLicenceDate differ from it only by the word Admin or by the verb, and each has
        ''' its own field.
        ''' </summary>
        Private doGetAdminUserLicenceDateOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetArchiveRefundsListCompleted. doGetRefundsList, which lacks the word
        ''' Archive, is a separate field and event.
        ''' </summary>
        Private doGetArchiveRefundsListOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetBidItem2Completed. The trailing digit is part of the name in the field,
        ''' the event and the handler type alike, so a rename must carry it through all three.
        ''' </summary>
        Private doGetBidItem2OperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetBlackListUsersCompleted. It is the third blacklist field, alongside
        ''' doAddToBlackList and doRemoveFromBlackList.
        ''' </summary>
        Private doGetBlackListUsersOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetCategoryPathCompleted, whose handler type is
        ''' doGetCategoryPathCompletedEventHandler.
        ''' </summary>
        Private doGetCategoryPathOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetCatsDataCompleted. This is the shortest of the three doGetCatsData
        ''' names, so a prefix match on it also finds the Count and Limit fields.
        ''' </summary>
        Private doGetCatsDataOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The doGetCatsData, doGetCatsDataCount and doGetCatsDataLimit fields belong to three
        ''' separate operations. Each keeps its own callback, even though the names share a prefix.
        ''' </summary>
        Private doGetCatsDataCountOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs only with doGetCatsDataLimitCompleted, not with the plain doGetCatsData event.
        ''' </summary>
        Private doGetCatsDataLimitOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetCountriesCompleted. Like every field here it is a SendOrPostCallback,
        ''' which takes a single Object argument, so any state handed to the completion step arrives
        ''' untyped and must be cast back before use.
        ''' </summary>
        Private doGetCountriesOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetDealsCompleted. doGetRefundsDeals and doGetSiteJournalDeals also end in
        ''' Deals but keep separate fields.
        ''' </summary>
        Private doGetDealsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetFavouriteCategoriesCompleted. The spelling Favourite, with a u, is
        ''' repeated in the event and the handler type, so a search using the other spelling finds
        ''' none of the three.
        ''' </summary>
        Private doGetFavouriteCategoriesOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetFavouriteSellersCompleted. It is separate from the categories field just
        ''' above, although both names share the doGetFavourite start.
        ''' </summary>
        Private doGetFavouriteSellersOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetFeedbackCompleted. It is not to be confused with doFeedback,
        ''' doFeedbackMany, doGetWaitingFeedbacks or doMyFeedback2, each of which keeps its own
        ''' field.
        ''' </summary>
        Private doGetFeedbackOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetFilledPostBuyFormsCompleted. doGetPostBuyFormsIds and the ForBuyers and
        ''' ForSellers fields are separate, even though all of them contain PostBuyForms.
        ''' </summary>
        Private doGetFilledPostBuyFormsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetFreeDeliveryAmountCompleted. doSetFreeDeliveryAmount differs only by its
        ''' verb and is paired with its own event further down.
        ''' </summary>
        Private doGetFreeDeliveryAmountOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetItemFieldsCompleted. It is distinct from doChangeItemFields, which has
        ''' the same ending.
        ''' </summary>
        Private doGetItemFieldsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetItemTemplatesCompleted. This plural name sits between the singular
        ''' doCreateItemTemplate and the plural doRemoveItemTemplates.
        ''' </summary>
        Private doGetItemTemplatesOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetItemsImagesCompleted. Its name uses the plural Items, while
        ''' doGetItemFields uses the singular Item, so the two names must not be swapped.
        ''' </summary>
        Private doGetItemsImagesOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetItemsInfoCompleted. doShowItemInfoExt also contains ItemInfo but is a
        ''' separate operation with its own field.
        ''' </summary>
        Private doGetItemsInfoOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetItemsListCompleted. It is the third doGetItems field, after Images and
        ''' Info.
        ''' </summary>
        Private doGetItemsListOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMessageToBuyerCompleted and its handler type
        ''' doGetMessageToBuyerCompletedEventHandler. No other member of the class shares this stem.
        ''' </summary>
        Private doGetMessageToBuyerOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMyAddressesCompleted. It opens a run of doGetMy fields whose names
        ''' differ only after the word My, so each must be matched by its full name.
        ''' </summary>
        Private doGetMyAddressesOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMyBidItemsCompleted. Its callback is separate from those of doBidItem
        ''' and doGetBidItem2.
        ''' </summary>
        Private doGetMyBidItemsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMyCurrentShipmentPriceTypeCompleted. doGetShipmentPriceTypes, which is
        ''' plural and lacks My Current, and doSetShipmentPriceType each have their own fields.
        ''' </summary>
        Private doGetMyCurrentShipmentPriceTypeOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMyDataCompleted, whose handler type is doGetMyDataCompletedEventHandler.
        ''' </summary>
        Private doGetMyDataOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMyFutureItemsCompleted, one of the doGetMy fields ending in Items.
        ''' </summary>
        Private doGetMyFutureItemsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMyIncomingPaymentsCompleted. The next field adds the word Refunds and
        ''' belongs to a different event.
        ''' </summary>
        Private doGetMyIncomingPaymentsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs only with doGetMyIncomingPaymentsRefundsCompleted. It is separate from
        ''' doGetMyPaymentsRefunds, which lacks the word Incoming.
        ''' </summary>
        Private doGetMyIncomingPaymentsRefundsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMyNotSoldItemsCompleted. doGetMySoldItems, which lacks the word Not, is
        ''' a separate field a few lines down.
        ''' </summary>
        Private doGetMyNotSoldItemsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMyNotWonItemsCompleted. Its counterpart without Not is doGetMyWonItems,
        ''' which has its own field.
        ''' </summary>
        Private doGetMyNotWonItemsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMyPaymentsCompleted. This is the shortest of the three doGetMyPayments
        ''' names, and the Info and Refunds variants follow as separate fields.
        ''' </summary>
        Private doGetMyPaymentsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMyPaymentsInfoCompleted, whose handler type is
        ''' doGetMyPaymentsInfoCompletedEventHandler.
        ''' </summary>
        Private doGetMyPaymentsInfoOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMyPaymentsRefundsCompleted. It must not be mixed up with
        ''' doGetMyIncomingPaymentsRefunds above.
        ''' </summary>
        Private doGetMyPaymentsRefundsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMyPayoutsCompleted. The Details variant below has its own field, and so
        ''' does the singular doRequestPayout.
        ''' </summary>
        Private doGetMyPayoutsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMyPayoutsDetailsCompleted, which is separate from the plain
        ''' doGetMyPayouts event.
        ''' </summary>
        Private doGetMyPayoutsDetailsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMySellItemsCompleted. doGetMySoldItems and doGetMyNotSoldItems are
        ''' separate operations with separate fields.
        ''' </summary>
        Private doGetMySellItemsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMySellRatingCompleted. doGetSellRatingReasons, which lacks the word My,
        ''' is another field.
        ''' </summary>
        Private doGetMySellRatingOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMySoldItemsCompleted, the counterpart of doGetMyNotSoldItems.
        ''' </summary>
        Private doGetMySoldItemsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetMyWonItemsCompleted, the counterpart of doGetMyNotWonItems.
        ''' </summary>
        Private doGetMyWonItemsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetPaymentDataCompleted. Its singular Payment sets it apart from the
        ''' doGetMyPayments fields.
        ''' </summary>
        Private doGetPaymentDataOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetPaymentMethodsCompleted, whose handler type is
        ''' doGetPaymentMethodsCompletedEventHandler.
        ''' </summary>
        Private doGetPaymentMethodsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetPostBuyDataCompleted. doGetPostBuyItemInfo and the doGetPostBuyForms
        ''' fields share the PostBuy prefix but not this callback.
        ''' </summary>
        Private doGetPostBuyDataOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetPostBuyFormsDataForBuyersCompleted. The ForSellers field below differs
        ''' from it only in its last word.
        ''' </summary>
        Private doGetPostBuyFormsDataForBuyersOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetPostBuyFormsDataForSellersCompleted, not with the ForBuyers event just
        ''' above.
        ''' </summary>
        Private doGetPostBuyFormsDataForSellersOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetPostBuyFormsIdsCompleted. Ids is mixed-case here, while
        ''' doGetTransactionsIDs uses IDs, so each spelling must match its own event exactly.
        ''' </summary>
        Private doGetPostBuyFormsIdsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetPostBuyItemInfoCompleted. It is separate from doGetItemsInfo and
        ''' doShowItemInfoExt.
        ''' </summary>
        Private doGetPostBuyItemInfoOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetRefundsDealsCompleted. doGetDeals has the same ending but keeps its own
        ''' field.
        ''' </summary>
        Private doGetRefundsDealsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetRefundsListCompleted. It is separate from the Archive variant listed
        ''' earlier.
        ''' </summary>
        Private doGetRefundsListOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetRefundsReasonsCompleted. doGetSellRatingReasons also ends in Reasons but
        ''' has its own field.
        ''' </summary>
        Private doGetRefundsReasonsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetRelatedItemsCompleted. doGetShipmentDataForRelatedItems contains
        ''' RelatedItems but is a separate operation.
        ''' </summary>
        Private doGetRelatedItemsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetSellFormAttribsCompleted. It is not one of the doGetSellFormFields
        ''' fields, despite sharing the doGetSellForm start.
        ''' </summary>
        Private doGetSellFormAttribsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetSellFormFieldsCompleted. This is the base name that the Ext, ExtLimit,
        ''' ForCategory and Limit variants extend.
        ''' </summary>
        Private doGetSellFormFieldsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The sell-form field operations (plain, Ext, ExtLimit, ForCategory, Limit) each have
        ''' their own field and event. None of them shares a callback with another.
        ''' </summary>
        Private doGetSellFormFieldsExtOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetSellFormFieldsExtLimitCompleted. Its name carries both Ext and Limit, so
        ''' it is neither the Ext field nor the Limit field.
        ''' </summary>
        Private doGetSellFormFieldsExtLimitOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetSellFormFieldsForCategoryCompleted, whose handler type is
        ''' doGetSellFormFieldsForCategoryCompletedEventHandler.
        ''' </summary>
        Private doGetSellFormFieldsForCategoryOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetSellFormFieldsLimitCompleted. Its name has no Ext, unlike the ExtLimit
        ''' field above.
        ''' </summary>
        Private doGetSellFormFieldsLimitOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetSellRatingReasonsCompleted. It is separate from doGetMySellRating.
        ''' </summary>
        Private doGetSellRatingReasonsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetSessionHandleForWidgetCompleted, whose handler type is
        ''' doGetSessionHandleForWidgetCompletedEventHandler.
        ''' </summary>
        Private doGetSessionHandleForWidgetOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetShipmentDataCompleted. The ForRelatedItems variant follows with its own
        ''' field.
        ''' </summary>
        Private doGetShipmentDataOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetShipmentDataForRelatedItemsCompleted, not with the plain
        ''' doGetShipmentData event.
        ''' </summary>
        Private doGetShipmentDataForRelatedItemsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetShipmentPriceTypesCompleted. This name is plural, while
        ''' doSetShipmentPriceType is singular.
        ''' </summary>
        Private doGetShipmentPriceTypesOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetShopsTagsCompleted, whose handler type is
        ''' doGetShopsTagsCompletedEventHandler.
        ''' </summary>
        Private doGetShopsTagsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetSiteJournalCompleted. Four names start with doGetSiteJournal, and this
        ''' is the only one with nothing after it.
        ''' </summary>
        Private doGetSiteJournalOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetSiteJournalDealsCompleted. The DealsInfo field follows and is separate.
        ''' </summary>
        Private doGetSiteJournalDealsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetSiteJournalDealsInfoCompleted, the longest of the four doGetSiteJournal
        ''' names.
        ''' </summary>
        Private doGetSiteJournalDealsInfoOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetSiteJournalInfoCompleted. Its name has Info without Deals, so it differs
        ''' from the DealsInfo field just above.
        ''' </summary>
        Private doGetSiteJournalInfoOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetStatesInfoCompleted, whose handler type is
        ''' doGetStatesInfoCompletedEventHandler.
        ''' </summary>
        Private doGetStatesInfoOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetSystemTimeCompleted. Like every field here, it stays Nothing until
        ''' something assigns it.
        ''' </summary>
        Private doGetSystemTimeOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetTransactionsIDsCompleted. The capital D in IDs is repeated in the event
        ''' and the handler type.
        ''' </summary>
        Private doGetTransactionsIDsOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetUserIDCompleted. It also uses a capital ID, unlike doGetPostBuyFormsIds.
        ''' </summary>
        Private doGetUserIDOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetUserLicenceDateCompleted. The Admin variant appears earlier and the Set
        ''' variant later, and each has its own field.
        ''' </summary>
        Private doGetUserLicenceDateOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetUserLoginCompleted. Its callback is separate from those of the doLogin
        ''' fields, even though the names share Login.
        ''' </summary>
        Private doGetUserLoginOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetWaitingFeedbacksCompleted. The Count variant follows with its own field.
        ''' </summary>
        Private doGetWaitingFeedbacksOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doGetWaitingFeedbacksCountCompleted. As with doGetCatsDataCount, the Count
        ''' suffix marks a separate operation here.
        ''' </summary>
        Private doGetWaitingFeedbacksCountOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' doLogin, doLoginEnc and doLoginWithAccessToken are three separate operations, each with
        ''' its own callback and Completed event. A handler attached to one event is not called when
        ''' a different login variant completes.
        ''' </summary>
        Private doLoginOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doLoginEncCompleted, whose handler type is doLoginEncCompletedEventHandler.
        ''' </summary>
        Private doLoginEncOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doLoginWithAccessTokenCompleted, the longest of the three login names.
        ''' </summary>
        Private doLoginWithAccessTokenOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doMyAccount2Completed. The digit is part of the name here, as it is in
        ''' doGetBidItem2.
        ''' </summary>
        Private doMyAccount2OperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doMyAccountItemsCountCompleted. Unlike doMyAccount2, this name has no digit.
        ''' </summary>
        Private doMyAccountItemsCountOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doMyBillingCompleted. doMyBillingItem, which adds the word Item, is a
        ''' separate field.
        ''' </summary>
        Private doMyBillingOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doMyBillingItemCompleted, not with the plain doMyBilling event.
        ''' </summary>
        Private doMyBillingItemOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doMyContactCompleted, whose handler type is doMyContactCompletedEventHandler.
        ''' </summary>
        Private doMyContactOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doMyFeedback2Completed. The Limit variant below keeps the digit 2 before the
        ''' word Limit.
        ''' </summary>
        Private doMyFeedback2OperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doMyFeedback2LimitCompleted, which is separate from the plain doMyFeedback2
        ''' event.
        ''' </summary>
        Private doMyFeedback2LimitOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doNewAuctionExtCompleted. It is separate from doCheckNewAuctionExt.
        ''' </summary>
        Private doNewAuctionExtOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doQueryAllSysStatusCompleted. doQuerySysStatus, which lacks the word All, is
        ''' the next field.
        ''' </summary>
        Private doQueryAllSysStatusOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doQuerySysStatusCompleted, not with the All variant just above.
        ''' </summary>
        Private doQuerySysStatusOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doRemoveFromBlackListCompleted, the reverse of doAddToBlackList by name.
        ''' </summary>
        Private doRemoveFromBlackListOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doRemoveItemTemplatesCompleted. This name is plural, like doGetItemTemplates.
        ''' </summary>
        Private doRemoveItemTemplatesOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doRequestCancelBidCompleted. It is separate from doCancelBidItem.
        ''' </summary>
        Private doRequestCancelBidOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doRequestPayoutCompleted. This name is singular, while the doGetMyPayouts
        ''' names are plural.
        ''' </summary>
        Private doRequestPayoutOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doRequestSurchargeCompleted, the last of the three doRequest fields.
        ''' </summary>
        Private doRequestSurchargeOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' doSellSomeAgain and doSellSomeAgainInShop are separate operations. The longer name must
        ''' stay paired with doSellSomeAgainInShopCompleted, not with the shorter event.
        ''' </summary>
        Private doSellSomeAgainOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doSellSomeAgainInShopCompleted and its handler type
        ''' doSellSomeAgainInShopCompletedEventHandler.
        ''' </summary>
        Private doSellSomeAgainInShopOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doSendEmailToUserCompleted, the first of the three doSend fields.
        ''' </summary>
        Private doSendEmailToUserOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doSendPostBuyFormCompleted. doAddPackageInfoToPostBuyForm is separate from
        ''' it.
        ''' </summary>
        Private doSendPostBuyFormOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doSendRefundFormCompleted. doCancelRefundForm is separate from it.
        ''' </summary>
        Private doSendRefundFormOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doSetFreeDeliveryAmountCompleted, the setter counterpart of
        ''' doGetFreeDeliveryAmount by name.
        ''' </summary>
        Private doSetFreeDeliveryAmountOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doSetShipmentPriceTypeCompleted. Its singular name differs from
        ''' doGetShipmentPriceTypes.
        ''' </summary>
        Private doSetShipmentPriceTypeOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doSetUserLicenceDateCompleted. It is separate from the Get and Admin
        ''' variants.
        ''' </summary>
        Private doSetUserLicenceDateOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doShowItemInfoExtCompleted. It is separate from doGetItemsInfo and
        ''' doGetPostBuyItemInfo.
        ''' </summary>
        Private doShowItemInfoExtOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Pairs with doShowUserCompleted. It is the last callback field, and the Boolean declared
        ''' after it belongs to no event.
        ''' </summary>
        Private doShowUserOperationCompleted As Global.System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This Boolean is not one of the per-operation callbacks and has no matching event. As a
        ''' Boolean field it starts False until something assigns it.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Event doAddDescToItemsCompleted As doAddDescToItemsCompletedEventHandler
        
        '''<remarks/>
        Public Event doAddPackageInfoToPostBuyFormCompleted As doAddPackageInfoToPostBuyFormCompletedEventHandler
        
        '''<remarks/>
        Public Event doAddToBlackListCompleted As doAddToBlackListCompletedEventHandler
        
        '''<remarks/>
        Public Event doBidItemCompleted As doBidItemCompletedEventHandler
        
        '''<remarks/>
        Public Event doCancelBidItemCompleted As doCancelBidItemCompletedEventHandler
        
        '''<remarks/>
        Public Event doCancelRefundFormCompleted As doCancelRefundFormCompletedEventHandler
        
        '''<remarks/>
        Public Event doCancelRefundWarningCompleted As doCancelRefundWarningCompletedEventHandler
        
        '''<remarks/>
        Public Event doCancelTransactionCompleted As doCancelTransactionCompletedEventHandler
        
        '''<remarks/>
        Public Event doChangeItemFieldsCompleted As doChangeItemFieldsCompletedEventHandler
        
        '''<remarks/>
        Public Event doChangePriceItemCompleted As doChangePriceItemCompletedEventHandler
        
        '''<remarks/>
        Public Event doChangeQuantityItemCompleted As doChangeQuantityItemCompletedEventHandler
        
        '''<remarks/>
        Public Event doCheckItemDescriptionCompleted As doCheckItemDescriptionCompletedEventHandler
        
        '''<remarks/>
        Public Event doCheckNewAuctionExtCompleted As doCheckNewAuctionExtCompletedEventHandler
        
        '''<remarks/>
        Public Event doCreateItemTemplateCompleted As doCreateItemTemplateCompletedEventHandler
        
        '''<remarks/>
        Public Event doFeedbackCompleted As doFeedbackCompletedEventHandler
        
        '''<remarks/>
        Public Event doFeedbackManyCompleted As doFeedbackManyCompletedEventHandler
        
        '''<remarks/>
        Public Event doFinishItemCompleted As doFinishItemCompletedEventHandler
        
        '''<remarks/>
        Public Event doFinishItemsCompleted As doFinishItemsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetAdminUserLicenceDateCompleted As doGetAdminUserLicenceDateCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetArchiveRefundsListCompleted As doGetArchiveRefundsListCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetBidItem2Completed As doGetBidItem2CompletedEventHandler
        
        '''<remarks/>
        Public Event doGetBlackListUsersCompleted As doGetBlackListUsersCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetCategoryPathCompleted As doGetCategoryPathCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetCatsDataCompleted As doGetCatsDataCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetCatsDataCountCompleted As doGetCatsDataCountCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetCatsDataLimitCompleted As doGetCatsDataLimitCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetCountriesCompleted As doGetCountriesCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetDealsCompleted As doGetDealsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetFavouriteCategoriesCompleted As doGetFavouriteCategoriesCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetFavouriteSellersCompleted As doGetFavouriteSellersCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetFeedbackCompleted As doGetFeedbackCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetFilledPostBuyFormsCompleted As doGetFilledPostBuyFormsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetFreeDeliveryAmountCompleted As doGetFreeDeliveryAmountCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetItemFieldsCompleted As doGetItemFieldsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetItemTemplatesCompleted As doGetItemTemplatesCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetItemsImagesCompleted As doGetItemsImagesCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetItemsInfoCompleted As doGetItemsInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetItemsListCompleted As doGetItemsListCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMessageToBuyerCompleted As doGetMessageToBuyerCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMyAddressesCompleted As doGetMyAddressesCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMyBidItemsCompleted As doGetMyBidItemsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMyCurrentShipmentPriceTypeCompleted As doGetMyCurrentShipmentPriceTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMyDataCompleted As doGetMyDataCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMyFutureItemsCompleted As doGetMyFutureItemsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMyIncomingPaymentsCompleted As doGetMyIncomingPaymentsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMyIncomingPaymentsRefundsCompleted As doGetMyIncomingPaymentsRefundsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMyNotSoldItemsCompleted As doGetMyNotSoldItemsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMyNotWonItemsCompleted As doGetMyNotWonItemsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMyPaymentsCompleted As doGetMyPaymentsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMyPaymentsInfoCompleted As doGetMyPaymentsInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMyPaymentsRefundsCompleted As doGetMyPaymentsRefundsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMyPayoutsCompleted As doGetMyPayoutsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMyPayoutsDetailsCompleted As doGetMyPayoutsDetailsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMySellItemsCompleted As doGetMySellItemsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMySellRatingCompleted As doGetMySellRatingCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMySoldItemsCompleted As doGetMySoldItemsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetMyWonItemsCompleted As doGetMyWonItemsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetPaymentDataCompleted As doGetPaymentDataCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetPaymentMethodsCompleted As doGetPaymentMethodsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetPostBuyDataCompleted As doGetPostBuyDataCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetPostBuyFormsDataForBuyersCompleted As doGetPostBuyFormsDataForBuyersCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetPostBuyFormsDataForSellersCompleted As doGetPostBuyFormsDataForSellersCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetPostBuyFormsIdsCompleted As doGetPostBuyFormsIdsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetPostBuyItemInfoCompleted As doGetPostBuyItemInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetRefundsDealsCompleted As doGetRefundsDealsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetRefundsListCompleted As doGetRefundsListCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetRefundsReasonsCompleted As doGetRefundsReasonsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetRelatedItemsCompleted As doGetRelatedItemsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetSellFormAttribsCompleted As doGetSellFormAttribsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetSellFormFieldsCompleted As doGetSellFormFieldsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetSellFormFieldsExtCompleted As doGetSellFormFieldsExtCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetSellFormFieldsExtLimitCompleted As doGetSellFormFieldsExtLimitCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetSellFormFieldsForCategoryCompleted As doGetSellFormFieldsForCategoryCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetSellFormFieldsLimitCompleted As doGetSellFormFieldsLimitCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetSellRatingReasonsCompleted As doGetSellRatingReasonsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetSessionHandleForWidgetCompleted As doGetSessionHandleForWidgetCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetShipmentDataCompleted As doGetShipmentDataCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetShipmentDataForRelatedItemsCompleted As doGetShipmentDataForRelatedItemsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetShipmentPriceTypesCompleted As doGetShipmentPriceTypesCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetShopsTagsCompleted As doGetShopsTagsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetSiteJournalCompleted As doGetSiteJournalCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetSiteJournalDealsCompleted As doGetSiteJournalDealsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetSiteJournalDealsInfoCompleted As doGetSiteJournalDealsInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetSiteJournalInfoCompleted As doGetSiteJournalInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetStatesInfoCompleted As doGetStatesInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetSystemTimeCompleted As doGetSystemTimeCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetTransactionsIDsCompleted As doGetTransactionsIDsCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetUserIDCompleted As doGetUserIDCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetUserLicenceDateCompleted As doGetUserLicenceDateCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetUserLoginCompleted As doGetUserLoginCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetWaitingFeedbacksCompleted As doGetWaitingFeedbacksCompletedEventHandler
        
        '''<remarks/>
        Public Event doGetWaitingFeedbacksCountCompleted As doGetWaitingFeedbacksCountCompletedEventHandler
        
        '''<remarks/>
        Public Event doLoginCompleted As doLoginCompletedEventHandler
        
        '''<remarks/>
        Public Event doLoginEncCompleted As doLoginEncCompletedEventHandler
        
        '''<remarks/>
        Public Event doLoginWithAccessTokenCompleted As doLoginWithAccessTokenCompletedEventHandler
        
        '''<remarks/>
        Public Event doMyAccount2Completed As doMyAccount2CompletedEventHandler
        
        '''<remarks/>
        Public Event doMyAccountItemsCountCompleted As doMyAccountItemsCountCompletedEventHandler
        
        '''<remarks/>
        Public Event doMyBillingCompleted As doMyBillingCompletedEventHandler
        
        '''<remarks/>
        Public Event doMyBillingItemCompleted As doMyBillingItemCompletedEventHandler
        
        '''<remarks/>
        Public Event doMyContactCompleted As doMyContactCompletedEventHandler
        
        '''<remarks/>
        Public Event doMyFeedback2Completed As doMyFeedback2CompletedEventHandler
        
        '''<remarks/>
        Public Event doMyFeedback2LimitCompleted As doMyFeedback2LimitCompletedEventHandler
        
        '''<remarks/>
        Public Event doNewAuctionExtCompleted As doNewAuctionExtCompletedEventHandler
        
        '''<remarks/>
        Public Event doQueryAllSysStatusCompleted As doQueryAllSysStatusCompletedEventHandler
        
        '''<remarks/>
        Public Event doQuerySysStatusCompleted As doQuerySysStatusCompletedEventHandler
        
        '''<remarks/>
        Public Event doRemoveFromBlackListCompleted As doRemoveFromBlackListCompletedEventHandler
        
        '''<remarks/>
        Public Event doRemoveItemTemplatesCompleted As doRemoveItemTemplatesCompletedEventHandler
        
        '''<remarks/>
        Public Event doRequestCancelBidCompleted As doRequestCancelBidCompletedEventHandler
        
        '''<remarks/>
        Public Event doRequestPayoutCompleted As doRequestPayoutCompletedEventHandler
        
        '''<remarks/>
        Public Event doRequestSurchargeCompleted As doRequestSurchargeCompletedEventHandler
        
        '''<remarks/>
        Public Event doSellSomeAgainCompleted As doSellSomeAgainCompletedEventHandler
        
        '''<remarks/>
        Public Event doSellSomeAgainInShopCompleted As doSellSomeAgainInShopCompletedEventHandler
        
        '''<remarks/>
        Public Event doSendEmailToUserCompleted As doSendEmailToUserCompletedEventHandler
        
        '''<remarks/>
        Public Event doSendPostBuyFormCompleted As doSendPostBuyFormCompletedEventHandler
        
        '''<remarks/>
        Public Event doSendRefundFormCompleted As doSendRefundFormCompletedEventHandler
        
        '''<remarks/>
        Public Event doSetFreeDeliveryAmountCompleted As doSetFreeDeliveryAmountCompletedEventHandler
        
        '''<remarks/>
        Public Event doSetShipmentPriceTypeCompleted As doSetShipmentPriceTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event doSetUserLicenceDateCompleted As doSetUserLicenceDateCompletedEventHandler
        
        '''<remarks/>
        Public Event doShowItemInfoExtCompleted As doShowItemInfoExtCompletedEventHandler
        
        '''<remarks/>
        Public Event doShowUserCompleted As doShowUserCompletedEventHandler
        
    End Class
    
End Namespace
