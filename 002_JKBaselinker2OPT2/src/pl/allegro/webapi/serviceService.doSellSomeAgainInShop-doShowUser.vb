' Provides synchronous and event-based asynchronous calls for nine remote SOAP operations, from
' relisting shop items to showing a user's profile. Each blocking function packs its request
' values, in declaration order, into an object array for Invoke. It then unpacks the returned
' array: index 0 is the return value, and the later indexes fill the ByRef parameters in order.
' Each short asynchronous overload forwards Nothing as userState to its longer twin. That twin
' caches a completion delegate and starts InvokeAsync, and a private handler later raises the
' matching Completed event if anyone has subscribed.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace pl.allegro.webapi
    
    Partial Public Class serviceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Wrapped style puts every parameter inside one DoSellSomeAgainInShopRequest element in
        ''' the request namespace. Literal use writes the XML straight from the schema types, with
        ''' no SOAP encoding. Arrays tagged with XmlArrayItem go out as repeated item elements, and
        ''' IsNullable false means a Nothing entry is left out instead of being written as nil.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doSellSomeAgainInShop", RequestElementName:="DoSellSomeAgainInShopRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doSellSomeAgainInShop(ByVal sessionHandle As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal sellItemsArray() As Long, ByVal sellStartingTime As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal sellStartingTimeSpecified As Boolean, ByVal sellShopDuration As Integer, ByVal sellShopOptions As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal sellShopOptionsSpecified As Boolean, ByVal sellProlongOptions As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal sellProlongOptionsSpecified As Boolean, ByVal sellShopCategory As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal sellShopCategorySpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal localIds() As Integer, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef itemsSellFailed() As StructSellFailed, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef itemsSellNotFound() As Long) As <System.Xml.Serialization.XmlArrayAttribute("itemsSellAgain"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> StructSellAgain()
            ' Only the twelve input values are sent. The two ByRef arrays are missing from this
            ' list, so whatever the caller passes in them is ignored and then overwritten. Each
            ' Specified flag is kept out of the XML by XmlIgnore and decides whether its partner
            ' value is written. For example, sellShopCategorySpecified False drops
            ' sellShopCategory even if it holds 5. A SOAP fault is thrown from Invoke, so the
            ' assignments below never run in that case.
            Dim results() As Object = Me.Invoke("doSellSomeAgainInShop", New Object() {sessionHandle, sellItemsArray, sellStartingTime, sellStartingTimeSpecified, sellShopDuration, sellShopOptions, sellShopOptionsSpecified, sellProlongOptions, sellProlongOptionsSpecified, sellShopCategory, sellShopCategorySpecified, localIds})
            ' The response array follows the response message: index 0 holds the itemsSellAgain
            ' array, and indexes 1 and 2 hold the failed and not-found lists. Each cast must use
            ' the index of its own element, or it throws InvalidCastException.
            itemsSellFailed = CType(results(1),StructSellFailed())
            itemsSellNotFound = CType(results(2),Long())
            Return CType(results(0),StructSellAgain())
        End Function
        
        '''<remarks/>
        Public Overloads Sub doSellSomeAgainInShopAsync(ByVal sessionHandle As String, ByVal sellItemsArray() As Long, ByVal sellStartingTime As Long, ByVal sellStartingTimeSpecified As Boolean, ByVal sellShopDuration As Integer, ByVal sellShopOptions As Integer, ByVal sellShopOptionsSpecified As Boolean, ByVal sellProlongOptions As Integer, ByVal sellProlongOptionsSpecified As Boolean, ByVal sellShopCategory As Long, ByVal sellShopCategorySpecified As Boolean, ByVal localIds() As Integer)
            ' Sends Nothing as userState, so completions started here cannot be told apart through
            ' UserState in the event arguments.
            Me.doSellSomeAgainInShopAsync(sessionHandle, sellItemsArray, sellStartingTime, sellStartingTimeSpecified, sellShopDuration, sellShopOptions, sellShopOptionsSpecified, sellProlongOptions, sellProlongOptionsSpecified, sellShopCategory, sellShopCategorySpecified, localIds, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub doSellSomeAgainInShopAsync(ByVal sessionHandle As String, ByVal sellItemsArray() As Long, ByVal sellStartingTime As Long, ByVal sellStartingTimeSpecified As Boolean, ByVal sellShopDuration As Integer, ByVal sellShopOptions As Integer, ByVal sellShopOptionsSpecified As Boolean, ByVal sellProlongOptions As Integer, ByVal sellProlongOptionsSpecified As Boolean, ByVal sellShopCategory As Long, ByVal sellShopCategorySpecified As Boolean, ByVal localIds() As Integer, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call and kept in this
            ' field. Later calls on the same client reuse it instead of building a new one each
            ' time.
            If (Me.doSellSomeAgainInShopOperationCompleted Is Nothing) Then
                Me.doSellSomeAgainInShopOperationCompleted = AddressOf Me.OndoSellSomeAgainInShopOperationCompleted
            End If
            ' InvokeAsync returns at once. The response, a fault or a transport error arrives
            ' later through the cached delegate, so failures show up in the event arguments' Error
            ' property instead of being thrown here. The two output arrays of the blocking form
            ' are not parameters here; they come back in the event arguments' Results.
            Me.InvokeAsync("doSellSomeAgainInShop", New Object() {sessionHandle, sellItemsArray, sellStartingTime, sellStartingTimeSpecified, sellShopDuration, sellShopOptions, sellShopOptionsSpecified, sellProlongOptions, sellProlongOptionsSpecified, sellShopCategory, sellShopCategorySpecified, localIds}, Me.doSellSomeAgainInShopOperationCompleted, userState)
        End Sub
        
        Private Sub OndoSellSomeAgainInShopOperationCompleted(ByVal arg As Object)
            ' Reads the event's hidden backing field. When no handler is attached, the finished
            ' result, including any error, is discarded without notice.
            If (Not (Me.doSellSomeAgainInShopCompletedEvent) Is Nothing) Then
                ' The base class hands the completion data over as Object, so it must be cast back
                ' to InvokeCompletedEventArgs before its parts can be read.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed unchanged into the
                ' operation's own arguments type, with this client as the sender.
                RaiseEvent doSellSomeAgainInShopCompleted(Me, New doSellSomeAgainInShopCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' mailToUserSubjectId and mailToUserOption are optional through their Specified flags.
        ''' mailToUserItemId and mailToUserMessage have no such flag, and the result is the
        ''' mailToUserResult string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doSendEmailToUser", RequestElementName:="DoSendEmailToUserRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doSendEmailToUser(ByVal sessionHandle As String, ByVal mailToUserItemId As Long, ByRef mailToUserReceiverId As Long, ByVal mailToUserSubjectId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal mailToUserSubjectIdSpecified As Boolean, ByVal mailToUserOption As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal mailToUserOptionSpecified As Boolean, ByVal mailToUserMessage As String) As <System.Xml.Serialization.XmlElementAttribute("mailToUserResult")> String
            ' mailToUserReceiverId is ByRef: it is sent in the request and then replaced by the
            ' value at index 1 of the response. A caller that passes 0 therefore ends up holding
            ' whatever receiver id the server sends back. The string result sits at index 0.
            Dim results() As Object = Me.Invoke("doSendEmailToUser", New Object() {sessionHandle, mailToUserItemId, mailToUserReceiverId, mailToUserSubjectId, mailToUserSubjectIdSpecified, mailToUserOption, mailToUserOptionSpecified, mailToUserMessage})
            mailToUserReceiverId = CType(results(1),Long)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub doSendEmailToUserAsync(ByVal sessionHandle As String, ByVal mailToUserItemId As Long, ByVal mailToUserReceiverId As Long, ByVal mailToUserSubjectId As Integer, ByVal mailToUserSubjectIdSpecified As Boolean, ByVal mailToUserOption As Integer, ByVal mailToUserOptionSpecified As Boolean, ByVal mailToUserMessage As String)
            ' Sends Nothing as userState. As in every short overload here, callers that need to
            ' match replies to requests should use the overload below.
            Me.doSendEmailToUserAsync(sessionHandle, mailToUserItemId, mailToUserReceiverId, mailToUserSubjectId, mailToUserSubjectIdSpecified, mailToUserOption, mailToUserOptionSpecified, mailToUserMessage, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub doSendEmailToUserAsync(ByVal sessionHandle As String, ByVal mailToUserItemId As Long, ByVal mailToUserReceiverId As Long, ByVal mailToUserSubjectId As Integer, ByVal mailToUserSubjectIdSpecified As Boolean, ByVal mailToUserOption As Integer, ByVal mailToUserOptionSpecified As Boolean, ByVal mailToUserMessage As String, ByVal userState As Object)
            If (Me.doSendEmailToUserOperationCompleted Is Nothing) Then
                Me.doSendEmailToUserOperationCompleted = AddressOf Me.OndoSendEmailToUserOperationCompleted
            End If
            ' Here mailToUserReceiverId is ByVal, so the server's returned receiver id never
            ' reaches the caller's variable. It can only be read from the completion event's
            ' Results.
            Me.InvokeAsync("doSendEmailToUser", New Object() {sessionHandle, mailToUserItemId, mailToUserReceiverId, mailToUserSubjectId, mailToUserSubjectIdSpecified, mailToUserOption, mailToUserOptionSpecified, mailToUserMessage}, Me.doSendEmailToUserOperationCompleted, userState)
        End Sub
        
        Private Sub OndoSendEmailToUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.doSendEmailToUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doSendEmailToUserCompleted(Me, New doSendEmailToUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' No parameter here is paired with a Specified flag. The seller array is written as item
        ''' elements, and the reply is a single postBuyForm element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doSendPostBuyForm", RequestElementName:="DoSendPostBuyFormRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doSendPostBuyForm(ByVal sessionId As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal newPostBuyFormSeller() As NewPostBuyFormSellerStruct, ByVal newPostBuyFormCommon As NewPostBuyFormCommonStruct) As <System.Xml.Serialization.XmlElementAttribute("postBuyForm")> PostBuyFormStruct
            ' With no ByRef outputs, results holds just one element, the PostBuyFormStruct at
            ' index 0.
            Dim results() As Object = Me.Invoke("doSendPostBuyForm", New Object() {sessionId, newPostBuyFormSeller, newPostBuyFormCommon})
            Return CType(results(0),PostBuyFormStruct)
        End Function
        
        '''<remarks/>
        Public Overloads Sub doSendPostBuyFormAsync(ByVal sessionId As String, ByVal newPostBuyFormSeller() As NewPostBuyFormSellerStruct, ByVal newPostBuyFormCommon As NewPostBuyFormCommonStruct)
            Me.doSendPostBuyFormAsync(sessionId, newPostBuyFormSeller, newPostBuyFormCommon, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub doSendPostBuyFormAsync(ByVal sessionId As String, ByVal newPostBuyFormSeller() As NewPostBuyFormSellerStruct, ByVal newPostBuyFormCommon As NewPostBuyFormCommonStruct, ByVal userState As Object)
            If (Me.doSendPostBuyFormOperationCompleted Is Nothing) Then
                Me.doSendPostBuyFormOperationCompleted = AddressOf Me.OndoSendPostBuyFormOperationCompleted
            End If
            ' The async form sends the same three values, and the PostBuyFormStruct comes back
            ' through the doSendPostBuyFormCompleted event.
            Me.InvokeAsync("doSendPostBuyForm", New Object() {sessionId, newPostBuyFormSeller, newPostBuyFormCommon}, Me.doSendPostBuyFormOperationCompleted, userState)
        End Sub
        
        Private Sub OndoSendPostBuyFormOperationCompleted(ByVal arg As Object)
            If (Not (Me.doSendPostBuyFormCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doSendPostBuyFormCompleted(Me, New doSendPostBuyFormCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' refundQuantitySpecified False leaves refundQuantity out of the request. dealId and
        ''' reasonId have no flag, so they are written on every call, even when they are 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doSendRefundForm", RequestElementName:="DoSendRefundFormRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doSendRefundForm(ByVal sessionId As String, ByVal dealId As Integer, ByVal reasonId As Integer, ByVal refundQuantity As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal refundQuantitySpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("refundId")> Integer
            ' The order of this array must match the method's parameter order, because the
            ' serializer maps values to elements by position. Swapping dealId and reasonId here
            ' would send each under the other's name.
            Dim results() As Object = Me.Invoke("doSendRefundForm", New Object() {sessionId, dealId, reasonId, refundQuantity, refundQuantitySpecified})
            ' The refundId element comes back as index 0 and is converted to Integer.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub doSendRefundFormAsync(ByVal sessionId As String, ByVal dealId As Integer, ByVal reasonId As Integer, ByVal refundQuantity As Integer, ByVal refundQuantitySpecified As Boolean)
            Me.doSendRefundFormAsync(sessionId, dealId, reasonId, refundQuantity, refundQuantitySpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub doSendRefundFormAsync(ByVal sessionId As String, ByVal dealId As Integer, ByVal reasonId As Integer, ByVal refundQuantity As Integer, ByVal refundQuantitySpecified As Boolean, ByVal userState As Object)
            If (Me.doSendRefundFormOperationCompleted Is Nothing) Then
                Me.doSendRefundFormOperationCompleted = AddressOf Me.OndoSendRefundFormOperationCompleted
            End If
            Me.InvokeAsync("doSendRefundForm", New Object() {sessionId, dealId, reasonId, refundQuantity, refundQuantitySpecified}, Me.doSendRefundFormOperationCompleted, userState)
        End Sub
        
        Private Sub OndoSendRefundFormOperationCompleted(ByVal arg As Object)
            If (Not (Me.doSendRefundFormCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doSendRefundFormCompleted(Me, New doSendRefundFormCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' freeDeliveryAmount is a Single. Because of its Specified flag, sending 0 with the flag
        ''' True and leaving the amount out with the flag False are two different requests.
        ''' activeFlag is always written.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doSetFreeDeliveryAmount", RequestElementName:="DoSetFreeDeliveryAmountRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doSetFreeDeliveryAmount(ByVal sessionId As String, ByVal activeFlag As Integer, ByVal freeDeliveryAmount As Single, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal freeDeliveryAmountSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("responseStatus")> Boolean
            Dim results() As Object = Me.Invoke("doSetFreeDeliveryAmount", New Object() {sessionId, activeFlag, freeDeliveryAmount, freeDeliveryAmountSpecified})
            ' The responseStatus element is read back as a Boolean at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub doSetFreeDeliveryAmountAsync(ByVal sessionId As String, ByVal activeFlag As Integer, ByVal freeDeliveryAmount As Single, ByVal freeDeliveryAmountSpecified As Boolean)
            Me.doSetFreeDeliveryAmountAsync(sessionId, activeFlag, freeDeliveryAmount, freeDeliveryAmountSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub doSetFreeDeliveryAmountAsync(ByVal sessionId As String, ByVal activeFlag As Integer, ByVal freeDeliveryAmount As Single, ByVal freeDeliveryAmountSpecified As Boolean, ByVal userState As Object)
            If (Me.doSetFreeDeliveryAmountOperationCompleted Is Nothing) Then
                Me.doSetFreeDeliveryAmountOperationCompleted = AddressOf Me.OndoSetFreeDeliveryAmountOperationCompleted
            End If
            Me.InvokeAsync("doSetFreeDeliveryAmount", New Object() {sessionId, activeFlag, freeDeliveryAmount, freeDeliveryAmountSpecified}, Me.doSetFreeDeliveryAmountOperationCompleted, userState)
        End Sub
        
        Private Sub OndoSetFreeDeliveryAmountOperationCompleted(ByVal arg As Object)
            If (Not (Me.doSetFreeDeliveryAmountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doSetFreeDeliveryAmountCompleted(Me, New doSetFreeDeliveryAmountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The smallest operation here: two inputs, no Specified flags, no ByRef outputs, and one
        ''' Integer read from operationResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doSetShipmentPriceType", RequestElementName:="DoSetShipmentPriceTypeRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doSetShipmentPriceType(ByVal sessionId As String, ByVal shipmentPriceTypeId As Integer) As <System.Xml.Serialization.XmlElementAttribute("operationResult")> Integer
            Dim results() As Object = Me.Invoke("doSetShipmentPriceType", New Object() {sessionId, shipmentPriceTypeId})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub doSetShipmentPriceTypeAsync(ByVal sessionId As String, ByVal shipmentPriceTypeId As Integer)
            ' Sends Nothing as userState, like every short overload in this class.
            Me.doSetShipmentPriceTypeAsync(sessionId, shipmentPriceTypeId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub doSetShipmentPriceTypeAsync(ByVal sessionId As String, ByVal shipmentPriceTypeId As Integer, ByVal userState As Object)
            If (Me.doSetShipmentPriceTypeOperationCompleted Is Nothing) Then
                Me.doSetShipmentPriceTypeOperationCompleted = AddressOf Me.OndoSetShipmentPriceTypeOperationCompleted
            End If
            Me.InvokeAsync("doSetShipmentPriceType", New Object() {sessionId, shipmentPriceTypeId}, Me.doSetShipmentPriceTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OndoSetShipmentPriceTypeOperationCompleted(ByVal arg As Object)
            If (Not (Me.doSetShipmentPriceTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doSetShipmentPriceTypeCompleted(Me, New doSetShipmentPriceTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The first argument is an adminSessionHandle rather than an ordinary session handle.
        ''' userLicDate is declared Single, so it is written as a floating-point number, and the
        ''' setDateValue result is read as an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doSetUserLicenceDate", RequestElementName:="DoSetUserLicenceDateRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doSetUserLicenceDate(ByVal adminSessionHandle As String, ByVal userLicLogin As String, ByVal userLicCountry As Integer, ByVal userLicDate As Single) As <System.Xml.Serialization.XmlElementAttribute("setDateValue")> Integer
            Dim results() As Object = Me.Invoke("doSetUserLicenceDate", New Object() {adminSessionHandle, userLicLogin, userLicCountry, userLicDate})
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub doSetUserLicenceDateAsync(ByVal adminSessionHandle As String, ByVal userLicLogin As String, ByVal userLicCountry As Integer, ByVal userLicDate As Single)
            Me.doSetUserLicenceDateAsync(adminSessionHandle, userLicLogin, userLicCountry, userLicDate, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub doSetUserLicenceDateAsync(ByVal adminSessionHandle As String, ByVal userLicLogin As String, ByVal userLicCountry As Integer, ByVal userLicDate As Single, ByVal userState As Object)
            If (Me.doSetUserLicenceDateOperationCompleted Is Nothing) Then
                Me.doSetUserLicenceDateOperationCompleted = AddressOf Me.OndoSetUserLicenceDateOperationCompleted
            End If
            ' The async form sends the same four values. The Integer result comes back through
            ' doSetUserLicenceDateCompleted, together with any error.
            Me.InvokeAsync("doSetUserLicenceDate", New Object() {adminSessionHandle, userLicLogin, userLicCountry, userLicDate}, Me.doSetUserLicenceDateOperationCompleted, userState)
        End Sub
        
        Private Sub OndoSetUserLicenceDateOperationCompleted(ByVal arg As Object)
            If (Not (Me.doSetUserLicenceDateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doSetUserLicenceDateCompleted(Me, New doSetUserLicenceDateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Each get option is an Integer with its own Specified flag. A request can therefore carry
        ''' getDesc set to 1 while leaving out getImageUrl entirely.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doShowItemInfoExt", RequestElementName:="DoShowItemInfoExtRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doShowItemInfoExt(ByVal sessionHandle As String, ByVal itemId As Long, ByVal getDesc As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal getDescSpecified As Boolean, ByVal getImageUrl As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal getImageUrlSpecified As Boolean, ByVal getAttribs As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal getAttribsSpecified As Boolean, ByVal getPostageOptions As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal getPostageOptionsSpecified As Boolean, ByVal getCompanyInfo As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal getCompanyInfoSpecified As Boolean, ByVal getProductInfo As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal getProductInfoSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef itemCatPath() As ItemCatList, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef itemImgList() As ItemImageList, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef itemAttribList() As AttribStruct, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef itemPostageOptions() As PostageStruct, ByRef itemPaymentOptions As ItemPaymentOptions, ByRef itemCompanyInfo As CompanyInfoStruct, ByRef itemProductInfo As ProductStruct, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef itemVariants() As ItemVariantStruct) As <System.Xml.Serialization.XmlElementAttribute("itemListInfoExt")> ItemInfoExt
            ' Only the fourteen input values are sent. The eight ByRef outputs are absent from
            ' this array, so their incoming values are never read.
            Dim results() As Object = Me.Invoke("doShowItemInfoExt", New Object() {sessionHandle, itemId, getDesc, getDescSpecified, getImageUrl, getImageUrlSpecified, getAttribs, getAttribsSpecified, getPostageOptions, getPostageOptionsSpecified, getCompanyInfo, getCompanyInfoSpecified, getProductInfo, getProductInfoSpecified})
            ' Response indexes 1 to 8 map to the ByRef parameters in declaration order, from the
            ' category path through the variants. Each cast must use its own index: for example,
            ' reading index 5 as ItemImageList() instead of ItemPaymentOptions would throw
            ' InvalidCastException.
            itemCatPath = CType(results(1),ItemCatList())
            itemImgList = CType(results(2),ItemImageList())
            itemAttribList = CType(results(3),AttribStruct())
            itemPostageOptions = CType(results(4),PostageStruct())
            itemPaymentOptions = CType(results(5),ItemPaymentOptions)
            itemCompanyInfo = CType(results(6),CompanyInfoStruct)
            itemProductInfo = CType(results(7),ProductStruct)
            itemVariants = CType(results(8),ItemVariantStruct())
            ' The main ItemInfoExt record is read from index 0 only after every output has been
            ' filled.
            Return CType(results(0),ItemInfoExt)
        End Function
        
        '''<remarks/>
        Public Overloads Sub doShowItemInfoExtAsync(ByVal sessionHandle As String, ByVal itemId As Long, ByVal getDesc As Integer, ByVal getDescSpecified As Boolean, ByVal getImageUrl As Integer, ByVal getImageUrlSpecified As Boolean, ByVal getAttribs As Integer, ByVal getAttribsSpecified As Boolean, ByVal getPostageOptions As Integer, ByVal getPostageOptionsSpecified As Boolean, ByVal getCompanyInfo As Integer, ByVal getCompanyInfoSpecified As Boolean, ByVal getProductInfo As Integer, ByVal getProductInfoSpecified As Boolean)
            Me.doShowItemInfoExtAsync(sessionHandle, itemId, getDesc, getDescSpecified, getImageUrl, getImageUrlSpecified, getAttribs, getAttribsSpecified, getPostageOptions, getPostageOptionsSpecified, getCompanyInfo, getCompanyInfoSpecified, getProductInfo, getProductInfoSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub doShowItemInfoExtAsync(ByVal sessionHandle As String, ByVal itemId As Long, ByVal getDesc As Integer, ByVal getDescSpecified As Boolean, ByVal getImageUrl As Integer, ByVal getImageUrlSpecified As Boolean, ByVal getAttribs As Integer, ByVal getAttribsSpecified As Boolean, ByVal getPostageOptions As Integer, ByVal getPostageOptionsSpecified As Boolean, ByVal getCompanyInfo As Integer, ByVal getCompanyInfoSpecified As Boolean, ByVal getProductInfo As Integer, ByVal getProductInfoSpecified As Boolean, ByVal userState As Object)
            If (Me.doShowItemInfoExtOperationCompleted Is Nothing) Then
                Me.doShowItemInfoExtOperationCompleted = AddressOf Me.OndoShowItemInfoExtOperationCompleted
            End If
            ' Sends the same fourteen values as the blocking form. The main record and all eight
            ' outputs arrive together in the completion event's Results.
            Me.InvokeAsync("doShowItemInfoExt", New Object() {sessionHandle, itemId, getDesc, getDescSpecified, getImageUrl, getImageUrlSpecified, getAttribs, getAttribsSpecified, getPostageOptions, getPostageOptionsSpecified, getCompanyInfo, getCompanyInfoSpecified, getProductInfo, getProductInfoSpecified}, Me.doShowItemInfoExtOperationCompleted, userState)
        End Sub
        
        Private Sub OndoShowItemInfoExtOperationCompleted(ByVal arg As Object)
            If (Not (Me.doShowItemInfoExtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doShowItemInfoExtCompleted(Me, New doShowItemInfoExtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The return value is the userCountry element, while most of the profile comes back
        ''' through ByRef parameters. Of the twenty-four ByRef parameters, only userId,
        ''' userIdSpecified and userLogin are sent; the other twenty-one are outputs only.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doShowUser", RequestElementName:="DoShowUserRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doShowUser(ByVal webapiKey As String, ByVal countryId As Integer, ByRef userId As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef userIdSpecified As Boolean, ByRef userLogin As String, ByRef userCreateDate As Long, ByRef userLoginDate As Long, ByRef userRating As Integer, ByRef userIsNewUser As Integer, ByRef userNotActivated As Integer, ByRef userClosed As Integer, ByRef userBlocked As Integer, ByRef userTerminated As Integer, ByRef userHasPage As Integer, ByRef userIsSseller As Integer, ByRef userIsEco As Integer, ByRef userPositiveFeedback As ShowUserFeedbacks, ByRef userNegativeFeedback As ShowUserFeedbacks, ByRef userNeutralFeedback As ShowUserFeedbacks, ByRef userJuniorStatus As Integer, ByRef userHasShop As Integer, ByRef userCompanyIcon As Integer, ByRef userSellRatingCount As Integer, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef userSellRatingAverage() As SellRatingAverageStruct, ByRef userIsAllegroStandard As Integer, ByRef userIsB2cSeller As Integer) As <System.Xml.Serialization.XmlElementAttribute("userCountry")> Integer
            ' userIdSpecified False keeps userId out of the request. For example, userId 0 with
            ' the flag False sends only webapiKey, countryId and userLogin.
            Dim results() As Object = Me.Invoke("doShowUser", New Object() {webapiKey, countryId, userId, userIdSpecified, userLogin})
            ' Indexes 1 to 24 follow the ByRef parameters in declaration order, so even the three
            ' sent values are overwritten with the server's copies.
            userId = CType(results(1),Long)
            ' Index 2 is the Specified flag. The serializer sets it according to whether the
            ' response contained a userId element, so it may differ from the value that was sent.
            userIdSpecified = CType(results(2),Boolean)
            userLogin = CType(results(3),String)
            userCreateDate = CType(results(4),Long)
            userLoginDate = CType(results(5),Long)
            userRating = CType(results(6),Integer)
            userIsNewUser = CType(results(7),Integer)
            userNotActivated = CType(results(8),Integer)
            userClosed = CType(results(9),Integer)
            userBlocked = CType(results(10),Integer)
            userTerminated = CType(results(11),Integer)
            userHasPage = CType(results(12),Integer)
            userIsSseller = CType(results(13),Integer)
            userIsEco = CType(results(14),Integer)
            ' The three feedback summaries share the ShowUserFeedbacks type and are told apart
            ' only by their positions, 15, 16 and 17. Mixing up these indexes would not raise a
            ' cast error.
            userPositiveFeedback = CType(results(15),ShowUserFeedbacks)
            userNegativeFeedback = CType(results(16),ShowUserFeedbacks)
            userNeutralFeedback = CType(results(17),ShowUserFeedbacks)
            userJuniorStatus = CType(results(18),Integer)
            userHasShop = CType(results(19),Integer)
            userCompanyIcon = CType(results(20),Integer)
            userSellRatingCount = CType(results(21),Integer)
            ' userSellRatingAverage is the only array in this response and is read as
            ' SellRatingAverageStruct items.
            userSellRatingAverage = CType(results(22),SellRatingAverageStruct())
            userIsAllegroStandard = CType(results(23),Integer)
            userIsB2cSeller = CType(results(24),Integer)
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub doShowUserAsync(ByVal webapiKey As String, ByVal countryId As Integer, ByVal userId As Long, ByVal userIdSpecified As Boolean, ByVal userLogin As String)
            ' The async forms take the five request values ByVal, so none of the twenty-four
            ' outputs reach caller variables. They can be read only from the completion event's
            ' Results.
            Me.doShowUserAsync(webapiKey, countryId, userId, userIdSpecified, userLogin, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub doShowUserAsync(ByVal webapiKey As String, ByVal countryId As Integer, ByVal userId As Long, ByVal userIdSpecified As Boolean, ByVal userLogin As String, ByVal userState As Object)
            ' Each operation keeps its own delegate field and handler, so completions of different
            ' operations never cross into the wrong event.
            If (Me.doShowUserOperationCompleted Is Nothing) Then
                Me.doShowUserOperationCompleted = AddressOf Me.OndoShowUserOperationCompleted
            End If
            Me.InvokeAsync("doShowUser", New Object() {webapiKey, countryId, userId, userIdSpecified, userLogin}, Me.doShowUserOperationCompleted, userState)
        End Sub
        
        Private Sub OndoShowUserOperationCompleted(ByVal arg As Object)
            ' Because the raise is skipped when nobody listens, a failed asynchronous doShowUser
            ' call goes unreported unless doShowUserCompleted has a subscriber.
            If (Not (Me.doShowUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doShowUserCompleted(Me, New doShowUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
