' Sends requests to a remote SOAP service and maps each XML response back to typed .NET values for
' purchase forms, items, addresses and shipping settings. Every operation has a blocking function
' and two asynchronous overloads. The blocking function calls Invoke and unpacks the results
' array: index 0 holds the return value, and later indexes fill the ByRef outputs. The short async
' overload forwards with no user state. The long one creates a per-operation completion callback
' on first use and then calls InvokeAsync. When the response arrives, that callback wraps the base
' class's InvokeCompletedEventArgs in an operation-specific args object and raises the matching
' Completed event.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace pl.allegro.webapi
    
    Partial Public Class serviceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The call is document/literal and wrapped. The parameters become children of one
        ''' DoGetFilledPostBuyFormsRequest element, and the return value is read from the
        ''' filledPostBuyForms element of the response. Each XmlIgnore'd Specified flag is never
        ''' sent itself. By the XmlSerializer naming convention, it decides whether the value just
        ''' before it is written at all. For example, paymentTypeSpecified = False omits paymentType
        ''' entirely, so a default 0 is not sent as a real filter value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetFilledPostBuyForms", RequestElementName:="DoGetFilledPostBuyFormsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetFilledPostBuyForms(ByVal sessionId As String, ByVal paymentType As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal paymentTypeSpecified As Boolean, ByVal userRole As Integer, ByVal fillingTimeFrom As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal fillingTimeFromSpecified As Boolean, ByVal fillingTimeTo As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal fillingTimeToSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("filledPostBuyForms")> FilledPostBuyFormsStruct
            ' Invoke finds this method's SOAP metadata by the name string, so the string must stay
            ' equal to the method name. The array must list the parameters in signature order,
            ' flags included, because they are matched by position. The call blocks until the
            ' response is parsed, and a SOAP fault surfaces as an exception.
            Dim results() As Object = Me.Invoke("doGetFilledPostBuyForms", New Object() {sessionId, paymentType, paymentTypeSpecified, userRole, fillingTimeFrom, fillingTimeFromSpecified, fillingTimeTo, fillingTimeToSpecified})
            ' There are no output parameters here, so only index 0, the return value, is read.
            Return CType(results(0),FilledPostBuyFormsStruct)
        End Function
        
        ''' <summary>
        ''' Starts the call without a user state, so handlers will see Nothing as UserState.
        ''' </summary>
        Public Overloads Sub doGetFilledPostBuyFormsAsync(ByVal sessionId As String, ByVal paymentType As Integer, ByVal paymentTypeSpecified As Boolean, ByVal userRole As Integer, ByVal fillingTimeFrom As Long, ByVal fillingTimeFromSpecified As Boolean, ByVal fillingTimeTo As Long, ByVal fillingTimeToSpecified As Boolean)
            Me.doGetFilledPostBuyFormsAsync(sessionId, paymentType, paymentTypeSpecified, userRole, fillingTimeFrom, fillingTimeFromSpecified, fillingTimeTo, fillingTimeToSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns as soon as the request is queued. The result reaches the caller only through the
        ''' doGetFilledPostBuyFormsCompleted event, never as a return value.
        ''' </summary>
        Public Overloads Sub doGetFilledPostBuyFormsAsync(ByVal sessionId As String, ByVal paymentType As Integer, ByVal paymentTypeSpecified As Boolean, ByVal userRole As Integer, ByVal fillingTimeFrom As Long, ByVal fillingTimeFromSpecified As Boolean, ByVal fillingTimeTo As Long, ByVal fillingTimeToSpecified As Boolean, ByVal userState As Object)
            ' The callback delegate is built once per instance, on first use, and is then shared
            ' by every later async call of this operation.
            If (Me.doGetFilledPostBuyFormsOperationCompleted Is Nothing) Then
                Me.doGetFilledPostBuyFormsOperationCompleted = AddressOf Me.OndoGetFilledPostBuyFormsOperationCompleted
            End If
            ' Sends the same parameter array as the blocking call. userState rides along unchanged
            ' and comes back in the event args, which lets a caller match overlapping calls to
            ' their results.
            Me.InvokeAsync("doGetFilledPostBuyForms", New Object() {sessionId, paymentType, paymentTypeSpecified, userRole, fillingTimeFrom, fillingTimeFromSpecified, fillingTimeTo, fillingTimeToSpecified}, Me.doGetFilledPostBuyFormsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' InvokeAsync runs this once the response, an error or a cancellation is in. arg carries
        ''' the outcome.
        ''' </summary>
        Private Sub OndoGetFilledPostBuyFormsOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the outcome is dropped, including any Error. A handler must
            ' therefore be attached before the call completes.
            If (Not (Me.doGetFilledPostBuyFormsCompletedEvent) Is Nothing) Then
                ' The cast relies on InvokeAsync always handing this callback an
                ' InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the typed args. Handlers
                ' should check Error and Cancelled before reading the result.
                RaiseEvent doGetFilledPostBuyFormsCompleted(Me, New doGetFilledPostBuyFormsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This call takes an API key rather than a session. activeFlag is ByRef only as an output:
        ''' it is not part of the request and is overwritten from the response. The return value is
        ''' read from the freeDeliveryAmount element as a Single.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetFreeDeliveryAmount", RequestElementName:="DoGetFreeDeliveryAmountRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetFreeDeliveryAmount(ByVal userId As Integer, ByVal countryId As Integer, ByVal webapiKey As String, ByRef activeFlag As Integer) As <System.Xml.Serialization.XmlElementAttribute("freeDeliveryAmount")> Single
            ' Only the three inputs go out. activeFlag is left off because it exists only in the
            ' response.
            Dim results() As Object = Me.Invoke("doGetFreeDeliveryAmount", New Object() {userId, countryId, webapiKey})
            ' Outputs follow the return value in signature order: results(0) is freeDeliveryAmount
            ' and results(1) is activeFlag. Swapping the two indexes would put the amount into the
            ' flag, or make the cast fail.
            activeFlag = CType(results(1),Integer)
            ' CType on a boxed Single unboxes directly. If index 0 were Nothing, VB's CType would
            ' yield 0.
            Return CType(results(0),Single)
        End Function
        
        ''' <summary>
        ''' Starts the call with no user state. There is no activeFlag argument here, because the
        ''' async path returns outputs only inside the results array passed to the completed event.
        ''' </summary>
        Public Overloads Sub doGetFreeDeliveryAmountAsync(ByVal userId As Integer, ByVal countryId As Integer, ByVal webapiKey As String)
            Me.doGetFreeDeliveryAmountAsync(userId, countryId, webapiKey, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the request and returns at once. The outcome arrives through
        ''' doGetFreeDeliveryAmountCompleted.
        ''' </summary>
        Public Overloads Sub doGetFreeDeliveryAmountAsync(ByVal userId As Integer, ByVal countryId As Integer, ByVal webapiKey As String, ByVal userState As Object)
            ' Creates the reusable completion callback on first use only.
            If (Me.doGetFreeDeliveryAmountOperationCompleted Is Nothing) Then
                Me.doGetFreeDeliveryAmountOperationCompleted = AddressOf Me.OndoGetFreeDeliveryAmountOperationCompleted
            End If
            ' The request array matches the blocking call's array, so both paths send identical
            ' XML.
            Me.InvokeAsync("doGetFreeDeliveryAmount", New Object() {userId, countryId, webapiKey}, Me.doGetFreeDeliveryAmountOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback run by the base class when the free-delivery request finishes.
        ''' </summary>
        Private Sub OndoGetFreeDeliveryAmountOperationCompleted(ByVal arg As Object)
            ' If nobody listens, the amount, activeFlag and any error are all discarded.
            If (Not (Me.doGetFreeDeliveryAmountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole results array, with the amount at index 0 and activeFlag at index 1,
                ' is handed to the typed args.
                RaiseEvent doGetFreeDeliveryAmountCompleted(Me, New doGetFreeDeliveryAmountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The result is read from an itemFields wrapper whose children are item elements, and each
        ''' becomes one FieldsValue entry.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetItemFields", RequestElementName:="DoGetItemFieldsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetItemFields(ByVal sessionId As String, ByVal itemId As Long) As <System.Xml.Serialization.XmlArrayAttribute("itemFields"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> FieldsValue()
            ' There are no optional flags, so the session and item ID are always written.
            Dim results() As Object = Me.Invoke("doGetItemFields", New Object() {sessionId, itemId})
            ' Only the return value is unpacked, since the call has no output parameters.
            Return CType(results(0),FieldsValue())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub doGetItemFieldsAsync(ByVal sessionId As String, ByVal itemId As Long)
            Me.doGetItemFieldsAsync(sessionId, itemId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form; results come through doGetItemFieldsCompleted.
        ''' </summary>
        Public Overloads Sub doGetItemFieldsAsync(ByVal sessionId As String, ByVal itemId As Long, ByVal userState As Object)
            ' Creates the callback once per instance and reuses it afterwards.
            If (Me.doGetItemFieldsOperationCompleted Is Nothing) Then
                Me.doGetItemFieldsOperationCompleted = AddressOf Me.OndoGetItemFieldsOperationCompleted
            End If
            ' Same two inputs as the blocking call, plus the caller's user state.
            Me.InvokeAsync("doGetItemFields", New Object() {sessionId, itemId}, Me.doGetItemFieldsOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetItemFieldsOperationCompleted(ByVal arg As Object)
            ' An unhandled completion is silently lost, including errors.
            If (Not (Me.doGetItemFieldsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the base outcome in the operation-specific args type before raising.
                RaiseEvent doGetItemFieldsCompleted(Me, New doGetItemFieldsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' itemTemplateIds is written as a wrapper holding one item child per ID. The entries are
        ''' Integers, so none can be nil.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetItemTemplates", RequestElementName:="DoGetItemTemplatesRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetItemTemplates(ByVal sessionId As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemTemplateIds() As Integer) As <System.Xml.Serialization.XmlElementAttribute("itemTemplates")> ItemTemplatesStruct
            ' The two values go in signature order; a reordered array would put the ID list into
            ' the session slot.
            Dim results() As Object = Me.Invoke("doGetItemTemplates", New Object() {sessionId, itemTemplateIds})
            ' The whole response maps onto one ItemTemplatesStruct taken from index 0.
            Return CType(results(0),ItemTemplatesStruct)
        End Function
        
        ''' <summary>
        ''' Forwards with no user state.
        ''' </summary>
        Public Overloads Sub doGetItemTemplatesAsync(ByVal sessionId As String, ByVal itemTemplateIds() As Integer)
            Me.doGetItemTemplatesAsync(sessionId, itemTemplateIds, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns immediately; doGetItemTemplatesCompleted later carries the templates or the
        ''' error.
        ''' </summary>
        Public Overloads Sub doGetItemTemplatesAsync(ByVal sessionId As String, ByVal itemTemplateIds() As Integer, ByVal userState As Object)
            ' The delegate is built on first use and reused afterwards.
            If (Me.doGetItemTemplatesOperationCompleted Is Nothing) Then
                Me.doGetItemTemplatesOperationCompleted = AddressOf Me.OndoGetItemTemplatesOperationCompleted
            End If
            ' itemTemplateIds is sent as the same array reference the caller passed in.
            Me.InvokeAsync("doGetItemTemplates", New Object() {sessionId, itemTemplateIds}, Me.doGetItemTemplatesOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetItemTemplatesOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached.
            If (Not (Me.doGetItemTemplatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args receive the base results array, whose index 0 is the templates
                ' struct.
                RaiseEvent doGetItemTemplatesCompleted(Me, New doGetItemTemplatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a session handle, an array of ItemGetImage requests and an imageType code. The
        ''' result array is read from the get_items_images_result wrapper. With IsNullable false,
        ''' Nothing entries in itemsArray are skipped rather than written as nil elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetItemsImages", RequestElementName:="DoGetItemsImagesRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetItemsImages(ByVal sessionHandle As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemsArray() As ItemGetImage, ByVal imageType As Integer) As <System.Xml.Serialization.XmlArrayAttribute("get_items_images_result"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ItemImagesStruct()
            ' The three inputs go in signature order with no optional flags.
            Dim results() As Object = Me.Invoke("doGetItemsImages", New Object() {sessionHandle, itemsArray, imageType})
            ' Only index 0, the image array, is returned.
            Return CType(results(0),ItemImagesStruct())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub doGetItemsImagesAsync(ByVal sessionHandle As String, ByVal itemsArray() As ItemGetImage, ByVal imageType As Integer)
            Me.doGetItemsImagesAsync(sessionHandle, itemsArray, imageType, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the request; the images arrive through doGetItemsImagesCompleted.
        ''' </summary>
        Public Overloads Sub doGetItemsImagesAsync(ByVal sessionHandle As String, ByVal itemsArray() As ItemGetImage, ByVal imageType As Integer, ByVal userState As Object)
            ' Lazily creates the shared completion callback.
            If (Me.doGetItemsImagesOperationCompleted Is Nothing) Then
                Me.doGetItemsImagesOperationCompleted = AddressOf Me.OndoGetItemsImagesOperationCompleted
            End If
            ' Sends the same parameter array as the blocking form.
            Me.InvokeAsync("doGetItemsImages", New Object() {sessionHandle, itemsArray, imageType}, Me.doGetItemsImagesOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetItemsImagesOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the images and any error are dropped.
            If (Not (Me.doGetItemsImagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes results, error, cancellation flag and user state on to the typed args.
                RaiseEvent doGetItemsImagesCompleted(Me, New doGetItemsImagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Six include switches each come with a Specified flag, so only the switches whose flag is
        ''' True are sent. For example, getDesc = 1 with getDescSpecified = True is written, while
        ''' getImageUrlSpecified = False leaves getImageUrl out. The two trailing ByRef arrays are
        ''' outputs only and are overwritten from the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetItemsInfo", RequestElementName:="DoGetItemsInfoRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetItemsInfo(ByVal sessionHandle As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemsIdArray() As Long, ByVal getDesc As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal getDescSpecified As Boolean, ByVal getImageUrl As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal getImageUrlSpecified As Boolean, ByVal getAttribs As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal getAttribsSpecified As Boolean, ByVal getPostageOptions As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal getPostageOptionsSpecified As Boolean, ByVal getCompanyInfo As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal getCompanyInfoSpecified As Boolean, ByVal getProductInfo As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal getProductInfoSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef arrayItemsNotFound() As Long, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef arrayItemsAdminKilled() As Long) As <System.Xml.Serialization.XmlArrayAttribute("arrayItemListInfo"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ItemInfoStruct()
            ' Fourteen values go out in signature order: the session, the ID array, then six
            ' switch and flag pairs. The two ByRef arrays are not sent.
            Dim results() As Object = Me.Invoke("doGetItemsInfo", New Object() {sessionHandle, itemsIdArray, getDesc, getDescSpecified, getImageUrl, getImageUrlSpecified, getAttribs, getAttribsSpecified, getPostageOptions, getPostageOptionsSpecified, getCompanyInfo, getCompanyInfoSpecified, getProductInfo, getProductInfoSpecified})
            ' results(1) and results(2) map onto the ByRef arrays in declaration order. Adding an
            ' output before them would shift both indexes.
            arrayItemsNotFound = CType(results(1),Long())
            arrayItemsAdminKilled = CType(results(2),Long())
            ' The info array is at index 0, ahead of the two output arrays.
            Return CType(results(0),ItemInfoStruct())
        End Function
        
        ''' <summary>
        ''' Forwards all fourteen inputs with no user state. The async form has no ByRef parameters,
        ''' so both ID lists reach the caller only through the event's results.
        ''' </summary>
        Public Overloads Sub doGetItemsInfoAsync(ByVal sessionHandle As String, ByVal itemsIdArray() As Long, ByVal getDesc As Integer, ByVal getDescSpecified As Boolean, ByVal getImageUrl As Integer, ByVal getImageUrlSpecified As Boolean, ByVal getAttribs As Integer, ByVal getAttribsSpecified As Boolean, ByVal getPostageOptions As Integer, ByVal getPostageOptionsSpecified As Boolean, ByVal getCompanyInfo As Integer, ByVal getCompanyInfoSpecified As Boolean, ByVal getProductInfo As Integer, ByVal getProductInfoSpecified As Boolean)
            Me.doGetItemsInfoAsync(sessionHandle, itemsIdArray, getDesc, getDescSpecified, getImageUrl, getImageUrlSpecified, getAttribs, getAttribsSpecified, getPostageOptions, getPostageOptionsSpecified, getCompanyInfo, getCompanyInfoSpecified, getProductInfo, getProductInfoSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the request; doGetItemsInfoCompleted later carries the info array and both output
        ''' lists.
        ''' </summary>
        Public Overloads Sub doGetItemsInfoAsync(ByVal sessionHandle As String, ByVal itemsIdArray() As Long, ByVal getDesc As Integer, ByVal getDescSpecified As Boolean, ByVal getImageUrl As Integer, ByVal getImageUrlSpecified As Boolean, ByVal getAttribs As Integer, ByVal getAttribsSpecified As Boolean, ByVal getPostageOptions As Integer, ByVal getPostageOptionsSpecified As Boolean, ByVal getCompanyInfo As Integer, ByVal getCompanyInfoSpecified As Boolean, ByVal getProductInfo As Integer, ByVal getProductInfoSpecified As Boolean, ByVal userState As Object)
            ' The callback is created once per instance.
            If (Me.doGetItemsInfoOperationCompleted Is Nothing) Then
                Me.doGetItemsInfoOperationCompleted = AddressOf Me.OndoGetItemsInfoOperationCompleted
            End If
            ' Same fourteen-value array and order as the blocking call.
            Me.InvokeAsync("doGetItemsInfo", New Object() {sessionHandle, itemsIdArray, getDesc, getDescSpecified, getImageUrl, getImageUrlSpecified, getAttribs, getAttribsSpecified, getPostageOptions, getPostageOptionsSpecified, getCompanyInfo, getCompanyInfoSpecified, getProductInfo, getProductInfoSpecified}, Me.doGetItemsInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetItemsInfoOperationCompleted(ByVal arg As Object)
            ' No handler means the results and any error are lost.
            If (Not (Me.doGetItemsInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results array passed on keeps the blocking call's layout: index 0 is the
                ' info array, and indexes 1 and 2 are the two ID lists.
                RaiseEvent doGetItemsInfoCompleted(Me, New doGetItemsInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Searches and pages through items. resultSize, resultOffset and resultScope are each
        ''' optional through a Specified flag, while the filter and sort options have no flag. The
        ''' return value is itemsCount, and six ByRef parameters receive further response parts.
        ''' itemsFeaturedCountSpecified is itself an output: it reports whether the response carried
        ''' itemsFeaturedCount.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetItemsList", RequestElementName:="DoGetItemsListRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetItemsList(ByVal webapiKey As String, ByVal countryId As Integer, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal filterOptions() As FilterOptionsType, ByVal sortOptions As SortOptionsType, ByVal resultSize As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal resultSizeSpecified As Boolean, ByVal resultOffset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal resultOffsetSpecified As Boolean, ByVal resultScope As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal resultScopeSpecified As Boolean, ByRef itemsFeaturedCount As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByRef itemsFeaturedCountSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef itemsList() As ItemsListType, ByRef categoriesList As CategoriesListType, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef filtersList() As FiltersListType, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef filtersRejected() As String) As <System.Xml.Serialization.XmlElementAttribute("itemsCount")> Integer
            ' Ten inputs go out; none of the six ByRef outputs are sent.
            Dim results() As Object = Me.Invoke("doGetItemsList", New Object() {webapiKey, countryId, filterOptions, sortOptions, resultSize, resultSizeSpecified, resultOffset, resultOffsetSpecified, resultScope, resultScopeSpecified})
            ' Positions in the results array: 1 is itemsFeaturedCount, 2 its Specified flag, 3
            ' itemsList, 4 categoriesList, 5 filtersList and 6 filtersRejected. Inserting a
            ' parameter shifts every later index.
            itemsFeaturedCount = CType(results(1),Integer)
            ' When this is False, itemsFeaturedCount came from no element, so its value is only
            ' the default.
            itemsFeaturedCountSpecified = CType(results(2),Boolean)
            itemsList = CType(results(3),ItemsListType())
            categoriesList = CType(results(4),CategoriesListType)
            filtersList = CType(results(5),FiltersListType())
            ' filtersRejected is read as a String array taken from item children.
            filtersRejected = CType(results(6),String())
            ' itemsCount sits at index 0, ahead of all outputs.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards the ten inputs with no user state.
        ''' </summary>
        Public Overloads Sub doGetItemsListAsync(ByVal webapiKey As String, ByVal countryId As Integer, ByVal filterOptions() As FilterOptionsType, ByVal sortOptions As SortOptionsType, ByVal resultSize As Integer, ByVal resultSizeSpecified As Boolean, ByVal resultOffset As Integer, ByVal resultOffsetSpecified As Boolean, ByVal resultScope As Integer, ByVal resultScopeSpecified As Boolean)
            Me.doGetItemsListAsync(webapiKey, countryId, filterOptions, sortOptions, resultSize, resultSizeSpecified, resultOffset, resultOffsetSpecified, resultScope, resultScopeSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking search; all seven response parts reach the handler inside one results
        ''' array.
        ''' </summary>
        Public Overloads Sub doGetItemsListAsync(ByVal webapiKey As String, ByVal countryId As Integer, ByVal filterOptions() As FilterOptionsType, ByVal sortOptions As SortOptionsType, ByVal resultSize As Integer, ByVal resultSizeSpecified As Boolean, ByVal resultOffset As Integer, ByVal resultOffsetSpecified As Boolean, ByVal resultScope As Integer, ByVal resultScopeSpecified As Boolean, ByVal userState As Object)
            ' Builds the completion callback once and reuses it.
            If (Me.doGetItemsListOperationCompleted Is Nothing) Then
                Me.doGetItemsListOperationCompleted = AddressOf Me.OndoGetItemsListOperationCompleted
            End If
            ' Same ten values, in the same order, as the blocking call.
            Me.InvokeAsync("doGetItemsList", New Object() {webapiKey, countryId, filterOptions, sortOptions, resultSize, resultSizeSpecified, resultOffset, resultOffsetSpecified, resultScope, resultScopeSpecified}, Me.doGetItemsListOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetItemsListOperationCompleted(ByVal arg As Object)
            ' The search outcome is dropped if no handler is attached.
            If (Not (Me.doGetItemsListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results keep the blocking layout, with itemsCount at index 0 and outputs at
                ' indexes 1 to 6.
                RaiseEvent doGetItemsListCompleted(Me, New doGetItemsListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reads the messageToBuyer element for one item into a MessageToBuyerStruct.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMessageToBuyer", RequestElementName:="DoGetMessageToBuyerRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMessageToBuyer(ByVal sessionId As String, ByVal itemId As Long) As <System.Xml.Serialization.XmlElementAttribute("messageToBuyer")> MessageToBuyerStruct
            ' Session and item ID go in signature order; no optional flags are involved.
            Dim results() As Object = Me.Invoke("doGetMessageToBuyer", New Object() {sessionId, itemId})
            Return CType(results(0),MessageToBuyerStruct)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub doGetMessageToBuyerAsync(ByVal sessionId As String, ByVal itemId As Long)
            Me.doGetMessageToBuyerAsync(sessionId, itemId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the request; doGetMessageToBuyerCompleted delivers the message or the error.
        ''' </summary>
        Public Overloads Sub doGetMessageToBuyerAsync(ByVal sessionId As String, ByVal itemId As Long, ByVal userState As Object)
            ' Lazily creates the shared callback.
            If (Me.doGetMessageToBuyerOperationCompleted Is Nothing) Then
                Me.doGetMessageToBuyerOperationCompleted = AddressOf Me.OndoGetMessageToBuyerOperationCompleted
            End If
            ' The request array matches the blocking form.
            Me.InvokeAsync("doGetMessageToBuyer", New Object() {sessionId, itemId}, Me.doGetMessageToBuyerOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetMessageToBuyerOperationCompleted(ByVal arg As Object)
            ' Completion is raised only to existing handlers.
            If (Not (Me.doGetMessageToBuyerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the base outcome in the message-specific args.
                RaiseEvent doGetMessageToBuyerCompleted(Me, New doGetMessageToBuyerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Needs only the session. The result comes from the addressesInfo wrapper, one item per
        ''' address.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMyAddresses", RequestElementName:="DoGetMyAddressesRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMyAddresses(ByVal sessionId As String) As <System.Xml.Serialization.XmlArrayAttribute("addressesInfo"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> AddressInfoStruct()
            ' A single-element request array; there are no outputs to unpack beyond index 0.
            Dim results() As Object = Me.Invoke("doGetMyAddresses", New Object() {sessionId})
            Return CType(results(0),AddressInfoStruct())
        End Function
        
        ''' <summary>
        ''' Forwards with no user state.
        ''' </summary>
        Public Overloads Sub doGetMyAddressesAsync(ByVal sessionId As String)
            Me.doGetMyAddressesAsync(sessionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once; addresses arrive via doGetMyAddressesCompleted.
        ''' </summary>
        Public Overloads Sub doGetMyAddressesAsync(ByVal sessionId As String, ByVal userState As Object)
            ' The callback is built on first use only.
            If (Me.doGetMyAddressesOperationCompleted Is Nothing) Then
                Me.doGetMyAddressesOperationCompleted = AddressOf Me.OndoGetMyAddressesOperationCompleted
            End If
            ' Sends just the session, together with the caller's user state.
            Me.InvokeAsync("doGetMyAddresses", New Object() {sessionId}, Me.doGetMyAddressesOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetMyAddressesOperationCompleted(ByVal arg As Object)
            ' An unhandled completion loses the addresses and any error.
            If (Not (Me.doGetMyAddressesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the base results and status on to the typed args.
                RaiseEvent doGetMyAddressesCompleted(Me, New doGetMyAddressesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' categoryId, pageSize and pageNumber are optional through Specified flags. sortOptions,
        ''' searchValue and itemIds have no flag, so a Nothing value is left out by the serializer.
        ''' The bid list comes back through ByRef bidItemsList, and the return value is the
        ''' bidItemsCounter element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMyBidItems", RequestElementName:="DoGetMyBidItemsRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMyBidItems(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal categoryIdSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemIds() As Long, ByVal pageSize As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal pageNumberSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef bidItemsList() As BidItemStruct) As <System.Xml.Serialization.XmlElementAttribute("bidItemsCounter")> Integer
            ' Ten inputs in signature order; bidItemsList is not sent.
            Dim results() As Object = Me.Invoke("doGetMyBidItems", New Object() {sessionId, sortOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified})
            ' The bid list is the single output, at index 1.
            bidItemsList = CType(results(1),BidItemStruct())
            ' bidItemsCounter is at index 0. Casting it to Integer unboxes the parsed value.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards the ten inputs with Nothing as the user state.
        ''' </summary>
        Public Overloads Sub doGetMyBidItemsAsync(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, ByVal categoryIdSpecified As Boolean, ByVal itemIds() As Long, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean)
            Me.doGetMyBidItemsAsync(sessionId, sortOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Non-blocking form; the counter and list come back together in the event's results.
        ''' </summary>
        Public Overloads Sub doGetMyBidItemsAsync(ByVal sessionId As String, ByVal sortOptions As SortOptionsStruct, ByVal searchValue As String, ByVal categoryId As Integer, ByVal categoryIdSpecified As Boolean, ByVal itemIds() As Long, ByVal pageSize As Integer, ByVal pageSizeSpecified As Boolean, ByVal pageNumber As Integer, ByVal pageNumberSpecified As Boolean, ByVal userState As Object)
            ' Creates the callback once per instance.
            If (Me.doGetMyBidItemsOperationCompleted Is Nothing) Then
                Me.doGetMyBidItemsOperationCompleted = AddressOf Me.OndoGetMyBidItemsOperationCompleted
            End If
            ' The parameter order matches the blocking call exactly.
            Me.InvokeAsync("doGetMyBidItems", New Object() {sessionId, sortOptions, searchValue, categoryId, categoryIdSpecified, itemIds, pageSize, pageSizeSpecified, pageNumber, pageNumberSpecified}, Me.doGetMyBidItemsOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetMyBidItemsOperationCompleted(ByVal arg As Object)
            ' Without a handler, the counter, list and any error are discarded.
            If (Not (Me.doGetMyBidItemsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The results keep the layout used by the blocking form: the counter at index 0
                ' and the list at index 1.
                RaiseEvent doGetMyBidItemsCompleted(Me, New doGetMyBidItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes only the session and returns the shipmentPriceTypeId element as a plain Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doGetMyCurrentShipmentPriceType", RequestElementName:="DoGetMyCurrentShipmentPriceTypeRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doGetMyCurrentShipmentPriceType(ByVal sessionId As String) As <System.Xml.Serialization.XmlElementAttribute("shipmentPriceTypeId")> Integer
            ' The one-value request array mirrors the single parameter.
            Dim results() As Object = Me.Invoke("doGetMyCurrentShipmentPriceType", New Object() {sessionId})
            ' Only index 0 exists to read, since there are no outputs.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with no user state.
        ''' </summary>
        Public Overloads Sub doGetMyCurrentShipmentPriceTypeAsync(ByVal sessionId As String)
            Me.doGetMyCurrentShipmentPriceTypeAsync(sessionId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the request; the ID arrives through doGetMyCurrentShipmentPriceTypeCompleted.
        ''' </summary>
        Public Overloads Sub doGetMyCurrentShipmentPriceTypeAsync(ByVal sessionId As String, ByVal userState As Object)
            ' The delegate is created once and reused for later calls.
            If (Me.doGetMyCurrentShipmentPriceTypeOperationCompleted Is Nothing) Then
                Me.doGetMyCurrentShipmentPriceTypeOperationCompleted = AddressOf Me.OndoGetMyCurrentShipmentPriceTypeOperationCompleted
            End If
            ' Sends the session along with the caller's user state.
            Me.InvokeAsync("doGetMyCurrentShipmentPriceType", New Object() {sessionId}, Me.doGetMyCurrentShipmentPriceTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OndoGetMyCurrentShipmentPriceTypeOperationCompleted(ByVal arg As Object)
            ' The outcome, including errors, is dropped if nobody listens.
            If (Not (Me.doGetMyCurrentShipmentPriceTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the base outcome so handlers receive the shipment-type-specific args.
                RaiseEvent doGetMyCurrentShipmentPriceTypeCompleted(Me, New doGetMyCurrentShipmentPriceTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
