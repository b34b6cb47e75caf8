' Holds the XML data shapes exchanged with the Allegro web API, one class per complex type, all in
' the service's XML namespace. Each class is only private backing fields behind public read-write
' properties, with no validation, conversion or copying, so what a caller assigns is exactly what
' XmlSerializer writes and what it reads is stored as received. Several classes nest others:
' FiltersListType holds FilterValueType entries and a FilterRelationType, CategoriesListType holds
' tree and path arrays, and the item records hold price arrays and user references. Optional
' integers come with a companion Boolean flag that decides whether their element is written at
' all. Arrays travel as a wrapper element with repeated item children.
Namespace pl.allegro.webapi
    
    ''' <summary>
    ''' Flat record describing one listing. Since the class has no behaviour, its mapping to XML is
    ''' set entirely by the attributes: the XmlType namespace must match the namespace the service
    ''' uses for this type, or elements will not bind to these properties on read.
    ''' DebuggerStepThrough makes the debugger step over the accessors, and Serializable also allows
    ''' runtime serialization of instances.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class FutureItemStruct
        
        ''' <summary>
        ''' Backing fields are private, so XmlSerializer ignores them and works only through the
        ''' public properties. Each element name on the wire is the property name, matched
        ''' case-sensitively, so renaming a property changes the XML it reads and writes.
        ''' </summary>
        Private itemIdField As Long
        
        Private itemTitleField As String
        
        Private itemThumbnailUrlField As String
        
        ''' <summary>
        ''' The getter returns this same array reference and the setter stores whatever reference it
        ''' is given. A caller that changes an element after assigning the array therefore changes
        ''' what will be serialized.
        ''' </summary>
        Private itemPriceField() As ItemPriceStruct
        
        Private itemStartQuantityField As Integer
        
        Private itemQuantityTypeField As Integer
        
        ''' <summary>
        ''' Kept as a 64-bit integer and passed through unchanged; nothing in this class converts or
        ''' interprets it. It has no Specified companion, so it is always written, and it is written
        ''' as 0 when it was never set.
        ''' </summary>
        Private itemStartTimeField As Long
        
        Private itemCategoryIdField As Integer
        
        Private itemNoteField As String
        
        Private itemSpecialInfoField As Integer
        
        Private itemShopInfoField As Integer
        
        Private itemProductInfoField As Long
        
        Private itemPayuInfoField As Integer
        
        Private itemStatusField As Integer
        
        Public Property itemId() As Long
            Get
                Return Me.itemIdField
            End Get
            Set
                ' Setters store the value exactly as given, with no range or Nothing check, so any
                ' validation has to happen before assignment.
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
        ''' Serialized as an itemPrice wrapper element with one item child per array entry, in array
        ''' order. IsNullable False means a Nothing entry inside the array is skipped rather than
        ''' written as a nil element, and a Nothing array leaves out the wrapper altogether.
        ''' </summary>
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
        
        ''' <summary>
        ''' Integer codes such as this one have no Specified flag. On read an absent element leaves
        ''' the value at 0, which cannot be told apart from an explicit 0 sent by the service.
        ''' </summary>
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
        
        Public Property itemCategoryId() As Integer
            Get
                Return Me.itemCategoryIdField
            End Get
            Set
                Me.itemCategoryIdField = value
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
        
        ''' <summary>
        ''' Unlike the neighbouring info members this one is a Long, so it can hold values above
        ''' 2,147,483,647; storing such a value in an Integer would overflow.
        ''' </summary>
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
        
        ''' <summary>
        ''' itemStatus exists only in this class. BidItemStruct repeats most of the other members
        ''' with the same names and types, but the two share no base type, so moving data between
        ''' them has to be done member by member.
        ''' </summary>
        Public Property itemStatus() As Integer
            Get
                Return Me.itemStatusField
            End Get
            Set
                Me.itemStatusField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries a single optional filter setting. Because filterFormat is a value type and cannot be
    ''' Nothing, the separate Boolean is what tells the serializer whether the element exists.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class FutureFilterOptionsStruct
        
        Private filterFormatField As Integer
        
        ''' <summary>
        ''' Follows XmlSerializer's Specified naming rule: when False the filterFormat element is
        ''' left out on write, and on read the serializer sets it True when the element was present.
        ''' Assigning filterFormat does not set this flag.
        ''' </summary>
        Private filterFormatFieldSpecified As Boolean
        
        ''' <summary>
        ''' Worked case: filterFormat = 1 with filterFormatSpecified left False produces no
        ''' filterFormat element at all; setting the flag True makes the output contain filterFormat
        ''' with the value 1.
        ''' </summary>
        Public Property filterFormat() As Integer
            Get
                Return Me.filterFormatField
            End Get
            Set
                Me.filterFormatField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; without it the serializer would also
        ''' emit a filterFormatSpecified element.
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
    End Class
    
    ''' <summary>
    ''' Two optional text members. A Nothing string is omitted from the XML, while an empty string
    ''' is written as an empty element, so the receiver can distinguish the two.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class RelatedPersonsStruct
        
        ''' <summary>
        ''' Both members are independent; setting one does not require the other.
        ''' </summary>
        Private spouseFirstNameField As String
        
        Private spouseLastNameField As String
        
        Public Property spouseFirstName() As String
            Get
                Return Me.spouseFirstNameField
            End Get
            Set
                Me.spouseFirstNameField = value
            End Set
        End Property
        
        Public Property spouseLastName() As String
            Get
                Return Me.spouseLastNameField
            End Get
            Set
                Me.spouseLastNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Licence record made of text fields plus two Integer ids. The date members are Strings, so no
    ''' parsing or format check happens here: assigned text is sent exactly as given and received
    ''' text is stored as read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class AlcoholDataStruct
        
        ''' <summary>
        ''' Because the dates are text, comparing or sorting them needs parsing by the caller;
        ''' string comparison here would be purely by characters.
        ''' </summary>
        Private alcoholOpeningDateField As String
        
        Private alcoholExpirationDateField As String
        
        Private alcoholShopNameField As String
        
        Private alcoholShopAddressField As String
        
        Private alcoholShopPostcodeField As String
        
        Private alcoholShopCityField As String
        
        Private alcoholShopCommuneField As String
        
        ''' <summary>
        ''' The country and state ids are plain Integers with no Specified flag, so both are always
        ''' written, as 0 when unset; leaving them unassigned still sends a value.
        ''' </summary>
        Private alcoholShopCountryIdField As Integer
        
        Private alcoholShopStateIdField As Integer
        
        Private alcoholPermitNumberField As String
        
        Private alcoholPermitAuthorityField As String
        
        Private alcoholPermitInfoField As String
        
        Public Property alcoholOpeningDate() As String
            Get
                Return Me.alcoholOpeningDateField
            End Get
            Set
                Me.alcoholOpeningDateField = value
            End Set
        End Property
        
        Public Property alcoholExpirationDate() As String
            Get
                Return Me.alcoholExpirationDateField
            End Get
            Set
                Me.alcoholExpirationDateField = value
            End Set
        End Property
        
        Public Property alcoholShopName() As String
            Get
                Return Me.alcoholShopNameField
            End Get
            Set
                Me.alcoholShopNameField = value
            End Set
        End Property
        
        Public Property alcoholShopAddress() As String
            Get
                Return Me.alcoholShopAddressField
            End Get
            Set
                Me.alcoholShopAddressField = value
            End Set
        End Property
        
        Public Property alcoholShopPostcode() As String
            Get
                Return Me.alcoholShopPostcodeField
            End Get
            Set
                Me.alcoholShopPostcodeField = value
            End Set
        End Property
        
        Public Property alcoholShopCity() As String
            Get
                Return Me.alcoholShopCityField
            End Get
            Set
                Me.alcoholShopCityField = value
            End Set
        End Property
        
        Public Property alcoholShopCommune() As String
            Get
                Return Me.alcoholShopCommuneField
            End Get
            Set
                Me.alcoholShopCommuneField = value
            End Set
        End Property
        
        Public Property alcoholShopCountryId() As Integer
            Get
                Return Me.alcoholShopCountryIdField
            End Get
            Set
                Me.alcoholShopCountryIdField = value
            End Set
        End Property
        
        Public Property alcoholShopStateId() As Integer
            Get
                Return Me.alcoholShopStateIdField
            End Get
            Set
                Me.alcoholShopStateIdField = value
            End Set
        End Property
        
        Public Property alcoholPermitNumber() As String
            Get
                Return Me.alcoholPermitNumberField
            End Get
            Set
                Me.alcoholPermitNumberField = value
            End Set
        End Property
        
        Public Property alcoholPermitAuthority() As String
            Get
                Return Me.alcoholPermitAuthorityField
            End Get
            Set
                Me.alcoholPermitAuthorityField = value
            End Set
        End Property
        
        Public Property alcoholPermitInfo() As String
            Get
                Return Me.alcoholPermitInfoField
            End Get
            Set
                Me.alcoholPermitInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as AlcoholDataStruct except that it adds a pharmacist name and has no permit
    ''' authority member. The two classes share no base type, so code that handles both has to treat
    ''' them separately.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PharmacyDataStruct
        
        Private pharmacyOpeningDateField As String
        
        Private pharmacyExpirationDateField As String
        
        Private pharmacyNameField As String
        
        ''' <summary>
        ''' One string for the whole name; nothing here splits, trims or checks it.
        ''' </summary>
        Private pharmacyPharmacistFullNameField As String
        
        Private pharmacyAddressField As String
        
        Private pharmacyPostcodeField As String
        
        Private pharmacyCityField As String
        
        Private pharmacyCommuneField As String
        
        ''' <summary>
        ''' After deserialization this stays 0 when the element is missing, just as in the alcohol
        ''' record.
        ''' </summary>
        Private pharmacyCountryIdField As Integer
        
        Private pharmacyStateIdField As Integer
        
        Private pharmacyPermitNumberField As String
        
        Private pharmacyPermitInfoField As String
        
        Public Property pharmacyOpeningDate() As String
            Get
                Return Me.pharmacyOpeningDateField
            End Get
            Set
                Me.pharmacyOpeningDateField = value
            End Set
        End Property
        
        Public Property pharmacyExpirationDate() As String
            Get
                Return Me.pharmacyExpirationDateField
            End Get
            Set
                Me.pharmacyExpirationDateField = value
            End Set
        End Property
        
        Public Property pharmacyName() As String
            Get
                Return Me.pharmacyNameField
            End Get
            Set
                Me.pharmacyNameField = value
            End Set
        End Property
        
        Public Property pharmacyPharmacistFullName() As String
            Get
                Return Me.pharmacyPharmacistFullNameField
            End Get
            Set
                Me.pharmacyPharmacistFullNameField = value
            End Set
        End Property
        
        Public Property pharmacyAddress() As String
            Get
                Return Me.pharmacyAddressField
            End Get
            Set
                Me.pharmacyAddressField = value
            End Set
        End Property
        
        Public Property pharmacyPostcode() As String
            Get
                Return Me.pharmacyPostcodeField
            End Get
            Set
                Me.pharmacyPostcodeField = value
            End Set
        End Property
        
        Public Property pharmacyCity() As String
            Get
                Return Me.pharmacyCityField
            End Get
            Set
                Me.pharmacyCityField = value
            End Set
        End Property
        
        Public Property pharmacyCommune() As String
            Get
                Return Me.pharmacyCommuneField
            End Get
            Set
                Me.pharmacyCommuneField = value
            End Set
        End Property
        
        Public Property pharmacyCountryId() As Integer
            Get
                Return Me.pharmacyCountryIdField
            End Get
            Set
                Me.pharmacyCountryIdField = value
            End Set
        End Property
        
        Public Property pharmacyStateId() As Integer
            Get
                Return Me.pharmacyStateIdField
            End Get
            Set
                Me.pharmacyStateIdField = value
            End Set
        End Property
        
        Public Property pharmacyPermitNumber() As String
            Get
                Return Me.pharmacyPermitNumberField
            End Get
            Set
                Me.pharmacyPermitNumberField = value
            End Set
        End Property
        
        Public Property pharmacyPermitInfo() As String
            Get
                Return Me.pharmacyPermitInfoField
            End Get
            Set
                Me.pharmacyPermitInfoField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' All five members are Strings, including identifiers that look numeric. Keeping them as text
    ''' preserves leading zeros and any separators: a value such as 0123 survives a round trip
    ''' unchanged, where an Integer would turn it into 123.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class CompanyExtraDataStruct
        
        ''' <summary>
        ''' No fixed list of allowed values is enforced; any text assigned is sent.
        ''' </summary>
        Private companyTypeField As String
        
        ''' <summary>
        ''' Same element name and type as InvoiceDataStruct.companyNip, but the classes are separate
        ''' types and share nothing at run time.
        ''' </summary>
        Private companyNipField As String
        
        Private companyRegonField As String
        
        Private companyKrsField As String
        
        Private companyActivitySortField As String
        
        Public Property companyType() As String
            Get
                Return Me.companyTypeField
            End Get
            Set
                Me.companyTypeField = value
            End Set
        End Property
        
        Public Property companyNip() As String
            Get
                Return Me.companyNipField
            End Get
            Set
                Me.companyNipField = value
            End Set
        End Property
        
        Public Property companyRegon() As String
            Get
                Return Me.companyRegonField
            End Get
            Set
                Me.companyRegonField = value
            End Set
        End Property
        
        Public Property companyKrs() As String
            Get
                Return Me.companyKrsField
            End Get
            Set
                Me.companyKrsField = value
            End Set
        End Property
        
        Public Property companyActivitySort() As String
            Get
                Return Me.companyActivitySortField
            End Get
            Set
                Me.companyActivitySortField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Minimal invoice record of two strings; either may be Nothing, in which case its element is
    ''' omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class InvoiceDataStruct
        
        ''' <summary>
        ''' The name is free text; XmlSerializer escapes characters such as &amp; and &lt; when
        ''' writing, so callers assign raw text.
        ''' </summary>
        Private companyNameField As String
        
        Private companyNipField As String
        
        Public Property companyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set
                Me.companyNameField = value
            End Set
        End Property
        
        Public Property companyNip() As String
            Get
                Return Me.companyNipField
            End Get
            Set
                Me.companyNipField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Listing record with bidding details. It reuses the price array type and adds two nested
    ''' UserInfoStruct references, one for the seller and one for the highest bidder.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class BidItemStruct
        
        Private itemIdField As Long
        
        Private itemTitleField As String
        
        Private itemThumbnailUrlField As String
        
        Private itemPriceField() As ItemPriceStruct
        
        ''' <summary>
        ''' The bid quantity and the left quantity are independent Integers; nothing here ties one
        ''' to the other, so any relation between them has to be kept by whoever fills them.
        ''' </summary>
        Private itemBidQuantityField As Integer
        
        Private itemLeftQuantityField As Integer
        
        Private itemQuantityTypeField As Integer
        
        ''' <summary>
        ''' The end moment travels in two forms side by side, this Long and the itemEndTimeLeft
        ''' String. Nothing here keeps them consistent; each is written exactly as last assigned.
        ''' </summary>
        Private itemEndTimeField As Long
        
        Private itemEndTimeLeftField As String
        
        ''' <summary>
        ''' Nested object reference. Left Nothing it is omitted from the output, and on read it is
        ''' created only when its element appears, so callers must check for Nothing before reading
        ''' its members.
        ''' </summary>
        Private itemSellerField As UserInfoStruct
        
        Private itemBiddersCounterField As Integer
        
        ''' <summary>
        ''' Same rule as itemSeller: Nothing when the response has no element for it.
        ''' </summary>
        Private itemHighestBidderField As UserInfoStruct
        
        Private itemCategoryIdField As Integer
        
        Private itemViewsCounterField As Integer
        
        Private itemNoteField As String
        
        Private itemSpecialInfoField As Integer
        
        Private itemShopInfoField As Integer
        
        ''' <summary>
        ''' Long, unlike the Integer info members around it, matching the same member in
        ''' FutureItemStruct.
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
        
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property itemPrice() As ItemPriceStruct()
            Get
                Return Me.itemPriceField
            End Get
            Set
                Me.itemPriceField = value
            End Set
        End Property
        
        Public Property itemBidQuantity() As Integer
            Get
                Return Me.itemBidQuantityField
            End Get
            Set
                Me.itemBidQuantityField = value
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
    
    ''' <summary>
    ''' Two independently optional integers, each with its own flag, so four outputs are possible:
    ''' neither element, type only, order only, or both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class SortOptionsStruct
        
        Private sortTypeField As Integer
        
        ''' <summary>
        ''' Worked case: sortType = 2 with sortTypeSpecified = True, and sortOrder = 1 with
        ''' sortOrderSpecified = False, writes only the sortType element; the 1 stays in memory but
        ''' never reaches the XML.
        ''' </summary>
        Private sortTypeFieldSpecified As Boolean
        
        Private sortOrderField As Integer
        
        Private sortOrderFieldSpecified As Boolean
        
        ''' <summary>
        ''' Reading a value whose flag is False returns whatever was last assigned, or 0, not a
        ''' value the service sent.
        ''' </summary>
        Public Property sortType() As Integer
            Get
                Return Me.sortTypeField
            End Get
            Set
                Me.sortTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Not serialized as a member of its own; consulted only to decide whether sortType is
        ''' emitted.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property sortTypeSpecified() As Boolean
            Get
                Return Me.sortTypeFieldSpecified
            End Get
            Set
                Me.sortTypeFieldSpecified = value
            End Set
        End Property
        
        Public Property sortOrder() As Integer
            Get
                Return Me.sortOrderField
            End Get
            Set
                Me.sortOrderField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property sortOrderSpecified() As Boolean
            Get
                Return Me.sortOrderFieldSpecified
            End Get
            Set
                Me.sortOrderFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs an Integer type code with a nested address record.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class AddressInfoStruct
        
        ''' <summary>
        ''' No Specified flag, so the code is always sent, as 0 when unset.
        ''' </summary>
        Private addressTypeField As Integer
        
        ''' <summary>
        ''' Nothing leaves the nested element out entirely; the type code is still written.
        ''' </summary>
        Private addressUserDataField As AddressUserDataStruct
        
        Public Property addressType() As Integer
            Get
                Return Me.addressTypeField
            End Get
            Set
                Me.addressTypeField = value
            End Set
        End Property
        
        Public Property addressUserData() As AddressUserDataStruct
            Get
                Return Me.addressUserDataField
            End Get
            Set
                Me.addressUserDataField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Message record of a sender id and free text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class MessageToBuyerStruct
        
        Private messageSellerIdField As Integer
        
        ''' <summary>
        ''' XmlSerializer escapes the text when writing, so callers must assign raw text: assigning
        ''' an already escaped &amp;amp; would be sent as &amp;amp;amp;.
        ''' </summary>
        Private messageContentField As String
        
        Public Property messageSellerId() As Integer
            Get
                Return Me.messageSellerIdField
            End Get
            Set
                Me.messageSellerIdField = value
            End Set
        End Property
        
        Public Property messageContent() As String
            Get
                Return Me.messageContentField
            End Get
            Set
                Me.messageContentField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Three string arrays grouping filter ids under the relation kind named by each property.
    ''' Worked case: relationAnd = {"a", "b"} with the other two left Nothing writes a relationAnd
    ''' element holding two item elements and no relationOr or relationExclude element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class FilterRelationType
        
        ''' <summary>
        ''' Arrays have a fixed size and the properties offer no list operations; to add an id,
        ''' build a new array and assign it.
        ''' </summary>
        Private relationAndField() As String
        
        Private relationOrField() As String
        
        Private relationExcludeField() As String
        
        ''' <summary>
        ''' The same wrapper-and-item rule applies to all three arrays; a Nothing entry inside any
        ''' of them is dropped rather than written as nil.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property relationAnd() As String()
            Get
                Return Me.relationAndField
            End Get
            Set
                Me.relationAndField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property relationOr() As String()
            Get
                Return Me.relationOrField
            End Get
            Set
                Me.relationOrField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property relationExclude() As String()
            Get
                Return Me.relationExcludeField
            End Get
            Set
                Me.relationExcludeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One selectable value of a filter, with an optional count.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class FilterValueType
        
        Private filterValueIdField As String
        
        Private filterValueNameField As String
        
        Private filterValueCountField As Integer
        
        ''' <summary>
        ''' Only the count needs a Specified flag: the two strings signal absence by being Nothing,
        ''' but an Integer cannot. After reading, a False flag means the count element was missing
        ''' and the 0 in filterValueCount carries no information.
        ''' </summary>
        Private filterValueCountFieldSpecified As Boolean
        
        Public Property filterValueId() As String
            Get
                Return Me.filterValueIdField
            End Get
            Set
                Me.filterValueIdField = value
            End Set
        End Property
        
        Public Property filterValueName() As String
            Get
                Return Me.filterValueNameField
            End Get
            Set
                Me.filterValueNameField = value
            End Set
        End Property
        
        Public Property filterValueCount() As Integer
            Get
                Return Me.filterValueCountField
            End Get
            Set
                Me.filterValueCountField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set True by hand when building a request whose count should be sent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterValueCountSpecified() As Boolean
            Get
                Return Me.filterValueCountFieldSpecified
            End Get
            Set
                Me.filterValueCountFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes one filter as string and flag headers, its list of values and an optional relation
    ''' block; it is the outermost of the three filter classes and nests the other two.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class FiltersListType
        
        Private filterIdField As String
        
        Private filterNameField As String
        
        Private filterTypeField As String
        
        Private filterControlTypeField As String
        
        Private filterDataTypeField As String
        
        ''' <summary>
        ''' Boolean without a Specified flag: always written, and read as False when absent, so a
        ''' missing element and an explicit false look the same.
        ''' </summary>
        Private filterIsRangeField As Boolean
        
        Private filterArraySizeField As Integer
        
        ''' <summary>
        ''' Same Specified rule as elsewhere: filterArraySize is written only when this flag is
        ''' True.
        ''' </summary>
        Private filterArraySizeFieldSpecified As Boolean
        
        Private filterValuesField() As FilterValueType
        
        Private filterRelationsField As FilterRelationType
        
        Public Property filterId() As String
            Get
                Return Me.filterIdField
            End Get
            Set
                Me.filterIdField = value
            End Set
        End Property
        
        Public Property filterName() As String
            Get
                Return Me.filterNameField
            End Get
            Set
                Me.filterNameField = value
            End Set
        End Property
        
        Public Property filterType() As String
            Get
                Return Me.filterTypeField
            End Get
            Set
                Me.filterTypeField = value
            End Set
        End Property
        
        Public Property filterControlType() As String
            Get
                Return Me.filterControlTypeField
            End Get
            Set
                Me.filterControlTypeField = value
            End Set
        End Property
        
        Public Property filterDataType() As String
            Get
                Return Me.filterDataTypeField
            End Get
            Set
                Me.filterDataTypeField = value
            End Set
        End Property
        
        Public Property filterIsRange() As Boolean
            Get
                Return Me.filterIsRangeField
            End Get
            Set
                Me.filterIsRangeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nothing links this number to the length of filterValues; an array of 5 entries with
        ''' filterArraySize 3 is written exactly as is.
        ''' </summary>
        Public Property filterArraySize() As Integer
            Get
                Return Me.filterArraySizeField
            End Get
            Set
                Me.filterArraySizeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterArraySizeSpecified() As Boolean
            Get
                Return Me.filterArraySizeFieldSpecified
            End Get
            Set
                Me.filterArraySizeFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each FilterValueType becomes an item element inside a filterValues wrapper, in array
        ''' order.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property filterValues() As FilterValueType()
            Get
                Return Me.filterValuesField
            End Get
            Set
                Me.filterValuesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A single nested object rather than an array, so it has no item wrapper; Nothing omits
        ''' it.
        ''' </summary>
        Public Property filterRelations() As FilterRelationType
            Get
                Return Me.filterRelationsField
            End Get
            Set
                Me.filterRelationsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Category entry with id, name and parent id; CategoriesListType carries an array of these
    ''' next to its tree array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class CategoryPathType
        
        Private categoryIdField As Integer
        
        Private categoryNameField As String
        
        ''' <summary>
        ''' Plain Integer that is always written; what a particular parent id value means is not
        ''' defined in this class.
        ''' </summary>
        Private categoryParentIdField As Integer
        
        Public Property categoryId() As Integer
            Get
                Return Me.categoryIdField
            End Get
            Set
                Me.categoryIdField = value
            End Set
        End Property
        
        Public Property categoryName() As String
            Get
                Return Me.categoryNameField
            End Get
            Set
                Me.categoryNameField = value
            End Set
        End Property
        
        Public Property categoryParentId() As Integer
            Get
                Return Me.categoryParentIdField
            End Get
            Set
                Me.categoryParentIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same members as CategoryPathType plus an item count. The classes are unrelated types, so an
    ''' entry from one array cannot be placed in the other without copying fields.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class CategoryTreeType
        
        Private categoryIdField As Integer
        
        Private categoryNameField As String
        
        Private categoryParentIdField As Integer
        
        ''' <summary>
        ''' Integer, so counts above 2,147,483,647 cannot be held; read as 0 when absent.
        ''' </summary>
        Private categoryItemsCountField As Integer
        
        Public Property categoryId() As Integer
            Get
                Return Me.categoryIdField
            End Get
            Set
                Me.categoryIdField = value
            End Set
        End Property
        
        Public Property categoryName() As String
            Get
                Return Me.categoryNameField
            End Get
            Set
                Me.categoryNameField = value
            End Set
        End Property
        
        Public Property categoryParentId() As Integer
            Get
                Return Me.categoryParentIdField
            End Get
            Set
                Me.categoryParentIdField = value
            End Set
        End Property
        
        Public Property categoryItemsCount() As Integer
            Get
                Return Me.categoryItemsCountField
            End Get
            Set
                Me.categoryItemsCountField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds two independent arrays; nothing here requires them to have the same length or to refer
    ''' to one another.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class CategoriesListType
        
        ''' <summary>
        ''' Getters return the stored arrays themselves, so changes through one reference are seen
        ''' by every holder.
        ''' </summary>
        Private categoriesTreeField() As CategoryTreeType
        
        Private categoriesPathField() As CategoryPathType
        
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property categoriesTree() As CategoryTreeType()
            Get
                Return Me.categoriesTreeField
            End Get
            Set
                Me.categoriesTreeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property categoriesPath() As CategoryPathType()
            Get
                Return Me.categoriesPathField
            End Get
            Set
                Me.categoriesPathField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Both ids are Strings, so they are sent and compared as text; an id such as 0042 keeps its
    ''' leading zeros.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class AdvertInfoType
        
        ''' <summary>
        ''' Either id may be Nothing, in which case its element is left out.
        ''' </summary>
        Private serviceIdField As String
        
        Private advertIdField As String
        
        Public Property serviceId() As String
            Get
                Return Me.serviceIdField
            End Get
            Set
                Me.serviceIdField = value
            End Set
        End Property
        
        Public Property advertId() As String
            Get
                Return Me.advertIdField
            End Get
            Set
                Me.advertIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One named parameter that may carry several values, a unit and a range flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ParameterInfoType
        
        Private parameterNameField As String
        
        ''' <summary>
        ''' Array of values written as item children; a Nothing entry is skipped, so the XML can
        ''' hold fewer items than the array has slots.
        ''' </summary>
        Private parameterValueField() As String
        
        Private parameterUnitField As String
        
        ''' <summary>
        ''' Independent Boolean; nothing here checks it against the number of entries in
        ''' parameterValue.
        ''' </summary>
        Private parameterIsRangeField As Boolean
        
        Public Property parameterName() As String
            Get
                Return Me.parameterNameField
            End Get
            Set
                Me.parameterNameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property parameterValue() As String()
            Get
                Return Me.parameterValueField
            End Get
            Set
                Me.parameterValueField = value
            End Set
        End Property
        
        Public Property parameterUnit() As String
            Get
                Return Me.parameterUnitField
            End Get
            Set
                Me.parameterUnitField = value
            End Set
        End Property
        
        Public Property parameterIsRange() As Boolean
            Get
                Return Me.parameterIsRangeField
            End Get
            Set
                Me.parameterIsRangeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Photo reference made of free text and one flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PhotoInfoType
        
        ''' <summary>
        ''' Free text, not an enumeration, so any string assigned is sent.
        ''' </summary>
        Private photoSizeField As String
        
        Private photoUrlField As String
        
        ''' <summary>
        ''' Plain Boolean; nothing here ensures that only one photo in a set has it True.
        ''' </summary>
        Private photoIsMainField As Boolean
        
        Public Property photoSize() As String
            Get
                Return Me.photoSizeField
            End Get
            Set
                Me.photoSizeField = value
            End Set
        End Property
        
        Public Property photoUrl() As String
            Get
                Return Me.photoUrlField
            End Get
            Set
                Me.photoUrlField = value
            End Set
        End Property
        
        Public Property photoIsMain() As Boolean
            Get
                Return Me.photoIsMainField
            End Get
            Set
                Me.photoIsMainField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Typed price entry of a text label and a numeric value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PriceInfoType
        
        Private priceTypeField As String
        
        ''' <summary>
        ''' Single keeps only about seven significant digits, so 1234567.89 is held as 1234567.875,
        ''' the nearest Single, and the cents are lost before anything is written.
        ''' </summary>
        Private priceValueField As Single
        
        Public Property priceType() As String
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
    
    ''' <summary>
    ''' User summary in which every member but userLogin is a value type, so a fresh instance
    ''' serializes with 0 for each number.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class UserInfoType
        
        ''' <summary>
        ''' Integer id, always written, as 0 when unset.
        ''' </summary>
        Private userIdField As Integer
        
        Private userLoginField As String
        
        Private userRatingField As Integer
        
        Private userIconsField As Integer
        
        ''' <summary>
        ''' The element name is exactly countryId, without the user prefix the other members carry,
        ''' because property names are used as element names.
        ''' </summary>
        Private countryIdField As Integer
        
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
        
        Public Property countryId() As Integer
            Get
                Return Me.countryIdField
            End Get
            Set
                Me.countryIdField = value
            End Set
        End Property
    End Class
    
End Namespace
