Namespace pl.allegro.webapi

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")> _
    Public Class RefundListType
        Inherits Object

        ''' <summary>
        ''' The Long, Date and Integer fields here have no matching Specified members, so
        ''' XmlSerializer always writes them, even when they were never assigned; an untouched
        ''' dealId goes out as 0 rather than being left out of the XML.
        ''' </summary>
        Private dealIdField As Long

        ''' <summary>
        ''' An unset Date stays at Date.MinValue, 0001-01-01 00:00:00, and that value is serialized
        ''' like any other, so check for it before using dealDate as a real point in time.
        ''' </summary>
        Private dealDateField As Date

        ''' <summary>
        ''' buyerId is an Integer, while PostBuyFormDataStruct.postBuyFormBuyerId is a Long; copying
        ''' a Long such as 3000000000 into this field with CInt throws OverflowException because it
        ''' exceeds 2147483647.
        ''' </summary>
        Private buyerIdField As Integer

        ''' <summary>
        ''' String members that are Nothing are left out of the XML on write, and an element missing
        ''' from incoming XML leaves the field Nothing, so callers must handle Nothing for
        ''' buyerLogin and itemTitle.
        ''' </summary>
        Private buyerLoginField As String

        Private itemIdField As Long

        Private itemTitleField As String

        ''' <summary>
        ''' bidsCount is a plain Integer with no range check; the setter accepts zero or negative
        ''' values exactly as given.
        ''' </summary>
        Private bidsCountField As Integer

        ''' <summary>
        ''' quantityType is kept as free text; this code defines no set of accepted values, so any
        ''' comparison against it is up to the caller.
        ''' </summary>
        Private quantityTypeField As String

        ''' <summary>
        ''' refundDetails holds a reference to a RefundDetailsType object, not a copy; it stays
        ''' Nothing until the serializer or a caller assigns one, so dereference it only after a
        ''' Nothing check.
        ''' </summary>
        Private refundDetailsField As RefundDetailsType

        '''<remarks/>
        Public Property dealId() As Long
            Get
                ' Each getter in these classes returns its backing field directly and each setter
                ' stores the value unchanged, which is what lets XmlSerializer round-trip an
                ' object through its public properties.
                Return Me.dealIdField
            End Get
            Set(ByVal value As Long)
                ' The property name is also the XML element name, since no XmlElement attribute
                ' renames it, so renaming dealId or any sibling property changes the element names
                ' in the XML that is written and expected.
                Me.dealIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property dealDate() As Date
            Get
                ' Date values are written as xs:dateTime; a Local value carries a time-zone
                ' offset, a Utc value ends in Z and an Unspecified value has no suffix, so the
                ' Kind chosen by the caller decides the text that is sent.
                Return Me.dealDateField
            End Get
            Set(ByVal value As Date)
                Me.dealDateField = value
            End Set
        End Property

        '''<remarks/>
        Public Property buyerId() As Integer
            Get
                Return Me.buyerIdField
            End Get
            Set(ByVal value As Integer)
                Me.buyerIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property buyerLogin() As String
            Get
                Return Me.buyerLoginField
            End Get
            Set(ByVal value As String)
                Me.buyerLoginField = value
            End Set
        End Property

        '''<remarks/>
        Public Property itemId() As Long
            Get
                Return Me.itemIdField
            End Get
            Set(ByVal value As Long)
                Me.itemIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property itemTitle() As String
            Get
                Return Me.itemTitleField
            End Get
            Set(ByVal value As String)
                Me.itemTitleField = value
            End Set
        End Property

        '''<remarks/>
        Public Property bidsCount() As Integer
            Get
                Return Me.bidsCountField
            End Get
            Set(ByVal value As Integer)
                Me.bidsCountField = value
            End Set
        End Property

        '''<remarks/>
        Public Property quantityType() As String
            Get
                Return Me.quantityTypeField
            End Get
            Set(ByVal value As String)
                Me.quantityTypeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property refundDetails() As RefundDetailsType
            Get
                Return Me.refundDetailsField
            End Get
            Set(ByVal value As RefundDetailsType)
                Me.refundDetailsField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")> _
    Public Class RefundsDealsListType
        Inherits Object

        ''' <summary>
        ''' This class repeats most of RefundListType's members, adds timeLeft and paymentStatus and
        ''' has no refundDetails; the two are unrelated types, so an instance of one cannot be
        ''' assigned where the other is expected.
        ''' </summary>
        Private dealIdField As Long

        Private dealDateField As Date

        ''' <summary>
        ''' timeLeft is an Integer with no unit given in this code; 0 is both the default and a
        ''' possible real value, so an unset field cannot be told apart from a zero that was
        ''' received.
        ''' </summary>
        Private timeLeftField As Integer

        Private buyerIdField As Integer

        Private buyerLoginField As String

        Private itemIdField As Long

        Private itemTitleField As String

        Private bidsCountField As Integer

        Private quantityTypeField As String

        ''' <summary>
        ''' paymentStatus is free-form text, stored exactly as read from the XML with no mapping to
        ''' fixed values.
        ''' </summary>
        Private paymentStatusField As String

        '''<remarks/>
        Public Property dealId() As Long
            Get
                ' XmlSerializer writes the properties in declaration order, so moving dealId or
                ' any other property in this class changes the order of child elements in outgoing
                ' XML.
                Return Me.dealIdField
            End Get
            Set(ByVal value As Long)
                Me.dealIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property dealDate() As Date
            Get
                Return Me.dealDateField
            End Get
            Set(ByVal value As Date)
                Me.dealDateField = value
            End Set
        End Property

        '''<remarks/>
        Public Property timeLeft() As Integer
            Get
                ' The getter returns the stored Integer as is; nothing clamps timeLeft, so
                ' negative values pass straight through to callers.
                Return Me.timeLeftField
            End Get
            Set(ByVal value As Integer)
                Me.timeLeftField = value
            End Set
        End Property

        '''<remarks/>
        Public Property buyerId() As Integer
            Get
                Return Me.buyerIdField
            End Get
            Set(ByVal value As Integer)
                Me.buyerIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property buyerLogin() As String
            Get
                Return Me.buyerLoginField
            End Get
            Set(ByVal value As String)
                Me.buyerLoginField = value
            End Set
        End Property

        '''<remarks/>
        Public Property itemId() As Long
            Get
                Return Me.itemIdField
            End Get
            Set(ByVal value As Long)
                Me.itemIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property itemTitle() As String
            Get
                Return Me.itemTitleField
            End Get
            Set(ByVal value As String)
                Me.itemTitleField = value
            End Set
        End Property

        '''<remarks/>
        Public Property bidsCount() As Integer
            Get
                Return Me.bidsCountField
            End Get
            Set(ByVal value As Integer)
                Me.bidsCountField = value
            End Set
        End Property

        '''<remarks/>
        Public Property quantityType() As String
            Get
                Return Me.quantityTypeField
            End Get
            Set(ByVal value As String)
                Me.quantityTypeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property paymentStatus() As String
            Get
                Return Me.paymentStatusField
            End Get
            Set(ByVal value As String)
                Me.paymentStatusField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")> _
    Public Class PostBuyItemInfoStruct
        Inherits Object

        ''' <summary>
        ''' Pairs an item id with one Integer; both are value types and always serialized, so a
        ''' freshly created instance is written with itemId 0 and itemPostBuyFormInfo 0.
        ''' </summary>
        Private itemIdField As Long

        ''' <summary>
        ''' itemPostBuyFormInfo is an Integer whose values this code does not define; the property
        ''' only stores and returns it.
        ''' </summary>
        Private itemPostBuyFormInfoField As Integer

        '''<remarks/>
        Public Property itemId() As Long
            Get
                Return Me.itemIdField
            End Get
            Set(ByVal value As Long)
                Me.itemIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property itemPostBuyFormInfo() As Integer
            Get
                Return Me.itemPostBuyFormInfoField
            End Get
            Set(ByVal value As Integer)
                Me.itemPostBuyFormInfoField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")> _
    Public Class PostBuyFormDataStruct
        Inherits Object

        ''' <summary>
        ''' One form object aggregates the item array, three PostBuyFormAddressStruct slots, payment
        ''' fields, tracking entries and surcharge ids, so deserializing a single form element
        ''' yields a whole object graph.
        ''' </summary>
        Private postBuyFormIdField As Long

        ''' <summary>
        ''' Because its property carries XmlArrayItem("item"), this array is written as a
        ''' postBuyFormItems element with one item child per entry; an array of 3 items produces
        ''' three item elements.
        ''' </summary>
        Private postBuyFormItemsField() As PostBuyFormItemStruct

        ''' <summary>
        ''' postBuyFormBuyerId is Long here but Integer in PostBuyFormForBuyersDataStruct, so
        ''' copying it across needs a conversion that overflows for values above 2147483647.
        ''' </summary>
        Private postBuyFormBuyerIdField As Long

        ''' <summary>
        ''' Amounts are Single, which keeps about seven significant digits: 123456.78 is held as
        ''' 123456.78125, and sums of many Single values can drift in the last cent, so round when
        ''' displaying or comparing.
        ''' </summary>
        Private postBuyFormAmountField As Single

        ''' <summary>
        ''' Postage is held apart from postBuyFormAmount; no code in this class derives one from the
        ''' other, so each holds whatever was read or assigned.
        ''' </summary>
        Private postBuyFormPostageAmountField As Single

        ''' <summary>
        ''' postBuyFormInvoiceOption is an Integer stored without validation; its default 0 is
        ''' always written because the field has no Specified companion.
        ''' </summary>
        Private postBuyFormInvoiceOptionField As Integer

        Private postBuyFormMsgToSellerField As String

        ''' <summary>
        ''' postBuyFormInvoiceData, postBuyFormShipmentAddress and postBuyFormGdAddress all use
        ''' PostBuyFormAddressStruct, which is a class, so one instance assigned to two of them is
        ''' shared and editing it changes both.
        ''' </summary>
        Private postBuyFormInvoiceDataField As PostBuyFormAddressStruct

        Private postBuyFormShipmentAddressField As PostBuyFormAddressStruct

        ''' <summary>
        ''' Payment type and status are kept as the strings read from the XML; no conversion to
        ''' fixed values happens in this class.
        ''' </summary>
        Private postBuyFormPayTypeField As String

        Private postBuyFormPayIdField As Long

        Private postBuyFormPayStatusField As String

        ''' <summary>
        ''' The three date fields of this form are Strings, not Date, so XmlSerializer copies their
        ''' text verbatim and leaves parsing to callers, unlike dealDate in
        ''' PostBuyFormItemDealsStruct, which the serializer parses.
        ''' </summary>
        Private postBuyFormDateInitField As String

        Private postBuyFormDateRecvField As String

        Private postBuyFormDateCancelField As String

        ''' <summary>
        ''' postBuyFormShipmentId is an Integer, so unlike the Long ids in this class it cannot hold
        ''' values above 2147483647.
        ''' </summary>
        Private postBuyFormShipmentIdField As Integer

        Private postBuyFormGdAddressField As PostBuyFormAddressStruct

        ''' <summary>
        ''' The tracking array is written with item children like the other arrays; Nothing omits
        ''' the element entirely, while an empty array writes an empty postBuyFormShipmentTracking
        ''' element.
        ''' </summary>
        Private postBuyFormShipmentTrackingField() As PostBuyFormShipmentTrackingStruct

        ''' <summary>
        ''' The surcharge list holds bare Long values; each becomes an item element whose text is
        ''' the number, for example two entries give two item elements.
        ''' </summary>
        Private postBuyFormSurchargesListField() As Long

        Private postBuyFormGdAdditionalInfoField As String

        ''' <summary>
        ''' postBuyFormPaymentAmount is a Single separate from postBuyFormAmount; nothing here keeps
        ''' the two equal or compares them.
        ''' </summary>
        Private postBuyFormPaymentAmountField As Single

        ''' <summary>
        ''' postBuyFormSentBySeller is an Integer, not a Boolean, so any integer read from the XML
        ''' is accepted and kept.
        ''' </summary>
        Private postBuyFormSentBySellerField As Integer

        Private postBuyFormBuyerLoginField As String

        Private postBuyFormBuyerEmailField As String

        '''<remarks/>
        Public Property postBuyFormId() As Long
            Get
                Return Me.postBuyFormIdField
            End Get
            Set(ByVal value As Long)
                Me.postBuyFormIdField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> _
        Public Property postBuyFormItems() As PostBuyFormItemStruct()
            Get
                ' The getter hands out the stored array itself, so a caller that changes an
                ' element, such as postBuyFormItems(0).postBuyFormItQuantity, changes this form's
                ' data as well.
                Return Me.postBuyFormItemsField
            End Get
            Set(ByVal value As PostBuyFormItemStruct())
                ' The setter keeps the caller's array reference, so later edits to that array by
                ' the caller show up here; pass a copy if the original must stay independent.
                Me.postBuyFormItemsField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormBuyerId() As Long
            Get
                Return Me.postBuyFormBuyerIdField
            End Get
            Set(ByVal value As Long)
                Me.postBuyFormBuyerIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormAmount() As Single
            Get
                ' The setter does not filter NaN or infinity; XmlSerializer writes such Single
                ' values as NaN and INF.
                Return Me.postBuyFormAmountField
            End Get
            Set(ByVal value As Single)
                Me.postBuyFormAmountField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormPostageAmount() As Single
            Get
                Return Me.postBuyFormPostageAmountField
            End Get
            Set(ByVal value As Single)
                Me.postBuyFormPostageAmountField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormInvoiceOption() As Integer
            Get
                Return Me.postBuyFormInvoiceOptionField
            End Get
            Set(ByVal value As Integer)
                Me.postBuyFormInvoiceOptionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormMsgToSeller() As String
            Get
                Return Me.postBuyFormMsgToSellerField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormMsgToSellerField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormInvoiceData() As PostBuyFormAddressStruct
            Get
                ' Returns Nothing when the XML had no invoice data element, so reading
                ' postBuyFormInvoiceData.postBuyFormAdrCity needs a Nothing check first.
                Return Me.postBuyFormInvoiceDataField
            End Get
            Set(ByVal value As PostBuyFormAddressStruct)
                Me.postBuyFormInvoiceDataField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormShipmentAddress() As PostBuyFormAddressStruct
            Get
                Return Me.postBuyFormShipmentAddressField
            End Get
            Set(ByVal value As PostBuyFormAddressStruct)
                Me.postBuyFormShipmentAddressField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormPayType() As String
            Get
                Return Me.postBuyFormPayTypeField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormPayTypeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormPayId() As Long
            Get
                Return Me.postBuyFormPayIdField
            End Get
            Set(ByVal value As Long)
                Me.postBuyFormPayIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormPayStatus() As String
            Get
                Return Me.postBuyFormPayStatusField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormPayStatusField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormDateInit() As String
            Get
                ' Returns the raw text of the date element; an empty element yields an empty
                ' string, while a missing one yields Nothing.
                Return Me.postBuyFormDateInitField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormDateInitField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormDateRecv() As String
            Get
                Return Me.postBuyFormDateRecvField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormDateRecvField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormDateCancel() As String
            Get
                Return Me.postBuyFormDateCancelField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormDateCancelField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormShipmentId() As Integer
            Get
                Return Me.postBuyFormShipmentIdField
            End Get
            Set(ByVal value As Integer)
                Me.postBuyFormShipmentIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormGdAddress() As PostBuyFormAddressStruct
            Get
                Return Me.postBuyFormGdAddressField
            End Get
            Set(ByVal value As PostBuyFormAddressStruct)
                Me.postBuyFormGdAddressField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> _
        Public Property postBuyFormShipmentTracking() As PostBuyFormShipmentTrackingStruct()
            Get
                ' Returns Nothing when no tracking was read, so a For Each over it needs a guard;
                ' an empty array simply loops zero times.
                Return Me.postBuyFormShipmentTrackingField
            End Get
            Set(ByVal value As PostBuyFormShipmentTrackingStruct())
                Me.postBuyFormShipmentTrackingField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> _
        Public Property postBuyFormSurchargesList() As Long()
            Get
                ' The surcharge array may be Nothing, so read its Length only after a check.
                Return Me.postBuyFormSurchargesListField
            End Get
            Set(ByVal value As Long())
                Me.postBuyFormSurchargesListField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormGdAdditionalInfo() As String
            Get
                Return Me.postBuyFormGdAdditionalInfoField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormGdAdditionalInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormPaymentAmount() As Single
            Get
                Return Me.postBuyFormPaymentAmountField
            End Get
            Set(ByVal value As Single)
                Me.postBuyFormPaymentAmountField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormSentBySeller() As Integer
            Get
                Return Me.postBuyFormSentBySellerField
            End Get
            Set(ByVal value As Integer)
                Me.postBuyFormSentBySellerField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormBuyerLogin() As String
            Get
                ' Buyer login and email are strings copied from the XML as is, with no trimming or
                ' format check.
                Return Me.postBuyFormBuyerLoginField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormBuyerLoginField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormBuyerEmail() As String
            Get
                Return Me.postBuyFormBuyerEmailField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormBuyerEmailField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")> _
    Public Class PostBuyFormItemStruct
        Inherits Object

        ''' <summary>
        ''' One item line of a form; the same class backs both
        ''' PostBuyFormDataStruct.postBuyFormItems and PostBuyFormSellersStruct.postBuyFormItems, so
        ''' a change to it affects both shapes.
        ''' </summary>
        Private postBuyFormItQuantityField As Integer

        ''' <summary>
        ''' postBuyFormItAmount and postBuyFormItPrice are separate Singles and neither is computed
        ''' from postBuyFormItQuantity; a caller needing quantity times price must multiply, for
        ''' example 3 times 19.99 gives about 59.97 after rounding.
        ''' </summary>
        Private postBuyFormItAmountField As Single

        Private postBuyFormItIdField As Long

        Private postBuyFormItTitleField As String

        ''' <summary>
        ''' postBuyFormItCountry is an Integer separate from
        ''' PostBuyFormAddressStruct.postBuyFormAdrCountry; nothing in this code ties the two
        ''' together.
        ''' </summary>
        Private postBuyFormItCountryField As Integer

        Private postBuyFormItPriceField As Single

        ''' <summary>
        ''' Deals under this item are a nested array written as item elements inside
        ''' postBuyFormItDeals, giving three levels from the form down to each deal.
        ''' </summary>
        Private postBuyFormItDealsField() As PostBuyFormItemDealsStruct

        '''<remarks/>
        Public Property postBuyFormItQuantity() As Integer
            Get
                ' Quantity is an Integer without a lower-bound check; zero is the default and is
                ' always written.
                Return Me.postBuyFormItQuantityField
            End Get
            Set(ByVal value As Integer)
                Me.postBuyFormItQuantityField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormItAmount() As Single
            Get
                Return Me.postBuyFormItAmountField
            End Get
            Set(ByVal value As Single)
                Me.postBuyFormItAmountField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormItId() As Long
            Get
                Return Me.postBuyFormItIdField
            End Get
            Set(ByVal value As Long)
                Me.postBuyFormItIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormItTitle() As String
            Get
                Return Me.postBuyFormItTitleField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormItTitleField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormItCountry() As Integer
            Get
                Return Me.postBuyFormItCountryField
            End Get
            Set(ByVal value As Integer)
                Me.postBuyFormItCountryField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormItPrice() As Single
            Get
                Return Me.postBuyFormItPriceField
            End Get
            Set(ByVal value As Single)
                Me.postBuyFormItPriceField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> _
        Public Property postBuyFormItDeals() As PostBuyFormItemDealsStruct()
            Get
                ' Returns the live deal array, which is Nothing when the item carried no deals
                ' element.
                Return Me.postBuyFormItDealsField
            End Get
            Set(ByVal value As PostBuyFormItemDealsStruct())
                Me.postBuyFormItDealsField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")> _
    Public Class PostBuyFormItemDealsStruct
        Inherits Object

        ''' <summary>
        ''' One deal under an item; dealId is Long like the item id, while dealQuantity is an
        ''' Integer.
        ''' </summary>
        Private dealIdField As Long

        Private dealFinalPriceField As Single

        Private dealQuantityField As Integer

        ''' <summary>
        ''' Unlike the String dates on the form, dealDate is a Date, so XmlSerializer parses it and
        ''' deserialization fails with InvalidOperationException on text that is not a valid
        ''' xs:dateTime.
        ''' </summary>
        Private dealDateField As Date

        ''' <summary>
        ''' dealWasDiscounted is a Boolean written as true or false; False is the default and is
        ''' always sent, so it cannot show that a value was absent from the XML.
        ''' </summary>
        Private dealWasDiscountedField As Boolean

        ''' <summary>
        ''' dealVariant is a reference to a PostBuyFormItemDealsVariantStruct and stays Nothing when
        ''' no variant element was read.
        ''' </summary>
        Private dealVariantField As PostBuyFormItemDealsVariantStruct

        '''<remarks/>
        Public Property dealId() As Long
            Get
                Return Me.dealIdField
            End Get
            Set(ByVal value As Long)
                Me.dealIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property dealFinalPrice() As Single
            Get
                ' dealFinalPrice is a Single with the same seven-digit precision limit as the form
                ' amounts.
                Return Me.dealFinalPriceField
            End Get
            Set(ByVal value As Single)
                Me.dealFinalPriceField = value
            End Set
        End Property

        '''<remarks/>
        Public Property dealQuantity() As Integer
            Get
                Return Me.dealQuantityField
            End Get
            Set(ByVal value As Integer)
                Me.dealQuantityField = value
            End Set
        End Property

        '''<remarks/>
        Public Property dealDate() As Date
            Get
                Return Me.dealDateField
            End Get
            Set(ByVal value As Date)
                Me.dealDateField = value
            End Set
        End Property

        '''<remarks/>
        Public Property dealWasDiscounted() As Boolean
            Get
                Return Me.dealWasDiscountedField
            End Get
            Set(ByVal value As Boolean)
                Me.dealWasDiscountedField = value
            End Set
        End Property

        '''<remarks/>
        Public Property dealVariant() As PostBuyFormItemDealsVariantStruct
            Get
                ' Callers reading dealVariant.variantName must check dealVariant for Nothing
                ' first.
                Return Me.dealVariantField
            End Get
            Set(ByVal value As PostBuyFormItemDealsVariantStruct)
                Me.dealVariantField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")> _
    Public Class PostBuyFormItemDealsVariantStruct
        Inherits Object

        ''' <summary>
        ''' A name and value pair of strings; each may be Nothing on its own, and an empty element
        ''' gives an empty string instead of Nothing.
        ''' </summary>
        Private variantNameField As String

        Private variantValueField As String

        '''<remarks/>
        Public Property variantName() As String
            Get
                ' Returned exactly as stored, with no trimming or case change.
                Return Me.variantNameField
            End Get
            Set(ByVal value As String)
                Me.variantNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property variantValue() As String
            Get
                Return Me.variantValueField
            End Get
            Set(ByVal value As String)
                Me.variantValueField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")> _
    Public Class PostBuyFormAddressStruct
        Inherits Object

        ''' <summary>
        ''' Address record used by the invoice, shipment and Gd slots of both form classes and by
        ''' PostBuyFormSellersStruct; its Integer country and type fields are always serialized and
        ''' default to 0.
        ''' </summary>
        Private postBuyFormAdrCountryField As Integer

        Private postBuyFormAdrStreetField As String

        Private postBuyFormAdrPostcodeField As String

        Private postBuyFormAdrCityField As String

        Private postBuyFormAdrFullNameField As String

        Private postBuyFormAdrCompanyField As String

        Private postBuyFormAdrPhoneField As String

        ''' <summary>
        ''' postBuyFormAdrNip is kept as a String, so leading zeros and separators survive
        ''' unchanged.
        ''' </summary>
        Private postBuyFormAdrNipField As String

        ''' <summary>
        ''' postBuyFormCreatedDate is a String, so no date parsing or time-zone handling happens in
        ''' this class.
        ''' </summary>
        Private postBuyFormCreatedDateField As String

        ''' <summary>
        ''' postBuyFormAdrType is an Integer whose values this code does not define; it is stored as
        ''' given.
        ''' </summary>
        Private postBuyFormAdrTypeField As Integer

        '''<remarks/>
        Public Property postBuyFormAdrCountry() As Integer
            Get
                ' Country is an Integer id, not a name; a missing element leaves it at 0.
                Return Me.postBuyFormAdrCountryField
            End Get
            Set(ByVal value As Integer)
                Me.postBuyFormAdrCountryField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormAdrStreet() As String
            Get
                Return Me.postBuyFormAdrStreetField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormAdrStreetField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormAdrPostcode() As String
            Get
                ' Postcode is a String, so formats with letters or a dash are kept intact.
                Return Me.postBuyFormAdrPostcodeField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormAdrPostcodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormAdrCity() As String
            Get
                Return Me.postBuyFormAdrCityField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormAdrCityField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormAdrFullName() As String
            Get
                Return Me.postBuyFormAdrFullNameField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormAdrFullNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormAdrCompany() As String
            Get
                Return Me.postBuyFormAdrCompanyField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormAdrCompanyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormAdrPhone() As String
            Get
                Return Me.postBuyFormAdrPhoneField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormAdrPhoneField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormAdrNip() As String
            Get
                Return Me.postBuyFormAdrNipField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormAdrNipField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormCreatedDate() As String
            Get
                Return Me.postBuyFormCreatedDateField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormCreatedDateField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormAdrType() As Integer
            Get
                Return Me.postBuyFormAdrTypeField
            End Get
            Set(ByVal value As Integer)
                Me.postBuyFormAdrTypeField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")> _
    Public Class PostBuyFormShipmentTrackingStruct
        Inherits Object

        ''' <summary>
        ''' One tracking entry; the operator id is an Integer while the package id is a String, so
        ''' package ids with letters or leading zeros are preserved.
        ''' </summary>
        Private postBuyFormOperatorIdField As Integer

        Private postBuyFormPackageIdField As String

        ''' <summary>
        ''' Package status is free text, stored as read.
        ''' </summary>
        Private postBuyFormPackageStatusField As String

        '''<remarks/>
        Public Property postBuyFormOperatorId() As Integer
            Get
                Return Me.postBuyFormOperatorIdField
            End Get
            Set(ByVal value As Integer)
                Me.postBuyFormOperatorIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormPackageId() As String
            Get
                Return Me.postBuyFormPackageIdField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormPackageIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormPackageStatus() As String
            Get
                Return Me.postBuyFormPackageStatusField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormPackageStatusField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")> _
    Public Class PostBuyFormSellersStruct
        Inherits Object

        ''' <summary>
        ''' Per-seller part of PostBuyFormForBuyersDataStruct; postBuyFormSellerId is an Integer,
        ''' and the class reuses the item, tracking and address classes, so code handling those for
        ''' PostBuyFormDataStruct works here too.
        ''' </summary>
        Private postBuyFormSellerIdField As Integer

        Private postBuyFormSellerNameField As String

        Private postBuyFormItemsField() As PostBuyFormItemStruct

        Private postBuyFormShipmentIdField As Integer

        Private postBuyFormPostageAmountField As Single

        Private postBuyFormMsgToSellerField As String

        ''' <summary>
        ''' This per-seller amount is stored separately from
        ''' PostBuyFormForBuyersDataStruct.postBuyFormTotalAmount; nothing here sums the sellers
        ''' into the total.
        ''' </summary>
        Private postBuyFormAmountField As Single

        Private postBuyFormSurchargesListField() As Long

        Private postBuyFormShipmentTrackingField() As PostBuyFormShipmentTrackingStruct

        Private postBuyFormGdAddressField As PostBuyFormAddressStruct

        Private postBuyFormGdAdditionalInfoField As String

        Private postBuyFormSentBySellerField As Integer

        '''<remarks/>
        Public Property postBuyFormSellerId() As Integer
            Get
                Return Me.postBuyFormSellerIdField
            End Get
            Set(ByVal value As Integer)
                Me.postBuyFormSellerIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormSellerName() As String
            Get
                Return Me.postBuyFormSellerNameField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormSellerNameField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> _
        Public Property postBuyFormItems() As PostBuyFormItemStruct()
            Get
                ' Returns the stored items array reference, which is Nothing when the seller entry
                ' had no items element.
                Return Me.postBuyFormItemsField
            End Get
            Set(ByVal value As PostBuyFormItemStruct())
                Me.postBuyFormItemsField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormShipmentId() As Integer
            Get
                Return Me.postBuyFormShipmentIdField
            End Get
            Set(ByVal value As Integer)
                Me.postBuyFormShipmentIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormPostageAmount() As Single
            Get
                Return Me.postBuyFormPostageAmountField
            End Get
            Set(ByVal value As Single)
                Me.postBuyFormPostageAmountField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormMsgToSeller() As String
            Get
                Return Me.postBuyFormMsgToSellerField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormMsgToSellerField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormAmount() As Single
            Get
                Return Me.postBuyFormAmountField
            End Get
            Set(ByVal value As Single)
                Me.postBuyFormAmountField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> _
        Public Property postBuyFormSurchargesList() As Long()
            Get
                Return Me.postBuyFormSurchargesListField
            End Get
            Set(ByVal value As Long())
                Me.postBuyFormSurchargesListField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> _
        Public Property postBuyFormShipmentTracking() As PostBuyFormShipmentTrackingStruct()
            Get
                Return Me.postBuyFormShipmentTrackingField
            End Get
            Set(ByVal value As PostBuyFormShipmentTrackingStruct())
                Me.postBuyFormShipmentTrackingField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormGdAddress() As PostBuyFormAddressStruct
            Get
                Return Me.postBuyFormGdAddressField
            End Get
            Set(ByVal value As PostBuyFormAddressStruct)
                Me.postBuyFormGdAddressField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormGdAdditionalInfo() As String
            Get
                Return Me.postBuyFormGdAdditionalInfoField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormGdAdditionalInfoField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormSentBySeller() As Integer
            Get
                Return Me.postBuyFormSentBySellerField
            End Get
            Set(ByVal value As Integer)
                Me.postBuyFormSentBySellerField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")> _
    Public Class PostBuyFormForBuyersDataStruct
        Inherits Object

        ''' <summary>
        ''' Top of the buyer-side graph: one form holds a sellers array and each seller its own
        ''' items, while payment, invoice and shipment address fields sit at this level rather than
        ''' per seller.
        ''' </summary>
        Private postBuyFormIdField As Long

        ''' <summary>
        ''' postBuyFormBuyerId is an Integer here; a buyer id above 2147483647 in the XML makes
        ''' deserialization of this class fail with an overflow.
        ''' </summary>
        Private postBuyFormBuyerIdField As Integer

        ''' <summary>
        ''' The sellers array is written as item children; null entries are skipped on write because
        ''' the item attribute sets IsNullable to False.
        ''' </summary>
        Private postBuyFormSellersField() As PostBuyFormSellersStruct

        ''' <summary>
        ''' postBuyFormTotalAmount is a Single like the other amounts, with the same rounding
        ''' behavior.
        ''' </summary>
        Private postBuyFormTotalAmountField As Single

        Private postBuyFormInvoiceOptionField As Integer

        Private postBuyFormInvoiceDataField As PostBuyFormAddressStruct

        Private postBuyFormShipmentAddressField As PostBuyFormAddressStruct

        Private postBuyFormPayTypeField As String

        Private postBuyFormPayIdField As Long

        Private postBuyFormPayStatusField As String

        Private postBuyFormDateInitField As String

        Private postBuyFormDateRecvField As String

        Private postBuyFormDateCancelField As String

        Private postBuyFormPaymentAmountField As Single

        '''<remarks/>
        Public Property postBuyFormId() As Long
            Get
                Return Me.postBuyFormIdField
            End Get
            Set(ByVal value As Long)
                Me.postBuyFormIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormBuyerId() As Integer
            Get
                Return Me.postBuyFormBuyerIdField
            End Get
            Set(ByVal value As Integer)
                Me.postBuyFormBuyerIdField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> _
        Public Property postBuyFormSellers() As PostBuyFormSellersStruct()
            Get
                ' Returns the live sellers array; iterating it and then each seller's
                ' postBuyFormItems reaches every item on the form.
                Return Me.postBuyFormSellersField
            End Get
            Set(ByVal value As PostBuyFormSellersStruct())
                Me.postBuyFormSellersField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormTotalAmount() As Single
            Get
                Return Me.postBuyFormTotalAmountField
            End Get
            Set(ByVal value As Single)
                Me.postBuyFormTotalAmountField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormInvoiceOption() As Integer
            Get
                Return Me.postBuyFormInvoiceOptionField
            End Get
            Set(ByVal value As Integer)
                Me.postBuyFormInvoiceOptionField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormInvoiceData() As PostBuyFormAddressStruct
            Get
                Return Me.postBuyFormInvoiceDataField
            End Get
            Set(ByVal value As PostBuyFormAddressStruct)
                Me.postBuyFormInvoiceDataField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormShipmentAddress() As PostBuyFormAddressStruct
            Get
                Return Me.postBuyFormShipmentAddressField
            End Get
            Set(ByVal value As PostBuyFormAddressStruct)
                Me.postBuyFormShipmentAddressField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormPayType() As String
            Get
                Return Me.postBuyFormPayTypeField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormPayTypeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormPayId() As Long
            Get
                Return Me.postBuyFormPayIdField
            End Get
            Set(ByVal value As Long)
                Me.postBuyFormPayIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormPayStatus() As String
            Get
                Return Me.postBuyFormPayStatusField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormPayStatusField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormDateInit() As String
            Get
                Return Me.postBuyFormDateInitField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormDateInitField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormDateRecv() As String
            Get
                Return Me.postBuyFormDateRecvField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormDateRecvField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormDateCancel() As String
            Get
                Return Me.postBuyFormDateCancelField
            End Get
            Set(ByVal value As String)
                Me.postBuyFormDateCancelField = value
            End Set
        End Property

        '''<remarks/>
        Public Property postBuyFormPaymentAmount() As Single
            Get
                Return Me.postBuyFormPaymentAmountField
            End Get
            Set(ByVal value As Single)
                Me.postBuyFormPaymentAmountField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")> _
    Public Class UserSentToDataStruct
        Inherits Object

        ''' <summary>
        ''' Name and address fields of one user; strings are Nothing when absent, while userId and
        ''' userCountryId default to 0 and are always written. The Serializable attribute lets
        ''' formatters copy the private fields directly, and DebuggerStepThrough makes the debugger
        ''' step over these accessors.
        ''' </summary>
        Private userIdField As Long

        Private userFirstNameField As String

        Private userLastNameField As String

        Private userCompanyField As String

        Private userCountryIdField As Integer

        Private userPostcodeField As String

        Private userCityField As String

        Private userAddressField As String

        '''<remarks/>
        Public Property userId() As Long
            Get
                Return Me.userIdField
            End Get
            Set(ByVal value As Long)
                Me.userIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userFirstName() As String
            Get
                Return Me.userFirstNameField
            End Get
            Set(ByVal value As String)
                Me.userFirstNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userLastName() As String
            Get
                Return Me.userLastNameField
            End Get
            Set(ByVal value As String)
                Me.userLastNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userCompany() As String
            Get
                Return Me.userCompanyField
            End Get
            Set(ByVal value As String)
                Me.userCompanyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userCountryId() As Integer
            Get
                Return Me.userCountryIdField
            End Get
            Set(ByVal value As Integer)
                Me.userCountryIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userPostcode() As String
            Get
                Return Me.userPostcodeField
            End Get
            Set(ByVal value As String)
                Me.userPostcodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userCity() As String
            Get
                Return Me.userCityField
            End Get
            Set(ByVal value As String)
                Me.userCityField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userAddress() As String
            Get
                Return Me.userAddressField
            End Get
            Set(ByVal value As String)
                Me.userAddressField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")> _
    Public Class UserPostBuyDataStruct
        Inherits Object

        ''' <summary>
        ''' Groups a UserDataStruct, a UserSentToDataStruct, bank account strings and a
        ''' CompanySecondAddressStruct; each is a separate reference that may be Nothing
        ''' independently of the others.
        ''' </summary>
        Private userDataField As UserDataStruct

        Private userSentToDataField As UserSentToDataStruct

        ''' <summary>
        ''' Bank accounts are a String array written as item elements; a Nothing entry is skipped on
        ''' write, not sent as an empty item.
        ''' </summary>
        Private userBankAccountsField() As String

        Private companySecondAddressField As CompanySecondAddressStruct

        '''<remarks/>
        Public Property userData() As UserDataStruct
            Get
                Return Me.userDataField
            End Get
            Set(ByVal value As UserDataStruct)
                Me.userDataField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userSentToData() As UserSentToDataStruct
            Get
                Return Me.userSentToDataField
            End Get
            Set(ByVal value As UserSentToDataStruct)
                Me.userSentToDataField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=False)> _
        Public Property userBankAccounts() As String()
            Get
                ' Returns the stored array, which is Nothing when the element was absent from the
                ' XML.
                Return Me.userBankAccountsField
            End Get
            Set(ByVal value As String())
                Me.userBankAccountsField = value
            End Set
        End Property

        '''<remarks/>
        Public Property companySecondAddress() As CompanySecondAddressStruct
            Get
                Return Me.companySecondAddressField
            End Get
            Set(ByVal value As CompanySecondAddressStruct)
                Me.companySecondAddressField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.SerializableAttribute(), _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")> _
    Public Class UserDataStruct
        Inherits Object

        ''' <summary>
        ''' Profile of one user; userId is Long while the status and id fields below are Integers,
        ''' so they overflow above 2147483647 where userId does not.
        ''' </summary>
        Private userIdField As Long

        Private userLoginField As String

        Private userRatingField As Integer

        Private userFirstNameField As String

        Private userLastNameField As String

        Private userMaidenNameField As String

        Private userCompanyField As String

        Private userCountryIdField As Integer

        Private userStateIdField As Integer

        Private userPostcodeField As String

        Private userCityField As String

        Private userAddressField As String

        ''' <summary>
        ''' Email and both phone numbers are strings kept verbatim; userPhone2 is independent of
        ''' userPhone and may be Nothing on its own.
        ''' </summary>
        Private userEmailField As String

        Private userPhoneField As String

        Private userPhone2Field As String

        ''' <summary>
        ''' userSsStatus, userJuniorStatus, userHasShop, userCompanyIcon and userIsAllegroStandard
        ''' are Integers, not Booleans, so any integer value is kept; all default to 0 and are
        ''' always serialized.
        ''' </summary>
        Private userSsStatusField As Integer

        ''' <summary>
        ''' siteCountryId is a distinct Integer from userCountryId; nothing in this class ties the
        ''' two.
        ''' </summary>
        Private siteCountryIdField As Integer

        Private userJuniorStatusField As Integer

        ''' <summary>
        ''' userBirthDate is a Long, not a Date, so no date parsing is done; its unit is not defined
        ''' in this code.
        ''' </summary>
        Private userBirthDateField As Long

        Private userHasShopField As Integer

        Private userCompanyIconField As Integer

        Private userIsAllegroStandardField As Integer

        '''<remarks/>
        Public Property userId() As Long
            Get
                Return Me.userIdField
            End Get
            Set(ByVal value As Long)
                Me.userIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userLogin() As String
            Get
                Return Me.userLoginField
            End Get
            Set(ByVal value As String)
                Me.userLoginField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userRating() As Integer
            Get
                Return Me.userRatingField
            End Get
            Set(ByVal value As Integer)
                Me.userRatingField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userFirstName() As String
            Get
                Return Me.userFirstNameField
            End Get
            Set(ByVal value As String)
                Me.userFirstNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userLastName() As String
            Get
                Return Me.userLastNameField
            End Get
            Set(ByVal value As String)
                Me.userLastNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userMaidenName() As String
            Get
                Return Me.userMaidenNameField
            End Get
            Set(ByVal value As String)
                Me.userMaidenNameField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userCompany() As String
            Get
                Return Me.userCompanyField
            End Get
            Set(ByVal value As String)
                Me.userCompanyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userCountryId() As Integer
            Get
                Return Me.userCountryIdField
            End Get
            Set(ByVal value As Integer)
                Me.userCountryIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userStateId() As Integer
            Get
                Return Me.userStateIdField
            End Get
            Set(ByVal value As Integer)
                Me.userStateIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userPostcode() As String
            Get
                Return Me.userPostcodeField
            End Get
            Set(ByVal value As String)
                Me.userPostcodeField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userCity() As String
            Get
                Return Me.userCityField
            End Get
            Set(ByVal value As String)
                Me.userCityField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userAddress() As String
            Get
                Return Me.userAddressField
            End Get
            Set(ByVal value As String)
                Me.userAddressField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userEmail() As String
            Get
                Return Me.userEmailField
            End Get
            Set(ByVal value As String)
                Me.userEmailField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userPhone() As String
            Get
                Return Me.userPhoneField
            End Get
            Set(ByVal value As String)
                Me.userPhoneField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userPhone2() As String
            Get
                Return Me.userPhone2Field
            End Get
            Set(ByVal value As String)
                Me.userPhone2Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property userSsStatus() As Integer
            Get
                Return Me.userSsStatusField
            End Get
            Set(ByVal value As Integer)
                Me.userSsStatusField = value
            End Set
        End Property

        '''<remarks/>
        Public Property siteCountryId() As Integer
            Get
                Return Me.siteCountryIdField
            End Get
            Set(ByVal value As Integer)
                Me.siteCountryIdField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userJuniorStatus() As Integer
            Get
                Return Me.userJuniorStatusField
            End Get
            Set(ByVal value As Integer)
                Me.userJuniorStatusField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userBirthDate() As Long
            Get
                Return Me.userBirthDateField
            End Get
            Set(ByVal value As Long)
                Me.userBirthDateField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userHasShop() As Integer
            Get
                Return Me.userHasShopField
            End Get
            Set(ByVal value As Integer)
                Me.userHasShopField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userCompanyIcon() As Integer
            Get
                Return Me.userCompanyIconField
            End Get
            Set(ByVal value As Integer)
                Me.userCompanyIconField = value
            End Set
        End Property

        '''<remarks/>
        Public Property userIsAllegroStandard() As Integer
            Get
                Return Me.userIsAllegroStandardField
            End Get
            Set(ByVal value As Integer)
                ' Like every accessor in this file, the setter stores the value without
                ' validation, so any range or consistency checks belong to the calling code.
                Me.userIsAllegroStandardField = value
            End Set
        End Property
    End Class
End Namespace
