' Client operations for a remote SOAP web service, sent over HTTP through the
' SoapHttpClientProtocol base class. Every remote operation here has three entry points: a
' blocking function that calls Invoke and unpacks the returned object array into its return value
' and ByRef outputs, and two Async subs that start InvokeAsync and report back through an event.
' The async path runs from the public overload, through a lazily cached callback field, into the
' base class, then into a private On...OperationCompleted handler that wraps the raw completion in
' a typed EventArgs and raises the matching Completed event. The callback fields and event backing
' fields are the only state shared between calls. No call order is required, but a Completed
' handler must be attached before an async call ends, or its result is lost.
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
        ''' The attribute fixes the wire format. The SOAPAction is "#doGetSellFormFieldsLimit", and
        ''' the body is document/literal and wrapped, so each ByVal parameter becomes a child
        ''' element of DoGetSellFormFieldsLimitRequest. The returned array is read from a
        ''' "sellFormFields" element whose entries are "item" children.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSellFormFieldsLimit", RequestElementName:="DoGetSellFormFieldsLimitRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doGetSellFormFieldsLimit(ByVal countryCode As Integer, ByVal localVersion As Long, ByVal webapiKey As String, ByVal offset As Integer, ByVal packageElement As Integer, ByRef verKey As Long, ByRef verStr As String, ByRef formFieldsCount As Integer) As <System.Xml.Serialization.XmlArrayAttribute("sellFormFields"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> SellFormType()
            ' Only the five ByVal inputs are sent, in declaration order. The three ByRef
            ' parameters are outputs only: whatever the caller puts in them is overwritten and
            ' never transmitted. Invoke finds the operation's SOAP metadata by this method-name
            ' string, so the string has to match the method's own name.
            Dim results() As Object = Me.Invoke("doGetSellFormFieldsLimit", New Object() {countryCode, localVersion, webapiKey, offset, packageElement})
            ' Layout of the results array: index 0 holds the return value, and indexes 1 to 3 hold
            ' the outputs in declared order (verKey, verStr, formFieldsCount). If the ByRef
            ' parameters are reordered, these indexes must change with them, or values land in the
            ' wrong variables.
            verKey = CType(results(1),Long)
            verStr = CType(results(2),String)
            formFieldsCount = CType(results(3),Integer)
            ' The return value is taken last, after the outputs are set. If Invoke throws instead
            ' (a SoapException for a server fault or a WebException for transport trouble), none
            ' of the ByRef outputs are assigned.
            Return CType(results(0),SellFormType())
        End Function
        
        ''' <summary>
        ''' Convenience overload that passes Nothing as userState. The completion event then carries
        ''' no token to tell overlapping calls of this operation apart.
        ''' </summary>
        Public Overloads Sub doGetSellFormFieldsLimitAsync(ByVal countryCode As Integer, ByVal localVersion As Long, ByVal webapiKey As String, ByVal offset As Integer, ByVal packageElement As Integer)
            Me.doGetSellFormFieldsLimitAsync(countryCode, localVersion, webapiKey, offset, packageElement, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is handed back unchanged in the event args' UserState, so one handler can
        ''' match a completion to the call that started it.
        ''' </summary>
        Public Overloads Sub doGetSellFormFieldsLimitAsync(ByVal countryCode As Integer, ByVal localVersion As Long, ByVal webapiKey As String, ByVal offset As Integer, ByVal packageElement As Integer, ByVal userState As Object)
            ' The delegate is created on first use and kept in the field for later calls. The
            ' check is not locked, but racing threads would each store a delegate to the same
            ' method, so completions reach the same handler either way.
            If (Me.doGetSellFormFieldsLimitOperationCompleted Is Nothing) Then
                Me.doGetSellFormFieldsLimitOperationCompleted = AddressOf Me.OndoGetSellFormFieldsLimitOperationCompleted
            End If
            ' InvokeAsync returns at once. The base class sends the request and later calls the
            ' cached callback with an InvokeCompletedEventArgs, through the synchronization
            ' context of the thread that started the call.
            Me.InvokeAsync("doGetSellFormFieldsLimit", New Object() {countryCode, localVersion, webapiKey, offset, packageElement}, Me.doGetSellFormFieldsLimitOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the async call ends, whether it succeeded, faulted or was cancelled. It turns
        ''' the untyped completion into this operation's own event.
        ''' </summary>
        Private Sub OndoGetSellFormFieldsLimitOperationCompleted(ByVal arg As Object)
            ' doGetSellFormFieldsLimitCompletedEvent is the backing field Visual Basic creates for
            ' the event. With no handler attached, the outcome, including any Error, is dropped
            ' without notice.
            If (Not (Me.doGetSellFormFieldsLimitCompletedEvent) Is Nothing) Then
                ' The callback parameter is typed Object, but InvokeAsync passes its callback an
                ' InvokeCompletedEventArgs, so the cast matches what arrives.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results uses the same layout as the blocking form: the return value at index 0,
                ' then verKey, verStr and formFieldsCount. The typed args receive this array
                ' whole, together with Error, Cancelled and the caller's UserState.
                RaiseEvent doGetSellFormFieldsLimitCompleted(Me, New doGetSellFormFieldsLimitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes two inputs and returns only an array, read from a "sellRatingInfo" element of
        ''' "item" children. With no ByRef outputs, only index 0 of the results array is used.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSellRatingReasons", RequestElementName:="DoGetSellRatingReasonsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doGetSellRatingReasons(ByVal webapiKey As String, ByVal countryCode As Integer) As <System.Xml.Serialization.XmlArrayAttribute("sellRatingInfo"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> SellRatingInfoStruct()
            ' Invoke matches this array to the parameters by position, so webapiKey must come
            ' before countryCode, exactly as the signature declares them.
            Dim results() As Object = Me.Invoke("doGetSellRatingReasons", New Object() {webapiKey, countryCode})
            Return CType(results(0),SellRatingInfoStruct())
        End Function
        
        Public Overloads Sub doGetSellRatingReasonsAsync(ByVal webapiKey As String, ByVal countryCode As Integer)
            Me.doGetSellRatingReasonsAsync(webapiKey, countryCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' The cached callback field belongs to this operation alone, so its completions are never
        ''' routed to another operation's event.
        ''' </summary>
        Public Overloads Sub doGetSellRatingReasonsAsync(ByVal webapiKey As String, ByVal countryCode As Integer, ByVal userState As Object)
            If (Me.doGetSellRatingReasonsOperationCompleted Is Nothing) Then
                Me.doGetSellRatingReasonsOperationCompleted = AddressOf Me.OndoGetSellRatingReasonsOperationCompleted
            End If
            Me.InvokeAsync("doGetSellRatingReasons", New Object() {webapiKey, countryCode}, Me.doGetSellRatingReasonsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doGetSellRatingReasonsCompleted only when a handler is attached. Otherwise the
        ''' fetched array or error is discarded.
        ''' </summary>
        Private Sub OndoGetSellRatingReasonsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetSellRatingReasonsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetSellRatingReasonsCompleted(Me, New doGetSellRatingReasonsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the handle as a string from the "sessionHandle" element and reports the server's
        ''' time through the ByRef serverTime.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSessionHandleForWidget", RequestElementName:="DoGetSessionHandleForWidgetRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doGetSessionHandleForWidget(ByVal webapiKey As String, ByVal countryCode As Integer, ByRef serverTime As Long) As <System.Xml.Serialization.XmlElementAttribute("sessionHandle")> String
            ' serverTime is not in the argument array, so its incoming value is ignored. Only the
            ' key and the country code go out.
            Dim results() As Object = Me.Invoke("doGetSessionHandleForWidget", New Object() {webapiKey, countryCode})
            ' Index 1 is serverTime and index 0 is the handle. The output is set before the
            ' return, matching the order used by the other multi-result calls.
            serverTime = CType(results(1),Long)
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub doGetSessionHandleForWidgetAsync(ByVal webapiKey As String, ByVal countryCode As Integer)
            Me.doGetSessionHandleForWidgetAsync(webapiKey, countryCode, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-callback pattern. The async path returns serverTime only inside the event
        ''' args' Results, since an async sub has no ByRef outputs.
        ''' </summary>
        Public Overloads Sub doGetSessionHandleForWidgetAsync(ByVal webapiKey As String, ByVal countryCode As Integer, ByVal userState As Object)
            If (Me.doGetSessionHandleForWidgetOperationCompleted Is Nothing) Then
                Me.doGetSessionHandleForWidgetOperationCompleted = AddressOf Me.OndoGetSessionHandleForWidgetOperationCompleted
            End If
            Me.InvokeAsync("doGetSessionHandleForWidget", New Object() {webapiKey, countryCode}, Me.doGetSessionHandleForWidgetOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the whole Results array, so the handle and serverTime both reach
        ''' doGetSessionHandleForWidgetCompleted.
        ''' </summary>
        Private Sub OndoGetSessionHandleForWidgetOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetSessionHandleForWidgetCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetSessionHandleForWidgetCompleted(Me, New doGetSessionHandleForWidgetCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Here localVersion is a ByRef output filled from the response, whereas in
        ''' doGetSellFormFieldsLimit a parameter of that name is a sent input. The list is read from
        ''' "shipmentDataList" with "item" entries.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetShipmentData", RequestElementName:="DoGetShipmentDataRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doGetShipmentData(ByVal countryId As Integer, ByVal webapiKey As String, ByRef localVersion As Long) As <System.Xml.Serialization.XmlArrayAttribute("shipmentDataList"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ShipmentDataStruct()
            ' Only countryId and webapiKey are sent; the caller's localVersion value never leaves
            ' the client.
            Dim results() As Object = Me.Invoke("doGetShipmentData", New Object() {countryId, webapiKey})
            ' Index 1 holds localVersion and index 0 holds the shipment array.
            localVersion = CType(results(1),Long)
            Return CType(results(0),ShipmentDataStruct())
        End Function
        
        Public Overloads Sub doGetShipmentDataAsync(ByVal countryId As Integer, ByVal webapiKey As String)
            Me.doGetShipmentDataAsync(countryId, webapiKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState travels with the request and comes back in
        ''' doGetShipmentDataCompletedEventArgs, which is how a handler can tell calls for different
        ''' countryId values apart.
        ''' </summary>
        Public Overloads Sub doGetShipmentDataAsync(ByVal countryId As Integer, ByVal webapiKey As String, ByVal userState As Object)
            If (Me.doGetShipmentDataOperationCompleted Is Nothing) Then
                Me.doGetShipmentDataOperationCompleted = AddressOf Me.OndoGetShipmentDataOperationCompleted
            End If
            Me.InvokeAsync("doGetShipmentData", New Object() {countryId, webapiKey}, Me.doGetShipmentDataOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the Error and Cancelled flags as received. Handlers should check them before
        ''' they read the results.
        ''' </summary>
        Private Sub OndoGetShipmentDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetShipmentDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetShipmentDataCompleted(Me, New doGetShipmentDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The XmlArrayItem attribute on itemIds writes each Long as an "item" child of the itemIds
        ''' element. The reply is a single struct read from "relatedItemsShipmentData", not an
        ''' array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetShipmentDataForRelatedItems", RequestElementName:="DoGetShipmentDataForRelatedItemsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doGetShipmentDataForRelatedItems(ByVal sessionId As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemIds() As Long) As <System.Xml.Serialization.XmlElementAttribute("relatedItemsShipmentData")> RelatedItemsShipmentDataStruct
            ' The array reference goes into the argument list as it is, and serialization happens
            ' inside Invoke, so the ids sent are the array's contents at that moment.
            Dim results() As Object = Me.Invoke("doGetShipmentDataForRelatedItems", New Object() {sessionId, itemIds})
            Return CType(results(0),RelatedItemsShipmentDataStruct)
        End Function
        
        Public Overloads Sub doGetShipmentDataForRelatedItemsAsync(ByVal sessionId As String, ByVal itemIds() As Long)
            Me.doGetShipmentDataForRelatedItemsAsync(sessionId, itemIds, Nothing)
        End Sub
        
        ''' <summary>
        ''' Changing itemIds before the request is serialized in the background can alter what is
        ''' sent, because the array is not copied here.
        ''' </summary>
        Public Overloads Sub doGetShipmentDataForRelatedItemsAsync(ByVal sessionId As String, ByVal itemIds() As Long, ByVal userState As Object)
            If (Me.doGetShipmentDataForRelatedItemsOperationCompleted Is Nothing) Then
                Me.doGetShipmentDataForRelatedItemsOperationCompleted = AddressOf Me.OndoGetShipmentDataForRelatedItemsOperationCompleted
            End If
            Me.InvokeAsync("doGetShipmentDataForRelatedItems", New Object() {sessionId, itemIds}, Me.doGetShipmentDataForRelatedItemsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Results(0) carries the RelatedItemsShipmentDataStruct into
        ''' doGetShipmentDataForRelatedItemsCompletedEventArgs.
        ''' </summary>
        Private Sub OndoGetShipmentDataForRelatedItemsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetShipmentDataForRelatedItemsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetShipmentDataForRelatedItemsCompleted(Me, New doGetShipmentDataForRelatedItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes countryId and webapiKey and returns only the array read from "shipmentPriceTypes"
        ''' with "item" entries. It has no out values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetShipmentPriceTypes", RequestElementName:="DoGetShipmentPriceTypesRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doGetShipmentPriceTypes(ByVal countryId As Integer, ByVal webapiKey As String) As <System.Xml.Serialization.XmlArrayAttribute("shipmentPriceTypes"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ShipmentPriceTypeStruct()
            Dim results() As Object = Me.Invoke("doGetShipmentPriceTypes", New Object() {countryId, webapiKey})
            Return CType(results(0),ShipmentPriceTypeStruct())
        End Function
        
        Public Overloads Sub doGetShipmentPriceTypesAsync(ByVal countryId As Integer, ByVal webapiKey As String)
            Me.doGetShipmentPriceTypesAsync(countryId, webapiKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-callback pattern; the delegate is created only on the first async call of this
        ''' operation.
        ''' </summary>
        Public Overloads Sub doGetShipmentPriceTypesAsync(ByVal countryId As Integer, ByVal webapiKey As String, ByVal userState As Object)
            If (Me.doGetShipmentPriceTypesOperationCompleted Is Nothing) Then
                Me.doGetShipmentPriceTypesOperationCompleted = AddressOf Me.OndoGetShipmentPriceTypesOperationCompleted
            End If
            Me.InvokeAsync("doGetShipmentPriceTypes", New Object() {countryId, webapiKey}, Me.doGetShipmentPriceTypesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doGetShipmentPriceTypesCompleted only when it has subscribers.
        ''' </summary>
        Private Sub OndoGetShipmentPriceTypesOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetShipmentPriceTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetShipmentPriceTypesCompleted(Me, New doGetShipmentPriceTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The shape is reversed from the other calls: the Integer count from "shopsTagsCount" is
        ''' the return value, and the tag array is the ByRef output. Its XmlArrayItem attribute
        ''' names each entry "item".
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetShopsTags", RequestElementName:="DoGetShopsTagsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doGetShopsTags(ByVal sessionId As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef shopsTags() As ShopsTagTypeStruct) As <System.Xml.Serialization.XmlElementAttribute("shopsTagsCount")> Integer
            ' Only sessionId is sent. Any array the caller passes in shopsTags is ignored and
            ' replaced.
            Dim results() As Object = Me.Invoke("doGetShopsTags", New Object() {sessionId})
            ' The array comes from index 1 and the count from index 0. The count is taken from the
            ' server as given, and the code does not compare it with the array's length.
            shopsTags = CType(results(1),ShopsTagTypeStruct())
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub doGetShopsTagsAsync(ByVal sessionId As String)
            Me.doGetShopsTagsAsync(sessionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' On the async path the count and the array both reach the handler only inside the event
        ''' args' Results.
        ''' </summary>
        Public Overloads Sub doGetShopsTagsAsync(ByVal sessionId As String, ByVal userState As Object)
            If (Me.doGetShopsTagsOperationCompleted Is Nothing) Then
                Me.doGetShopsTagsOperationCompleted = AddressOf Me.OndoGetShopsTagsOperationCompleted
            End If
            Me.InvokeAsync("doGetShopsTags", New Object() {sessionId}, Me.doGetShopsTagsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards index 0 (the count) and index 1 (the tags) in one Results array.
        ''' </summary>
        Private Sub OndoGetShopsTagsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetShopsTagsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetShopsTagsCompleted(Me, New doGetShopsTagsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The two Booleans marked XmlIgnore follow the XmlSerializer "Specified" convention. When
        ''' startingPointSpecified is False, no startingPoint element is written, and
        ''' infoTypeSpecified works the same way for infoType. For example, startingPoint 0 with its
        ''' flag False sends no startingPoint element, while the same 0 with the flag True sends the
        ''' element with value 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSiteJournal", RequestElementName:="DoGetSiteJournalRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doGetSiteJournal(ByVal sessionHandle As String, ByVal startingPoint As Long, <System.Xml.Serialization.XmlIgnore()> ByVal startingPointSpecified As Boolean, ByVal infoType As Integer, <System.Xml.Serialization.XmlIgnore()> ByVal infoTypeSpecified As Boolean) As <System.Xml.Serialization.XmlArrayAttribute("siteJournalArray"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> SiteJournal()
            ' The flags travel in the argument array right after the values they govern. Invoke
            ' maps by position, so this order must match the signature.
            Dim results() As Object = Me.Invoke("doGetSiteJournal", New Object() {sessionHandle, startingPoint, startingPointSpecified, infoType, infoTypeSpecified})
            Return CType(results(0),SiteJournal())
        End Function
        
        Public Overloads Sub doGetSiteJournalAsync(ByVal sessionHandle As String, ByVal startingPoint As Long, ByVal startingPointSpecified As Boolean, ByVal infoType As Integer, ByVal infoTypeSpecified As Boolean)
            Me.doGetSiteJournalAsync(sessionHandle, startingPoint, startingPointSpecified, infoType, infoTypeSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' The async overload needs the same value-and-flag pairs. Leaving a flag False omits its
        ''' value here too.
        ''' </summary>
        Public Overloads Sub doGetSiteJournalAsync(ByVal sessionHandle As String, ByVal startingPoint As Long, ByVal startingPointSpecified As Boolean, ByVal infoType As Integer, ByVal infoTypeSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetSiteJournalOperationCompleted Is Nothing) Then
                Me.doGetSiteJournalOperationCompleted = AddressOf Me.OndoGetSiteJournalOperationCompleted
            End If
            Me.InvokeAsync("doGetSiteJournal", New Object() {sessionHandle, startingPoint, startingPointSpecified, infoType, infoTypeSpecified}, Me.doGetSiteJournalOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doGetSiteJournalCompleted with the SiteJournal array at Results(0).
        ''' </summary>
        Private Sub OndoGetSiteJournalOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetSiteJournalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetSiteJournalCompleted(Me, New doGetSiteJournalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' journalStartSpecified decides whether journalStart is written at all. False leaves the
        ''' element out of the request, whatever journalStart holds.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSiteJournalDeals", RequestElementName:="DoGetSiteJournalDealsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doGetSiteJournalDeals(ByVal sessionId As String, ByVal journalStart As Long, <System.Xml.Serialization.XmlIgnore()> ByVal journalStartSpecified As Boolean) As <System.Xml.Serialization.XmlArrayAttribute("siteJournalDeals"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> SiteJournalDealsStruct()
            ' The flag is included in the argument array so Invoke can apply the Specified
            ' convention. It is never sent as an element of its own.
            Dim results() As Object = Me.Invoke("doGetSiteJournalDeals", New Object() {sessionId, journalStart, journalStartSpecified})
            Return CType(results(0),SiteJournalDealsStruct())
        End Function
        
        Public Overloads Sub doGetSiteJournalDealsAsync(ByVal sessionId As String, ByVal journalStart As Long, ByVal journalStartSpecified As Boolean)
            Me.doGetSiteJournalDealsAsync(sessionId, journalStart, journalStartSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-callback pattern, keyed to this operation's own field and event.
        ''' </summary>
        Public Overloads Sub doGetSiteJournalDealsAsync(ByVal sessionId As String, ByVal journalStart As Long, ByVal journalStartSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetSiteJournalDealsOperationCompleted Is Nothing) Then
                Me.doGetSiteJournalDealsOperationCompleted = AddressOf Me.OndoGetSiteJournalDealsOperationCompleted
            End If
            Me.InvokeAsync("doGetSiteJournalDeals", New Object() {sessionId, journalStart, journalStartSpecified}, Me.doGetSiteJournalDealsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Without a subscriber, the result and any fault of this call are lost.
        ''' </summary>
        Private Sub OndoGetSiteJournalDealsOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetSiteJournalDealsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetSiteJournalDealsCompleted(Me, New doGetSiteJournalDealsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes the same inputs as doGetSiteJournalDeals, including the Specified flag, but
        ''' returns one struct read from "siteJournalDealsInfo" instead of an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSiteJournalDealsInfo", RequestElementName:="DoGetSiteJournalDealsInfoRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doGetSiteJournalDealsInfo(ByVal sessionId As String, ByVal journalStart As Long, <System.Xml.Serialization.XmlIgnore()> ByVal journalStartSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("siteJournalDealsInfo")> SiteJournalDealsInfoStruct
            ' Index 0 holds the single struct; there are no ByRef outputs.
            Dim results() As Object = Me.Invoke("doGetSiteJournalDealsInfo", New Object() {sessionId, journalStart, journalStartSpecified})
            Return CType(results(0),SiteJournalDealsInfoStruct)
        End Function
        
        Public Overloads Sub doGetSiteJournalDealsInfoAsync(ByVal sessionId As String, ByVal journalStart As Long, ByVal journalStartSpecified As Boolean)
            Me.doGetSiteJournalDealsInfoAsync(sessionId, journalStart, journalStartSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' The journalStart and journalStartSpecified pair must be passed consistently. With the
        ''' flag False, journalStart is not sent.
        ''' </summary>
        Public Overloads Sub doGetSiteJournalDealsInfoAsync(ByVal sessionId As String, ByVal journalStart As Long, ByVal journalStartSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetSiteJournalDealsInfoOperationCompleted Is Nothing) Then
                Me.doGetSiteJournalDealsInfoOperationCompleted = AddressOf Me.OndoGetSiteJournalDealsInfoOperationCompleted
            End If
            Me.InvokeAsync("doGetSiteJournalDealsInfo", New Object() {sessionId, journalStart, journalStartSpecified}, Me.doGetSiteJournalDealsInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the SiteJournalDealsInfoStruct at Results(0) along with Error, Cancelled and
        ''' UserState.
        ''' </summary>
        Private Sub OndoGetSiteJournalDealsInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetSiteJournalDealsInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetSiteJournalDealsInfoCompleted(Me, New doGetSiteJournalDealsInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same five inputs and Specified rules as doGetSiteJournal, but returns a single
        ''' SiteJournalInfo read from "siteJournalInfo".
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSiteJournalInfo", RequestElementName:="DoGetSiteJournalInfoRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doGetSiteJournalInfo(ByVal sessionHandle As String, ByVal startingPoint As Long, <System.Xml.Serialization.XmlIgnore()> ByVal startingPointSpecified As Boolean, ByVal infoType As Integer, <System.Xml.Serialization.XmlIgnore()> ByVal infoTypeSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("siteJournalInfo")> SiteJournalInfo
            ' The argument order mirrors doGetSiteJournal, so a call can be switched between the
            ' two without reordering its values.
            Dim results() As Object = Me.Invoke("doGetSiteJournalInfo", New Object() {sessionHandle, startingPoint, startingPointSpecified, infoType, infoTypeSpecified})
            Return CType(results(0),SiteJournalInfo)
        End Function
        
        Public Overloads Sub doGetSiteJournalInfoAsync(ByVal sessionHandle As String, ByVal startingPoint As Long, ByVal startingPointSpecified As Boolean, ByVal infoType As Integer, ByVal infoTypeSpecified As Boolean)
            Me.doGetSiteJournalInfoAsync(sessionHandle, startingPoint, startingPointSpecified, infoType, infoTypeSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Passes the same five values to InvokeAsync. userState is only carried back to the
        ''' handler and is never sent.
        ''' </summary>
        Public Overloads Sub doGetSiteJournalInfoAsync(ByVal sessionHandle As String, ByVal startingPoint As Long, ByVal startingPointSpecified As Boolean, ByVal infoType As Integer, ByVal infoTypeSpecified As Boolean, ByVal userState As Object)
            If (Me.doGetSiteJournalInfoOperationCompleted Is Nothing) Then
                Me.doGetSiteJournalInfoOperationCompleted = AddressOf Me.OndoGetSiteJournalInfoOperationCompleted
            End If
            Me.InvokeAsync("doGetSiteJournalInfo", New Object() {sessionHandle, startingPoint, startingPointSpecified, infoType, infoTypeSpecified}, Me.doGetSiteJournalInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doGetSiteJournalInfoCompleted once the request ends, if anyone is listening.
        ''' </summary>
        Private Sub OndoGetSiteJournalInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetSiteJournalInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetSiteJournalInfoCompleted(Me, New doGetSiteJournalInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes countryCode first and webapiKey second, the reverse of doGetSellRatingReasons.
        ''' Positional packing means each method's own order must be kept. The result is read from
        ''' "statesInfoArray" with "item" entries.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetStatesInfo", RequestElementName:="DoGetStatesInfoRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doGetStatesInfo(ByVal countryCode As Integer, ByVal webapiKey As String) As <System.Xml.Serialization.XmlArrayAttribute("statesInfoArray"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> StateInfoStruct()
            Dim results() As Object = Me.Invoke("doGetStatesInfo", New Object() {countryCode, webapiKey})
            Return CType(results(0),StateInfoStruct())
        End Function
        
        Public Overloads Sub doGetStatesInfoAsync(ByVal countryCode As Integer, ByVal webapiKey As String)
            Me.doGetStatesInfoAsync(countryCode, webapiKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-callback pattern with this operation's own cached delegate.
        ''' </summary>
        Public Overloads Sub doGetStatesInfoAsync(ByVal countryCode As Integer, ByVal webapiKey As String, ByVal userState As Object)
            If (Me.doGetStatesInfoOperationCompleted Is Nothing) Then
                Me.doGetStatesInfoOperationCompleted = AddressOf Me.OndoGetStatesInfoOperationCompleted
            End If
            Me.InvokeAsync("doGetStatesInfo", New Object() {countryCode, webapiKey}, Me.doGetStatesInfoOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doGetStatesInfoCompleted with the StateInfoStruct array at Results(0).
        ''' </summary>
        Private Sub OndoGetStatesInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetStatesInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetStatesInfoCompleted(Me, New doGetStatesInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Returns the server's time as a Long read from the "serverTime" element. There are no
        ''' outputs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetSystemTime", RequestElementName:="DoGetSystemTimeRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function doGetSystemTime(ByVal countryId As Integer, ByVal webapiKey As String) As <System.Xml.Serialization.XmlElementAttribute("serverTime")> Long
            ' CType unboxes the deserialized value at index 0 into a Long.
            Dim results() As Object = Me.Invoke("doGetSystemTime", New Object() {countryId, webapiKey})
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub doGetSystemTimeAsync(ByVal countryId As Integer, ByVal webapiKey As String)
            Me.doGetSystemTimeAsync(countryId, webapiKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' The async form sends countryId and webapiKey in the same order as the blocking form.
        ''' </summary>
        Public Overloads Sub doGetSystemTimeAsync(ByVal countryId As Integer, ByVal webapiKey As String, ByVal userState As Object)
            If (Me.doGetSystemTimeOperationCompleted Is Nothing) Then
                Me.doGetSystemTimeOperationCompleted = AddressOf Me.OndoGetSystemTimeOperationCompleted
            End If
            Me.InvokeAsync("doGetSystemTime", New Object() {countryId, webapiKey}, Me.doGetSystemTimeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises doGetSystemTimeCompleted, with the boxed Long at Results(0), when a handler is
        ''' attached.
        ''' </summary>
        Private Sub OndoGetSystemTimeOperationCompleted(ByVal arg As Object)
            If (Not (Me.doGetSystemTimeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doGetSystemTimeCompleted(Me, New doGetSystemTimeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
