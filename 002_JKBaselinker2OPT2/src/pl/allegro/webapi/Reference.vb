' Each class is a plain data holder that mirrors a complex type of a SOAP web service, with
' private backing fields exposed through public get/set properties. The XmlSerializer reads and
' writes those properties in the XML namespace named by each type's XmlType attribute. No member
' validates, converts or computes anything, so every rule about ranges, formats or meaning sits
' with the service and the calling code. Several types nest: RelatedItemsShipmentDataStruct lists
' SellerShipmentDataStruct entries, each holding a SellerPaymentInfoStruct and arrays of
' ShipmentPaymentInfoStruct. SellRatingInfoStruct, SellFormFieldsForCategoryStruct,
' RelatedItemsStruct and ShipmentDataStruct likewise wrap the types they carry. Every array is
' written as repeated "item" child elements, and two optional numbers have paired Specified flags
' that decide whether they are sent at all.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace pl.allegro.webapi
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class MyContactList
        
        ''' <summary>
        ''' The Serializable attribute makes runtime serialization copy these private fields
        ''' directly, while XML serialization goes only through the public properties. Extra members
        ''' belong in a separate Partial Class declaration, because the GeneratedCode attribute
        ''' marks this type as tool output that regeneration rewrites.
        ''' </summary>
        Private contactUserIdField As Integer
        
        ''' <summary>
        ''' String fields stay Nothing until assigned or filled from a response that contains the
        ''' element, so code that calls methods on them must allow for Nothing when the service
        ''' omits a value.
        ''' </summary>
        Private contactNickField As String
        
        Private contactFirstNameField As String
        
        Private contactLastNameField As String
        
        Private contactCompanyField As String
        
        Private contactEmailField As String
        
        Private contactStreetField As String
        
        Private contactPostcodeField As String
        
        Private contactCityField As String
        
        Private contactCountryField As String
        
        Private contactPhoneField As String
        
        Private contactPhone2Field As String
        
        ''' <summary>
        ''' The rating is held as text, not as a number; arithmetic or sorting by rating needs an
        ''' explicit parse in the caller, and Integer.Parse throws FormatException on text that is
        ''' not a whole number.
        ''' </summary>
        Private contactRatingField As String
        
        ''' <summary>
        ''' The blocked state is a String rather than a Boolean, so whatever text the service sends
        ''' is kept as is and no mapping to True or False happens here.
        ''' </summary>
        Private contactBlockedField As String
        
        '''<remarks/>
        Public Property contactUserId() As Integer
            Get
                ' Getters return the stored field unchanged, with no trimming, defaulting or
                ' validation, and the DebuggerStepThrough attribute makes the debugger step over
                ' them.
                Return Me.contactUserIdField
            End Get
            Set
                ' Setters accept any value, Nothing included, and the serializer later writes
                ' exactly what was set, so any check on input belongs in the caller.
                Me.contactUserIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property contactNick() As String
            Get
                Return Me.contactNickField
            End Get
            Set
                Me.contactNickField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property contactFirstName() As String
            Get
                Return Me.contactFirstNameField
            End Get
            Set
                Me.contactFirstNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property contactLastName() As String
            Get
                Return Me.contactLastNameField
            End Get
            Set
                Me.contactLastNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property contactCompany() As String
            Get
                Return Me.contactCompanyField
            End Get
            Set
                Me.contactCompanyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property contactEmail() As String
            Get
                Return Me.contactEmailField
            End Get
            Set
                Me.contactEmailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property contactStreet() As String
            Get
                Return Me.contactStreetField
            End Get
            Set
                Me.contactStreetField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property contactPostcode() As String
            Get
                Return Me.contactPostcodeField
            End Get
            Set
                Me.contactPostcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property contactCity() As String
            Get
                Return Me.contactCityField
            End Get
            Set
                Me.contactCityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property contactCountry() As String
            Get
                Return Me.contactCountryField
            End Get
            Set
                Me.contactCountryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property contactPhone() As String
            Get
                Return Me.contactPhoneField
            End Get
            Set
                Me.contactPhoneField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property contactPhone2() As String
            Get
                Return Me.contactPhone2Field
            End Get
            Set
                Me.contactPhone2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property contactRating() As String
            Get
                Return Me.contactRatingField
            End Get
            Set
                Me.contactRatingField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property contactBlocked() As String
            Get
                Return Me.contactBlockedField
            End Get
            Set
                Me.contactBlockedField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class ItemBilling
        
        ''' <summary>
        ''' biName and biValue form a name/value pair of plain strings; a money amount carried in
        ''' biValue is neither parsed nor rounded by this type.
        ''' </summary>
        Private biNameField As String
        
        ''' <summary>
        ''' Because biValue is text, summing billing entries means parsing each value with a fixed
        ''' culture. "1,50" and "1.50" parse differently under different current cultures.
        ''' </summary>
        Private biValueField As String
        
        '''<remarks/>
        Public Property biName() As String
            Get
                Return Me.biNameField
            End Get
            Set
                Me.biNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property biValue() As String
            Get
                Return Me.biValueField
            End Get
            Set
                Me.biValueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class MyAccountStruct2
        
        ''' <summary>
        ''' The account data arrives as a flat array of strings, and this type gives its entries no
        ''' further structure; any meaning of individual entries is worked out by the code that
        ''' reads them.
        ''' </summary>
        Private myAccountArrayField() As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property myAccountArray() As String()
            Get
                ' The getter hands back the array reference itself, not a copy, so changing an
                ' element through it also changes this object's contents.
                Return Me.myAccountArrayField
            End Get
            Set
                ' With IsNullable set to false on the item attribute, an entry that is Nothing
                ' inside the array is not written as an xsi:nil item element.
                Me.myAccountArrayField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class WaitFeedbackStruct
        
        ''' <summary>
        ''' feItemId is a Long while feToUserId is an Integer: an id such as 3000000000 fits here
        ''' but would raise OverflowException if copied into the user id with CInt.
        ''' </summary>
        Private feItemIdField As Long
        
        Private feItemNameField As String
        
        Private feToUserIdField As Integer
        
        ''' <summary>
        ''' feOp holds a raw integer code with no named constants attached, so any test against
        ''' particular values is written by the callers.
        ''' </summary>
        Private feOpField As Integer
        
        ''' <summary>
        ''' The answer comment type is kept as text; the type does not restrict which strings are
        ''' accepted.
        ''' </summary>
        Private feAnsCommentTypeField As String
        
        ''' <summary>
        ''' fePossibilityToAdd is an Integer, not a Boolean, so the raw number the service returns
        ''' is preserved as is.
        ''' </summary>
        Private fePossibilityToAddField As Integer
        
        '''<remarks/>
        Public Property feItemId() As Long
            Get
                ' A missing element in a response leaves this Long at 0, which cannot be told
                ' apart from a real id of 0.
                Return Me.feItemIdField
            End Get
            Set
                Me.feItemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property feItemName() As String
            Get
                Return Me.feItemNameField
            End Get
            Set
                Me.feItemNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property feToUserId() As Integer
            Get
                Return Me.feToUserIdField
            End Get
            Set
                Me.feToUserIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property feOp() As Integer
            Get
                Return Me.feOpField
            End Get
            Set
                Me.feOpField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property feAnsCommentType() As String
            Get
                Return Me.feAnsCommentTypeField
            End Get
            Set
                Me.feAnsCommentTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property fePossibilityToAdd() As Integer
            Get
                Return Me.fePossibilityToAddField
            End Get
            Set
                Me.fePossibilityToAddField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class StateInfoStruct
        
        ''' <summary>
        ''' A simple id/name pair; nothing here checks that ids are unique across a returned list,
        ''' so lookups built from it must handle duplicates.
        ''' </summary>
        Private stateIdField As Integer
        
        Private stateNameField As String
        
        '''<remarks/>
        Public Property stateId() As Integer
            Get
                Return Me.stateIdField
            End Get
            Set
                Me.stateIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property stateName() As String
            Get
                Return Me.stateNameField
            End Get
            Set
                Me.stateNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SiteJournalInfo
        
        ''' <summary>
        ''' itemsNumber is a count, and lastItemDate is a raw Long; no conversion to a Date happens
        ''' here, so callers must apply the service's own time base themselves.
        ''' </summary>
        Private itemsNumberField As Integer
        
        Private lastItemDateField As Long
        
        '''<remarks/>
        Public Property itemsNumber() As Integer
            Get
                ' Returns 0 both when the service reported zero items and when the element was
                ' missing, because Integer fields have no Specified flag here.
                Return Me.itemsNumberField
            End Get
            Set
                Me.itemsNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property lastItemDate() As Long
            Get
                Return Me.lastItemDateField
            End Get
            Set
                Me.lastItemDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SiteJournalDealsInfoStruct
        
        ''' <summary>
        ''' dealEventsCount and dealLastEventTime are stored as raw numbers, like the journal info
        ''' above; the Long time value is never converted within this type.
        ''' </summary>
        Private dealEventsCountField As Integer
        
        Private dealLastEventTimeField As Long
        
        '''<remarks/>
        Public Property dealEventsCount() As Integer
            Get
                Return Me.dealEventsCountField
            End Get
            Set
                Me.dealEventsCountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dealLastEventTime() As Long
            Get
                Return Me.dealLastEventTimeField
            End Get
            Set
                Me.dealLastEventTimeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SiteJournalDealsStruct
        
        ''' <summary>
        ''' dealEventId is a Long, so comparing or sorting event ids needs no narrowing conversion;
        ''' storing one in an Integer variable would overflow above 2147483647.
        ''' </summary>
        Private dealEventIdField As Long
        
        ''' <summary>
        ''' The deal event type is a raw integer with no enumeration defined, so branching on it
        ''' relies on values chosen outside this type.
        ''' </summary>
        Private dealEventTypeField As Integer
        
        ''' <summary>
        ''' The event time stays a Long, and nothing converts or range-checks it here.
        ''' </summary>
        Private dealEventTimeField As Long
        
        Private dealIdField As Long
        
        Private dealTransactionIdField As Long
        
        ''' <summary>
        ''' dealSellerId and dealBuyerId are Integer while dealItemId, dealId and dealTransactionId
        ''' are Long. CInt on a Long id such as 3000000000 throws OverflowException, so keep ids in
        ''' Long variables when mixing them.
        ''' </summary>
        Private dealSellerIdField As Integer
        
        Private dealItemIdField As Long
        
        Private dealBuyerIdField As Integer
        
        ''' <summary>
        ''' The quantity is an Integer with no lower bound enforced; zero or negative values pass
        ''' through unchanged.
        ''' </summary>
        Private dealQuantityField As Integer
        
        '''<remarks/>
        Public Property dealEventId() As Long
            Get
                Return Me.dealEventIdField
            End Get
            Set
                ' Assigning any Long is accepted; no check ties this id to the other deal fields.
                Me.dealEventIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dealEventType() As Integer
            Get
                Return Me.dealEventTypeField
            End Get
            Set
                Me.dealEventTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dealEventTime() As Long
            Get
                Return Me.dealEventTimeField
            End Get
            Set
                Me.dealEventTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dealId() As Long
            Get
                Return Me.dealIdField
            End Get
            Set
                Me.dealIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dealTransactionId() As Long
            Get
                Return Me.dealTransactionIdField
            End Get
            Set
                Me.dealTransactionIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dealSellerId() As Integer
            Get
                Return Me.dealSellerIdField
            End Get
            Set
                Me.dealSellerIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dealItemId() As Long
            Get
                Return Me.dealItemIdField
            End Get
            Set
                Me.dealItemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dealBuyerId() As Integer
            Get
                Return Me.dealBuyerIdField
            End Get
            Set
                Me.dealBuyerIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property dealQuantity() As Integer
            Get
                Return Me.dealQuantityField
            End Get
            Set
                Me.dealQuantityField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SiteJournal
        
        ''' <summary>
        ''' rowId is a Long; the type keeps no ordering or uniqueness rule between rows, so paging
        ''' by row id is up to the caller.
        ''' </summary>
        Private rowIdField As Long
        
        Private itemIdField As Long
        
        ''' <summary>
        ''' changeType is free text; the class does not limit it to a fixed set of values.
        ''' </summary>
        Private changeTypeField As String
        
        ''' <summary>
        ''' changeDate is a raw Long, never turned into a Date here.
        ''' </summary>
        Private changeDateField As Long
        
        ''' <summary>
        ''' A Single keeps about seven significant digits: 99999.99 is stored as 99999.9921875. Sums
        ''' of many prices therefore drift, and Decimal is not used anywhere in these types.
        ''' </summary>
        Private currentPriceField As Single
        
        ''' <summary>
        ''' itemSellerId is a Long here but sellerId and dealSellerId are Integer elsewhere. Widen
        ''' the Integer with CLng before comparing, because narrowing this Long with CInt can
        ''' overflow.
        ''' </summary>
        Private itemSellerIdField As Long
        
        '''<remarks/>
        Public Property rowId() As Long
            Get
                Return Me.rowIdField
            End Get
            Set
                Me.rowIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemId() As Long
            Get
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property changeType() As String
            Get
                Return Me.changeTypeField
            End Get
            Set
                Me.changeTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property changeDate() As Long
            Get
                Return Me.changeDateField
            End Get
            Set
                Me.changeDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property currentPrice() As Single
            Get
                Return Me.currentPriceField
            End Get
            Set
                ' The setter stores the Single as given, so a Double assigned here is rounded to
                ' Single precision first.
                Me.currentPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemSellerId() As Long
            Get
                Return Me.itemSellerIdField
            End Get
            Set
                Me.itemSellerIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class ShopsTagTypeStruct
        
        ''' <summary>
        ''' An id, code and name triple; the type does not check that code or name is non-empty or
        ''' that id is unique.
        ''' </summary>
        Private idField As Integer
        
        ''' <summary>
        ''' code is kept as a string distinct from name, so matching on it is case-sensitive unless
        ''' the caller chooses otherwise.
        ''' </summary>
        Private codeField As String
        
        Private nameField As String
        
        '''<remarks/>
        Public Property id() As Integer
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class ShipmentPriceTypeStruct
        
        ''' <summary>
        ''' A numeric id paired with a display name; nothing maps the id to a named constant.
        ''' </summary>
        Private shipmentPriceTypeIdField As Integer
        
        Private shipmentPriceTypeNameField As String
        
        '''<remarks/>
        Public Property shipmentPriceTypeId() As Integer
            Get
                Return Me.shipmentPriceTypeIdField
            End Get
            Set
                Me.shipmentPriceTypeIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property shipmentPriceTypeName() As String
            Get
                Return Me.shipmentPriceTypeNameField
            End Get
            Set
                Me.shipmentPriceTypeNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class ShipmentPaymentInfoStruct
        
        ''' <summary>
        ''' shipmentId is an Integer here and in ShipmentDataStruct, so values from the two types
        ''' can be matched without any conversion.
        ''' </summary>
        Private shipmentIdField As Integer
        
        Private shipmentNameField As String
        
        ''' <summary>
        ''' The amount is a Single; 12.35 is stored as the nearest float, about 12.3500004, so
        ''' equality tests against decimal literals can fail.
        ''' </summary>
        Private shipmentAmountField As Single
        
        ''' <summary>
        ''' The payment type is a raw integer code carried through unchanged.
        ''' </summary>
        Private shipmentPaymentTypeField As Integer
        
        ''' <summary>
        ''' The item ids are Long values, the same type as RelatedItemStruct.itemId, so matching
        ''' shipments to items needs no conversion.
        ''' </summary>
        Private shipmentItemIdsField() As Long
        
        '''<remarks/>
        Public Property shipmentId() As Integer
            Get
                Return Me.shipmentIdField
            End Get
            Set
                Me.shipmentIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property shipmentName() As String
            Get
                Return Me.shipmentNameField
            End Get
            Set
                Me.shipmentNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property shipmentAmount() As Single
            Get
                Return Me.shipmentAmountField
            End Get
            Set
                Me.shipmentAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property shipmentPaymentType() As Integer
            Get
                Return Me.shipmentPaymentTypeField
            End Get
            Set
                Me.shipmentPaymentTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property shipmentItemIds() As Long()
            Get
                ' Returns the same array instance that was deserialized or assigned, so sorting it
                ' in place reorders this object's data.
                Return Me.shipmentItemIdsField
            End Get
            Set
                Me.shipmentItemIdsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SellerPaymentInfoStruct
        
        ''' <summary>
        ''' Two arrays of the same element type are kept apart by property name only; nothing here
        ''' prevents the same shipmentId from appearing in both or twice in one.
        ''' </summary>
        Private shipmentPaymentInfoPzaField() As ShipmentPaymentInfoStruct
        
        ''' <summary>
        ''' Either array may be Nothing when the element is absent, and a For Each over Nothing
        ''' throws NullReferenceException, so check before looping.
        ''' </summary>
        Private shipmentPaymentInfoNonPzaField() As ShipmentPaymentInfoStruct
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property shipmentPaymentInfoPza() As ShipmentPaymentInfoStruct()
            Get
                ' The getter exposes the array itself, so replacing one element through it changes
                ' what is serialized next.
                Return Me.shipmentPaymentInfoPzaField
            End Get
            Set
                Me.shipmentPaymentInfoPzaField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property shipmentPaymentInfoNonPza() As ShipmentPaymentInfoStruct()
            Get
                Return Me.shipmentPaymentInfoNonPzaField
            End Get
            Set
                Me.shipmentPaymentInfoNonPzaField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SellerShipmentDataStruct
        
        ''' <summary>
        ''' sellerId is an Integer, while RelatedItemStruct.itemSellerId is a Long. Join the two
        ''' with CLng(sellerId) = itemSellerId instead of narrowing the Long, which would overflow
        ''' above 2147483647.
        ''' </summary>
        Private sellerIdField As Integer
        
        ''' <summary>
        ''' The nested payment info is a reference that stays Nothing when the element is missing,
        ''' so callers should test it before reading its arrays.
        ''' </summary>
        Private sellerPaymentInfoField As SellerPaymentInfoStruct
        
        ''' <summary>
        ''' This flag is an Integer, not a Boolean, so the raw value from the service is preserved
        ''' as is.
        ''' </summary>
        Private sellerOtherShipmentIsActiveField As Integer
        
        ''' <summary>
        ''' Another ShipmentPaymentInfoStruct array, kept separate from the two inside
        ''' sellerPaymentInfo; no merging or de-duplication happens between them.
        ''' </summary>
        Private generalDeliveryPaymentInfoField() As ShipmentPaymentInfoStruct
        
        '''<remarks/>
        Public Property sellerId() As Integer
            Get
                Return Me.sellerIdField
            End Get
            Set
                Me.sellerIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellerPaymentInfo() As SellerPaymentInfoStruct
            Get
                Return Me.sellerPaymentInfoField
            End Get
            Set
                Me.sellerPaymentInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellerOtherShipmentIsActive() As Integer
            Get
                Return Me.sellerOtherShipmentIsActiveField
            End Get
            Set
                Me.sellerOtherShipmentIsActiveField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property generalDeliveryPaymentInfo() As ShipmentPaymentInfoStruct()
            Get
                Return Me.generalDeliveryPaymentInfoField
            End Get
            Set
                Me.generalDeliveryPaymentInfoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class RelatedItemsShipmentDataStruct
        
        ''' <summary>
        ''' One entry per seller is expected by the shape, but the type does not enforce unique
        ''' sellerId values, so a dictionary keyed by seller must handle duplicate keys.
        ''' </summary>
        Private sellerShipmentDataField() As SellerShipmentDataStruct
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property sellerShipmentData() As SellerShipmentDataStruct()
            Get
                ' The returned array may be Nothing, and it is the live instance rather than a
                ' copy.
                Return Me.sellerShipmentDataField
            End Get
            Set
                Me.sellerShipmentDataField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class ShipmentTimeStruct
        
        ''' <summary>
        ''' From and To are independent integers; nothing checks that shipmentTimeFrom is not
        ''' greater than shipmentTimeTo.
        ''' </summary>
        Private shipmentTimeFromField As Integer
        
        Private shipmentTimeToField As Integer
        
        '''<remarks/>
        Public Property shipmentTimeFrom() As Integer
            Get
                ' An absent element yields 0, the same as an explicit zero.
                Return Me.shipmentTimeFromField
            End Get
            Set
                Me.shipmentTimeFromField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property shipmentTimeTo() As Integer
            Get
                Return Me.shipmentTimeToField
            End Get
            Set
                Me.shipmentTimeToField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class ShipmentDataStruct
        
        ''' <summary>
        ''' shipmentId matches ShipmentPaymentInfoStruct.shipmentId in type, which lets the two be
        ''' joined by plain Integer equality.
        ''' </summary>
        Private shipmentIdField As Integer
        
        Private shipmentNameField As String
        
        ''' <summary>
        ''' The shipment type is a raw integer code with no enumeration attached.
        ''' </summary>
        Private shipmentTypeField As Integer
        
        ''' <summary>
        ''' shipmentTime is a nested object that stays Nothing if the response leaves it out, so
        ''' reading shipmentTime.shipmentTimeFrom needs a Nothing check first.
        ''' </summary>
        Private shipmentTimeField As ShipmentTimeStruct
        
        '''<remarks/>
        Public Property shipmentId() As Integer
            Get
                Return Me.shipmentIdField
            End Get
            Set
                Me.shipmentIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property shipmentName() As String
            Get
                Return Me.shipmentNameField
            End Get
            Set
                Me.shipmentNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property shipmentType() As Integer
            Get
                Return Me.shipmentTypeField
            End Get
            Set
                Me.shipmentTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property shipmentTime() As ShipmentTimeStruct
            Get
                Return Me.shipmentTimeField
            End Get
            Set
                Me.shipmentTimeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SellRatingReasonStruct
        
        ''' <summary>
        ''' An id/title pair listed inside SellRatingInfoStruct; titles are plain text and not
        ''' localized here.
        ''' </summary>
        Private sellRatingReasonIdField As Integer
        
        Private sellRatingReasonTitleField As String
        
        '''<remarks/>
        Public Property sellRatingReasonId() As Integer
            Get
                Return Me.sellRatingReasonIdField
            End Get
            Set
                Me.sellRatingReasonIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellRatingReasonTitle() As String
            Get
                Return Me.sellRatingReasonTitleField
            End Get
            Set
                Me.sellRatingReasonTitleField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SellRatingInfoStruct
        
        ''' <summary>
        ''' A group id and title plus the reasons that belong to the group; the nesting is the only
        ''' link, since reasons carry no group id of their own.
        ''' </summary>
        Private sellRatingGroupIdField As Integer
        
        Private sellRatingGroupTitleField As String
        
        ''' <summary>
        ''' Serialized as "item" elements under sellRatingReasons; Nothing entries are not written
        ''' as nil items.
        ''' </summary>
        Private sellRatingReasonsField() As SellRatingReasonStruct
        
        '''<remarks/>
        Public Property sellRatingGroupId() As Integer
            Get
                Return Me.sellRatingGroupIdField
            End Get
            Set
                Me.sellRatingGroupIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellRatingGroupTitle() As String
            Get
                Return Me.sellRatingGroupTitleField
            End Get
            Set
                Me.sellRatingGroupTitleField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property sellRatingReasons() As SellRatingReasonStruct()
            Get
                Return Me.sellRatingReasonsField
            End Get
            Set
                Me.sellRatingReasonsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SellFormFieldsForCategoryStruct
        
        ''' <summary>
        ''' The list of form field definitions; its order is the order received, and nothing here
        ''' sorts it by sellFormPos.
        ''' </summary>
        Private sellFormFieldsListField() As SellFormType
        
        ''' <summary>
        ''' The version key is an opaque Long kept exactly as received; nothing here compares or
        ''' increments it.
        ''' </summary>
        Private sellFormFieldsVersionKeyField As Long
        
        ''' <summary>
        ''' The component value is stored as text with no parsing.
        ''' </summary>
        Private sellFormFieldsComponentValueField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property sellFormFieldsList() As SellFormType()
            Get
                ' The returned array is the live instance, so filtering it in place changes this
                ' object's contents.
                Return Me.sellFormFieldsListField
            End Get
            Set
                Me.sellFormFieldsListField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormFieldsVersionKey() As Long
            Get
                Return Me.sellFormFieldsVersionKeyField
            End Get
            Set
                Me.sellFormFieldsVersionKeyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormFieldsComponentValue() As String
            Get
                Return Me.sellFormFieldsComponentValueField
            End Get
            Set
                Me.sellFormFieldsComponentValueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class SellFormType
        
        ''' <summary>
        ''' Each form field definition is a flat record of integers and strings; no property depends
        ''' on another, and setters keep no combined rule.
        ''' </summary>
        Private sellFormIdField As Integer
        
        Private sellFormTitleField As String
        
        ''' <summary>
        ''' The category is stored as a plain Integer with no reference to any category object.
        ''' </summary>
        Private sellFormCatField As Integer
        
        Private sellFormTypeField As Integer
        
        Private sellFormResTypeField As Integer
        
        ''' <summary>
        ''' The default value is an Integer, unlike the min and max values, which are strings.
        ''' </summary>
        Private sellFormDefValueField As Integer
        
        ''' <summary>
        ''' sellFormOpt and sellFormOptions are two separate Integer fields; nothing keeps them in
        ''' step.
        ''' </summary>
        Private sellFormOptField As Integer
        
        ''' <summary>
        ''' sellFormPos is stored but not used for ordering anywhere in these types.
        ''' </summary>
        Private sellFormPosField As Integer
        
        ''' <summary>
        ''' The length is a plain Integer; no value is checked against it here.
        ''' </summary>
        Private sellFormLengthField As Integer
        
        ''' <summary>
        ''' The min and max are strings, so comparing them as text gives the wrong order: "10" sorts
        ''' before "9". Parse them before any numeric range check.
        ''' </summary>
        Private sellMinValueField As String
        
        Private sellMaxValueField As String
        
        Private sellFormDescField As String
        
        ''' <summary>
        ''' The option values come as one string; any splitting into separate options is left to the
        ''' caller.
        ''' </summary>
        Private sellFormOptsValuesField As String
        
        Private sellFormFieldDescField As String
        
        Private sellFormParamIdField As Integer
        
        ''' <summary>
        ''' The parameter values are likewise a single string with no parsing here.
        ''' </summary>
        Private sellFormParamValuesField As String
        
        ''' <summary>
        ''' sellFormParentId and sellFormParentValue are kept as a raw id and a text value; no
        ''' lookup resolves them to another entry.
        ''' </summary>
        Private sellFormParentIdField As Integer
        
        Private sellFormParentValueField As String
        
        ''' <summary>
        ''' The unit is free text attached to the field; no conversion between units happens.
        ''' </summary>
        Private sellFormUnitField As String
        
        Private sellFormOptionsField As Integer
        
        '''<remarks/>
        Public Property sellFormId() As Integer
            Get
                ' Returns 0 when the id element was absent, the same as a real id of 0.
                Return Me.sellFormIdField
            End Get
            Set
                Me.sellFormIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormTitle() As String
            Get
                Return Me.sellFormTitleField
            End Get
            Set
                Me.sellFormTitleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormCat() As Integer
            Get
                Return Me.sellFormCatField
            End Get
            Set
                Me.sellFormCatField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormType() As Integer
            Get
                Return Me.sellFormTypeField
            End Get
            Set
                Me.sellFormTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormResType() As Integer
            Get
                Return Me.sellFormResTypeField
            End Get
            Set
                Me.sellFormResTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormDefValue() As Integer
            Get
                Return Me.sellFormDefValueField
            End Get
            Set
                Me.sellFormDefValueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormOpt() As Integer
            Get
                Return Me.sellFormOptField
            End Get
            Set
                Me.sellFormOptField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormPos() As Integer
            Get
                Return Me.sellFormPosField
            End Get
            Set
                Me.sellFormPosField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormLength() As Integer
            Get
                Return Me.sellFormLengthField
            End Get
            Set
                Me.sellFormLengthField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellMinValue() As String
            Get
                Return Me.sellMinValueField
            End Get
            Set
                Me.sellMinValueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellMaxValue() As String
            Get
                Return Me.sellMaxValueField
            End Get
            Set
                Me.sellMaxValueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormDesc() As String
            Get
                Return Me.sellFormDescField
            End Get
            Set
                Me.sellFormDescField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormOptsValues() As String
            Get
                Return Me.sellFormOptsValuesField
            End Get
            Set
                Me.sellFormOptsValuesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormFieldDesc() As String
            Get
                Return Me.sellFormFieldDescField
            End Get
            Set
                Me.sellFormFieldDescField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormParamId() As Integer
            Get
                Return Me.sellFormParamIdField
            End Get
            Set
                Me.sellFormParamIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormParamValues() As String
            Get
                Return Me.sellFormParamValuesField
            End Get
            Set
                Me.sellFormParamValuesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormParentId() As Integer
            Get
                Return Me.sellFormParentIdField
            End Get
            Set
                Me.sellFormParentIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormParentValue() As String
            Get
                Return Me.sellFormParentValueField
            End Get
            Set
                Me.sellFormParentValueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormUnit() As String
            Get
                Return Me.sellFormUnitField
            End Get
            Set
                Me.sellFormUnitField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property sellFormOptions() As Integer
            Get
                Return Me.sellFormOptionsField
            End Get
            Set
                Me.sellFormOptionsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class RelatedItemStruct
        
        ''' <summary>
        ''' Describes one related item together with its seller; only itemCategoryId is optional on
        ''' the wire, through its Specified flag.
        ''' </summary>
        Private itemIdField As Long
        
        Private itemTitleField As String
        
        Private itemThumbnailField As String
        
        ''' <summary>
        ''' itemPrice and itemAmount are both Single and are stored independently; nothing here
        ''' checks that itemAmount equals itemPrice times itemBoughtCount.
        ''' </summary>
        Private itemPriceField As Single
        
        ''' <summary>
        ''' The bought count is an Integer with no lower bound enforced.
        ''' </summary>
        Private itemBoughtCountField As Integer
        
        Private itemAmountField As Single
        
        ''' <summary>
        ''' The payment type is a raw integer code carried unchanged.
        ''' </summary>
        Private itemPaymentTypeField As Integer
        
        Private itemSellerIdField As Long
        
        Private itemSellerNameField As String
        
        ''' <summary>
        ''' The invoice info is an Integer, not a Boolean, so the raw value is preserved.
        ''' </summary>
        Private itemInvoiceInfoField As Integer
        
        Private itemCategoryIdField As Integer
        
        ''' <summary>
        ''' Under the XmlSerializer convention, itemCategoryId is written only while this flag is
        ''' True. For example, setting itemCategoryId to 5 alone sends no category, while also
        ''' setting itemCategoryIdSpecified to True sends 5.
        ''' </summary>
        Private itemCategoryIdFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property itemId() As Long
            Get
                Return Me.itemIdField
            End Get
            Set
                ' Setting the id here does not set itemCategoryIdSpecified, so both must be
                ' assigned before sending.
                Me.itemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemTitle() As String
            Get
                Return Me.itemTitleField
            End Get
            Set
                Me.itemTitleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemThumbnail() As String
            Get
                Return Me.itemThumbnailField
            End Get
            Set
                Me.itemThumbnailField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemPrice() As Single
            Get
                Return Me.itemPriceField
            End Get
            Set
                Me.itemPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemBoughtCount() As Integer
            Get
                Return Me.itemBoughtCountField
            End Get
            Set
                Me.itemBoughtCountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemAmount() As Single
            Get
                Return Me.itemAmountField
            End Get
            Set
                Me.itemAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemPaymentType() As Integer
            Get
                Return Me.itemPaymentTypeField
            End Get
            Set
                Me.itemPaymentTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemSellerId() As Long
            Get
                Return Me.itemSellerIdField
            End Get
            Set
                Me.itemSellerIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemSellerName() As String
            Get
                Return Me.itemSellerNameField
            End Get
            Set
                Me.itemSellerNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemInvoiceInfo() As Integer
            Get
                Return Me.itemInvoiceInfoField
            End Get
            Set
                Me.itemInvoiceInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemCategoryId() As Integer
            Get
                Return Me.itemCategoryIdField
            End Get
            Set
                Me.itemCategoryIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property itemCategoryIdSpecified() As Boolean
            Get
                ' XmlIgnore keeps the flag itself out of the XML. On deserialization, the
                ' serializer sets it to True when the element was present, so a False value means
                ' the category was absent rather than 0.
                Return Me.itemCategoryIdFieldSpecified
            End Get
            Set
                Me.itemCategoryIdFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class RelatedItemsStruct
        
        ''' <summary>
        ''' The related items are written as "item" elements in the order they appear in the array.
        ''' </summary>
        Private relatedItemsInfoField() As RelatedItemStruct
        
        ''' <summary>
        ''' The total amount is stored, not computed: nothing here sums the items' itemAmount or
        ''' itemPrice, so a caller's own sum can differ through Single rounding.
        ''' </summary>
        Private relatedItemsAmountField As Single
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property relatedItemsInfo() As RelatedItemStruct()
            Get
                Return Me.relatedItemsInfoField
            End Get
            Set
                Me.relatedItemsInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property relatedItemsAmount() As Single
            Get
                ' Returns the Single exactly as received or assigned.
                Return Me.relatedItemsAmountField
            End Get
            Set
                Me.relatedItemsAmountField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class ReasonInfoType
        
        ''' <summary>
        ''' A reason id and name, plus an optional maximum quantity gated by maxQuantitySpecified.
        ''' </summary>
        Private reasonIdField As Integer
        
        Private reasonNameField As String
        
        ''' <summary>
        ''' When maxQuantitySpecified is False, this value is not sent, and after a read it holds 0,
        ''' which does not mean a limit of zero.
        ''' </summary>
        Private maxQuantityField As Integer
        
        Private maxQuantityFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property reasonId() As Integer
            Get
                Return Me.reasonIdField
            End Get
            Set
                Me.reasonIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property reasonName() As String
            Get
                Return Me.reasonNameField
            End Get
            Set
                Me.reasonNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property maxQuantity() As Integer
            Get
                Return Me.maxQuantityField
            End Get
            Set
                ' Assigning maxQuantity leaves maxQuantitySpecified unchanged, so a value set here
                ' is not sent until the flag is also True.
                Me.maxQuantityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property maxQuantitySpecified() As Boolean
            Get
                ' XmlIgnore keeps this flag out of the XML; the serializer uses it only to decide
                ' whether maxQuantity is written, and it sets the flag when reading a present
                ' element.
                Return Me.maxQuantityFieldSpecified
            End Get
            Set
                Me.maxQuantityFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Partial Public Class RefundDetailsType
        
        ''' <summary>
        ''' A refund record whose two timestamps are real Date values, unlike the Long times used by
        ''' the journal types.
        ''' </summary>
        Private refundIdField As Integer
        
        ''' <summary>
        ''' The status is free text, not an enumeration, so comparisons against expected statuses
        ''' are plain string tests.
        ''' </summary>
        Private refundStatusField As String
        
        ''' <summary>
        ''' The refund quantity is not checked against any maximum here, for example against
        ''' ReasonInfoType.maxQuantity.
        ''' </summary>
        Private refundQuantityField As Integer
        
        ''' <summary>
        ''' Date is a value type, so an absent element leaves Date.MinValue; test for it before
        ''' showing or comparing the date.
        ''' </summary>
        Private createdDateField As Date
        
        ''' <summary>
        ''' No order between createdDate and considerDate is enforced, and either may be
        ''' Date.MinValue when missing.
        ''' </summary>
        Private considerDateField As Date
        
        '''<remarks/>
        Public Property refundId() As Integer
            Get
                Return Me.refundIdField
            End Get
            Set
                Me.refundIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property refundStatus() As String
            Get
                Return Me.refundStatusField
            End Get
            Set
                Me.refundStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property refundQuantity() As Integer
            Get
                Return Me.refundQuantityField
            End Get
            Set
                Me.refundQuantityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property createdDate() As Date
            Get
                Return Me.createdDateField
            End Get
            Set
                ' Date is a value type, so the setter stores a copy and later changes to the
                ' caller's variable do not affect this field.
                Me.createdDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property considerDate() As Date
            Get
                Return Me.considerDateField
            End Get
            Set
                Me.considerDateField = value
            End Set
        End Property
    End Class
    
End Namespace
