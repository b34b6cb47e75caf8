' Defines the data classes that XmlSerializer turns into, and reads back from, XML elements in one
' web service namespace: a second company address, post-sale buyer data per item, payment methods,
' billing entries, won, sold and listed items, seller rating summaries, and the filters for
' querying sold and listed items. Each class only stores values in private fields behind plain
' get/set properties, and each public property becomes an element named after it, written in
' declaration order. Larger classes reuse smaller ones: item records hold ItemPriceStruct arrays
' and a UserInfoStruct, sold and listed items add a DurationInfoStruct, both filter classes hold a
' FilterPriceStruct, and rating classes hold arrays of stats or reason sums. Optional numbers are
' paired with a Boolean Specified property that decides whether their element is written at all.
' Option Strict forces explicit narrowing, so copying a Long id into an Integer needs CInt, which
' throws OverflowException above 2,147,483,647.
Option Strict On
Option Explicit On


Namespace pl.allegro.webapi
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class CompanySecondAddressStruct
        
        ''' <summary>
        ''' CompanySecondAddressStruct keeps a worker's first and last name with an address. Its
        ''' five text fields stay Nothing until set, and XmlSerializer leaves out a Nothing string
        ''' rather than writing an empty element, so an unset name is simply absent from the XML.
        ''' </summary>
        Private companyWorkerFirstNameField As String
        
        Private companyWorkerLastNameField As String
        
        ''' <summary>
        ''' Address, postcode and city are free text with no format checks here, so a postcode keeps
        ''' whatever spacing or dashes the caller put in and is sent unchanged.
        ''' </summary>
        Private companyAddressField As String
        
        Private companyPostcodeField As String
        
        Private companyCityField As String
        
        ''' <summary>
        ''' Country and state ids are plain Integers with no Specified partner, so both are always
        ''' serialized. An unset id goes out as 0, and when reading, a missing element also leaves
        ''' 0, so an absent id and a zero id look the same.
        ''' </summary>
        Private companyCountryIdField As Integer
        
        Private companyStateIdField As Integer
        
        Public Property companyWorkerFirstName() As String
            Get
                Return Me.companyWorkerFirstNameField
            End Get
            Set
                ' Setters only store the value; nothing trims, validates or rejects an empty
                ' string, so an empty name is written as an empty element instead of being left
                ' out like Nothing.
                Me.companyWorkerFirstNameField = value
            End Set
        End Property
        
        Public Property companyWorkerLastName() As String
            Get
                Return Me.companyWorkerLastNameField
            End Get
            Set
                Me.companyWorkerLastNameField = value
            End Set
        End Property
        
        Public Property companyAddress() As String
            Get
                Return Me.companyAddressField
            End Get
            Set
                Me.companyAddressField = value
            End Set
        End Property
        
        Public Property companyPostcode() As String
            Get
                Return Me.companyPostcodeField
            End Get
            Set
                Me.companyPostcodeField = value
            End Set
        End Property
        
        Public Property companyCity() As String
            Get
                Return Me.companyCityField
            End Get
            Set
                Me.companyCityField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Because the class is Partial, another file can add helpers such as a formatted address
        ''' to this class without changing these properties or their XML shape.
        ''' </summary>
        Public Property companyCountryId() As Integer
            Get
                Return Me.companyCountryIdField
            End Get
            Set
                Me.companyCountryIdField = value
            End Set
        End Property
        
        Public Property companyStateId() As Integer
            Get
                Return Me.companyStateIdField
            End Get
            Set
                ' Setting the state id to 0 does not remove it from the output; it is written as 0
                ' like any other value.
                Me.companyStateIdField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class ItemPostBuyDataStruct
        
        ''' <summary>
        ''' ItemPostBuyDataStruct ties one item id to the buyer records for that item. The id is a
        ''' 64-bit Long, so a value such as 3,000,000,000 fits here but not in the Integer ids used
        ''' by UserInfoStruct and BillingDataType.
        ''' </summary>
        Private itemIdField As Long
        
        ''' <summary>
        ''' The array starts as Nothing. A Nothing array is left out of the XML entirely, while a
        ''' zero-length array writes an empty usersPostBuyData wrapper, and reading that empty
        ''' wrapper gives back a zero-length array.
        ''' </summary>
        Private usersPostBuyDataField() As UserPostBuyDataStruct
        
        Public Property itemId() As Long
            Get
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each buyer record is written as an item element inside the usersPostBuyData wrapper.
        ''' With IsNullable False, Nothing entries are skipped rather than written as nil, so an
        ''' array of three with one Nothing entry produces two item elements and reads back as an
        ''' array of two.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property usersPostBuyData() As UserPostBuyDataStruct()
            Get
                Return Me.usersPostBuyDataField
            End Get
            Set
                ' The setter keeps the caller's array reference without copying it, so later
                ' changes to that array's elements show up in this object and in its next
                ' serialization.
                Me.usersPostBuyDataField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class PaymentMethodStruct
        
        ''' <summary>
        ''' PaymentMethodStruct describes one payment option. Its id is text, not a number, so
        ''' string comparison treats "01" and "1" as different ids, and no trimming or case folding
        ''' happens here.
        ''' </summary>
        Private paymentMethodIdField As String
        
        Private paymentMethodNameField As String
        
        ''' <summary>
        ''' The image value is an unchecked string; nothing in this class loads, fetches or
        ''' validates it.
        ''' </summary>
        Private paymentMethodImageField As String
        
        ''' <summary>
        ''' Usage is an Integer with no Specified partner, so it is always written, and 0 is sent
        ''' when it was never set.
        ''' </summary>
        Private paymentMethodUsageField As Integer
        
        Public Property paymentMethodId() As String
            Get
                Return Me.paymentMethodIdField
            End Get
            Set
                Me.paymentMethodIdField = value
            End Set
        End Property
        
        Public Property paymentMethodName() As String
            Get
                Return Me.paymentMethodNameField
            End Get
            Set
                Me.paymentMethodNameField = value
            End Set
        End Property
        
        Public Property paymentMethodImage() As String
            Get
                Return Me.paymentMethodImageField
            End Get
            Set
                Me.paymentMethodImageField = value
            End Set
        End Property
        
        Public Property paymentMethodUsage() As Integer
            Get
                Return Me.paymentMethodUsageField
            End Get
            Set
                ' All four properties serialize in declaration order: id, name, image, then usage,
                ' whatever order the setters ran in.
                Me.paymentMethodUsageField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class BillingDataType
        
        ''' <summary>
        ''' BillingDataType holds one billing entry. Only billingId and billingAuctionType are
        ''' numeric; every other value, including the range bounds and the rate, is kept as text
        ''' exactly as received or assigned.
        ''' </summary>
        Private billingIdField As Integer
        
        Private billingTypeField As String
        
        Private billingFixpercField As String
        
        Private billingNameField As String
        
        ''' <summary>
        ''' Range bounds are strings, so comparing them directly uses text order: "100" sorts before
        ''' "20". Parse both to a number before any range test.
        ''' </summary>
        Private billingRangeFromField As String
        
        Private billingRangeToField As String
        
        Private billingCatField As String
        
        ''' <summary>
        ''' The rate is also text. If it carries a decimal separator, parsing it under a culture
        ''' that uses a different separator can fail or misread it, so "2.5" must be parsed with a
        ''' culture that treats the dot as decimal.
        ''' </summary>
        Private billingRateField As String
        
        ''' <summary>
        ''' The auction type is an Integer with no Specified partner, so it is always serialized and
        ''' reads as 0 when the element is missing.
        ''' </summary>
        Private billingAuctionTypeField As Integer
        
        Public Property billingId() As Integer
            Get
                Return Me.billingIdField
            End Get
            Set
                Me.billingIdField = value
            End Set
        End Property
        
        Public Property billingType() As String
            Get
                Return Me.billingTypeField
            End Get
            Set
                Me.billingTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' billingFixperc is passed through as text; this class does not interpret or convert it.
        ''' </summary>
        Public Property billingFixperc() As String
            Get
                Return Me.billingFixpercField
            End Get
            Set
                Me.billingFixpercField = value
            End Set
        End Property
        
        Public Property billingName() As String
            Get
                Return Me.billingNameField
            End Get
            Set
                Me.billingNameField = value
            End Set
        End Property
        
        Public Property billingRangeFrom() As String
            Get
                Return Me.billingRangeFromField
            End Get
            Set
                Me.billingRangeFromField = value
            End Set
        End Property
        
        Public Property billingRangeTo() As String
            Get
                Return Me.billingRangeToField
            End Get
            Set
                Me.billingRangeToField = value
            End Set
        End Property
        
        ''' <summary>
        ''' billingCat is a string while category ids in the item classes are Integers, so matching
        ''' the two needs an explicit conversion under Option Strict.
        ''' </summary>
        Public Property billingCat() As String
            Get
                Return Me.billingCatField
            End Get
            Set
                Me.billingCatField = value
            End Set
        End Property
        
        Public Property billingRate() As String
            Get
                Return Me.billingRateField
            End Get
            Set
                Me.billingRateField = value
            End Set
        End Property
        
        Public Property billingAuctionType() As Integer
            Get
                Return Me.billingAuctionTypeField
            End Get
            Set
                Me.billingAuctionTypeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class WonItemStruct
        
        ''' <summary>
        ''' Compared with SoldItemStruct and SellItemStruct, WonItemStruct records bought and left
        ''' quantities and an itemSeller where they record start and sold quantities and an
        ''' itemHighestBidder. It also has no start time, no watcher counter and no duration info.
        ''' </summary>
        Private itemIdField As Long
        
        Private itemTitleField As String
        
        Private itemThumbnailUrlField As String
        
        ''' <summary>
        ''' Prices come as an array of ItemPriceStruct, each tagged with a priceType, so one item
        ''' can carry several prices. Nothing here orders or deduplicates them, so two entries may
        ''' share a priceType.
        ''' </summary>
        Private itemPriceField() As ItemPriceStruct
        
        ''' <summary>
        ''' Bought and left quantities are independent Integers; nothing keeps them consistent with
        ''' each other or with itemQuantityType, and a negative value is stored as given.
        ''' </summary>
        Private itemBoughtQuantityField As Integer
        
        Private itemLeftQuantityField As Integer
        
        Private itemQuantityTypeField As Integer
        
        ''' <summary>
        ''' The end time is held twice, as a Long and as the string itemEndTimeLeft. The two are
        ''' stored separately and never derived from each other, so updating one leaves the other
        ''' unchanged.
        ''' </summary>
        Private itemEndTimeField As Long
        
        Private itemEndTimeLeftField As String
        
        ''' <summary>
        ''' The seller is a reference to a UserInfoStruct class instance. Assigning the same
        ''' instance to two items shares it, so editing it through one item changes both, and
        ''' Nothing omits the itemSeller element.
        ''' </summary>
        Private itemSellerField As UserInfoStruct
        
        Private itemBiddersCounterField As Integer
        
        Private itemCategoryIdField As Integer
        
        Private itemViewsCounterField As Integer
        
        ''' <summary>
        ''' The note is optional text; Nothing leaves the itemNote element out, while an empty
        ''' string writes it empty.
        ''' </summary>
        Private itemNoteField As String
        
        Private itemSpecialInfoField As Integer
        
        Private itemShopInfoField As Integer
        
        ''' <summary>
        ''' itemProductInfo is a Long while the special, shop and payu info values are Integers;
        ''' copying it into an Integer needs CInt, which throws OverflowException above
        ''' 2,147,483,647.
        ''' </summary>
        Private itemProductInfoField As Long
        
        Private itemPayuInfoField As Integer
        
        Public Property itemId() As Long
            Get
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = value
            End Set
        End Property
        
        Public Property itemTitle() As String
            Get
                Return Me.itemTitleField
            End Get
            Set
                Me.itemTitleField = value
            End Set
        End Property
        
        Public Property itemThumbnailUrl() As String
            Get
                Return Me.itemThumbnailUrlField
            End Get
            Set
                Me.itemThumbnailUrlField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Price entries are written as item elements under an itemPrice wrapper, the same shape
        ''' every array property in these classes uses, and Nothing entries in the array are
        ''' dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property itemPrice() As ItemPriceStruct()
            Get
                Return Me.itemPriceField
            End Get
            Set
                ' The array is stored by reference; replacing an element in the caller's array
                ' after assignment changes this item's prices too.
                Me.itemPriceField = value
            End Set
        End Property
        
        Public Property itemBoughtQuantity() As Integer
            Get
                Return Me.itemBoughtQuantityField
            End Get
            Set
                Me.itemBoughtQuantityField = value
            End Set
        End Property
        
        Public Property itemLeftQuantity() As Integer
            Get
                Return Me.itemLeftQuantityField
            End Get
            Set
                Me.itemLeftQuantityField = value
            End Set
        End Property
        
        Public Property itemQuantityType() As Integer
            Get
                Return Me.itemQuantityTypeField
            End Get
            Set
                Me.itemQuantityTypeField = value
            End Set
        End Property
        
        Public Property itemEndTime() As Long
            Get
                Return Me.itemEndTimeField
            End Get
            Set
                Me.itemEndTimeField = value
            End Set
        End Property
        
        Public Property itemEndTimeLeft() As String
            Get
                Return Me.itemEndTimeLeftField
            End Get
            Set
                Me.itemEndTimeLeftField = value
            End Set
        End Property
        
        Public Property itemSeller() As UserInfoStruct
            Get
                Return Me.itemSellerField
            End Get
            Set
                ' Replacing the seller swaps the reference only; the old UserInfoStruct is not
                ' modified.
                Me.itemSellerField = value
            End Set
        End Property
        
        Public Property itemBiddersCounter() As Integer
            Get
                Return Me.itemBiddersCounterField
            End Get
            Set
                Me.itemBiddersCounterField = value
            End Set
        End Property
        
        Public Property itemCategoryId() As Integer
            Get
                Return Me.itemCategoryIdField
            End Get
            Set
                Me.itemCategoryIdField = value
            End Set
        End Property
        
        Public Property itemViewsCounter() As Integer
            Get
                Return Me.itemViewsCounterField
            End Get
            Set
                Me.itemViewsCounterField = value
            End Set
        End Property
        
        Public Property itemNote() As String
            Get
                Return Me.itemNoteField
            End Get
            Set
                Me.itemNoteField = value
            End Set
        End Property
        
        Public Property itemSpecialInfo() As Integer
            Get
                Return Me.itemSpecialInfoField
            End Get
            Set
                Me.itemSpecialInfoField = value
            End Set
        End Property
        
        Public Property itemShopInfo() As Integer
            Get
                Return Me.itemShopInfoField
            End Get
            Set
                Me.itemShopInfoField = value
            End Set
        End Property
        
        Public Property itemProductInfo() As Long
            Get
                Return Me.itemProductInfoField
            End Get
            Set
                Me.itemProductInfoField = value
            End Set
        End Property
        
        Public Property itemPayuInfo() As Integer
            Get
                Return Me.itemPayuInfoField
            End Get
            Set
                Me.itemPayuInfoField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class ItemPriceStruct
        
        ''' <summary>
        ''' ItemPriceStruct pairs a price kind with an amount. The same class is shared by won, sold
        ''' and listed items, so any change here changes all three XML shapes.
        ''' </summary>
        Private priceTypeField As Integer
        
        ''' <summary>
        ''' The amount is a Single, which holds about seven significant digits: 16777217 is stored
        ''' as 16777216, and fractional amounts are binary approximations, so convert to Decimal
        ''' before summing or comparing money.
        ''' </summary>
        Private priceValueField As Single
        
        ''' <summary>
        ''' priceType is an Integer with no Specified partner, so 0 is always written when it is
        ''' unset.
        ''' </summary>
        Public Property priceType() As Integer
            Get
                Return Me.priceTypeField
            End Get
            Set
                Me.priceTypeField = value
            End Set
        End Property
        
        Public Property priceValue() As Single
            Get
                Return Me.priceValueField
            End Get
            Set
                Me.priceValueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class UserInfoStruct
        
        ''' <summary>
        ''' UserInfoStruct is a short user summary, used as the seller of a won item and the highest
        ''' bidder of sold and listed items. Its userId is an Integer, while item ids are Long.
        ''' </summary>
        Private userIdField As Integer
        
        ''' <summary>
        ''' The login is the only text member and may be Nothing, which leaves the userLogin element
        ''' out.
        ''' </summary>
        Private userLoginField As String
        
        ''' <summary>
        ''' Rating, icons and country are plain Integers that are always written; this class does
        ''' not interpret them, and missing elements read back as 0.
        ''' </summary>
        Private userRatingField As Integer
        
        Private userIconsField As Integer
        
        Private userCountryField As Integer
        
        Public Property userId() As Integer
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
            End Set
        End Property
        
        Public Property userLogin() As String
            Get
                Return Me.userLoginField
            End Get
            Set
                Me.userLoginField = value
            End Set
        End Property
        
        Public Property userRating() As Integer
            Get
                Return Me.userRatingField
            End Get
            Set
                Me.userRatingField = value
            End Set
        End Property
        
        Public Property userIcons() As Integer
            Get
                Return Me.userIconsField
            End Get
            Set
                Me.userIconsField = value
            End Set
        End Property
        
        Public Property userCountry() As Integer
            Get
                Return Me.userCountryField
            End Get
            Set
                Me.userCountryField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SoldItemStruct
        
        ''' <summary>
        ''' SoldItemStruct has the same members in the same order as SellItemStruct, but the two are
        ''' separate types with different XML type names. A value of one cannot be assigned to the
        ''' other; each property has to be copied.
        ''' </summary>
        Private itemIdField As Long
        
        Private itemTitleField As String
        
        Private itemThumbnailUrlField As String
        
        Private itemPriceField() As ItemPriceStruct
        
        ''' <summary>
        ''' Start and sold quantities are stored as given; nothing checks that the sold quantity
        ''' stays within the start quantity.
        ''' </summary>
        Private itemStartQuantityField As Integer
        
        Private itemSoldQuantityField As Integer
        
        Private itemQuantityTypeField As Integer
        
        ''' <summary>
        ''' Start and end times are Longs with no unit or epoch fixed in this class; callers do any
        ''' conversion to dates.
        ''' </summary>
        Private itemStartTimeField As Long
        
        Private itemEndTimeField As Long
        
        Private itemEndTimeLeftField As String
        
        Private itemBiddersCounterField As Integer
        
        ''' <summary>
        ''' itemHighestBidder stays Nothing until set, for example on an item with no bids. A
        ''' Nothing bidder is left out of the XML, so readers must test for Nothing before reading
        ''' its members.
        ''' </summary>
        Private itemHighestBidderField As UserInfoStruct
        
        Private itemCategoryIdField As Integer
        
        ''' <summary>
        ''' The watcher and view counters are separate Integers that are always serialized, with 0
        ''' for unset.
        ''' </summary>
        Private itemWatchersCounterField As Integer
        
        Private itemViewsCounterField As Integer
        
        Private itemNoteField As String
        
        Private itemSpecialInfoField As Integer
        
        Private itemShopInfoField As Integer
        
        Private itemProductInfoField As Long
        
        Private itemPayuInfoField As Integer
        
        ''' <summary>
        ''' Duration info is wrapped in its own class so its durationType can be left unspecified. A
        ''' Nothing wrapper drops the element, while an instance whose durationTypeSpecified is
        ''' False writes an empty itemDurationInfo element.
        ''' </summary>
        Private itemDurationInfoField As DurationInfoStruct
        
        Public Property itemId() As Long
            Get
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = value
            End Set
        End Property
        
        Public Property itemTitle() As String
            Get
                Return Me.itemTitleField
            End Get
            Set
                Me.itemTitleField = value
            End Set
        End Property
        
        Public Property itemThumbnailUrl() As String
            Get
                Return Me.itemThumbnailUrlField
            End Get
            Set
                Me.itemThumbnailUrlField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property itemPrice() As ItemPriceStruct()
            Get
                Return Me.itemPriceField
            End Get
            Set
                Me.itemPriceField = value
            End Set
        End Property
        
        Public Property itemStartQuantity() As Integer
            Get
                Return Me.itemStartQuantityField
            End Get
            Set
                Me.itemStartQuantityField = value
            End Set
        End Property
        
        Public Property itemSoldQuantity() As Integer
            Get
                Return Me.itemSoldQuantityField
            End Get
            Set
                Me.itemSoldQuantityField = value
            End Set
        End Property
        
        Public Property itemQuantityType() As Integer
            Get
                Return Me.itemQuantityTypeField
            End Get
            Set
                Me.itemQuantityTypeField = value
            End Set
        End Property
        
        Public Property itemStartTime() As Long
            Get
                Return Me.itemStartTimeField
            End Get
            Set
                Me.itemStartTimeField = value
            End Set
        End Property
        
        Public Property itemEndTime() As Long
            Get
                Return Me.itemEndTimeField
            End Get
            Set
                Me.itemEndTimeField = value
            End Set
        End Property
        
        Public Property itemEndTimeLeft() As String
            Get
                Return Me.itemEndTimeLeftField
            End Get
            Set
                Me.itemEndTimeLeftField = value
            End Set
        End Property
        
        Public Property itemBiddersCounter() As Integer
            Get
                Return Me.itemBiddersCounterField
            End Get
            Set
                Me.itemBiddersCounterField = value
            End Set
        End Property
        
        Public Property itemHighestBidder() As UserInfoStruct
            Get
                Return Me.itemHighestBidderField
            End Get
            Set
                ' Setting the bidder does not touch itemBiddersCounter; the counter and the bidder
                ' are kept independently.
                Me.itemHighestBidderField = value
            End Set
        End Property
        
        Public Property itemCategoryId() As Integer
            Get
                Return Me.itemCategoryIdField
            End Get
            Set
                Me.itemCategoryIdField = value
            End Set
        End Property
        
        Public Property itemWatchersCounter() As Integer
            Get
                Return Me.itemWatchersCounterField
            End Get
            Set
                Me.itemWatchersCounterField = value
            End Set
        End Property
        
        Public Property itemViewsCounter() As Integer
            Get
                Return Me.itemViewsCounterField
            End Get
            Set
                Me.itemViewsCounterField = value
            End Set
        End Property
        
        Public Property itemNote() As String
            Get
                Return Me.itemNoteField
            End Get
            Set
                Me.itemNoteField = value
            End Set
        End Property
        
        Public Property itemSpecialInfo() As Integer
            Get
                Return Me.itemSpecialInfoField
            End Get
            Set
                Me.itemSpecialInfoField = value
            End Set
        End Property
        
        Public Property itemShopInfo() As Integer
            Get
                Return Me.itemShopInfoField
            End Get
            Set
                Me.itemShopInfoField = value
            End Set
        End Property
        
        Public Property itemProductInfo() As Long
            Get
                Return Me.itemProductInfoField
            End Get
            Set
                Me.itemProductInfoField = value
            End Set
        End Property
        
        Public Property itemPayuInfo() As Integer
            Get
                Return Me.itemPayuInfoField
            End Get
            Set
                Me.itemPayuInfoField = value
            End Set
        End Property
        
        Public Property itemDurationInfo() As DurationInfoStruct
            Get
                Return Me.itemDurationInfoField
            End Get
            Set
                ' The setter stores the DurationInfoStruct reference, so the same instance can be
                ' shared between a sold and a listed item record.
                Me.itemDurationInfoField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class DurationInfoStruct
        
        ''' <summary>
        ''' durationType is optional in the XML: XmlSerializer writes it only when
        ''' durationTypeSpecified is True, and when reading it sets that flag to True whenever the
        ''' element is present.
        ''' </summary>
        Private durationTypeField As Integer
        
        ''' <summary>
        ''' The paired flag defaults to False, so setting durationType alone sends nothing; for
        ''' example, durationType = 2 with the flag still False produces no durationType element.
        ''' </summary>
        Private durationTypeFieldSpecified As Boolean
        
        Public Property durationType() As Integer
            Get
                Return Me.durationTypeField
            End Get
            Set
                Me.durationTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer still finds it by name,
        ''' the value property's name followed by Specified, so renaming either property silently
        ''' breaks the pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property durationTypeSpecified() As Boolean
            Get
                Return Me.durationTypeFieldSpecified
            End Get
            Set
                Me.durationTypeFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SoldFilterOptionsStruct
        
        ''' <summary>
        ''' SoldFilterOptionsStruct carries the filters for sold items. Each numeric filter has a
        ''' Specified flag, so a new instance serializes with no filters at all, and each filter
        ''' takes effect only when both its value and its flag are set.
        ''' </summary>
        Private filterFormatField As Integer
        
        Private filterFormatFieldSpecified As Boolean
        
        ''' <summary>
        ''' filterFromEnd follows the same pairing: with filterFromEndSpecified False its value is
        ''' dropped, even if it is nonzero.
        ''' </summary>
        Private filterFromEndField As Integer
        
        Private filterFromEndFieldSpecified As Boolean
        
        ''' <summary>
        ''' filterAutoListing is optional in the same way; reading XML without it leaves both the
        ''' value and its flag at their defaults, 0 and False.
        ''' </summary>
        Private filterAutoListingField As Integer
        
        Private filterAutoListingFieldSpecified As Boolean
        
        ''' <summary>
        ''' The price filter is a nested object with no flag of its own. Leaving it Nothing omits
        ''' it, and an instance with neither bound specified sends an empty filterPrice element.
        ''' </summary>
        Private filterPriceField As FilterPriceStruct
        
        Private filterDurationTypeField As Integer
        
        Private filterDurationTypeFieldSpecified As Boolean
        
        Public Property filterFormat() As Integer
            Get
                Return Me.filterFormatField
            End Get
            Set
                ' Setting filterFormat does not set filterFormatSpecified; the two setters are
                ' independent, so both must be assigned.
                Me.filterFormatField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Hidden from the XML by XmlIgnore; it only controls whether filterFormat is written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterFormatSpecified() As Boolean
            Get
                Return Me.filterFormatFieldSpecified
            End Get
            Set
                Me.filterFormatFieldSpecified = value
            End Set
        End Property
        
        Public Property filterFromEnd() As Integer
            Get
                Return Me.filterFromEndField
            End Get
            Set
                Me.filterFromEndField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterFromEndSpecified() As Boolean
            Get
                Return Me.filterFromEndFieldSpecified
            End Get
            Set
                Me.filterFromEndFieldSpecified = value
            End Set
        End Property
        
        Public Property filterAutoListing() As Integer
            Get
                Return Me.filterAutoListingField
            End Get
            Set
                Me.filterAutoListingField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterAutoListingSpecified() As Boolean
            Get
                Return Me.filterAutoListingFieldSpecified
            End Get
            Set
                Me.filterAutoListingFieldSpecified = value
            End Set
        End Property
        
        Public Property filterPrice() As FilterPriceStruct
            Get
                Return Me.filterPriceField
            End Get
            Set
                Me.filterPriceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' filterDurationType lets the caller filter on the same durationType values that
        ''' DurationInfoStruct carries, and it is sent only with its flag set.
        ''' </summary>
        Public Property filterDurationType() As Integer
            Get
                Return Me.filterDurationTypeField
            End Get
            Set
                Me.filterDurationTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterDurationTypeSpecified() As Boolean
            Get
                Return Me.filterDurationTypeFieldSpecified
            End Get
            Set
                Me.filterDurationTypeFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class FilterPriceStruct
        
        ''' <summary>
        ''' FilterPriceStruct holds lower and upper price bounds, each optional through its own
        ''' flag, so either end can be sent alone; for example, only filterPriceFrom = 50 with its
        ''' flag True, and filterPriceTo left unspecified.
        ''' </summary>
        Private filterPriceFromField As Single
        
        Private filterPriceFromFieldSpecified As Boolean
        
        ''' <summary>
        ''' Nothing checks that the lower bound is at most the upper bound, so From 100 and To 50
        ''' are both stored and sent as given.
        ''' </summary>
        Private filterPriceToField As Single
        
        Private filterPriceToFieldSpecified As Boolean
        
        ''' <summary>
        ''' Bounds are Singles like ItemPriceStruct.priceValue, so a bound of 19.99 is a binary
        ''' approximation; comparisons near the edge can fall either way.
        ''' </summary>
        Public Property filterPriceFrom() As Single
            Get
                Return Me.filterPriceFromField
            End Get
            Set
                Me.filterPriceFromField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterPriceFromSpecified() As Boolean
            Get
                Return Me.filterPriceFromFieldSpecified
            End Get
            Set
                Me.filterPriceFromFieldSpecified = value
            End Set
        End Property
        
        Public Property filterPriceTo() As Single
            Get
                Return Me.filterPriceToField
            End Get
            Set
                Me.filterPriceToField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps this flag out of the XML; setting it to False later removes
        ''' filterPriceTo from the next serialization without clearing the stored value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterPriceToSpecified() As Boolean
            Get
                Return Me.filterPriceToFieldSpecified
            End Get
            Set
                Me.filterPriceToFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SellRatingStatsStruct
        
        ''' <summary>
        ''' SellRatingStatsStruct holds one titled group with its stats as text; the stats string is
        ''' not parsed or split here.
        ''' </summary>
        Private sellRatingGroupTitleField As String
        
        Private sellRatingGroupStatsField As String
        
        Public Property sellRatingGroupTitle() As String
            Get
                Return Me.sellRatingGroupTitleField
            End Get
            Set
                Me.sellRatingGroupTitleField = value
            End Set
        End Property
        
        Public Property sellRatingGroupStats() As String
            Get
                Return Me.sellRatingGroupStatsField
            End Get
            Set
                Me.sellRatingGroupStatsField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SellRatingAveragePerMonthStruct
        
        ''' <summary>
        ''' The month is a string, so sorting by it follows text order, which matches calendar order
        ''' only if the text uses a fixed-width year-then-month form.
        ''' </summary>
        Private sellRatingMonthField As String
        
        ''' <summary>
        ''' One month holds an array of group stats; Nothing omits the sellRatingAverageValues
        ''' wrapper, and a zero-length array writes it empty.
        ''' </summary>
        Private sellRatingAverageValuesField() As SellRatingStatsStruct
        
        Public Property sellRatingMonth() As String
            Get
                Return Me.sellRatingMonthField
            End Get
            Set
                Me.sellRatingMonthField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Group stats are written as item elements under the sellRatingAverageValues wrapper, and
        ''' Nothing entries are skipped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property sellRatingAverageValues() As SellRatingStatsStruct()
            Get
                Return Me.sellRatingAverageValuesField
            End Get
            Set
                Me.sellRatingAverageValuesField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SellRatingReasonSumStruct
        
        ''' <summary>
        ''' SellRatingReasonSumStruct pairs a reason title with a count; the count is an Integer,
        ''' always written, and 0 when unset.
        ''' </summary>
        Private sellRatingReasonTitleField As String
        
        Private sellRatingReasonCountField As Integer
        
        Public Property sellRatingReasonTitle() As String
            Get
                Return Me.sellRatingReasonTitleField
            End Get
            Set
                Me.sellRatingReasonTitleField = value
            End Set
        End Property
        
        Public Property sellRatingReasonCount() As Integer
            Get
                Return Me.sellRatingReasonCountField
            End Get
            Set
                Me.sellRatingReasonCountField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SellRatingDetailStruct
        
        ''' <summary>
        ''' SellRatingDetailStruct and SellRatingAverageStruct both have a sellRatingGroupTitle, but
        ''' nothing links the two objects, so matching a detail to its average depends on the caller
        ''' comparing titles.
        ''' </summary>
        Private sellRatingGroupTitleField As String
        
        ''' <summary>
        ''' Reason sums form an array under this group; the order of the array is the order written
        ''' to the XML.
        ''' </summary>
        Private sellRatingReasonsSummaryField() As SellRatingReasonSumStruct
        
        Public Property sellRatingGroupTitle() As String
            Get
                Return Me.sellRatingGroupTitleField
            End Get
            Set
                Me.sellRatingGroupTitleField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each reason sum is written as an item element under the sellRatingReasonsSummary
        ''' wrapper, and Nothing entries are dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property sellRatingReasonsSummary() As SellRatingReasonSumStruct()
            Get
                Return Me.sellRatingReasonsSummaryField
            End Get
            Set
                Me.sellRatingReasonsSummaryField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SellRatingAverageStruct
        
        ''' <summary>
        ''' SellRatingAverageStruct pairs a group title with one average value.
        ''' </summary>
        Private sellRatingGroupTitleField As String
        
        ''' <summary>
        ''' The average is a Single, so 4.9 is stored as the nearest binary fraction, and an
        ''' equality test against the Double 4.9 is False unless both sides are rounded first.
        ''' </summary>
        Private sellRatingGroupAverageField As Single
        
        Public Property sellRatingGroupTitle() As String
            Get
                Return Me.sellRatingGroupTitleField
            End Get
            Set
                Me.sellRatingGroupTitleField = value
            End Set
        End Property
        
        Public Property sellRatingGroupAverage() As Single
            Get
                Return Me.sellRatingGroupAverageField
            End Get
            Set
                Me.sellRatingGroupAverageField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SellItemStruct
        
        ''' <summary>
        ''' SellItemStruct matches SoldItemStruct member for member but has its own XML type name,
        ''' so the two are not interchangeable when the service expects one of them.
        ''' </summary>
        Private itemIdField As Long
        
        Private itemTitleField As String
        
        Private itemThumbnailUrlField As String
        
        ''' <summary>
        ''' Prices are an ItemPriceStruct array, as in the other item classes; an item with no price
        ''' entries can hold Nothing or a zero-length array, and these serialize differently.
        ''' </summary>
        Private itemPriceField() As ItemPriceStruct
        
        Private itemStartQuantityField As Integer
        
        Private itemSoldQuantityField As Integer
        
        Private itemQuantityTypeField As Integer
        
        ''' <summary>
        ''' The start and end times are kept as raw Longs, together with the separate
        ''' itemEndTimeLeft string, and no member derives one from another.
        ''' </summary>
        Private itemStartTimeField As Long
        
        Private itemEndTimeField As Long
        
        Private itemEndTimeLeftField As String
        
        Private itemBiddersCounterField As Integer
        
        ''' <summary>
        ''' The highest bidder is a shared UserInfoStruct reference and is omitted from the XML when
        ''' Nothing.
        ''' </summary>
        Private itemHighestBidderField As UserInfoStruct
        
        Private itemCategoryIdField As Integer
        
        Private itemWatchersCounterField As Integer
        
        Private itemViewsCounterField As Integer
        
        Private itemNoteField As String
        
        ''' <summary>
        ''' The special, shop and payu info values are always-written Integers; this class gives
        ''' them no meaning and reads missing ones as 0.
        ''' </summary>
        Private itemSpecialInfoField As Integer
        
        Private itemShopInfoField As Integer
        
        Private itemProductInfoField As Long
        
        Private itemPayuInfoField As Integer
        
        ''' <summary>
        ''' A Nothing duration wrapper leaves itemDurationInfo out; set a DurationInfoStruct with
        ''' its flag True to send a duration type.
        ''' </summary>
        Private itemDurationInfoField As DurationInfoStruct
        
        Public Property itemId() As Long
            Get
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = value
            End Set
        End Property
        
        Public Property itemTitle() As String
            Get
                Return Me.itemTitleField
            End Get
            Set
                Me.itemTitleField = value
            End Set
        End Property
        
        Public Property itemThumbnailUrl() As String
            Get
                Return Me.itemThumbnailUrlField
            End Get
            Set
                Me.itemThumbnailUrlField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property itemPrice() As ItemPriceStruct()
            Get
                Return Me.itemPriceField
            End Get
            Set
                Me.itemPriceField = value
            End Set
        End Property
        
        Public Property itemStartQuantity() As Integer
            Get
                Return Me.itemStartQuantityField
            End Get
            Set
                Me.itemStartQuantityField = value
            End Set
        End Property
        
        Public Property itemSoldQuantity() As Integer
            Get
                Return Me.itemSoldQuantityField
            End Get
            Set
                Me.itemSoldQuantityField = value
            End Set
        End Property
        
        Public Property itemQuantityType() As Integer
            Get
                Return Me.itemQuantityTypeField
            End Get
            Set
                Me.itemQuantityTypeField = value
            End Set
        End Property
        
        Public Property itemStartTime() As Long
            Get
                Return Me.itemStartTimeField
            End Get
            Set
                Me.itemStartTimeField = value
            End Set
        End Property
        
        Public Property itemEndTime() As Long
            Get
                Return Me.itemEndTimeField
            End Get
            Set
                Me.itemEndTimeField = value
            End Set
        End Property
        
        Public Property itemEndTimeLeft() As String
            Get
                Return Me.itemEndTimeLeftField
            End Get
            Set
                Me.itemEndTimeLeftField = value
            End Set
        End Property
        
        Public Property itemBiddersCounter() As Integer
            Get
                Return Me.itemBiddersCounterField
            End Get
            Set
                Me.itemBiddersCounterField = value
            End Set
        End Property
        
        Public Property itemHighestBidder() As UserInfoStruct
            Get
                Return Me.itemHighestBidderField
            End Get
            Set
                Me.itemHighestBidderField = value
            End Set
        End Property
        
        Public Property itemCategoryId() As Integer
            Get
                Return Me.itemCategoryIdField
            End Get
            Set
                Me.itemCategoryIdField = value
            End Set
        End Property
        
        Public Property itemWatchersCounter() As Integer
            Get
                Return Me.itemWatchersCounterField
            End Get
            Set
                Me.itemWatchersCounterField = value
            End Set
        End Property
        
        Public Property itemViewsCounter() As Integer
            Get
                Return Me.itemViewsCounterField
            End Get
            Set
                Me.itemViewsCounterField = value
            End Set
        End Property
        
        Public Property itemNote() As String
            Get
                Return Me.itemNoteField
            End Get
            Set
                Me.itemNoteField = value
            End Set
        End Property
        
        Public Property itemSpecialInfo() As Integer
            Get
                Return Me.itemSpecialInfoField
            End Get
            Set
                Me.itemSpecialInfoField = value
            End Set
        End Property
        
        Public Property itemShopInfo() As Integer
            Get
                Return Me.itemShopInfoField
            End Get
            Set
                Me.itemShopInfoField = value
            End Set
        End Property
        
        Public Property itemProductInfo() As Long
            Get
                Return Me.itemProductInfoField
            End Get
            Set
                Me.itemProductInfoField = value
            End Set
        End Property
        
        Public Property itemPayuInfo() As Integer
            Get
                Return Me.itemPayuInfoField
            End Get
            Set
                Me.itemPayuInfoField = value
            End Set
        End Property
        
        Public Property itemDurationInfo() As DurationInfoStruct
            Get
                Return Me.itemDurationInfoField
            End Get
            Set
                Me.itemDurationInfoField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SellFilterOptionsStruct
        
        ''' <summary>
        ''' Compared with SoldFilterOptionsStruct, SellFilterOptionsStruct adds filterBids,
        ''' filterToEnd and filterFromStart and has no filterFromEnd; the shared filters keep the
        ''' same names and pairing rules.
        ''' </summary>
        Private filterFormatField As Integer
        
        Private filterFormatFieldSpecified As Boolean
        
        ''' <summary>
        ''' Optional filters are written in declaration order, so with format and bids both
        ''' specified the output has filterFormat before filterBids, whatever order the setters ran
        ''' in.
        ''' </summary>
        Private filterBidsField As Integer
        
        Private filterBidsFieldSpecified As Boolean
        
        ''' <summary>
        ''' filterToEnd and filterFromStart are separate optional Integers, each sent only when its
        ''' own Specified flag is True.
        ''' </summary>
        Private filterToEndField As Integer
        
        Private filterToEndFieldSpecified As Boolean
        
        Private filterFromStartField As Integer
        
        Private filterFromStartFieldSpecified As Boolean
        
        Private filterAutoListingField As Integer
        
        Private filterAutoListingFieldSpecified As Boolean
        
        ''' <summary>
        ''' The price filter is shared as a FilterPriceStruct reference; reusing one instance for a
        ''' sold filter and a listed filter means changing its bounds affects both.
        ''' </summary>
        Private filterPriceField As FilterPriceStruct
        
        Private filterDurationTypeField As Integer
        
        Private filterDurationTypeFieldSpecified As Boolean
        
        Public Property filterFormat() As Integer
            Get
                Return Me.filterFormatField
            End Get
            Set
                Me.filterFormatField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterFormatSpecified() As Boolean
            Get
                Return Me.filterFormatFieldSpecified
            End Get
            Set
                Me.filterFormatFieldSpecified = value
            End Set
        End Property
        
        Public Property filterBids() As Integer
            Get
                Return Me.filterBidsField
            End Get
            Set
                Me.filterBidsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterBidsSpecified() As Boolean
            Get
                Return Me.filterBidsFieldSpecified
            End Get
            Set
                Me.filterBidsFieldSpecified = value
            End Set
        End Property
        
        Public Property filterToEnd() As Integer
            Get
                Return Me.filterToEndField
            End Get
            Set
                Me.filterToEndField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterToEndSpecified() As Boolean
            Get
                Return Me.filterToEndFieldSpecified
            End Get
            Set
                Me.filterToEndFieldSpecified = value
            End Set
        End Property
        
        Public Property filterFromStart() As Integer
            Get
                Return Me.filterFromStartField
            End Get
            Set
                Me.filterFromStartField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterFromStartSpecified() As Boolean
            Get
                Return Me.filterFromStartFieldSpecified
            End Get
            Set
                Me.filterFromStartFieldSpecified = value
            End Set
        End Property
        
        Public Property filterAutoListing() As Integer
            Get
                Return Me.filterAutoListingField
            End Get
            Set
                Me.filterAutoListingField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterAutoListingSpecified() As Boolean
            Get
                Return Me.filterAutoListingFieldSpecified
            End Get
            Set
                Me.filterAutoListingFieldSpecified = value
            End Set
        End Property
        
        Public Property filterPrice() As FilterPriceStruct
            Get
                Return Me.filterPriceField
            End Get
            Set
                Me.filterPriceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' filterDurationType, like the other numeric filters, reads back with its flag True only
        ''' when the element was present in the XML.
        ''' </summary>
        Public Property filterDurationType() As Integer
            Get
                Return Me.filterDurationTypeField
            End Get
            Set
                Me.filterDurationTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore hides this flag from the XML; it is the last pairing in the class and follows
        ''' the same rule as every Specified property above.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterDurationTypeSpecified() As Boolean
            Get
                Return Me.filterDurationTypeFieldSpecified
            End Get
            Set
                Me.filterDurationTypeFieldSpecified = value
            End Set
        End Property
    End Class
    
End Namespace
