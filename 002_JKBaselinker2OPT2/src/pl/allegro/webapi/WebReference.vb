' Talks to a remote SOAP web service and models the XML data it exchanges. serviceService extends
' SoapHttpClientProtocol. Its doVerifyItem sends a session handle and a local id through Invoke,
' then unpacks the returned object array into its return value and two ByRef outputs.
' doVerifyItemAsync sends the same request through InvokeAsync and reports back through a cached
' callback that raises doVerifyItemCompleted. The remaining classes are plain field-backed
' property bags that XmlSerializer maps to elements of the service's namespace. Several nest one
' another, and paired Specified flags decide whether optional numeric elements are written at all.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace pl.allegro.webapi
    
    Partial Public Class serviceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the completion callback for doVerifyItemAsync. It starts as Nothing, is created on
        ''' the first asynchronous call and is then reused by every later one. All pending calls on
        ''' this instance therefore share one delegate and are told apart only by their userState.
        ''' </summary>
        Private doVerifyItemOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Binds the method to the SOAP operation: the SOAPAction is "#doVerifyItem". With Literal
        ''' use and Wrapped style, the arguments are written as child elements of a
        ''' DoVerifyItemRequest element, so parameter names and order must match the service
        ''' contract. The response's children are read back the same way, which is how the ByRef
        ''' parameters receive values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doVerifyItem", RequestElementName:="DoVerifyItemRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doVerifyItem(ByVal sessionHandle As String, ByVal localId As Integer, ByRef itemListed As Integer, ByRef itemStartingTime As Long) As <System.Xml.Serialization.XmlElementAttribute("itemId")> Long
            ' Invoke finds the operation by this method name and serializes the two inputs in the
            ' given order. It returns the deserialized reply as an array: slot 0 is the return
            ' value, followed by the ByRef outputs in declaration order. A SOAP fault surfaces
            ' here as an exception, and then neither ByRef argument is assigned.
            Dim results() As Object = Me.Invoke("doVerifyItem", New Object() {sessionHandle, localId})
            ' Slot 1 is the first ByRef parameter in declaration order; swapping indices here
            ' would silently put the starting time into itemListed. If the slot holds Nothing,
            ' CType yields 0 instead of throwing.
            itemListed = CType(results(1),Integer)
            ' Slot 2 is the second ByRef output. Converting it to Long keeps the full 64-bit range
            ' from the reply to the caller.
            itemStartingTime = CType(results(2),Long)
            ' Slot 0 carries the itemId element, the function's own result, which is why it is
            ' read last but indexed first.
            Return CType(results(0),Long)
        End Function
        
        ''' <summary>
        ''' Convenience overload that forwards with a Nothing userState. The doVerifyItemCompleted
        ''' handler then receives Nothing as UserState and cannot tell several such calls apart by
        ''' it.
        ''' </summary>
        Public Overloads Sub doVerifyItemAsync(ByVal sessionHandle As String, ByVal localId As Integer)
            Me.doVerifyItemAsync(sessionHandle, localId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the request without blocking; the outcome arrives only through the
        ''' doVerifyItemCompleted event, never as a return value. userState travels unchanged into
        ''' the event arguments and is the token that CancelAsync matches against.
        ''' </summary>
        Public Overloads Sub doVerifyItemAsync(ByVal sessionHandle As String, ByVal localId As Integer, ByVal userState As Object)
            ' Lazy creation of the callback. Once set it is never cleared, so on later calls this
            ' step costs only a null test.
            If (Me.doVerifyItemOperationCompleted Is Nothing) Then
                Me.doVerifyItemOperationCompleted = AddressOf Me.OndoVerifyItemOperationCompleted
            End If
            ' Sends the same two inputs as the synchronous path. InvokeAsync returns at once and
            ' later calls the cached callback with InvokeCompletedEventArgs holding the reply
            ' array, any error, the cancellation flag and userState.
            Me.InvokeAsync("doVerifyItem", New Object() {sessionHandle, localId}, Me.doVerifyItemOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback shared by every asynchronous doVerifyItem call on this instance. arg
        ''' is typed Object because of the SendOrPostCallback signature, but the cast below needs it
        ''' to be InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OndoVerifyItemOperationCompleted(ByVal arg As Object)
            ' doVerifyItemCompletedEvent is the hidden delegate field Visual Basic creates for the
            ' event. When no handler is attached, the result, including any error, is dropped
            ' without building event arguments.
            If (Not (Me.doVerifyItemCompletedEvent) Is Nothing) Then
                ' The cast throws InvalidCastException if anything other than
                ' InvokeCompletedEventArgs arrives, so this callback must only be handed to
                ' InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes on the raw reply array together with the error, cancellation flag and
                ' userState from invokeArgs. The array keeps the synchronous slot layout: 0 is
                ' itemId, 1 is itemListed and 2 is itemStartingTime.
                RaiseEvent doVerifyItemCompleted(Me, New doVerifyItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Hides the base member in this class's public surface but only forwards to it, cancelling
        ''' the pending asynchronous call started with the same userState. Calls started through the
        ''' two-argument overload carry Nothing as their state.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and the empty string are turned away first, because the Uri constructor
            ' would throw on them instead of letting the method answer False.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return False
            End If
            ' Any other text that is not an absolute URI makes this constructor throw
            ' UriFormatException, so such input reaches the caller as an exception rather than as
            ' False.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold. The host comparison is ordinal and case-insensitive, so
            ' LOCALHOST matches, but a loopback IP address or a machine name does not.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return True
            End If
            Return False
        End Function
        
        ''' <summary>
        ''' Raised from OndoVerifyItemOperationCompleted once per completed asynchronous call, with
        ''' the error and cancellation flag telling how it ended. Handlers run wherever InvokeAsync
        ''' posts its completion callback.
        ''' </summary>
        Public Event doVerifyItemCompleted As doVerifyItemCompletedEventHandler
    End Class
    
    ''' <summary>
    ''' Pairs an operator id with a package id. The attributes place the type in the service's XML
    ''' namespace and mark it Serializable. They also make the debugger step over its trivial
    ''' accessors and have designers open it as code.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PackageInfoStruct
        Inherits Object
        
        ''' <summary>
        ''' Integer defaults to 0, so an unset operatorId is still serialized as 0 rather than left
        ''' out.
        ''' </summary>
        Private operatorIdField As Integer
        
        ''' <summary>
        ''' Stays Nothing until set, and XmlSerializer then leaves the packageId element out of the
        ''' output.
        ''' </summary>
        Private packageIdField As String
        
        Public Property operatorId() As Integer
            Get
                Return Me.operatorIdField
            End Get
            Set
                Me.operatorIdField = value
            End Set
        End Property
        
        Public Property packageId() As String
            Get
                Return Me.packageIdField
            End Get
            Set
                Me.packageIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Five independent Integer counters. No property checks or derives another, so values are
    ''' stored exactly as received.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ShowUserFeedbacks
        Inherits Object
        
        ''' <summary>
        ''' Each counter is a 32-bit Integer, holding values up to 2,147,483,647; a larger number in
        ''' the XML makes deserialization fail. An absent element reads back as 0.
        ''' </summary>
        Private userFLastWeekField As Integer
        
        Private userFLastMonthField As Integer
        
        Private userFAllField As Integer
        
        Private userFSoldItemsField As Integer
        
        Private userFBuyItemsField As Integer
        
        Public Property userFLastWeek() As Integer
            Get
                Return Me.userFLastWeekField
            End Get
            Set
                Me.userFLastWeekField = value
            End Set
        End Property
        
        Public Property userFLastMonth() As Integer
            Get
                Return Me.userFLastMonthField
            End Get
            Set
                Me.userFLastMonthField = value
            End Set
        End Property
        
        Public Property userFAll() As Integer
            Get
                Return Me.userFAllField
            End Get
            Set
                Me.userFAllField = value
            End Set
        End Property
        
        Public Property userFSoldItems() As Integer
            Get
                Return Me.userFSoldItemsField
            End Get
            Set
                Me.userFSoldItemsField = value
            End Set
        End Property
        
        Public Property userFBuyItems() As Integer
            Get
                Return Me.userFBuyItemsField
            End Get
            Set
                Me.userFBuyItemsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One name/value string pair. ItemVariantStruct carries these in its attributes array, and
    ''' either string is omitted from the XML when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ItemVariantAttributeStruct
        Inherits Object
        
        Private nameField As String
        
        Private valueField As String
        
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property value() As String
            Get
                Return Me.valueField
            End Get
            Set
                ' Inside this setter the bare word value is the implicit parameter, which hides
                ' the property of the same name, so this stores the incoming string instead of
                ' reading the property back.
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes one variant by a string id and an Integer quantity, with its name/value pairs held
    ''' as an array of ItemVariantAttributeStruct.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ItemVariantStruct
        Inherits Object
        
        Private idField As String
        
        ''' <summary>
        ''' Being an Integer, quantity is always written; an unset variant sends 0 rather than
        ''' omitting the element.
        ''' </summary>
        Private quantityField As Integer
        
        Private attributesField() As ItemVariantAttributeStruct
        
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property quantity() As Integer
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serializes as a wrapper element named attributes whose children are each named item.
        ''' IsNullable false means Nothing entries get no xsi:nil marker. When the whole array is
        ''' Nothing the wrapper element is left out, while an empty array writes an empty wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property attributes() As ItemVariantAttributeStruct()
            Get
                Return Me.attributesField
            End Get
            Set
                ' Arrays are reference types, so this stores the caller's array itself. Later
                ' changes to that array's elements are visible through this property.
                Me.attributesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Flat record of an item's details, with no logic beyond storage. Prices are Single, times and
    ''' counts are Long or Integer, text is String, and numeric codes stay Integer. Only
    ''' itIsBrandZone and itIsFulfillmentTimeActive are optional; every other value-type member is
    ''' always written when serialized.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ItemInfoExt
        Inherits Object
        
        ''' <summary>
        ''' Long keeps a 64-bit identifier, the same width as the itemId that doVerifyItem returns.
        ''' </summary>
        Private itIdField As Long
        
        Private itCountryField As Integer
        
        Private itNameField As String
        
        ''' <summary>
        ''' Prices here are Single, which carries about seven significant decimal digits. For
        ''' example, 123456.78 is stored as 123456.78125, so sums built from these fields can drift
        ''' in the last digits.
        ''' </summary>
        Private itPriceField As Single
        
        Private itBidCountField As Integer
        
        ''' <summary>
        ''' Kept as a raw Long; no property converts it to a DateTime or checks it against
        ''' itStartingTime.
        ''' </summary>
        Private itEndingTimeField As Long
        
        Private itSellerIdField As Long
        
        Private itSellerLoginField As String
        
        Private itSellerRatingField As Integer
        
        Private itStartingTimeField As Long
        
        Private itStartingPriceField As Single
        
        Private itQuantityField As Integer
        
        Private itFotoCountField As Integer
        
        ''' <summary>
        ''' Like the other Single prices, a value that was not sent deserializes as 0, which cannot
        ''' be told apart from an explicit zero.
        ''' </summary>
        Private itReservePriceField As Single
        
        Private itLocationField As String
        
        Private itBuyNowPriceField As Single
        
        ''' <summary>
        ''' Numeric flags and codes such as this one are kept as Integer, not Boolean, so any whole
        ''' number received is stored unchanged and nothing maps it to true or false.
        ''' </summary>
        Private itBuyNowActiveField As Integer
        
        Private itHighBidderField As Integer
        
        Private itHighBidderLoginField As String
        
        Private itDescriptionField As String
        
        Private itOptionsField As Integer
        
        Private itStateField As Integer
        
        Private itWireTransferField As Single
        
        Private itPostDeliveryField As Single
        
        ''' <summary>
        ''' String members such as this one stay Nothing when the element is absent, and are omitted
        ''' again on writing.
        ''' </summary>
        Private itPostInfoField As String
        
        Private itQuantityTypeField As Integer
        
        Private itIsEcoField As Integer
        
        ''' <summary>
        ''' Counted in a Long, so the value is not limited to the 32-bit range used by the other
        ''' counters.
        ''' </summary>
        Private itHitCountField As Long
        
        Private itPostcodeField As String
        
        Private itVatInvoiceField As Integer
        
        ''' <summary>
        ''' Both account fields are free strings; no format or length is checked here.
        ''' </summary>
        Private itBankAccount1Field As String
        
        Private itBankAccount2Field As String
        
        ''' <summary>
        ''' Stored independently of itQuantity; no property compares or updates the two.
        ''' </summary>
        Private itStartingQuantityField As Integer
        
        Private itIsForGuestsField As Integer
        
        Private itHasProductField As Integer
        
        Private itOrderFulfillmentTimeField As Integer
        
        Private itEndingInfoField As Integer
        
        Private itIsAllegroStandardField As Integer
        
        Private itIsNewUsedField As Integer
        
        ''' <summary>
        ''' Optional element: the serializer pairs it with itIsBrandZoneSpecified through the
        ''' Specified naming rule. On reading, the flag becomes True only if the element was
        ''' present. On writing, the element is emitted only when the flag is True, so setting
        ''' itIsBrandZone to 1 alone sends nothing.
        ''' </summary>
        Private itIsBrandZoneField As Integer
        
        ''' <summary>
        ''' Backing store of the presence flag; it defaults to False, so a new instance omits
        ''' itIsBrandZone.
        ''' </summary>
        Private itIsBrandZoneFieldSpecified As Boolean
        
        Private itIsFulfillmentTimeActiveField As Integer
        
        Private itIsFulfillmentTimeActiveFieldSpecified As Boolean
        
        Public Property itId() As Long
            Get
                Return Me.itIdField
            End Get
            Set
                Me.itIdField = value
            End Set
        End Property
        
        Public Property itCountry() As Integer
            Get
                Return Me.itCountryField
            End Get
            Set
                Me.itCountryField = value
            End Set
        End Property
        
        Public Property itName() As String
            Get
                Return Me.itNameField
            End Get
            Set
                Me.itNameField = value
            End Set
        End Property
        
        Public Property itPrice() As Single
            Get
                Return Me.itPriceField
            End Get
            Set
                Me.itPriceField = value
            End Set
        End Property
        
        Public Property itBidCount() As Integer
            Get
                Return Me.itBidCountField
            End Get
            Set
                Me.itBidCountField = value
            End Set
        End Property
        
        Public Property itEndingTime() As Long
            Get
                Return Me.itEndingTimeField
            End Get
            Set
                Me.itEndingTimeField = value
            End Set
        End Property
        
        Public Property itSellerId() As Long
            Get
                Return Me.itSellerIdField
            End Get
            Set
                Me.itSellerIdField = value
            End Set
        End Property
        
        Public Property itSellerLogin() As String
            Get
                Return Me.itSellerLoginField
            End Get
            Set
                Me.itSellerLoginField = value
            End Set
        End Property
        
        Public Property itSellerRating() As Integer
            Get
                Return Me.itSellerRatingField
            End Get
            Set
                Me.itSellerRatingField = value
            End Set
        End Property
        
        Public Property itStartingTime() As Long
            Get
                Return Me.itStartingTimeField
            End Get
            Set
                Me.itStartingTimeField = value
            End Set
        End Property
        
        Public Property itStartingPrice() As Single
            Get
                Return Me.itStartingPriceField
            End Get
            Set
                Me.itStartingPriceField = value
            End Set
        End Property
        
        Public Property itQuantity() As Integer
            Get
                Return Me.itQuantityField
            End Get
            Set
                Me.itQuantityField = value
            End Set
        End Property
        
        Public Property itFotoCount() As Integer
            Get
                Return Me.itFotoCountField
            End Get
            Set
                Me.itFotoCountField = value
            End Set
        End Property
        
        Public Property itReservePrice() As Single
            Get
                Return Me.itReservePriceField
            End Get
            Set
                Me.itReservePriceField = value
            End Set
        End Property
        
        Public Property itLocation() As String
            Get
                Return Me.itLocationField
            End Get
            Set
                Me.itLocationField = value
            End Set
        End Property
        
        Public Property itBuyNowPrice() As Single
            Get
                Return Me.itBuyNowPriceField
            End Get
            Set
                Me.itBuyNowPriceField = value
            End Set
        End Property
        
        Public Property itBuyNowActive() As Integer
            Get
                Return Me.itBuyNowActiveField
            End Get
            Set
                Me.itBuyNowActiveField = value
            End Set
        End Property
        
        Public Property itHighBidder() As Integer
            Get
                Return Me.itHighBidderField
            End Get
            Set
                Me.itHighBidderField = value
            End Set
        End Property
        
        Public Property itHighBidderLogin() As String
            Get
                Return Me.itHighBidderLoginField
            End Get
            Set
                Me.itHighBidderLoginField = value
            End Set
        End Property
        
        Public Property itDescription() As String
            Get
                Return Me.itDescriptionField
            End Get
            Set
                Me.itDescriptionField = value
            End Set
        End Property
        
        Public Property itOptions() As Integer
            Get
                Return Me.itOptionsField
            End Get
            Set
                Me.itOptionsField = value
            End Set
        End Property
        
        Public Property itState() As Integer
            Get
                Return Me.itStateField
            End Get
            Set
                Me.itStateField = value
            End Set
        End Property
        
        Public Property itWireTransfer() As Single
            Get
                Return Me.itWireTransferField
            End Get
            Set
                Me.itWireTransferField = value
            End Set
        End Property
        
        Public Property itPostDelivery() As Single
            Get
                Return Me.itPostDeliveryField
            End Get
            Set
                Me.itPostDeliveryField = value
            End Set
        End Property
        
        Public Property itPostInfo() As String
            Get
                Return Me.itPostInfoField
            End Get
            Set
                Me.itPostInfoField = value
            End Set
        End Property
        
        Public Property itQuantityType() As Integer
            Get
                Return Me.itQuantityTypeField
            End Get
            Set
                Me.itQuantityTypeField = value
            End Set
        End Property
        
        Public Property itIsEco() As Integer
            Get
                Return Me.itIsEcoField
            End Get
            Set
                Me.itIsEcoField = value
            End Set
        End Property
        
        Public Property itHitCount() As Long
            Get
                Return Me.itHitCountField
            End Get
            Set
                Me.itHitCountField = value
            End Set
        End Property
        
        Public Property itPostcode() As String
            Get
                Return Me.itPostcodeField
            End Get
            Set
                Me.itPostcodeField = value
            End Set
        End Property
        
        Public Property itVatInvoice() As Integer
            Get
                Return Me.itVatInvoiceField
            End Get
            Set
                Me.itVatInvoiceField = value
            End Set
        End Property
        
        Public Property itBankAccount1() As String
            Get
                Return Me.itBankAccount1Field
            End Get
            Set
                Me.itBankAccount1Field = value
            End Set
        End Property
        
        Public Property itBankAccount2() As String
            Get
                Return Me.itBankAccount2Field
            End Get
            Set
                Me.itBankAccount2Field = value
            End Set
        End Property
        
        Public Property itStartingQuantity() As Integer
            Get
                Return Me.itStartingQuantityField
            End Get
            Set
                Me.itStartingQuantityField = value
            End Set
        End Property
        
        Public Property itIsForGuests() As Integer
            Get
                Return Me.itIsForGuestsField
            End Get
            Set
                Me.itIsForGuestsField = value
            End Set
        End Property
        
        Public Property itHasProduct() As Integer
            Get
                Return Me.itHasProductField
            End Get
            Set
                Me.itHasProductField = value
            End Set
        End Property
        
        Public Property itOrderFulfillmentTime() As Integer
            Get
                Return Me.itOrderFulfillmentTimeField
            End Get
            Set
                Me.itOrderFulfillmentTimeField = value
            End Set
        End Property
        
        Public Property itEndingInfo() As Integer
            Get
                Return Me.itEndingInfoField
            End Get
            Set
                Me.itEndingInfoField = value
            End Set
        End Property
        
        Public Property itIsAllegroStandard() As Integer
            Get
                Return Me.itIsAllegroStandardField
            End Get
            Set
                Me.itIsAllegroStandardField = value
            End Set
        End Property
        
        Public Property itIsNewUsed() As Integer
            Get
                Return Me.itIsNewUsedField
            End Get
            Set
                Me.itIsNewUsedField = value
            End Set
        End Property
        
        Public Property itIsBrandZone() As Integer
            Get
                Return Me.itIsBrandZoneField
            End Get
            Set
                Me.itIsBrandZoneField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; it acts only as the presence switch for
        ''' itIsBrandZone.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property itIsBrandZoneSpecified() As Boolean
            Get
                Return Me.itIsBrandZoneFieldSpecified
            End Get
            Set
                Me.itIsBrandZoneFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Optional in the same way as itIsBrandZone: its value is written only when
        ''' itIsFulfillmentTimeActiveSpecified is True.
        ''' </summary>
        Public Property itIsFulfillmentTimeActive() As Integer
            Get
                Return Me.itIsFulfillmentTimeActiveField
            End Get
            Set
                Me.itIsFulfillmentTimeActiveField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Presence switch for itIsFulfillmentTimeActive, never serialized itself. It reads back as
        ''' True after deserialization only when the element was present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property itIsFulfillmentTimeActiveSpecified() As Boolean
            Get
                Return Me.itIsFulfillmentTimeActiveFieldSpecified
            End Get
            Set
                Me.itIsFulfillmentTimeActiveFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Key/value string pair. TransactionPayByLinkStruct holds a list of these in actionData.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ActionDataStruct
        Inherits Object
        
        Private actionKeyField As String
        
        Private actionValueField As String
        
        Public Property actionKey() As String
            Get
                Return Me.actionKeyField
            End Get
            Set
                Me.actionKeyField = value
            End Set
        End Property
        
        Public Property actionValue() As String
            Get
                Return Me.actionValueField
            End Get
            Set
                Me.actionValueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries three parts for an HTTP action: a method string, a URL string and a list of
    ''' key/value pairs. It only stores them, validates none and issues no request.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class TransactionPayByLinkStruct
        Inherits Object
        
        Private actionHttpMethodField As String
        
        Private actionUrlField As String
        
        Private actionDataField() As ActionDataStruct
        
        Public Property actionHttpMethod() As String
            Get
                Return Me.actionHttpMethodField
            End Get
            Set
                Me.actionHttpMethodField = value
            End Set
        End Property
        
        Public Property actionUrl() As String
            Get
                Return Me.actionUrlField
            End Get
            Set
                Me.actionUrlField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as an actionData wrapper with one item child per ActionDataStruct. A Nothing
        ''' array omits the wrapper entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property actionData() As ActionDataStruct()
            Get
                Return Me.actionDataField
            End Get
            Set
                Me.actionDataField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Top of a nested structure: a transaction id, an array of Long package ids and one
    ''' TransactionPayByLinkStruct, which in turn holds ActionDataStruct items.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PostBuyFormStruct
        Inherits Object
        
        Private transactionIdField As Long
        
        ''' <summary>
        ''' A Nothing array and an empty array both yield no item children. Nothing omits the
        ''' wrapper element, while an empty array writes an empty one.
        ''' </summary>
        Private transactionPackageIdsField() As Long
        
        ''' <summary>
        ''' Held by reference and omitted from the XML when Nothing, so a form without this part
        ''' serializes without error.
        ''' </summary>
        Private transactionPayByLinkField As TransactionPayByLinkStruct
        
        Public Property transactionId() As Long
            Get
                Return Me.transactionIdField
            End Get
            Set
                Me.transactionIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property transactionPackageIds() As Long()
            Get
                Return Me.transactionPackageIdsField
            End Get
            Set
                Me.transactionPackageIdsField = value
            End Set
        End Property
        
        Public Property transactionPayByLink() As TransactionPayByLinkStruct
            Get
                Return Me.transactionPayByLinkField
            End Get
            Set
                Me.transactionPayByLinkField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Invoice details: an Integer address-type code, an AddressUserDataStruct holding the address
    ''' and the invoiceNip string. The code is always written; the other two drop out when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class InvoiceInfoStruct
        Inherits Object
        
        Private invoiceAddressTypeField As Integer
        
        ''' <summary>
        ''' Held by reference, so the same AddressUserDataStruct instance can also be assigned to
        ''' NewPostBuyFormCommonStruct.shipmentAddressData, and a change made through one is then
        ''' seen through the other.
        ''' </summary>
        Private invoiceAddressDataField As AddressUserDataStruct
        
        Private invoiceNipField As String
        
        Public Property invoiceAddressType() As Integer
            Get
                Return Me.invoiceAddressTypeField
            End Get
            Set
                Me.invoiceAddressTypeField = value
            End Set
        End Property
        
        Public Property invoiceAddressData() As AddressUserDataStruct
            Get
                Return Me.invoiceAddressDataField
            End Get
            Set
                Me.invoiceAddressDataField = value
            End Set
        End Property
        
        Public Property invoiceNip() As String
            Get
                Return Me.invoiceNipField
            End Get
            Set
                Me.invoiceNipField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Five address strings with no formatting or validation; each is omitted from the XML when
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class AddressUserDataStruct
        Inherits Object
        
        Private userCompanyField As String
        
        Private userFullNameField As String
        
        Private userAddressField As String
        
        Private userPostcodeField As String
        
        Private userCityField As String
        
        Public Property userCompany() As String
            Get
                Return Me.userCompanyField
            End Get
            Set
                Me.userCompanyField = value
            End Set
        End Property
        
        Public Property userFullName() As String
            Get
                Return Me.userFullNameField
            End Get
            Set
                Me.userFullNameField = value
            End Set
        End Property
        
        Public Property userAddress() As String
            Get
                Return Me.userAddressField
            End Get
            Set
                Me.userAddressField = value
            End Set
        End Property
        
        Public Property userPostcode() As String
            Get
                Return Me.userPostcodeField
            End Get
            Set
                Me.userPostcodeField = value
            End Set
        End Property
        
        Public Property userCity() As String
            Get
                Return Me.userCityField
            End Get
            Set
                Me.userCityField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Groups a payment method id string, a shipment address type code with its address, a contact
    ''' phone, and an invoice option code with its InvoiceInfoStruct. The Integer codes are always
    ''' written, even at 0, while the object and string members drop out when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class NewPostBuyFormCommonStruct
        Inherits Object
        
        ''' <summary>
        ''' The payment method id is a String rather than a number, so it is sent exactly as set,
        ''' with no parsing.
        ''' </summary>
        Private paymentMethodIdField As String
        
        Private shipmentAddressTypeField As Integer
        
        Private shipmentAddressDataField As AddressUserDataStruct
        
        Private contactPhoneField As String
        
        ''' <summary>
        ''' Not linked to invoiceInfo in any way; each is serialized on its own whatever the other
        ''' holds.
        ''' </summary>
        Private invoiceOptionField As Integer
        
        Private invoiceInfoField As InvoiceInfoStruct
        
        Public Property paymentMethodId() As String
            Get
                Return Me.paymentMethodIdField
            End Get
            Set
                Me.paymentMethodIdField = value
            End Set
        End Property
        
        Public Property shipmentAddressType() As Integer
            Get
                Return Me.shipmentAddressTypeField
            End Get
            Set
                Me.shipmentAddressTypeField = value
            End Set
        End Property
        
        Public Property shipmentAddressData() As AddressUserDataStruct
            Get
                Return Me.shipmentAddressDataField
            End Get
            Set
                Me.shipmentAddressDataField = value
            End Set
        End Property
        
        Public Property contactPhone() As String
            Get
                Return Me.contactPhoneField
            End Get
            Set
                Me.contactPhoneField = value
            End Set
        End Property
        
        Public Property invoiceOption() As Integer
            Get
                Return Me.invoiceOptionField
            End Get
            Set
                Me.invoiceOptionField = value
            End Set
        End Property
        
        Public Property invoiceInfo() As InvoiceInfoStruct
            Get
                Return Me.invoiceInfoField
            End Get
            Set
                Me.invoiceInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Per-seller part of a form: seller id, item ids, a shipment id, an optional second id, an
    ''' optional shipment amount and a message string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class NewPostBuyFormSellerStruct
        Inherits Object
        
        ''' <summary>
        ''' sellerId is a 32-bit Integer while the sellerItemIds beside it are 64-bit Long values.
        ''' </summary>
        Private sellerIdField As Integer
        
        Private sellerItemIdsField() As Long
        
        Private sellerShipmentIdField As Integer
        
        ''' <summary>
        ''' Sent only when sellerGdIdSpecified is True. Otherwise the element is left out even
        ''' though the field holds 0.
        ''' </summary>
        Private sellerGdIdField As Integer
        
        Private sellerGdIdFieldSpecified As Boolean
        
        ''' <summary>
        ''' Sent only when sellerShipmentAmountSpecified is True. An explicit amount of 0 can be
        ''' sent by setting the flag, unlike the always-written Single prices in ItemInfoExt.
        ''' </summary>
        Private sellerShipmentAmountField As Single
        
        Private sellerShipmentAmountFieldSpecified As Boolean
        
        ''' <summary>
        ''' Free text, omitted when Nothing; no length limit is enforced here.
        ''' </summary>
        Private sellerMessageToField As String
        
        Public Property sellerId() As Integer
            Get
                Return Me.sellerIdField
            End Get
            Set
                Me.sellerIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property sellerItemIds() As Long()
            Get
                Return Me.sellerItemIdsField
            End Get
            Set
                Me.sellerItemIdsField = value
            End Set
        End Property
        
        Public Property sellerShipmentId() As Integer
            Get
                Return Me.sellerShipmentIdField
            End Get
            Set
                Me.sellerShipmentIdField = value
            End Set
        End Property
        
        Public Property sellerGdId() As Integer
            Get
                Return Me.sellerGdIdField
            End Get
            Set
                Me.sellerGdIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property sellerGdIdSpecified() As Boolean
            Get
                Return Me.sellerGdIdFieldSpecified
            End Get
            Set
                Me.sellerGdIdFieldSpecified = value
            End Set
        End Property
        
        Public Property sellerShipmentAmount() As Single
            Get
                Return Me.sellerShipmentAmountField
            End Get
            Set
                Me.sellerShipmentAmountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property sellerShipmentAmountSpecified() As Boolean
            Get
                Return Me.sellerShipmentAmountFieldSpecified
            End Get
            Set
                Me.sellerShipmentAmountFieldSpecified = value
            End Set
        End Property
        
        Public Property sellerMessageTo() As String
            Get
                Return Me.sellerMessageToField
            End Get
            Set
                Me.sellerMessageToField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reports one item by its Long id, with a fault code and a fault message. The code is kept as
    ''' text, not as a number.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class StructSellFailed
        Inherits Object
        
        Private sellItemIdField As Long
        
        Private sellFaultCodeField As String
        
        Private sellFaultStringField As String
        
        Public Property sellItemId() As Long
            Get
                Return Me.sellItemIdField
            End Get
            Set
                Me.sellItemIdField = value
            End Set
        End Property
        
        Public Property sellFaultCode() As String
            Get
                Return Me.sellFaultCodeField
            End Get
            Set
                Me.sellFaultCodeField = value
            End Set
        End Property
        
        Public Property sellFaultString() As String
            Get
                Return Me.sellFaultStringField
            End Get
            Set
                Me.sellFaultStringField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' An item id with an info string and an Integer local id, the same width as the localId that
    ''' doVerifyItem accepts.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class StructSellAgain
        Inherits Object
        
        Private sellItemIdField As Long
        
        Private sellItemInfoField As String
        
        Private sellItemLocalIdField As Integer
        
        Public Property sellItemId() As Long
            Get
                Return Me.sellItemIdField
            End Get
            Set
                Me.sellItemIdField = value
            End Set
        End Property
        
        Public Property sellItemInfo() As String
            Get
                Return Me.sellItemInfoField
            End Get
            Set
                Me.sellItemInfoField = value
            End Set
        End Property
        
        Public Property sellItemLocalId() As Integer
            Get
                Return Me.sellItemLocalIdField
            End Get
            Set
                Me.sellItemLocalIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' A payout record: Long id, Single amount and Long time, each always written since all three
    ''' are value types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class RequestPayoutStruct
        Inherits Object
        
        Private payoutIdField As Long
        
        ''' <summary>
        ''' Single precision applies here as well: amounts beyond about seven significant digits are
        ''' rounded when stored.
        ''' </summary>
        Private payoutAmountField As Single
        
        Private payoutTimeField As Long
        
        Public Property payoutId() As Long
            Get
                Return Me.payoutIdField
            End Get
            Set
                Me.payoutIdField = value
            End Set
        End Property
        
        Public Property payoutAmount() As Single
            Get
                Return Me.payoutAmountField
            End Get
            Set
                Me.payoutAmountField = value
            End Set
        End Property
        
        Public Property payoutTime() As Long
            Get
                Return Me.payoutTimeField
            End Get
            Set
                Me.payoutTimeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Two separate Integer id arrays, each written as item elements. Nothing here keeps an id from
    ''' appearing in both lists.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class RemovedItemTemplatesStruct
        Inherits Object
        
        Private itemTemplateIdsField() As Integer
        
        Private itemTemplateIncorrectIdsField() As Integer
        
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property itemTemplateIds() As Integer()
            Get
                Return Me.itemTemplateIdsField
            End Get
            Set
                Me.itemTemplateIdsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property itemTemplateIncorrectIds() As Integer()
            Get
                Return Me.itemTemplateIncorrectIdsField
            End Get
            Set
                Me.itemTemplateIncorrectIdsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs a Long user id with an Integer result code; both are always written, so an unset
    ''' result reads as 0.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class BlackListResStruct
        Inherits Object
        
        Private userIdField As Long
        
        Private resultField As Integer
        
        Public Property userId() As Long
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
            End Set
        End Property
        
        Public Property result() As Integer
            Get
                Return Me.resultField
            End Get
            Set
                Me.resultField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Country id, several version strings and verKey. None of the version strings is parsed or
    ''' compared here; verKey is the only numeric version field, a 64-bit Long.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class SysStatusType
        Inherits Object
        
        Private countryIdField As Integer
        
        Private programVersionField As String
        
        Private catsVersionField As String
        
        Private apiVersionField As String
        
        Private attribVersionField As String
        
        Private formSellVersionField As String
        
        Private siteVersionField As String
        
        Private verKeyField As Long
        
        Public Property countryId() As Integer
            Get
                Return Me.countryIdField
            End Get
            Set
                Me.countryIdField = value
            End Set
        End Property
        
        Public Property programVersion() As String
            Get
                Return Me.programVersionField
            End Get
            Set
                Me.programVersionField = value
            End Set
        End Property
        
        Public Property catsVersion() As String
            Get
                Return Me.catsVersionField
            End Get
            Set
                Me.catsVersionField = value
            End Set
        End Property
        
        Public Property apiVersion() As String
            Get
                Return Me.apiVersionField
            End Get
            Set
                Me.apiVersionField = value
            End Set
        End Property
        
        Public Property attribVersion() As String
            Get
                Return Me.attribVersionField
            End Get
            Set
                Me.attribVersionField = value
            End Set
        End Property
        
        Public Property formSellVersion() As String
            Get
                Return Me.formSellVersionField
            End Get
            Set
                Me.formSellVersionField = value
            End Set
        End Property
        
        Public Property siteVersion() As String
            Get
                Return Me.siteVersionField
            End Get
            Set
                Me.siteVersionField = value
            End Set
        End Property
        
        Public Property verKey() As Long
            Get
                Return Me.verKeyField
            End Get
            Set
                Me.verKeyField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Two inputs for template creation: an Integer option code and a name string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ItemTemplateCreateStruct
        Inherits Object
        
        Private itemTemplateOptionField As Integer
        
        Private itemTemplateNameField As String
        
        Public Property itemTemplateOption() As Integer
            Get
                Return Me.itemTemplateOptionField
            End Get
            Set
                Me.itemTemplateOptionField = value
            End Set
        End Property
        
        Public Property itemTemplateName() As String
            Get
                Return Me.itemTemplateNameField
            End Get
            Set
                Me.itemTemplateNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wraps a single string array whose entries are each written as an item element inside a
    ''' feedbackArray wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class MyFeedbackListStruct2
        Inherits Object
        
        Private feedbackArrayField() As String
        
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property feedbackArray() As String()
            Get
                Return Me.feedbackArrayField
            End Get
            Set
                Me.feedbackArrayField = value
            End Set
        End Property
    End Class
    
End Namespace
