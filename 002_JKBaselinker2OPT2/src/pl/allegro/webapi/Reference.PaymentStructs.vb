' Holds plain data classes for payment, payout, refund and unsold-item records, each mapped by
' XmlTypeAttribute to the service namespace declared on the class, so the XmlSerializer can read
' and write them as XML. Each class is only private fields behind public read/write properties
' with no validation, conversion or derived values, so whatever a caller or the serializer stores
' is returned unchanged. Records nest by reference: PaymentsInfoStruct holds
' PaymentsUserDataStruct and PaymentsPayoutStruct, which leads to PayoutAutoSettingsStruct and
' then PayoutAutoFrequencyStruct; UserPaymentStruct holds PaymentSellersStruct arrays that hold
' PaymentItemsStruct arrays; UserIncomingPaymentStruct holds PaymentDetailsStruct arrays. Property
' names and types form the XML contract, so renaming or retyping one changes what is read and
' written. No call order is required.
Option Strict On
Option Explicit On


Namespace pl.allegro.webapi
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PayoutRefundToStruct
        
        ''' <summary>
        ''' The XmlSerializer takes the element name from the property name, so the spelling
        ''' tranasctionId must match the incoming XML exactly. A different spelling would find no
        ''' matching element and leave this field at its default of 0 after reading, with no error
        ''' raised.
        ''' </summary>
        Private tranasctionIdField As Long
        
        ''' <summary>
        ''' Long is a signed 64-bit integer, so identifiers up to 9,223,372,036,854,775,807 fit.
        ''' When the element is absent from the XML the field stays 0, and nothing here can tell
        ''' that apart from a real value of 0.
        ''' </summary>
        Private refundIdField As Long
        
        ''' <summary>
        ''' Stored exactly as received, with no trimming or length check. When the element is
        ''' missing the field stays Nothing rather than an empty string, so callers that call string
        ''' methods on it must check for Nothing first.
        ''' </summary>
        Private refundReasonField As String
        
        Private itemIdField As Long
        
        ''' <summary>
        ''' PayoutRefundToStruct and PayoutRefundFromStruct share six of their seven properties;
        ''' only this one differs, toUserId here against fromUserId there. They have no common base
        ''' type, so code that handles both must read each class on its own.
        ''' </summary>
        Private toUserIdField As Long
        
        ''' <summary>
        ''' Single keeps about seven significant digits, so larger amounts are rounded on storage.
        ''' For example, 123456.78 becomes 123456.78125, because near 123456 the gap between
        ''' representable values is 0.0078125 and 0.78 rounds to 100 of those steps.
        ''' </summary>
        Private amountField As Single
        
        ''' <summary>
        ''' The date is kept as a String and never parsed here. Sorting or comparing these values
        ''' compares text character by character, so the result matches time order only if every
        ''' value uses the same fixed-width layout.
        ''' </summary>
        Private paidDateField As String
        
        '''<remarks/>
        Public Property tranasctionId() As Long
            Get
                Return Me.tranasctionIdField
            End Get
            Set
                ' The setter stores any value, including negative or zero identifiers; nothing in
                ' this class enforces a range.
                Me.tranasctionIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property refundId() As Long
            Get
                Return Me.refundIdField
            End Get
            Set
                Me.refundIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property refundReason() As String
            Get
                Return Me.refundReasonField
            End Get
            Set
                Me.refundReasonField = value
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
        Public Property toUserId() As Long
            Get
                Return Me.toUserIdField
            End Get
            Set
                Me.toUserIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property amount() As Single
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property paidDate() As String
            Get
                Return Me.paidDateField
            End Get
            Set
                Me.paidDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PayoutRefundFromStruct
        
        ''' <summary>
        ''' Same element name and rules as the matching field in PayoutRefundToStruct: the property
        ''' spelling is the XML element name, and an absent element leaves 0.
        ''' </summary>
        Private tranasctionIdField As Long
        
        Private refundIdField As Long
        
        Private refundReasonField As String
        
        Private itemIdField As Long
        
        ''' <summary>
        ''' The only property that sets this class apart from PayoutRefundToStruct. It keeps the
        ''' same Long width and the same default of 0 when the element is missing.
        ''' </summary>
        Private fromUserIdField As Long
        
        ''' <summary>
        ''' Because Single cannot hold most decimal fractions exactly, 0.1 is stored as roughly
        ''' 0.100000001. Comparing two amounts with = can fail after arithmetic, so compare within a
        ''' small tolerance instead.
        ''' </summary>
        Private amountField As Single
        
        ''' <summary>
        ''' Text only, like paidDate in the other payout classes; no conversion to a date type
        ''' happens on read or write.
        ''' </summary>
        Private paidDateField As String
        
        '''<remarks/>
        Public Property tranasctionId() As Long
            Get
                Return Me.tranasctionIdField
            End Get
            Set
                Me.tranasctionIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property refundId() As Long
            Get
                Return Me.refundIdField
            End Get
            Set
                Me.refundIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property refundReason() As String
            Get
                Return Me.refundReasonField
            End Get
            Set
                Me.refundReasonField = value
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
        Public Property fromUserId() As Long
            Get
                Return Me.fromUserIdField
            End Get
            Set
                Me.fromUserIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property amount() As Single
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property paidDate() As String
            Get
                Return Me.paidDateField
            End Get
            Set
                Me.paidDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PayoutPaymentsStruct
        
        ''' <summary>
        ''' Same property spelling as the refund classes, so the same XML element name is matched
        ''' here too.
        ''' </summary>
        Private tranasctionIdField As Long
        
        ''' <summary>
        ''' userName and userId are stored independently, and nothing checks that they describe the
        ''' same user.
        ''' </summary>
        Private userNameField As String
        
        Private userIdField As Long
        
        ''' <summary>
        ''' amount, transportAmount and totalAmount are three separate fields. None is computed from
        ''' the others, and nothing checks that they agree.
        ''' </summary>
        Private amountField As Single
        
        Private transportAmountField As Single
        
        ''' <summary>
        ''' Stored as given, never summed. If the XML carries amount 10.5 and transportAmount 4.5
        ''' but has no totalAmount element, this field reads 0, not 15. Code that needs a total must
        ''' add the parts itself or trust the value that was sent.
        ''' </summary>
        Private totalAmountField As Single
        
        ''' <summary>
        ''' Raw text; any parsing to a date belongs to the caller.
        ''' </summary>
        Private paidDateField As String
        
        '''<remarks/>
        Public Property tranasctionId() As Long
            Get
                Return Me.tranasctionIdField
            End Get
            Set
                Me.tranasctionIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property userName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property userId() As Long
            Get
                Return Me.userIdField
            End Get
            Set
                Me.userIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property amount() As Single
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property transportAmount() As Single
            Get
                Return Me.transportAmountField
            End Get
            Set
                Me.transportAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property totalAmount() As Single
            Get
                Return Me.totalAmountField
            End Get
            Set
                Me.totalAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property paidDate() As String
            Get
                Return Me.paidDateField
            End Get
            Set
                Me.paidDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class UserPayoutStruct
        
        ''' <summary>
        ''' On deserialization the value comes straight from the element text. Text outside the Long
        ''' range, or text that is not a number, makes the XmlSerializer throw instead of storing a
        ''' partial value.
        ''' </summary>
        Private payTransIdField As Long
        
        ''' <summary>
        ''' Kept as free text with no fixed set of allowed values. A VB = comparison under the
        ''' default Option Compare Binary is case-sensitive, so "Done" and "done" do not match.
        ''' </summary>
        Private payTransStatusField As String
        
        ''' <summary>
        ''' Single, with the same rounding as the other amount fields in this file.
        ''' </summary>
        Private payTransAmountField As Single
        
        ''' <summary>
        ''' The three date fields are raw Long values with no conversion here. None has a companion
        ''' Specified flag, so a date missing from the XML reads as 0 and cannot be told apart from
        ''' a real 0.
        ''' </summary>
        Private payTransCreateDateField As Long
        
        Private payTransRecvDateField As Long
        
        ''' <summary>
        ''' Defaults to 0 like the other dates; a non-zero value is the only sign here that the
        ''' element was sent.
        ''' </summary>
        Private payTransCancelDateField As Long
        
        ''' <summary>
        ''' Free text stored verbatim; Nothing when the element is absent.
        ''' </summary>
        Private payTransReportField As String
        
        '''<remarks/>
        Public Property payTransId() As Long
            Get
                Return Me.payTransIdField
            End Get
            Set
                Me.payTransIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransStatus() As String
            Get
                Return Me.payTransStatusField
            End Get
            Set
                Me.payTransStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransAmount() As Single
            Get
                Return Me.payTransAmountField
            End Get
            Set
                Me.payTransAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransCreateDate() As Long
            Get
                Return Me.payTransCreateDateField
            End Get
            Set
                Me.payTransCreateDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransRecvDate() As Long
            Get
                Return Me.payTransRecvDateField
            End Get
            Set
                Me.payTransRecvDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransCancelDate() As Long
            Get
                Return Me.payTransCancelDateField
            End Get
            Set
                Me.payTransCancelDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransReport() As String
            Get
                Return Me.payTransReportField
            End Get
            Set
                Me.payTransReportField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class UserPaymentRefundsStruct
        
        ''' <summary>
        ''' Refund records use Long for the transaction and item identifiers, while the seller field
        ''' below is Integer, so the identifiers have different ranges.
        ''' </summary>
        Private payRefundTransIdField As Long
        
        Private payRefundItIdField As Long
        
        ''' <summary>
        ''' Integer tops out at 2,147,483,647. A larger number in the XML makes deserialization
        ''' throw. In code, Option Strict On forbids assigning a Long here implicitly, and CInt on a
        ''' value such as 3,000,000,000 throws OverflowException.
        ''' </summary>
        Private payRefundSellerIdField As Integer
        
        ''' <summary>
        ''' Single amount with about seven significant digits; large refunds are rounded on storage.
        ''' </summary>
        Private payRefundValueField As Single
        
        ''' <summary>
        ''' Free text, not checked; Nothing when the element is missing.
        ''' </summary>
        Private payRefundReasonField As String
        
        ''' <summary>
        ''' Raw Long date with no conversion; 0 when absent.
        ''' </summary>
        Private payRefundDateField As Long
        
        '''<remarks/>
        Public Property payRefundTransId() As Long
            Get
                Return Me.payRefundTransIdField
            End Get
            Set
                Me.payRefundTransIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payRefundItId() As Long
            Get
                Return Me.payRefundItIdField
            End Get
            Set
                Me.payRefundItIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payRefundSellerId() As Integer
            Get
                Return Me.payRefundSellerIdField
            End Get
            Set
                Me.payRefundSellerIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payRefundValue() As Single
            Get
                Return Me.payRefundValueField
            End Get
            Set
                Me.payRefundValueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payRefundReason() As String
            Get
                Return Me.payRefundReasonField
            End Get
            Set
                Me.payRefundReasonField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payRefundDate() As Long
            Get
                Return Me.payRefundDateField
            End Get
            Set
                Me.payRefundDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PayoutAutoFrequencyStruct
        
        ''' <summary>
        ''' Short holds -32,768 to 32,767. Under Option Strict On an Integer must be converted with
        ''' CShort before assignment, and CShort(40000) throws OverflowException, so out-of-range
        ''' input fails loudly instead of wrapping.
        ''' </summary>
        Private frequencyTypeField As Short
        
        ''' <summary>
        ''' The type, week value and month value are stored independently; nothing here makes one
        ''' depend on another or rejects a combination.
        ''' </summary>
        Private frequencyWeekValueField As Short
        
        ''' <summary>
        ''' Also Short, with the same range and conversion rule as frequencyType.
        ''' </summary>
        Private frequencyMonthValueField As Short
        
        '''<remarks/>
        Public Property frequencyType() As Short
            Get
                Return Me.frequencyTypeField
            End Get
            Set
                Me.frequencyTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property frequencyWeekValue() As Short
            Get
                Return Me.frequencyWeekValueField
            End Get
            Set
                Me.frequencyWeekValueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property frequencyMonthValue() As Short
            Get
                Return Me.frequencyMonthValueField
            End Get
            Set
                Me.frequencyMonthValueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PayoutAutoSettingsStruct
        
        ''' <summary>
        ''' Single amount, rounded to about seven significant digits like the others.
        ''' </summary>
        Private payoutAutoAmountField As Single
        
        ''' <summary>
        ''' A reference to a separate object, Nothing when the element is absent. The getter returns
        ''' that same instance, so changing its properties through this getter changes what this
        ''' object later serializes.
        ''' </summary>
        Private payoutAutoFrequencyField As PayoutAutoFrequencyStruct
        
        '''<remarks/>
        Public Property payoutAutoAmount() As Single
            Get
                Return Me.payoutAutoAmountField
            End Get
            Set
                Me.payoutAutoAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payoutAutoFrequency() As PayoutAutoFrequencyStruct
            Get
                Return Me.payoutAutoFrequencyField
            End Get
            Set
                Me.payoutAutoFrequencyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PaymentsPayoutStruct
        
        ''' <summary>
        ''' A plain Integer code stored as given; no allowed set of values is enforced.
        ''' </summary>
        Private payoutTypeField As Integer
        
        ''' <summary>
        ''' A link in the chain
        ''' PaymentsInfoStruct.paymentsPayout.payoutAutoSettings.payoutAutoFrequency. Any step can
        ''' be Nothing after reading XML that lacks that element, so check each level before going
        ''' deeper, or a NullReferenceException follows.
        ''' </summary>
        Private payoutAutoSettingsField As PayoutAutoSettingsStruct
        
        '''<remarks/>
        Public Property payoutType() As Integer
            Get
                Return Me.payoutTypeField
            End Get
            Set
                Me.payoutTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payoutAutoSettings() As PayoutAutoSettingsStruct
            Get
                Return Me.payoutAutoSettingsField
            End Get
            Set
                Me.payoutAutoSettingsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PaymentsUserDataStruct
        
        ''' <summary>
        ''' The user's name and address parts are separate strings with no format checks; each is
        ''' Nothing when its element is missing.
        ''' </summary>
        Private userFullNameField As String
        
        Private userAddressField As String
        
        ''' <summary>
        ''' Kept as a String, so leading zeros survive. "01234" reads back as "01234", whereas an
        ''' Integer field would hold 1234 and lose the zero.
        ''' </summary>
        Private userPostcodeField As String
        
        Private userCityField As String
        
        ''' <summary>
        ''' An Integer code rather than text, unlike the other address fields; it defaults to 0 when
        ''' absent.
        ''' </summary>
        Private userCountryField As Integer
        
        ''' <summary>
        ''' A String, so a leading plus sign, spaces and leading zeros stay as sent.
        ''' </summary>
        Private userPhoneField As String
        
        '''<remarks/>
        Public Property userFullName() As String
            Get
                Return Me.userFullNameField
            End Get
            Set
                Me.userFullNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property userAddress() As String
            Get
                Return Me.userAddressField
            End Get
            Set
                Me.userAddressField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property userPostcode() As String
            Get
                Return Me.userPostcodeField
            End Get
            Set
                Me.userPostcodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property userCity() As String
            Get
                Return Me.userCityField
            End Get
            Set
                Me.userCityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property userCountry() As Integer
            Get
                Return Me.userCountryField
            End Get
            Set
                Me.userCountryField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property userPhone() As String
            Get
                Return Me.userPhoneField
            End Get
            Set
                Me.userPhoneField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PaymentsInfoStruct
        
        ''' <summary>
        ''' Single balance. Large balances lose precision past about seven significant digits, for
        ''' example 123456.78 stored as 123456.78125.
        ''' </summary>
        Private paymentsBalanceField As Single
        
        ''' <summary>
        ''' Kept as text, which also holds numbers longer than a Long can store: Long fits at most
        ''' 19 digits, so a 26-digit account number would overflow any numeric field here.
        ''' </summary>
        Private paymentsBankAccountField As String
        
        ''' <summary>
        ''' A nested reference, Nothing when its element is absent; the getter and setter share one
        ''' instance with the caller and make no copy.
        ''' </summary>
        Private paymentsUserDataField As PaymentsUserDataStruct
        
        ''' <summary>
        ''' Leads to the payout settings chain; the same Nothing checks apply at each level.
        ''' </summary>
        Private paymentsPayoutField As PaymentsPayoutStruct
        
        ''' <summary>
        ''' Integer value stored verbatim, with no meaning enforced here.
        ''' </summary>
        Private paymentsNotificationsField As Integer
        
        '''<remarks/>
        Public Property paymentsBalance() As Single
            Get
                Return Me.paymentsBalanceField
            End Get
            Set
                Me.paymentsBalanceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property paymentsBankAccount() As String
            Get
                Return Me.paymentsBankAccountField
            End Get
            Set
                Me.paymentsBankAccountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property paymentsUserData() As PaymentsUserDataStruct
            Get
                Return Me.paymentsUserDataField
            End Get
            Set
                Me.paymentsUserDataField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property paymentsPayout() As PaymentsPayoutStruct
            Get
                Return Me.paymentsPayoutField
            End Get
            Set
                Me.paymentsPayoutField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property paymentsNotifications() As Integer
            Get
                Return Me.paymentsNotificationsField
            End Get
            Set
                Me.paymentsNotificationsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PaymentItemsStruct
        
        ''' <summary>
        ''' One line in a seller's list inside a payment: an item identifier, a name, a count and a
        ''' unit price.
        ''' </summary>
        Private payTransItIdField As Long
        
        Private payTransItNameField As String
        
        ''' <summary>
        ''' The count and price are kept apart and no line total is stored. A caller multiplying
        ''' count 3 by price 19.99 gets a Single result close to 59.97 but not exactly equal to it,
        ''' because 19.99 itself is stored approximately.
        ''' </summary>
        Private payTransItCountField As Integer
        
        ''' <summary>
        ''' Single unit price, rounded on storage like every other amount in this file.
        ''' </summary>
        Private payTransItPriceField As Single
        
        '''<remarks/>
        Public Property payTransItId() As Long
            Get
                Return Me.payTransItIdField
            End Get
            Set
                Me.payTransItIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransItName() As String
            Get
                Return Me.payTransItNameField
            End Get
            Set
                Me.payTransItNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransItCount() As Integer
            Get
                Return Me.payTransItCountField
            End Get
            Set
                Me.payTransItCountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransItPrice() As Single
            Get
                Return Me.payTransItPriceField
            End Get
            Set
                Me.payTransItPriceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PaymentSellersStruct
        
        ''' <summary>
        ''' Seller identifier as Integer, with the same 2,147,483,647 ceiling and overflow behaviour
        ''' as the other Integer identifiers.
        ''' </summary>
        Private payTransSellerIdField As Integer
        
        Private payTransSellerNameField As String
        
        ''' <summary>
        ''' XmlArrayItemAttribute("item") makes the serializer write a payTransItems element holding
        ''' one &lt;item&gt; child per entry instead of repeating the property name. With IsNullable
        ''' set to false, Nothing entries are left out rather than written as empty nil items, so
        ''' the XML can hold fewer items than the array.
        ''' </summary>
        Private payTransItemsField() As PaymentItemsStruct
        
        ''' <summary>
        ''' Postage for this seller is separate from the item prices and is not added into any other
        ''' field here.
        ''' </summary>
        Private payTransSellerPostageAmountField As Single
        
        '''<remarks/>
        Public Property payTransSellerId() As Integer
            Get
                Return Me.payTransSellerIdField
            End Get
            Set
                Me.payTransSellerIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransSellerName() As String
            Get
                Return Me.payTransSellerNameField
            End Get
            Set
                Me.payTransSellerNameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property payTransItems() As PaymentItemsStruct()
            Get
                Return Me.payTransItemsField
            End Get
            Set
                ' The setter keeps the caller's array reference and makes no copy, so later
                ' changes to that array's elements show through this property.
                Me.payTransItemsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransSellerPostageAmount() As Single
            Get
                Return Me.payTransSellerPostageAmountField
            End Get
            Set
                Me.payTransSellerPostageAmountField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class UserPaymentStruct
        
        ''' <summary>
        ''' Top level of a nested payment: payTransSellers holds sellers, and each seller holds its
        ''' own items, so a full walk needs two nested loops and a Nothing check at each level.
        ''' </summary>
        Private payTransIdField As Long
        
        ''' <summary>
        ''' Written as a payTransSellers element with &lt;item&gt; children, each a
        ''' PaymentSellersStruct, and Nothing entries are skipped. When the element is absent the
        ''' property stays Nothing, so check it before reading Length or indexing.
        ''' </summary>
        Private payTransSellersField() As PaymentSellersStruct
        
        Private payTransTypeField As String
        
        Private payTransStatusField As String
        
        ''' <summary>
        ''' payTransAmount, payTransPrice and payTransPostageAmount are independent Single fields;
        ''' nothing here adds price and postage or checks them against amount.
        ''' </summary>
        Private payTransAmountField As Single
        
        ''' <summary>
        ''' Raw Long date, 0 when absent.
        ''' </summary>
        Private payTransCreateDateField As Long
        
        Private payTransPriceField As Single
        
        Private payTransPostageAmountField As Single
        
        ''' <summary>
        ''' Stored as a plain Integer; this class gives no meaning to its values.
        ''' </summary>
        Private payTransIncompleteField As Integer
        
        '''<remarks/>
        Public Property payTransId() As Long
            Get
                Return Me.payTransIdField
            End Get
            Set
                Me.payTransIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property payTransSellers() As PaymentSellersStruct()
            Get
                Return Me.payTransSellersField
            End Get
            Set
                ' Like the other array setters, this stores the reference as given, without
                ' copying or checking the entries.
                Me.payTransSellersField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransType() As String
            Get
                Return Me.payTransTypeField
            End Get
            Set
                Me.payTransTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransStatus() As String
            Get
                Return Me.payTransStatusField
            End Get
            Set
                Me.payTransStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransAmount() As Single
            Get
                Return Me.payTransAmountField
            End Get
            Set
                Me.payTransAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransCreateDate() As Long
            Get
                Return Me.payTransCreateDateField
            End Get
            Set
                Me.payTransCreateDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransPrice() As Single
            Get
                Return Me.payTransPriceField
            End Get
            Set
                Me.payTransPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransPostageAmount() As Single
            Get
                Return Me.payTransPostageAmountField
            End Get
            Set
                Me.payTransPostageAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransIncomplete() As Integer
            Get
                Return Me.payTransIncompleteField
            End Get
            Set
                Me.payTransIncompleteField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class NotWonItemStruct
        
        ''' <summary>
        ''' NotWonItemStruct and NotSoldItemStruct share fifteen of their eighteen properties. Only
        ''' NotWonItemStruct has itemLeftQuantity, itemEndTimeLeft and itemSeller; only
        ''' NotSoldItemStruct has itemStartQuantity, itemStartTime and itemWatchersCounter. They
        ''' have no shared base type.
        ''' </summary>
        Private itemIdField As Long
        
        Private itemTitleField As String
        
        ''' <summary>
        ''' The address is kept as plain text and is never validated or fetched here.
        ''' </summary>
        Private itemThumbnailUrlField As String
        
        ''' <summary>
        ''' Serialized as an itemPrice element with &lt;item&gt; children; Nothing entries are
        ''' skipped. It is Nothing when the element is missing, so check it before iterating.
        ''' </summary>
        Private itemPriceField() As ItemPriceStruct
        
        Private itemLeftQuantityField As Integer
        
        Private itemQuantityTypeField As Integer
        
        ''' <summary>
        ''' The end time is held twice in different forms, as a Long here and as text in
        ''' itemEndTimeLeft. Nothing keeps the two consistent, so code that updates one must update
        ''' the other itself.
        ''' </summary>
        Private itemEndTimeField As Long
        
        Private itemEndTimeLeftField As String
        
        ''' <summary>
        ''' A separate reference from itemHighestBidder. Both are Nothing when absent, and the same
        ''' object can be assigned to both, in which case editing one edits both.
        ''' </summary>
        Private itemSellerField As UserInfoStruct
        
        ''' <summary>
        ''' itemBiddersCounter and itemHighestBidder are not tied together; a count above 0 does not
        ''' guarantee a non-Nothing bidder here.
        ''' </summary>
        Private itemBiddersCounterField As Integer
        
        Private itemHighestBidderField As UserInfoStruct
        
        Private itemCategoryIdField As Integer
        
        Private itemViewsCounterField As Integer
        
        Private itemNoteField As String
        
        Private itemSpecialInfoField As Integer
        
        Private itemShopInfoField As Integer
        
        ''' <summary>
        ''' Long, unlike the neighbouring info fields, which are Integer; converting it into one of
        ''' them needs CInt under Option Strict and throws on overflow.
        ''' </summary>
        Private itemProductInfoField As Long
        
        ''' <summary>
        ''' Integer value stored as given, 0 when absent.
        ''' </summary>
        Private itemPayuInfoField As Integer
        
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
        Public Property itemTitle() As String
            Get
                Return Me.itemTitleField
            End Get
            Set
                Me.itemTitleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemThumbnailUrl() As String
            Get
                Return Me.itemThumbnailUrlField
            End Get
            Set
                Me.itemThumbnailUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property itemPrice() As ItemPriceStruct()
            Get
                Return Me.itemPriceField
            End Get
            Set
                Me.itemPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemLeftQuantity() As Integer
            Get
                Return Me.itemLeftQuantityField
            End Get
            Set
                Me.itemLeftQuantityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemQuantityType() As Integer
            Get
                Return Me.itemQuantityTypeField
            End Get
            Set
                Me.itemQuantityTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemEndTime() As Long
            Get
                Return Me.itemEndTimeField
            End Get
            Set
                Me.itemEndTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemEndTimeLeft() As String
            Get
                Return Me.itemEndTimeLeftField
            End Get
            Set
                Me.itemEndTimeLeftField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemSeller() As UserInfoStruct
            Get
                Return Me.itemSellerField
            End Get
            Set
                Me.itemSellerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemBiddersCounter() As Integer
            Get
                Return Me.itemBiddersCounterField
            End Get
            Set
                Me.itemBiddersCounterField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemHighestBidder() As UserInfoStruct
            Get
                Return Me.itemHighestBidderField
            End Get
            Set
                Me.itemHighestBidderField = value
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
        Public Property itemViewsCounter() As Integer
            Get
                Return Me.itemViewsCounterField
            End Get
            Set
                Me.itemViewsCounterField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemNote() As String
            Get
                Return Me.itemNoteField
            End Get
            Set
                Me.itemNoteField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemSpecialInfo() As Integer
            Get
                Return Me.itemSpecialInfoField
            End Get
            Set
                Me.itemSpecialInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemShopInfo() As Integer
            Get
                Return Me.itemShopInfoField
            End Get
            Set
                Me.itemShopInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemProductInfo() As Long
            Get
                Return Me.itemProductInfoField
            End Get
            Set
                Me.itemProductInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemPayuInfo() As Integer
            Get
                Return Me.itemPayuInfoField
            End Get
            Set
                Me.itemPayuInfoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class NotSoldItemStruct
        
        ''' <summary>
        ''' Same element name and Long width as itemId in NotWonItemStruct, so values copied between
        ''' the two classes need no conversion.
        ''' </summary>
        Private itemIdField As Long
        
        Private itemTitleField As String
        
        Private itemThumbnailUrlField As String
        
        Private itemPriceField() As ItemPriceStruct
        
        ''' <summary>
        ''' One of the three properties only this class has; like the other Integer counters it
        ''' defaults to 0 when absent.
        ''' </summary>
        Private itemStartQuantityField As Integer
        
        Private itemQuantityTypeField As Integer
        
        ''' <summary>
        ''' Start and end times are stored without any ordering check. A start of 200 with an end of
        ''' 100 is accepted unchanged, so code that works out a duration must handle a negative
        ''' result.
        ''' </summary>
        Private itemStartTimeField As Long
        
        Private itemEndTimeField As Long
        
        Private itemBiddersCounterField As Integer
        
        ''' <summary>
        ''' Nothing when no bidder element is sent; check it before reading its properties.
        ''' </summary>
        Private itemHighestBidderField As UserInfoStruct
        
        Private itemCategoryIdField As Integer
        
        ''' <summary>
        ''' Present only in this class; an absent element reads as 0, the same as a real count of
        ''' zero.
        ''' </summary>
        Private itemWatchersCounterField As Integer
        
        Private itemViewsCounterField As Integer
        
        ''' <summary>
        ''' Free text; Nothing when absent.
        ''' </summary>
        Private itemNoteField As String
        
        Private itemSpecialInfoField As Integer
        
        Private itemShopInfoField As Integer
        
        ''' <summary>
        ''' Long, matching the field of the same name in NotWonItemStruct.
        ''' </summary>
        Private itemProductInfoField As Long
        
        Private itemPayuInfoField As Integer
        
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
        Public Property itemTitle() As String
            Get
                Return Me.itemTitleField
            End Get
            Set
                Me.itemTitleField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemThumbnailUrl() As String
            Get
                Return Me.itemThumbnailUrlField
            End Get
            Set
                Me.itemThumbnailUrlField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property itemPrice() As ItemPriceStruct()
            Get
                Return Me.itemPriceField
            End Get
            Set
                Me.itemPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemStartQuantity() As Integer
            Get
                Return Me.itemStartQuantityField
            End Get
            Set
                Me.itemStartQuantityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemQuantityType() As Integer
            Get
                Return Me.itemQuantityTypeField
            End Get
            Set
                Me.itemQuantityTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemStartTime() As Long
            Get
                Return Me.itemStartTimeField
            End Get
            Set
                Me.itemStartTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemEndTime() As Long
            Get
                Return Me.itemEndTimeField
            End Get
            Set
                Me.itemEndTimeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemBiddersCounter() As Integer
            Get
                Return Me.itemBiddersCounterField
            End Get
            Set
                Me.itemBiddersCounterField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemHighestBidder() As UserInfoStruct
            Get
                Return Me.itemHighestBidderField
            End Get
            Set
                Me.itemHighestBidderField = value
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
        Public Property itemWatchersCounter() As Integer
            Get
                Return Me.itemWatchersCounterField
            End Get
            Set
                Me.itemWatchersCounterField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemViewsCounter() As Integer
            Get
                Return Me.itemViewsCounterField
            End Get
            Set
                Me.itemViewsCounterField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemNote() As String
            Get
                Return Me.itemNoteField
            End Get
            Set
                Me.itemNoteField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemSpecialInfo() As Integer
            Get
                Return Me.itemSpecialInfoField
            End Get
            Set
                Me.itemSpecialInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemShopInfo() As Integer
            Get
                Return Me.itemShopInfoField
            End Get
            Set
                Me.itemShopInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemProductInfo() As Long
            Get
                Return Me.itemProductInfoField
            End Get
            Set
                Me.itemProductInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property itemPayuInfo() As Integer
            Get
                Return Me.itemPayuInfoField
            End Get
            Set
                Me.itemPayuInfoField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class NotSoldFilterOptionsStruct
        
        ''' <summary>
        ''' Each Integer filter comes with a Boolean flag marked XmlIgnore. The serializer writes
        ''' the filter only when its flag is True and sets the flag to True when it reads the
        ''' element.
        ''' </summary>
        Private filterFormatField As Integer
        
        ''' <summary>
        ''' If filterFormat is set to 2 but this flag stays False, the element is left out and the
        ''' filter is not sent. To send an explicit 0, set filterFormat to 0 and this flag to True;
        ''' with the flag False, 0 and an omitted filter look the same.
        ''' </summary>
        Private filterFormatFieldSpecified As Boolean
        
        ''' <summary>
        ''' Same pairing as filterFormat: the value is sent only when filterFromEndSpecified is
        ''' True.
        ''' </summary>
        Private filterFromEndField As Integer
        
        Private filterFromEndFieldSpecified As Boolean
        
        ''' <summary>
        ''' Sent only when filterAutoListingSpecified is True; otherwise the value is ignored on
        ''' write.
        ''' </summary>
        Private filterAutoListingField As Integer
        
        Private filterAutoListingFieldSpecified As Boolean
        
        ''' <summary>
        ''' A reference type, so it needs no Specified flag: leaving it Nothing drops the element
        ''' and assigning an object sends it.
        ''' </summary>
        Private filterPriceField As FilterPriceStruct
        
        ''' <summary>
        ''' Paired with filterDurationTypeSpecified, like the other Integer filters.
        ''' </summary>
        Private filterDurationTypeField As Integer
        
        Private filterDurationTypeFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property filterFormat() As Integer
            Get
                Return Me.filterFormatField
            End Get
            Set
                Me.filterFormatField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterFormatSpecified() As Boolean
            Get
                Return Me.filterFormatFieldSpecified
            End Get
            Set
                ' Setting a filter value never sets its flag. The two setters are independent, so
                ' callers must set both or the value is silently left out of the XML.
                Me.filterFormatFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property filterFromEnd() As Integer
            Get
                Return Me.filterFromEndField
            End Get
            Set
                Me.filterFromEndField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterFromEndSpecified() As Boolean
            Get
                Return Me.filterFromEndFieldSpecified
            End Get
            Set
                Me.filterFromEndFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property filterAutoListing() As Integer
            Get
                Return Me.filterAutoListingField
            End Get
            Set
                Me.filterAutoListingField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property filterAutoListingSpecified() As Boolean
            Get
                Return Me.filterAutoListingFieldSpecified
            End Get
            Set
                Me.filterAutoListingFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property filterPrice() As FilterPriceStruct
            Get
                Return Me.filterPriceField
            End Get
            Set
                Me.filterPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property filterDurationType() As Integer
            Get
                Return Me.filterDurationTypeField
            End Get
            Set
                Me.filterDurationTypeField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class UserIncomingPaymentRefundsStruct
        
        ''' <summary>
        ''' Mirrors UserPaymentRefundsStruct property for property, except that this class has
        ''' payRefundBuyerId where that one has payRefundSellerId; the types and widths are the
        ''' same.
        ''' </summary>
        Private payRefundTransIdField As Long
        
        Private payRefundItIdField As Long
        
        ''' <summary>
        ''' Integer, with the same 2,147,483,647 ceiling: larger XML values make deserialization
        ''' throw, and CInt on a larger Long throws OverflowException.
        ''' </summary>
        Private payRefundBuyerIdField As Integer
        
        ''' <summary>
        ''' Single amount, rounded on storage.
        ''' </summary>
        Private payRefundValueField As Single
        
        Private payRefundReasonField As String
        
        ''' <summary>
        ''' Raw Long date with no conversion; 0 when absent.
        ''' </summary>
        Private payRefundDateField As Long
        
        '''<remarks/>
        Public Property payRefundTransId() As Long
            Get
                Return Me.payRefundTransIdField
            End Get
            Set
                Me.payRefundTransIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payRefundItId() As Long
            Get
                Return Me.payRefundItIdField
            End Get
            Set
                Me.payRefundItIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payRefundBuyerId() As Integer
            Get
                Return Me.payRefundBuyerIdField
            End Get
            Set
                Me.payRefundBuyerIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payRefundValue() As Single
            Get
                Return Me.payRefundValueField
            End Get
            Set
                Me.payRefundValueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payRefundReason() As String
            Get
                Return Me.payRefundReasonField
            End Get
            Set
                Me.payRefundReasonField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payRefundDate() As Long
            Get
                Return Me.payRefundDateField
            End Get
            Set
                Me.payRefundDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class PaymentDetailsStruct
        
        ''' <summary>
        ''' One line of detail in an incoming payment: item identifier, price and count, used
        ''' through UserIncomingPaymentStruct.payTransDetails.
        ''' </summary>
        Private payTransDetailsItIdField As Long
        
        ''' <summary>
        ''' Price and count are stored separately; no line total is computed or kept.
        ''' </summary>
        Private payTransDetailsPriceField As Single
        
        ''' <summary>
        ''' Integer count with no lower bound, so zero or negative values are stored unchanged.
        ''' </summary>
        Private payTransDetailsCountField As Integer
        
        '''<remarks/>
        Public Property payTransDetailsItId() As Long
            Get
                Return Me.payTransDetailsItIdField
            End Get
            Set
                Me.payTransDetailsItIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransDetailsPrice() As Single
            Get
                Return Me.payTransDetailsPriceField
            End Get
            Set
                Me.payTransDetailsPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransDetailsCount() As Integer
            Get
                Return Me.payTransDetailsCountField
            End Get
            Set
                Me.payTransDetailsCountField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.3221.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://webapi.allegro.pl/service.php")>  _
    Public Class UserIncomingPaymentStruct
        
        ''' <summary>
        ''' Unlike UserPaymentStruct, which nests sellers and their items, this class records a
        ''' single item identifier directly and adds a payTransDetails array for per-item lines.
        ''' </summary>
        Private payTransIdField As Long
        
        Private payTransItIdField As Long
        
        ''' <summary>
        ''' Integer buyer identifier, with the same overflow rules as the other Integer identifiers
        ''' in this file.
        ''' </summary>
        Private payTransBuyerIdField As Integer
        
        Private payTransTypeField As String
        
        ''' <summary>
        ''' Raw status text; a = comparison under the default Option Compare Binary is
        ''' case-sensitive.
        ''' </summary>
        Private payTransStatusField As String
        
        Private payTransAmountField As Single
        
        Private payTransCreateDateField As Long
        
        ''' <summary>
        ''' Second raw Long date next to payTransCreateDate. No order is enforced between them, and
        ''' both read 0 when absent.
        ''' </summary>
        Private payTransRecvDateField As Long
        
        ''' <summary>
        ''' payTransPrice, payTransCount, payTransPostageAmount and payTransAmount are separate
        ''' fields. With price 20, count 2 and postage 5, payTransAmount still holds whatever was
        ''' sent, not 45, because nothing here calculates it.
        ''' </summary>
        Private payTransPriceField As Single
        
        Private payTransCountField As Integer
        
        Private payTransPostageAmountField As Single
        
        ''' <summary>
        ''' Written as a payTransDetails element with &lt;item&gt; children; Nothing entries are
        ''' skipped. When the element is missing it stays Nothing, so check it before looping.
        ''' </summary>
        Private payTransDetailsField() As PaymentDetailsStruct
        
        ''' <summary>
        ''' Plain Integer with no meaning enforced; 0 when absent.
        ''' </summary>
        Private payTransIncompleteField As Integer
        
        ''' <summary>
        ''' Another transaction identifier stored as given; this class does not look it up or link
        ''' it to payTransId.
        ''' </summary>
        Private payTransMainIdField As Long
        
        '''<remarks/>
        Public Property payTransId() As Long
            Get
                Return Me.payTransIdField
            End Get
            Set
                Me.payTransIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransItId() As Long
            Get
                Return Me.payTransItIdField
            End Get
            Set
                Me.payTransItIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransBuyerId() As Integer
            Get
                Return Me.payTransBuyerIdField
            End Get
            Set
                Me.payTransBuyerIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransType() As String
            Get
                Return Me.payTransTypeField
            End Get
            Set
                Me.payTransTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransStatus() As String
            Get
                Return Me.payTransStatusField
            End Get
            Set
                Me.payTransStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransAmount() As Single
            Get
                Return Me.payTransAmountField
            End Get
            Set
                Me.payTransAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransCreateDate() As Long
            Get
                Return Me.payTransCreateDateField
            End Get
            Set
                Me.payTransCreateDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransRecvDate() As Long
            Get
                Return Me.payTransRecvDateField
            End Get
            Set
                Me.payTransRecvDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransPrice() As Single
            Get
                Return Me.payTransPriceField
            End Get
            Set
                Me.payTransPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransCount() As Integer
            Get
                Return Me.payTransCountField
            End Get
            Set
                Me.payTransCountField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransPostageAmount() As Single
            Get
                Return Me.payTransPostageAmountField
            End Get
            Set
                Me.payTransPostageAmountField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)>  _
        Public Property payTransDetails() As PaymentDetailsStruct()
            Get
                Return Me.payTransDetailsField
            End Get
            Set
                Me.payTransDetailsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransIncomplete() As Integer
            Get
                Return Me.payTransIncompleteField
            End Get
            Set
                Me.payTransIncompleteField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property payTransMainId() As Long
            Get
                Return Me.payTransMainIdField
            End Get
            Set
                Me.payTransMainIdField = value
            End Set
        End Property
    End Class
    
End Namespace
