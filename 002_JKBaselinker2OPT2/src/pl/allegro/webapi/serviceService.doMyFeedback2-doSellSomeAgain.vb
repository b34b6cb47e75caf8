' Client-side proxy members that call operations of a remote SOAP web service over HTTP, each
' operation exposed as a blocking function plus a pair of event-based asynchronous overloads. The
' blocking function packs its arguments into an object array in the order the request element
' expects and hands it to the inherited Invoke. It then casts the returned object array back:
' element 0 is the return value, and any further elements fill the ByRef parameters in declared
' order. Each asynchronous overload creates a per-operation callback delegate on first use and
' calls InvokeAsync; the callback wraps the library's InvokeCompletedEventArgs in an
' operation-specific args object and raises the matching Completed event. A parameter with a
' Specified companion flag is optional on the wire: the flag, not the value, decides whether its
' element is written.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace pl.allegro.webapi
    
    Partial Public Class serviceService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Starts doMyContact without blocking; the outcome reaches the caller only through the
        ''' doMyContactCompleted event, and userState is carried unchanged into that event's
        ''' arguments so overlapping calls can be told apart.
        ''' </summary>
        Public Overloads Sub doMyContactAsync(ByVal sessionHandle As String, ByVal auctionIdList() As Long, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal desc As Integer, ByVal descSpecified As Boolean, ByVal userState As Object)
            ' The callback delegate is built on the first asynchronous doMyContact call and then
            ' kept in the field, so every later call reuses the same instance.
            If (Me.doMyContactOperationCompleted Is Nothing) Then
                Me.doMyContactOperationCompleted = AddressOf Me.OndoMyContactOperationCompleted
            End If
            ' The six values are matched by position to the operation's parameter list, so their
            ' order must stay as written; InvokeAsync returns at once, and errors from the
            ' exchange are handed to the callback rather than thrown here.
            Me.InvokeAsync("doMyContact", New Object() {sessionHandle, auctionIdList, offset, offsetSpecified, desc, descSpecified}, Me.doMyContactOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when a doMyContact request finishes; arg is the InvokeCompletedEventArgs that
        ''' InvokeAsync builds, which is why the direct cast below is used.
        ''' </summary>
        Private Sub OndoMyContactOperationCompleted(ByVal arg As Object)
            ' doMyContactCompletedEvent is the backing field VB generates for the
            ' doMyContactCompleted event; it is Nothing while no handler is attached, and in that
            ' case nothing is raised and the result and any error go nowhere.
            If (Not (Me.doMyContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on as received, so a handler
                ' sees the failure or cancellation state of the call alongside its results.
                RaiseEvent doMyContactCompleted(Me, New doMyContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Wrapped, literal document style: the arguments become child elements of a
        ''' DoMyFeedback2Request element in the service namespace, and the SOAP action sent with the
        ''' request is #doMyFeedback2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doMyFeedback2", RequestElementName:="DoMyFeedback2Request", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doMyFeedback2(ByVal sessionHandle As String, ByVal feedbackType As String, ByVal offset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal offsetSpecified As Boolean, ByVal desc As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal descSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemsArray() As Long) As <System.Xml.Serialization.XmlArrayAttribute("myfeedbackList"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> MyFeedbackListStruct2()
            ' Blocks until the response arrives, and a SOAP fault from the server surfaces here as
            ' an exception. offsetSpecified and descSpecified are passed even though they are
            ' marked XmlIgnore, because they tell the serializer whether to write offset and desc;
            ' for example, offset = 20 with offsetSpecified = False sends no offset element at
            ' all.
            Dim results() As Object = Me.Invoke("doMyFeedback2", New Object() {sessionHandle, feedbackType, offset, offsetSpecified, desc, descSpecified, itemsArray})
            ' The myfeedbackList array, read with one item element per entry, is the only value in
            ' results; this operation has no ByRef outputs, so nothing beyond element 0 is read.
            Return CType(results(0),MyFeedbackListStruct2())
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState, so handlers of the completion event cannot tell
        ''' overlapping doMyFeedback2 calls apart by their state object.
        ''' </summary>
        Public Overloads Sub doMyFeedback2Async(ByVal sessionHandle As String, ByVal feedbackType As String, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal desc As Integer, ByVal descSpecified As Boolean, ByVal itemsArray() As Long)
            Me.doMyFeedback2Async(sessionHandle, feedbackType, offset, offsetSpecified, desc, descSpecified, itemsArray, Nothing)
        End Sub
        
        Public Overloads Sub doMyFeedback2Async(ByVal sessionHandle As String, ByVal feedbackType As String, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal desc As Integer, ByVal descSpecified As Boolean, ByVal itemsArray() As Long, ByVal userState As Object)
            ' The delegate is created on demand and stored, which keeps repeated asynchronous
            ' calls from allocating a new callback each time.
            If (Me.doMyFeedback2OperationCompleted Is Nothing) Then
                Me.doMyFeedback2OperationCompleted = AddressOf Me.OndoMyFeedback2OperationCompleted
            End If
            ' The seven values mirror the blocking call's argument order; a change in one place
            ' but not the other would put values under the wrong element names.
            Me.InvokeAsync("doMyFeedback2", New Object() {sessionHandle, feedbackType, offset, offsetSpecified, desc, descSpecified, itemsArray}, Me.doMyFeedback2OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for doMyFeedback2, executed once per asynchronous call started
        ''' above.
        ''' </summary>
        Private Sub OndoMyFeedback2OperationCompleted(ByVal arg As Object)
            ' Without an attached handler the finished call is not reported anywhere, including
            ' when it failed.
            If (Not (Me.doMyFeedback2CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The library's generic completion data is rewrapped in
                ' doMyFeedback2CompletedEventArgs so that subscribers receive the
                ' operation-specific args type.
                RaiseEvent doMyFeedback2Completed(Me, New doMyFeedback2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same request shape as doMyFeedback2, with packageElement and its flag appended, sent
        ''' inside a DoMyFeedback2LimitRequest element under the #doMyFeedback2Limit action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doMyFeedback2Limit", RequestElementName:="DoMyFeedback2LimitRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doMyFeedback2Limit(ByVal sessionHandle As String, ByVal feedbackType As String, ByVal offset As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal offsetSpecified As Boolean, ByVal desc As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal descSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemsArray() As Long, ByVal packageElement As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal packageElementSpecified As Boolean) As <System.Xml.Serialization.XmlArrayAttribute("myfeedbackList"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> MyFeedbackListStruct2()
            ' Nine values are sent. packageElementSpecified controls packageElement the same way
            ' the other flags do: 0 with the flag False sends no element, while 0 with the flag
            ' True sends an explicit 0.
            Dim results() As Object = Me.Invoke("doMyFeedback2Limit", New Object() {sessionHandle, feedbackType, offset, offsetSpecified, desc, descSpecified, itemsArray, packageElement, packageElementSpecified})
            ' The response uses the same myfeedbackList array element as doMyFeedback2, so both
            ' operations return the same structure type.
            Return CType(results(0),MyFeedbackListStruct2())
        End Function
        
        ''' <summary>
        ''' Overload without userState; it forwards Nothing as the state object.
        ''' </summary>
        Public Overloads Sub doMyFeedback2LimitAsync(ByVal sessionHandle As String, ByVal feedbackType As String, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal desc As Integer, ByVal descSpecified As Boolean, ByVal itemsArray() As Long, ByVal packageElement As Integer, ByVal packageElementSpecified As Boolean)
            Me.doMyFeedback2LimitAsync(sessionHandle, feedbackType, offset, offsetSpecified, desc, descSpecified, itemsArray, packageElement, packageElementSpecified, Nothing)
        End Sub
        
        ''' <summary>
        ''' Asynchronous form of doMyFeedback2Limit; the nine inputs must keep the order of the
        ''' blocking function.
        ''' </summary>
        Public Overloads Sub doMyFeedback2LimitAsync(ByVal sessionHandle As String, ByVal feedbackType As String, ByVal offset As Integer, ByVal offsetSpecified As Boolean, ByVal desc As Integer, ByVal descSpecified As Boolean, ByVal itemsArray() As Long, ByVal packageElement As Integer, ByVal packageElementSpecified As Boolean, ByVal userState As Object)
            ' The stored delegate is shared by every asynchronous doMyFeedback2Limit call on this
            ' proxy instance.
            If (Me.doMyFeedback2LimitOperationCompleted Is Nothing) Then
                Me.doMyFeedback2LimitOperationCompleted = AddressOf Me.OndoMyFeedback2LimitOperationCompleted
            End If
            ' Hands the request to the background machinery and returns immediately; the result
            ' comes back through OndoMyFeedback2LimitOperationCompleted.
            Me.InvokeAsync("doMyFeedback2Limit", New Object() {sessionHandle, feedbackType, offset, offsetSpecified, desc, descSpecified, itemsArray, packageElement, packageElementSpecified}, Me.doMyFeedback2LimitOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback for doMyFeedback2Limit completions.
        ''' </summary>
        Private Sub OndoMyFeedback2LimitOperationCompleted(ByVal arg As Object)
            ' Checks the VB-generated backing field of doMyFeedback2LimitCompleted, so the event
            ' is raised only when a handler is attached.
            If (Not (Me.doMyFeedback2LimitCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled travel with the results, so a handler must check them before
                ' it relies on the data.
                RaiseEvent doMyFeedback2LimitCompleted(Me, New doMyFeedback2LimitCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Request element DoNewAuctionExtRequest with action #doNewAuctionExt. The three array
        ''' parameters are each written as a wrapper element holding one item child per entry.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doNewAuctionExt", RequestElementName:="DoNewAuctionExtRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doNewAuctionExt(ByVal sessionHandle As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal fields() As FieldsValue, ByVal itemTemplateId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal itemTemplateIdSpecified As Boolean, ByVal localId As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal localIdSpecified As Boolean, ByVal itemTemplateCreate As ItemTemplateCreateStruct, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal variants() As VariantStruct, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal tags() As TagNameStruct, ByRef itemInfo As String, ByRef itemIsAllegroStandard As Integer) As <System.Xml.Serialization.XmlElementAttribute("itemId")> Long
            ' Nine inputs are sent. itemTemplateId and localId are written only when their
            ' Specified flags are True, while itemTemplateCreate, variants and tags are passed as
            ' given.
            Dim results() As Object = Me.Invoke("doNewAuctionExt", New Object() {sessionHandle, fields, itemTemplateId, itemTemplateIdSpecified, localId, localIdSpecified, itemTemplateCreate, variants, tags})
            ' Response values come back positionally: results(0) is the itemId, results(1) the
            ' info text and results(2) the integer flag. For a response of {123, "x", 1}, itemInfo
            ' becomes "x", the flag becomes 1 and the function returns 123.
            itemInfo = CType(results(1),String)
            itemIsAllegroStandard = CType(results(2),Integer)
            ' The ByRef outputs are assigned only after Invoke succeeds, so if Invoke throws, the
            ' caller's variables keep their previous values.
            Return CType(results(0),Long)
        End Function
        
        ''' <summary>
        ''' The asynchronous form has no ByRef parameters, because they could not be filled after
        ''' this method returns; the info text and flag are available only through the completion
        ''' event's arguments.
        ''' </summary>
        Public Overloads Sub doNewAuctionExtAsync(ByVal sessionHandle As String, ByVal fields() As FieldsValue, ByVal itemTemplateId As Integer, ByVal itemTemplateIdSpecified As Boolean, ByVal localId As Integer, ByVal localIdSpecified As Boolean, ByVal itemTemplateCreate As ItemTemplateCreateStruct, ByVal variants() As VariantStruct, ByVal tags() As TagNameStruct)
            Me.doNewAuctionExtAsync(sessionHandle, fields, itemTemplateId, itemTemplateIdSpecified, localId, localIdSpecified, itemTemplateCreate, variants, tags, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same as the shorter overload, but userState is passed through so the completion handler
        ''' can identify this particular call.
        ''' </summary>
        Public Overloads Sub doNewAuctionExtAsync(ByVal sessionHandle As String, ByVal fields() As FieldsValue, ByVal itemTemplateId As Integer, ByVal itemTemplateIdSpecified As Boolean, ByVal localId As Integer, ByVal localIdSpecified As Boolean, ByVal itemTemplateCreate As ItemTemplateCreateStruct, ByVal variants() As VariantStruct, ByVal tags() As TagNameStruct, ByVal userState As Object)
            ' The delegate is created once per proxy instance and reused.
            If (Me.doNewAuctionExtOperationCompleted Is Nothing) Then
                Me.doNewAuctionExtOperationCompleted = AddressOf Me.OndoNewAuctionExtOperationCompleted
            End If
            ' The argument array must match the blocking function's order; the two output values
            ' are absent here as well.
            Me.InvokeAsync("doNewAuctionExt", New Object() {sessionHandle, fields, itemTemplateId, itemTemplateIdSpecified, localId, localIdSpecified, itemTemplateCreate, variants, tags}, Me.doNewAuctionExtOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for doNewAuctionExt.
        ''' </summary>
        Private Sub OndoNewAuctionExtOperationCompleted(ByVal arg As Object)
            ' Returns without doing anything when no handler is subscribed to
            ' doNewAuctionExtCompleted.
            If (Not (Me.doNewAuctionExtCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All three response values stay inside invokeArgs.Results; the operation-specific
                ' args object receives the whole array.
                RaiseEvent doNewAuctionExtCompleted(Me, New doNewAuctionExtCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Request element DoQueryAllSysStatusRequest with action #doQueryAllSysStatus; the
        ''' response array is read from sysCountryStatus.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doQueryAllSysStatus", RequestElementName:="DoQueryAllSysStatusRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doQueryAllSysStatus(ByVal countryId As Integer, ByVal webapiKey As String) As <System.Xml.Serialization.XmlArrayAttribute("sysCountryStatus"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> SysStatusType()
            ' Blocking call; a SOAP fault raises an exception instead of returning an array.
            Dim results() As Object = Me.Invoke("doQueryAllSysStatus", New Object() {countryId, webapiKey})
            ' Element 0 holds the sysCountryStatus array, cast directly to SysStatusType().
            Return CType(results(0),SysStatusType())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub doQueryAllSysStatusAsync(ByVal countryId As Integer, ByVal webapiKey As String)
            Me.doQueryAllSysStatusAsync(countryId, webapiKey, Nothing)
        End Sub
        
        Public Overloads Sub doQueryAllSysStatusAsync(ByVal countryId As Integer, ByVal webapiKey As String, ByVal userState As Object)
            ' Created on the first asynchronous call and then reused for every later
            ' doQueryAllSysStatus request.
            If (Me.doQueryAllSysStatusOperationCompleted Is Nothing) Then
                Me.doQueryAllSysStatusOperationCompleted = AddressOf Me.OndoQueryAllSysStatusOperationCompleted
            End If
            ' Sends the two inputs in the same order as the blocking form.
            Me.InvokeAsync("doQueryAllSysStatus", New Object() {countryId, webapiKey}, Me.doQueryAllSysStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OndoQueryAllSysStatusOperationCompleted(ByVal arg As Object)
            ' The event is raised only when the VB backing field shows at least one handler is
            ' attached.
            If (Not (Me.doQueryAllSysStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Packs the raw completion data into doQueryAllSysStatusCompletedEventArgs for
                ' subscribers.
                RaiseEvent doQueryAllSysStatusCompleted(Me, New doQueryAllSysStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Request element DoQuerySysStatusRequest with action #doQuerySysStatus; the return value
        ''' is read from the info element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doQuerySysStatus", RequestElementName:="DoQuerySysStatusRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doQuerySysStatus(ByVal sysvar As Integer, ByVal countryId As Integer, ByVal webapiKey As String, ByRef verKey As Long) As <System.Xml.Serialization.XmlElementAttribute("info")> String
            ' Three inputs are sent, in the order sysvar, countryId, webapiKey.
            Dim results() As Object = Me.Invoke("doQuerySysStatus", New Object() {sysvar, countryId, webapiKey})
            ' verKey is assigned before the return, so both outputs are set together whenever
            ' Invoke succeeds.
            verKey = CType(results(1),Long)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The asynchronous forms drop verKey; it reaches the caller only through the completion
        ''' event's results.
        ''' </summary>
        Public Overloads Sub doQuerySysStatusAsync(ByVal sysvar As Integer, ByVal countryId As Integer, ByVal webapiKey As String)
            Me.doQuerySysStatusAsync(sysvar, countryId, webapiKey, Nothing)
        End Sub
        
        Public Overloads Sub doQuerySysStatusAsync(ByVal sysvar As Integer, ByVal countryId As Integer, ByVal webapiKey As String, ByVal userState As Object)
            ' The callback delegate is built once and kept for later doQuerySysStatus calls.
            If (Me.doQuerySysStatusOperationCompleted Is Nothing) Then
                Me.doQuerySysStatusOperationCompleted = AddressOf Me.OndoQuerySysStatusOperationCompleted
            End If
            ' Returns at once; the info string and version key arrive together in the callback's
            ' results array.
            Me.InvokeAsync("doQuerySysStatus", New Object() {sysvar, countryId, webapiKey}, Me.doQuerySysStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OndoQuerySysStatusOperationCompleted(ByVal arg As Object)
            ' Skips the event when no handler is attached.
            If (Not (Me.doQuerySysStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards Results, Error, Cancelled and UserState unchanged.
                RaiseEvent doQuerySysStatusCompleted(Me, New doQuerySysStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Request element DoRemoveFromBlackListRequest with action #doRemoveFromBlackList; the
        ''' reply is read from the blackListResult array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doRemoveFromBlackList", RequestElementName:="DoRemoveFromBlackListRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doRemoveFromBlackList(ByVal sessionHandle As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal usersIdArray() As Long) As <System.Xml.Serialization.XmlArrayAttribute("blackListResult"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> BlackListResStruct()
            ' usersIdArray is written as one wrapper element with an item child per id; an empty
            ' array still produces the wrapper.
            Dim results() As Object = Me.Invoke("doRemoveFromBlackList", New Object() {sessionHandle, usersIdArray})
            ' The reply is a blackListResult array of BlackListResStruct entries, taken from
            ' element 0.
            Return CType(results(0),BlackListResStruct())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub doRemoveFromBlackListAsync(ByVal sessionHandle As String, ByVal usersIdArray() As Long)
            Me.doRemoveFromBlackListAsync(sessionHandle, usersIdArray, Nothing)
        End Sub
        
        Public Overloads Sub doRemoveFromBlackListAsync(ByVal sessionHandle As String, ByVal usersIdArray() As Long, ByVal userState As Object)
            ' Created on first use and stored.
            If (Me.doRemoveFromBlackListOperationCompleted Is Nothing) Then
                Me.doRemoveFromBlackListOperationCompleted = AddressOf Me.OndoRemoveFromBlackListOperationCompleted
            End If
            ' Same two inputs, in the same order, as the blocking function.
            Me.InvokeAsync("doRemoveFromBlackList", New Object() {sessionHandle, usersIdArray}, Me.doRemoveFromBlackListOperationCompleted, userState)
        End Sub
        
        Private Sub OndoRemoveFromBlackListOperationCompleted(ByVal arg As Object)
            ' Returns without raising anything when no handler is attached.
            If (Not (Me.doRemoveFromBlackListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the completion data in doRemoveFromBlackListCompletedEventArgs.
                RaiseEvent doRemoveFromBlackListCompleted(Me, New doRemoveFromBlackListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Request element DoRemoveItemTemplatesRequest with action #doRemoveItemTemplates; the
        ''' reply is the single removedItemTemplates element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doRemoveItemTemplates", RequestElementName:="DoRemoveItemTemplatesRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doRemoveItemTemplates(ByVal sessionId As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal itemTemplateIds() As Integer) As <System.Xml.Serialization.XmlElementAttribute("removedItemTemplates")> RemovedItemTemplatesStruct
            ' itemTemplateIds is an Integer array, unlike the Long id arrays of the other
            ' operations, and is sent as item children.
            Dim results() As Object = Me.Invoke("doRemoveItemTemplates", New Object() {sessionId, itemTemplateIds})
            ' Returns a single RemovedItemTemplatesStruct, not an array.
            Return CType(results(0),RemovedItemTemplatesStruct)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub doRemoveItemTemplatesAsync(ByVal sessionId As String, ByVal itemTemplateIds() As Integer)
            Me.doRemoveItemTemplatesAsync(sessionId, itemTemplateIds, Nothing)
        End Sub
        
        Public Overloads Sub doRemoveItemTemplatesAsync(ByVal sessionId As String, ByVal itemTemplateIds() As Integer, ByVal userState As Object)
            ' The delegate is built once per proxy instance.
            If (Me.doRemoveItemTemplatesOperationCompleted Is Nothing) Then
                Me.doRemoveItemTemplatesOperationCompleted = AddressOf Me.OndoRemoveItemTemplatesOperationCompleted
            End If
            ' The argument order matches the blocking call.
            Me.InvokeAsync("doRemoveItemTemplates", New Object() {sessionId, itemTemplateIds}, Me.doRemoveItemTemplatesOperationCompleted, userState)
        End Sub
        
        Private Sub OndoRemoveItemTemplatesOperationCompleted(ByVal arg As Object)
            ' Raises the event only when at least one handler is attached.
            If (Not (Me.doRemoveItemTemplatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doRemoveItemTemplatesCompleted(Me, New doRemoveItemTemplatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Request element DoRequestCancelBidRequest with action #doRequestCancelBid; the integer
        ''' result is read from requestValue.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doRequestCancelBid", RequestElementName:="DoRequestCancelBidRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doRequestCancelBid(ByVal sessionHandle As String, ByVal requestItemId As Long, ByVal requestCancelReason As String) As <System.Xml.Serialization.XmlElementAttribute("requestValue")> Integer
            ' Sends the handle, the item id and the reason text in that order; none of these
            ' inputs is optional.
            Dim results() As Object = Me.Invoke("doRequestCancelBid", New Object() {sessionHandle, requestItemId, requestCancelReason})
            ' The integer in element 0 is returned as is, with no further interpretation here.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub doRequestCancelBidAsync(ByVal sessionHandle As String, ByVal requestItemId As Long, ByVal requestCancelReason As String)
            Me.doRequestCancelBidAsync(sessionHandle, requestItemId, requestCancelReason, Nothing)
        End Sub
        
        Public Overloads Sub doRequestCancelBidAsync(ByVal sessionHandle As String, ByVal requestItemId As Long, ByVal requestCancelReason As String, ByVal userState As Object)
            ' Created on first use and reused afterwards.
            If (Me.doRequestCancelBidOperationCompleted Is Nothing) Then
                Me.doRequestCancelBidOperationCompleted = AddressOf Me.OndoRequestCancelBidOperationCompleted
            End If
            ' Same three inputs as the blocking call.
            Me.InvokeAsync("doRequestCancelBid", New Object() {sessionHandle, requestItemId, requestCancelReason}, Me.doRequestCancelBidOperationCompleted, userState)
        End Sub
        
        Private Sub OndoRequestCancelBidOperationCompleted(ByVal arg As Object)
            ' When no handler is attached, the completed call is not reported.
            If (Not (Me.doRequestCancelBidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doRequestCancelBidCompleted(Me, New doRequestCancelBidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Request element DoRequestPayoutRequest with action #doRequestPayout, written with the
        ''' single sessionId child element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doRequestPayout", RequestElementName:="DoRequestPayoutRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doRequestPayout(ByVal sessionId As String) As <System.Xml.Serialization.XmlElementAttribute("requestPayout")> RequestPayoutStruct
            ' The only input is the session identifier.
            Dim results() As Object = Me.Invoke("doRequestPayout", New Object() {sessionId})
            ' Returns the single requestPayout structure from element 0.
            Return CType(results(0),RequestPayoutStruct)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub doRequestPayoutAsync(ByVal sessionId As String)
            Me.doRequestPayoutAsync(sessionId, Nothing)
        End Sub
        
        Public Overloads Sub doRequestPayoutAsync(ByVal sessionId As String, ByVal userState As Object)
            ' The delegate is built once and reused.
            If (Me.doRequestPayoutOperationCompleted Is Nothing) Then
                Me.doRequestPayoutOperationCompleted = AddressOf Me.OndoRequestPayoutOperationCompleted
            End If
            ' Sends the single input in a one-element array.
            Me.InvokeAsync("doRequestPayout", New Object() {sessionId}, Me.doRequestPayoutOperationCompleted, userState)
        End Sub
        
        Private Sub OndoRequestPayoutOperationCompleted(ByVal arg As Object)
            ' Checks the generated backing field of doRequestPayoutCompleted before raising.
            If (Not (Me.doRequestPayoutCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent doRequestPayoutCompleted(Me, New doRequestPayoutCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Request element DoRequestSurchargeRequest with action #doRequestSurcharge; the integer
        ''' result is read from surchargeResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doRequestSurcharge", RequestElementName:="DoRequestSurchargeRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doRequestSurcharge(ByVal sessionHandle As String, ByVal transactionId As Long, ByVal surchargeValue As Single, ByVal surchargeMessageToBuyer As String) As <System.Xml.Serialization.XmlElementAttribute("surchargeResult")> Integer
            ' All four inputs are required and sent positionally: the handle, the transaction id,
            ' the amount and the message.
            Dim results() As Object = Me.Invoke("doRequestSurcharge", New Object() {sessionHandle, transactionId, surchargeValue, surchargeMessageToBuyer})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState.
        ''' </summary>
        Public Overloads Sub doRequestSurchargeAsync(ByVal sessionHandle As String, ByVal transactionId As Long, ByVal surchargeValue As Single, ByVal surchargeMessageToBuyer As String)
            Me.doRequestSurchargeAsync(sessionHandle, transactionId, surchargeValue, surchargeMessageToBuyer, Nothing)
        End Sub
        
        Public Overloads Sub doRequestSurchargeAsync(ByVal sessionHandle As String, ByVal transactionId As Long, ByVal surchargeValue As Single, ByVal surchargeMessageToBuyer As String, ByVal userState As Object)
            ' Created once per proxy instance.
            If (Me.doRequestSurchargeOperationCompleted Is Nothing) Then
                Me.doRequestSurchargeOperationCompleted = AddressOf Me.OndoRequestSurchargeOperationCompleted
            End If
            ' The argument order matches the blocking call; a swap here would send the amount or
            ' the message under the wrong element name.
            Me.InvokeAsync("doRequestSurcharge", New Object() {sessionHandle, transactionId, surchargeValue, surchargeMessageToBuyer}, Me.doRequestSurchargeOperationCompleted, userState)
        End Sub
        
        Private Sub OndoRequestSurchargeOperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is attached.
            If (Not (Me.doRequestSurchargeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the completion data in doRequestSurchargeCompletedEventArgs.
                RaiseEvent doRequestSurchargeCompleted(Me, New doRequestSurchargeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Request element DoSellSomeAgainRequest with action #doSellSomeAgain; the main result is
        ''' the itemsSellAgain array, and two more arrays come back as outputs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("#doSellSomeAgain", RequestElementName:="DoSellSomeAgainRequest", RequestNamespace:="https://webapi.allegro.pl/service.php", ResponseNamespace:="https://webapi.allegro.pl/service.php", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function doSellSomeAgain(ByVal sessionHandle As String, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal sellItemsArray() As Long, ByVal sellStartingTime As Long, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal sellStartingTimeSpecified As Boolean, ByVal sellAuctionDuration As Integer, ByVal sellOptions As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal sellOptionsSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByVal localIds() As Integer, ByVal sellProlongOptions As Integer, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal sellProlongOptionsSpecified As Boolean, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef itemsSellFailed() As StructSellFailed, <System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> ByRef itemsSellNotFound() As Long) As <System.Xml.Serialization.XmlArrayAttribute("itemsSellAgain"), System.Xml.Serialization.XmlArrayItemAttribute("item", IsNullable:=false)> StructSellAgain()
            ' Ten values are sent. sellAuctionDuration has no companion flag, so it is always
            ' written, while sellStartingTime, sellOptions and sellProlongOptions are written only
            ' when their Specified flags are True.
            Dim results() As Object = Me.Invoke("doSellSomeAgain", New Object() {sessionHandle, sellItemsArray, sellStartingTime, sellStartingTimeSpecified, sellAuctionDuration, sellOptions, sellOptionsSpecified, localIds, sellProlongOptions, sellProlongOptionsSpecified})
            ' The response is split three ways: results(0) is the returned itemsSellAgain array,
            ' results(1) the failed entries and results(2) the ids that were not found.
            itemsSellFailed = CType(results(1),StructSellFailed())
            itemsSellNotFound = CType(results(2),Long())
            ' The return value is cast last, after both output arrays are assigned, so a
            ' successful call always sets all three together.
            Return CType(results(0),StructSellAgain())
        End Function
        
        ''' <summary>
        ''' Forwards with Nothing as userState; the two output arrays have no place in the
        ''' asynchronous form and arrive only through the event's results.
        ''' </summary>
        Public Overloads Sub doSellSomeAgainAsync(ByVal sessionHandle As String, ByVal sellItemsArray() As Long, ByVal sellStartingTime As Long, ByVal sellStartingTimeSpecified As Boolean, ByVal sellAuctionDuration As Integer, ByVal sellOptions As Integer, ByVal sellOptionsSpecified As Boolean, ByVal localIds() As Integer, ByVal sellProlongOptions As Integer, ByVal sellProlongOptionsSpecified As Boolean)
            Me.doSellSomeAgainAsync(sessionHandle, sellItemsArray, sellStartingTime, sellStartingTimeSpecified, sellAuctionDuration, sellOptions, sellOptionsSpecified, localIds, sellProlongOptions, sellProlongOptionsSpecified, Nothing)
        End Sub
        
        Public Overloads Sub doSellSomeAgainAsync(ByVal sessionHandle As String, ByVal sellItemsArray() As Long, ByVal sellStartingTime As Long, ByVal sellStartingTimeSpecified As Boolean, ByVal sellAuctionDuration As Integer, ByVal sellOptions As Integer, ByVal sellOptionsSpecified As Boolean, ByVal localIds() As Integer, ByVal sellProlongOptions As Integer, ByVal sellProlongOptionsSpecified As Boolean, ByVal userState As Object)
            ' The delegate is built on the first asynchronous call and stored for reuse.
            If (Me.doSellSomeAgainOperationCompleted Is Nothing) Then
                Me.doSellSomeAgainOperationCompleted = AddressOf Me.OndoSellSomeAgainOperationCompleted
            End If
            ' Sends the same ten values in the same order as the blocking function.
            Me.InvokeAsync("doSellSomeAgain", New Object() {sessionHandle, sellItemsArray, sellStartingTime, sellStartingTimeSpecified, sellAuctionDuration, sellOptions, sellOptionsSpecified, localIds, sellProlongOptions, sellProlongOptionsSpecified}, Me.doSellSomeAgainOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for doSellSomeAgain.
        ''' </summary>
        Private Sub OndoSellSomeAgainOperationCompleted(ByVal arg As Object)
            ' When no handler is attached, the three result arrays are not delivered anywhere.
            If (Not (Me.doSellSomeAgainCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The full results array, holding all three response arrays, is passed on to
                ' doSellSomeAgainCompletedEventArgs.
                RaiseEvent doSellSomeAgainCompleted(Me, New doSellSomeAgainCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
