' Defines plain data classes that mirror the XML types of the web service namespace named on each
' class, so that XmlSerializer can map that XML to objects and back. Every class is a set of
' private fields behind get/set properties with no logic, and the serializer works through the
' public properties, so each property name becomes its XML element name. Larger records are built
' from smaller ones: ItemInfoStruct holds one ItemInfo, arrays of ItemCatList, ItemImageList,
' AttribStruct and PostageStruct, and single ItemPaymentOptions, CompanyInfoStruct and
' ProductStruct records, while ProductStruct nests ProductParametersGroupStruct, which nests
' ProductParametersStruct. Arrays are written as a wrapper element holding one item child per
' entry, and a few optional value fields are paired with a Boolean Specified flag that decides
' whether they are written at all. No class has a constructor that sets anything, so reference and
' array fields start as Nothing and numeric fields start at zero.
Imports System.ComponentModel
Imports System.Xml.Serialization


Namespace pl.allegro.webapi

    ''' <summary>
    ''' One entry of an item listing: scalar details of the item plus seller, price, photo,
    ''' parameter and advert sub-records. XmlTypeAttribute places the type in the service namespace,
    ''' and that string has to match the incoming XML exactly for the serializer to recognise the
    ''' type. None of the properties carries an XmlElement name, so the XML element names are taken
    ''' from the property names. Renaming a property therefore changes the wire format, while
    ''' renaming a private backing field does not.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ItemsListType

        ''' <summary>
        ''' Long (64-bit) rather than Integer, so identifiers above 2,147,483,647 are read without
        ''' overflow. Compare categoryId below, which is only 32-bit.
        ''' </summary>
        Private itemIdField As Long

        Private itemTitleField As String

        ''' <summary>
        ''' leftCount, bidsCount and biddersCount are independent Integers. Nothing here checks that
        ''' they are non-negative or consistent with each other, and because they have no Specified
        ''' flag they are always written, as 0 when unset.
        ''' </summary>
        Private leftCountField As Integer

        Private bidsCountField As Integer

        Private biddersCountField As Integer

        ''' <summary>
        ''' Kept as the raw string from the XML. No code here parses it or limits it to a set of
        ''' values.
        ''' </summary>
        Private quantityTypeField As String

        ''' <summary>
        ''' A DateTime is a value type and cannot be Nothing, so whether it is present is tracked
        ''' separately by endingTimeFieldSpecified.
        ''' </summary>
        Private endingTimeField As System.DateTime

        ''' <summary>
        ''' Backs endingTimeSpecified. On write, XmlSerializer emits endingTime only when this is
        ''' True. On read, it is set True only if the element was present. For example, a response
        ''' without endingTime leaves endingTime at DateTime.MinValue and this flag False, so
        ''' callers should test the flag before trusting the date. Code that builds an object must
        ''' set it True after assigning endingTime, or the date is silently dropped.
        ''' </summary>
        Private endingTimeFieldSpecified As Boolean

        ''' <summary>
        ''' Held as text exactly as received. Nothing here derives it from endingTime or keeps the
        ''' two in step.
        ''' </summary>
        Private timeToEndField As String

        ''' <summary>
        ''' Only 32-bit. A category number above Integer.MaxValue in the XML makes deserialization
        ''' throw, whereas ItemCatList.catId is a Long.
        ''' </summary>
        Private categoryIdField As Integer

        ''' <summary>
        ''' conditionInfo is free text, while promotionInfo and additionalInfo below are plain
        ''' Integers. The code gives no meaning to particular values; they are passed through as
        ''' received.
        ''' </summary>
        Private conditionInfoField As String

        Private promotionInfoField As Integer

        Private additionalInfoField As Integer

        ''' <summary>
        ''' A reference to a separately declared type. It stays Nothing unless the XML contains the
        ''' element or a caller assigns it, and when it is Nothing on write the element is left out.
        ''' </summary>
        Private sellerInfoField As UserInfoType

        ''' <summary>
        ''' priceInfo, photosInfo and parametersInfo start as Nothing, not empty arrays, so a
        ''' response that omits them leaves Nothing and loops over them need a Nothing check first.
        ''' </summary>
        Private priceInfoField() As PriceInfoType

        Private photosInfoField() As PhotoInfoType

        Private parametersInfoField() As ParameterInfoType

        Private advertInfoField As AdvertInfoType

        ''' <summary>
        ''' Like every property in this file, the accessors only read or store the backing field,
        ''' with no validation, conversion or change notification.
        ''' </summary>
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

        Public Property leftCount() As Integer
            Get
                Return Me.leftCountField
            End Get
            Set
                Me.leftCountField = value
            End Set
        End Property

        Public Property bidsCount() As Integer
            Get
                Return Me.bidsCountField
            End Get
            Set
                Me.bidsCountField = value
            End Set
        End Property

        Public Property biddersCount() As Integer
            Get
                Return Me.biddersCountField
            End Get
            Set
                Me.biddersCountField = value
            End Set
        End Property

        Public Property quantityType() As String
            Get
                Return Me.quantityTypeField
            End Get
            Set
                Me.quantityTypeField = value
            End Set
        End Property

        Public Property endingTime() As System.DateTime
            Get
                Return Me.endingTimeField
            End Get
            Set
                Me.endingTimeField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer still uses it through the
        ''' name pattern property name plus "Specified" to decide whether endingTime is emitted, so
        ''' renaming either property breaks that pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property endingTimeSpecified() As Boolean
            Get
                Return Me.endingTimeFieldSpecified
            End Get
            Set
                Me.endingTimeFieldSpecified = value
            End Set
        End Property

        Public Property timeToEnd() As String
            Get
                Return Me.timeToEndField
            End Get
            Set
                Me.timeToEndField = value
            End Set
        End Property

        Public Property categoryId() As Integer
            Get
                Return Me.categoryIdField
            End Get
            Set
                Me.categoryIdField = value
            End Set
        End Property

        Public Property conditionInfo() As String
            Get
                Return Me.conditionInfoField
            End Get
            Set
                Me.conditionInfoField = value
            End Set
        End Property

        Public Property promotionInfo() As Integer
            Get
                Return Me.promotionInfoField
            End Get
            Set
                Me.promotionInfoField = value
            End Set
        End Property

        Public Property additionalInfo() As Integer
            Get
                Return Me.additionalInfoField
            End Get
            Set
                Me.additionalInfoField = value
            End Set
        End Property

        Public Property sellerInfo() As UserInfoType
            Get
                Return Me.sellerInfoField
            End Get
            Set
                Me.sellerInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialises as a priceInfo wrapper with one item child per entry. For example, two prices
        ''' give
        ''' &lt;priceInfo&gt;&lt;item&gt;…&lt;/item&gt;&lt;item&gt;…&lt;/item&gt;&lt;/priceInfo&gt;.
        ''' With IsNullable false, Nothing entries inside the array are not written with xsi:nil.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property priceInfo() As PriceInfoType()
            Get
                ' Returns the stored array itself, not a copy, so changes a caller makes to its
                ' elements change this object's state and its next serialization.
                Return Me.priceInfoField
            End Get
            Set
                ' Keeps the caller's array reference as given. Later edits through that reference
                ' appear in this object.
                Me.priceInfoField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property photosInfo() As PhotoInfoType()
            Get
                Return Me.photosInfoField
            End Get
            Set
                Me.photosInfoField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property parametersInfo() As ParameterInfoType()
            Get
                Return Me.parametersInfoField
            End Get
            Set
                Me.parametersInfoField = value
            End Set
        End Property

        ''' <summary>
        ''' Single optional sub-record. It is omitted from the XML when Nothing.
        ''' </summary>
        Public Property advertInfo() As AdvertInfoType
            Get
                Return Me.advertInfoField
            End Get
            Set
                Me.advertInfoField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A pair of sort settings. Both are free strings that are not checked against any allowed set,
    ''' and either is left out of the XML when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class SortOptionsType

        Private sortTypeField As String

        Private sortOrderField As String

        Public Property sortType() As String
            Get
                Return Me.sortTypeField
            End Get
            Set
                Me.sortTypeField = value
            End Set
        End Property

        Public Property sortOrder() As String
            Get
                Return Me.sortOrderField
            End Get
            Set
                Me.sortOrderField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Lower and upper bounds of a range, kept as strings, so no numeric parsing happens here.
    ''' Nothing checks that min is not greater than max, and either bound may be Nothing, in which
    ''' case its element is omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class RangeValueType

        Private rangeValueMinField As String

        Private rangeValueMaxField As String

        Public Property rangeValueMin() As String
            Get
                Return Me.rangeValueMinField
            End Get
            Set
                Me.rangeValueMinField = value
            End Set
        End Property

        Public Property rangeValueMax() As String
            Get
                Return Me.rangeValueMaxField
            End Get
            Set
                Me.rangeValueMaxField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One filter criterion: an identifier plus either a list of value identifiers or a range. The
    ''' class does not enforce that only one of filterValueId and filterValueRange is used; every
    ''' non-Nothing member is written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class FilterOptionsType

        Private filterIdField As String

        ''' <summary>
        ''' Array of value identifiers as strings. It is Nothing by default, which means the element
        ''' is not sent at all, unlike a zero-length array, which the serializer still writes as an
        ''' empty wrapper element.
        ''' </summary>
        Private filterValueIdField() As String

        Private filterValueRangeField As RangeValueType

        Public Property filterId() As String
            Get
                Return Me.filterIdField
            End Get
            Set
                Me.filterIdField = value
            End Set
        End Property

        ''' <summary>
        ''' For example, {"a", "b"} is written as
        ''' &lt;filterValueId&gt;&lt;item&gt;a&lt;/item&gt;&lt;item&gt;b&lt;/item&gt;&lt;/filterValueId&gt;,
        ''' in the namespace set on the class.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property filterValueId() As String()
            Get
                Return Me.filterValueIdField
            End Get
            Set
                Me.filterValueIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Nested RangeValueType. When it is Nothing the range element is omitted, so a filter can
        ''' carry value identifiers alone.
        ''' </summary>
        Public Property filterValueRange() As RangeValueType
            Get
                Return Me.filterValueRangeField
            End Get
            Set
                Me.filterValueRangeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One named product parameter with its list of string values and a description. It is the leaf
    ''' of the product structure: ProductStruct holds groups, and each group holds these.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ProductParametersStruct

        Private productParameterNameField As String

        ''' <summary>
        ''' Multiple values are kept as separate array entries, each written as its own item
        ''' element, rather than joined into one string. An absent list reads back as Nothing.
        ''' </summary>
        Private productParameterValuesField() As String

        Private productParameterDescriptionField As String

        Public Property productParameterName() As String
            Get
                Return Me.productParameterNameField
            End Get
            Set
                Me.productParameterNameField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property productParameterValues() As String()
            Get
                Return Me.productParameterValuesField
            End Get
            Set
                Me.productParameterValuesField = value
            End Set
        End Property

        Public Property productParameterDescription() As String
            Get
                Return Me.productParameterDescriptionField
            End Get
            Set
                Me.productParameterDescriptionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Groups ProductParametersStruct entries under a group name. Order within
    ''' productParametersList is kept as read, since the array is stored unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ProductParametersGroupStruct

        Private productParametersGroupNameField As String

        ''' <summary>
        ''' Nothing until the XML supplies a list or a caller assigns one. Code walking groups and
        ''' then parameters needs a Nothing check at both levels.
        ''' </summary>
        Private productParametersListField() As ProductParametersStruct

        Public Property productParametersGroupName() As String
            Get
                Return Me.productParametersGroupNameField
            End Get
            Set
                Me.productParametersGroupNameField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property productParametersList() As ProductParametersStruct()
            Get
                Return Me.productParametersListField
            End Get
            Set
                Me.productParametersListField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Product record attached to an item: a Long id, a name, a description, image references and
    ''' grouped parameters. ItemInfoStruct.itemProductInfo refers to it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ProductStruct

        ''' <summary>
        ''' Long, so the full 64-bit range is accepted. When no element is present it reads back as
        ''' 0, because there is no Specified flag to tell "absent" apart from 0.
        ''' </summary>
        Private productIdField As Long

        Private productNameField As String

        Private productDescriptionField As String

        ''' <summary>
        ''' Images here are bare strings in item elements, not the ItemImageList records that
        ''' ItemInfoStruct and ItemImagesStruct use, so the two image lists cannot be assigned to
        ''' each other.
        ''' </summary>
        Private productImagesListField() As String

        ''' <summary>
        ''' Outer level of the two-level parameter structure (groups of ProductParametersStruct). It
        ''' is omitted from the XML when Nothing.
        ''' </summary>
        Private productParametersGroupListField() As ProductParametersGroupStruct

        Public Property productId() As Long
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property

        Public Property productName() As String
            Get
                Return Me.productNameField
            End Get
            Set
                Me.productNameField = value
            End Set
        End Property

        Public Property productDescription() As String
            Get
                Return Me.productDescriptionField
            End Get
            Set
                Me.productDescriptionField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property productImagesList() As String()
            Get
                Return Me.productImagesListField
            End Get
            Set
                Me.productImagesListField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property productParametersGroupList() As ProductParametersGroupStruct()
            Get
                Return Me.productParametersGroupListField
            End Get
            Set
                Me.productParametersGroupListField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Seven string fields describing a company, each passed through unchanged. Strings keep
    ''' leading zeros and punctuation that a numeric type would lose, and any field left as Nothing
    ''' is simply not written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class CompanyInfoStruct

        Private companyFirstNameField As String

        Private companyLastNameField As String

        Private companyNameField As String

        Private companyAddressField As String

        Private companyPostcodeField As String

        Private companyCityField As String

        Private companyNipField As String

        ''' <summary>
        ''' No property here trims, validates or combines the others; a value set by a caller is
        ''' written back exactly.
        ''' </summary>
        Public Property companyFirstName() As String
            Get
                Return Me.companyFirstNameField
            End Get
            Set
                Me.companyFirstNameField = value
            End Set
        End Property

        Public Property companyLastName() As String
            Get
                Return Me.companyLastNameField
            End Get
            Set
                Me.companyLastNameField = value
            End Set
        End Property

        Public Property companyName() As String
            Get
                Return Me.companyNameField
            End Get
            Set
                Me.companyNameField = value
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
    ''' Seven payment option fields, all Integer rather than Boolean. The code attaches no meaning
    ''' to particular numbers, and since none has a Specified flag, each is always written, with 0
    ''' for any option the caller never set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ItemPaymentOptions

        ''' <summary>
        ''' Defaults to 0, the same as an explicit 0, because value-type fields cannot record
        ''' whether the XML contained them.
        ''' </summary>
        Private payOptionTransferField As Integer

        Private payOptionOnDeliveryField As Integer

        Private payOptionAllegroPayField As Integer

        Private payOptionSeeDescField As Integer

        Private payOptionPayuField As Integer

        Private payOptionEscrowField As Integer

        Private payOptionQiwiField As Integer

        Public Property payOptionTransfer() As Integer
            Get
                Return Me.payOptionTransferField
            End Get
            Set
                Me.payOptionTransferField = value
            End Set
        End Property

        Public Property payOptionOnDelivery() As Integer
            Get
                Return Me.payOptionOnDeliveryField
            End Get
            Set
                Me.payOptionOnDeliveryField = value
            End Set
        End Property

        Public Property payOptionAllegroPay() As Integer
            Get
                Return Me.payOptionAllegroPayField
            End Get
            Set
                Me.payOptionAllegroPayField = value
            End Set
        End Property

        Public Property payOptionSeeDesc() As Integer
            Get
                Return Me.payOptionSeeDescField
            End Get
            Set
                Me.payOptionSeeDescField = value
            End Set
        End Property

        Public Property payOptionPayu() As Integer
            Get
                Return Me.payOptionPayuField
            End Get
            Set
                Me.payOptionPayuField = value
            End Set
        End Property

        Public Property payOptionEscrow() As Integer
            Get
                Return Me.payOptionEscrowField
            End Get
            Set
                Me.payOptionEscrowField = value
            End Set
        End Property

        Public Property payOptionQiwi() As Integer
            Get
                Return Me.payOptionQiwiField
            End Get
            Set
                Me.payOptionQiwiField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A from/to pair of Integers. Nothing checks that From is not greater than To, and no unit is
    ''' applied here; the numbers are stored as received.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class FulfillmentTimeStruct

        Private fulfillmentTimeFromField As Integer

        Private fulfillmentTimeToField As Integer

        Public Property fulfillmentTimeFrom() As Integer
            Get
                Return Me.fulfillmentTimeFromField
            End Get
            Set
                Me.fulfillmentTimeFromField = value
            End Set
        End Property

        Public Property fulfillmentTimeTo() As Integer
            Get
                Return Me.fulfillmentTimeToField
            End Get
            Set
                Me.fulfillmentTimeToField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One postage option: amounts, pack size, identifier, flags and a nested fulfilment time.
    ''' ItemInfoStruct keeps an array of these.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PostageStruct

        ''' <summary>
        ''' postageAmount and postageAmountAdd are Single, which holds about seven significant
        ''' decimal digits, so money values are stored in binary approximation. Compare them with a
        ''' tolerance rather than with =.
        ''' </summary>
        Private postageAmountField As Single

        Private postageAmountAddField As Single

        Private postagePackSizeField As Integer

        Private postageIdField As Integer

        ''' <summary>
        ''' postageFreeShipping has no Specified flag and is always written, while postageFreeReturn
        ''' below is optional.
        ''' </summary>
        Private postageFreeShippingField As Integer

        Private postageFreeReturnField As Integer

        ''' <summary>
        ''' Backs postageFreeReturnSpecified. postageFreeReturn is emitted only while this is True,
        ''' and on read it becomes True only when the element was present. For example, a response
        ''' without the element leaves postageFreeReturn at 0 with this flag False, which tells
        ''' "absent" apart from an explicit 0.
        ''' </summary>
        Private postageFreeReturnFieldSpecified As Boolean

        ''' <summary>
        ''' Nested FulfillmentTimeStruct. It is Nothing unless supplied, in which case the element
        ''' is left out.
        ''' </summary>
        Private postageFulfillmentTimeField As FulfillmentTimeStruct

        Public Property postageAmount() As Single
            Get
                Return Me.postageAmountField
            End Get
            Set
                Me.postageAmountField = value
            End Set
        End Property

        Public Property postageAmountAdd() As Single
            Get
                Return Me.postageAmountAddField
            End Get
            Set
                Me.postageAmountAddField = value
            End Set
        End Property

        Public Property postagePackSize() As Integer
            Get
                Return Me.postagePackSizeField
            End Get
            Set
                Me.postagePackSizeField = value
            End Set
        End Property

        Public Property postageId() As Integer
            Get
                Return Me.postageIdField
            End Get
            Set
                Me.postageIdField = value
            End Set
        End Property

        Public Property postageFreeShipping() As Integer
            Get
                Return Me.postageFreeShippingField
            End Get
            Set
                Me.postageFreeShippingField = value
            End Set
        End Property

        Public Property postageFreeReturn() As Integer
            Get
                Return Me.postageFreeReturnField
            End Get
            Set
                Me.postageFreeReturnField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlIgnore hides the flag from the XML itself. The serializer pairs it with
        ''' postageFreeReturn by name, so the two must be renamed together.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property postageFreeReturnSpecified() As Boolean
            Get
                Return Me.postageFreeReturnFieldSpecified
            End Get
            Set
                Me.postageFreeReturnFieldSpecified = value
            End Set
        End Property

        Public Property postageFulfillmentTime() As FulfillmentTimeStruct
            Get
                Return Me.postageFulfillmentTimeField
            End Get
            Set
                Me.postageFulfillmentTimeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A named attribute carrying several string values. ItemInfoStruct.itemAttribs holds an array
    ''' of these.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class AttribStruct

        Private attribNameField As String

        ''' <summary>
        ''' Each value becomes its own item element. A Nothing array omits the attribValues element,
        ''' while an empty array writes an empty wrapper.
        ''' </summary>
        Private attribValuesField() As String

        Public Property attribName() As String
            Get
                Return Me.attribNameField
            End Get
            Set
                Me.attribNameField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property attribValues() As String()
            Get
                Return Me.attribValuesField
            End Get
            Set
                Me.attribValuesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One category entry for an item. ItemInfoStruct keeps them in an array, and catLevel is the
    ''' only field that tells entries apart by level, since the order in the array is simply the
    ''' order read.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ItemCatList

        Private catLevelField As Integer

        ''' <summary>
        ''' Long, unlike ItemsListType.categoryId, which is Integer. Copying a catId into that field
        ''' needs an explicit conversion, which throws under Option Strict semantics when the value
        ''' exceeds Integer.MaxValue.
        ''' </summary>
        Private catIdField As Long

        Private catNameField As String

        Public Property catLevel() As Integer
            Get
                Return Me.catLevelField
            End Get
            Set
                Me.catLevelField = value
            End Set
        End Property

        Public Property catId() As Long
            Get
                Return Me.catIdField
            End Get
            Set
                Me.catIdField = value
            End Set
        End Property

        Public Property catName() As String
            Get
                Return Me.catNameField
            End Get
            Set
                Me.catNameField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Flat record of one item's details, mostly Integers, Longs, Singles and Strings, plus one
    ''' nested DurationInfoStruct. Only itIsBrandZone and itIsFulfillmentTimeActive are optional
    ''' through Specified flags; every other value-type field is always written, using 0 when unset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ItemInfo

        Private itIdField As Long

        Private itCountryField As Integer

        Private itNameField As String

        ''' <summary>
        ''' itPrice, itStartingPrice, itReservePrice and itBuyNowPrice are Single, so they have the
        ''' same roughly seven-digit precision as the postage amounts.
        ''' </summary>
        Private itPriceField As Single

        Private itBidCountField As Integer

        ''' <summary>
        ''' itEndingTime and itStartingTime are Long values, not DateTime as in
        ''' ItemsListType.endingTime, and nothing here converts between the two forms.
        ''' </summary>
        Private itEndingTimeField As Long

        Private itSellerIdField As Long

        ''' <summary>
        ''' Login strings are kept exactly as received, and Nothing omits the element on write.
        ''' </summary>
        Private itSellerLoginField As String

        Private itSellerRatingField As Integer

        Private itStartingTimeField As Long

        Private itStartingPriceField As Single

        Private itQuantityField As Integer

        Private itFotoCountField As Integer

        Private itReservePriceField As Single

        Private itLocationField As String

        Private itBuyNowPriceField As Single

        ''' <summary>
        ''' Integer rather than Boolean, like the other it-prefixed flag-like fields. The code does
        ''' not limit them to any range.
        ''' </summary>
        Private itBuyNowActiveField As Integer

        Private itHighBidderField As Integer

        Private itHighBidderLoginField As String

        Private itDescriptionField As String

        Private itOptionsField As Integer

        Private itStateField As Integer

        Private itIsEcoField As Integer

        ''' <summary>
        ''' Long, so counts beyond the 32-bit range are accepted.
        ''' </summary>
        Private itHitCountField As Long

        Private itPostcodeField As String

        Private itVatInvoiceField As Integer

        ''' <summary>
        ''' Both account fields are plain strings with no format check.
        ''' </summary>
        Private itBankAccount1Field As String

        Private itBankAccount2Field As String

        ''' <summary>
        ''' Stored separately from itQuantity. Nothing here links the two or checks that one is not
        ''' greater than the other.
        ''' </summary>
        Private itStartingQuantityField As Integer

        Private itIsForGuestsField As Integer

        Private itHasProductField As Integer

        Private itOrderFulfillmentTimeField As Integer

        Private itEndingInfoField As Integer

        Private itIsAllegroStandardField As Integer

        Private itIsNewUsedField As Integer

        ''' <summary>
        ''' Optional: it is written only when itIsBrandZoneSpecified is True.
        ''' </summary>
        Private itIsBrandZoneField As Integer

        ''' <summary>
        ''' Backs itIsBrandZoneSpecified. A response without itIsBrandZone leaves the value 0 and
        ''' this flag False, so read the flag first to tell "absent" from 0.
        ''' </summary>
        Private itIsBrandZoneFieldSpecified As Boolean

        ''' <summary>
        ''' Reference to a separately declared type. It is Nothing unless present in the XML or
        ''' assigned by a caller.
        ''' </summary>
        Private itDurationInfoField As DurationInfoStruct

        Private itIsFulfillmentTimeActiveField As Integer

        ''' <summary>
        ''' Same pattern as the brand zone flag: itIsFulfillmentTimeActive is emitted only while
        ''' this is True, and deserialization sets it True only when the element was present.
        ''' </summary>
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
        ''' XmlIgnore keeps this flag out of the XML. The serializer links it to itIsBrandZone by
        ''' the Specified suffix, so both names must change together.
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

        Public Property itDurationInfo() As DurationInfoStruct
            Get
                Return Me.itDurationInfoField
            End Get
            Set
                Me.itDurationInfoField = value
            End Set
        End Property

        Public Property itIsFulfillmentTimeActive() As Integer
            Get
                Return Me.itIsFulfillmentTimeActiveField
            End Get
            Set
                Me.itIsFulfillmentTimeActiveField = value
            End Set
        End Property

        ''' <summary>
        ''' Paired with itIsFulfillmentTimeActive by name in the same way, and likewise never
        ''' written itself.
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
    ''' Full description of one item, assembled from the other classes in this file: one ItemInfo,
    ''' arrays of categories, images, attributes and postage options, and single payment, company
    ''' and product records. Each member is independent; nothing checks that they describe the same
    ''' item, and any member may be Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ItemInfoStruct

        ''' <summary>
        ''' Single ItemInfo record. Code reading fields through it must handle Nothing when the
        ''' response left it out.
        ''' </summary>
        Private itemInfoField As ItemInfo

        ''' <summary>
        ''' itemCats, itemImages, itemAttribs and itemPostageOptions are each written as a wrapper
        ''' element holding one item child per entry, and each reads back as Nothing when its
        ''' wrapper is absent.
        ''' </summary>
        Private itemCatsField() As ItemCatList

        Private itemImagesField() As ItemImageList

        Private itemAttribsField() As AttribStruct

        Private itemPostageOptionsField() As PostageStruct

        ''' <summary>
        ''' itemPaymentOptions, itemCompanyInfo and itemProductInfo are single nested records, not
        ''' arrays, so they are written directly as one element each when not Nothing.
        ''' </summary>
        Private itemPaymentOptionsField As ItemPaymentOptions

        Private itemCompanyInfoField As CompanyInfoStruct

        Private itemProductInfoField As ProductStruct

        Public Property itemInfo() As ItemInfo
            Get
                Return Me.itemInfoField
            End Get
            Set
                Me.itemInfoField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property itemCats() As ItemCatList()
            Get
                Return Me.itemCatsField
            End Get
            Set
                Me.itemCatsField = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the same ItemImageList element type as ItemImagesStruct.itemImages, so an array
        ''' taken from one can be assigned to the other unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property itemImages() As ItemImageList()
            Get
                Return Me.itemImagesField
            End Get
            Set
                Me.itemImagesField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property itemAttribs() As AttribStruct()
            Get
                Return Me.itemAttribsField
            End Get
            Set
                Me.itemAttribsField = value
            End Set
        End Property

        ''' <summary>
        ''' Each PostageStruct inside may carry its own nested fulfilment time and Specified flag,
        ''' and these are serialised per entry.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property itemPostageOptions() As PostageStruct()
            Get
                Return Me.itemPostageOptionsField
            End Get
            Set
                Me.itemPostageOptionsField = value
            End Set
        End Property

        Public Property itemPaymentOptions() As ItemPaymentOptions
            Get
                Return Me.itemPaymentOptionsField
            End Get
            Set
                Me.itemPaymentOptionsField = value
            End Set
        End Property

        Public Property itemCompanyInfo() As CompanyInfoStruct
            Get
                Return Me.itemCompanyInfoField
            End Get
            Set
                Me.itemCompanyInfoField = value
            End Set
        End Property

        Public Property itemProductInfo() As ProductStruct
            Get
                Return Me.itemProductInfoField
            End Get
            Set
                Me.itemProductInfoField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One image reference: an Integer type code and a URL string. Neither is validated, and the
    ''' code gives no meaning to particular type codes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ItemImageList

        Private imageTypeField As Integer

        Private imageUrlField As String

        Public Property imageType() As Integer
            Get
                Return Me.imageTypeField
            End Get
            Set
                Me.imageTypeField = value
            End Set
        End Property

        Public Property imageUrl() As String
            Get
                Return Me.imageUrlField
            End Get
            Set
                Me.imageUrlField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs an item identifier with that item's image list. The two are set independently, so
    ''' nothing here ensures the images belong to that itemId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ItemImagesStruct

        Private itemIdField As Long

        ''' <summary>
        ''' Nothing by default, which is different from an empty array: Nothing omits the element,
        ''' while a zero-length array writes an empty wrapper.
        ''' </summary>
        Private itemImagesField() As ItemImageList

        Public Property itemId() As Long
            Get
                Return Me.itemIdField
            End Get
            Set
                Me.itemIdField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property itemImages() As ItemImageList()
            Get
                Return Me.itemImagesField
            End Get
            Set
                Me.itemImagesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Small record with an item id, a seller id and a photo count. itFotoCount is a plain number
    ''' that no image array here is checked against.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ItemGetImage

        ''' <summary>
        ''' itId and itSellerId are Long and so take the full 64-bit range. Either reads back as 0
        ''' when its element is missing.
        ''' </summary>
        Private itIdField As Long

        Private itSellerIdField As Long

        Private itFotoCountField As Integer

        Public Property itId() As Long
            Get
                Return Me.itIdField
            End Get
            Set
                Me.itIdField = value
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

        Public Property itFotoCount() As Integer
            Get
                Return Me.itFotoCountField
            End Get
            Set
                Me.itFotoCountField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A named template with an Integer id and a list of field values. The id is 32-bit, so a
    ''' larger number in the XML makes deserialization throw.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class ItemTemplateListStruct

        Private itemTemplateIdField As Integer

        Private itemTemplateNameField As String

        ''' <summary>
        ''' Array of a separately declared type, written as item elements. It stays Nothing when the
        ''' response omits the list.
        ''' </summary>
        Private itemTemplateFieldsField() As FieldsValue

        Public Property itemTemplateId() As Integer
            Get
                Return Me.itemTemplateIdField
            End Get
            Set
                Me.itemTemplateIdField = value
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

        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property itemTemplateFields() As FieldsValue()
            Get
                Return Me.itemTemplateFieldsField
            End Get
            Set
                Me.itemTemplateFieldsField = value
            End Set
        End Property
    End Class
End Namespace
