' Wraps calls to a remote SOAP web service so callers can run them either blocking or in the
' background. The sync method sends its six string arguments through the base protocol's Invoke
' and casts the first returned element to String. The Async methods that take a userState cache a
' completion callback and hand the same arguments to InvokeAsync. That callback turns the base
' InvokeCompletedEventArgs into a typed args object and raises it through a public event. Each
' typed args class keeps the raw results array and exposes it only through Result, which first
' throws if the call failed or was cancelled.
Option Strict Off
Option Explicit On
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols


Partial Public Class GarlaTo_WS_Optima
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Completion delegate for the pozycji pagination Async call. It stays Nothing until the first
    ''' Async call creates it, and every later call reuses it instead of building a new delegate.
    ''' </summary>
    Private JK_pobierz_liste_pozycji_zapisow_kh_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Lazily created, reused callback that InvokeAsync posts to when a dziennikow pagination call
    ''' finishes.
    ''' </summary>
    Private JK_pobierz_liste_dziennikow_kh_paginationOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Raised from the completion callback once a background pozycji call finishes. A caller must
    ''' subscribe before starting the call, because a result that arrives with no handler attached
    ''' is dropped.
    ''' </summary>
    Public Event JK_pobierz_liste_pozycji_zapisow_kh_paginationCompleted As JK_pobierz_liste_pozycji_zapisow_kh_paginationCompletedEventHandler
    
    ''' <summary>
    ''' Delivers the outcome of a dziennikow Async call. Handlers get the results array together
    ''' with Error, Cancelled and UserState.
    ''' </summary>
    Public Event JK_pobierz_liste_dziennikow_kh_paginationCompleted As JK_pobierz_liste_dziennikow_kh_paginationCompletedEventHandler
    
    ''' <summary>
    ''' Starts the pozycji pagination request without blocking. The array order follows this
    ''' parameter list, and userState comes back unchanged in the completed event and is the key
    ''' CancelAsync looks for.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_pozycji_zapisow_kh_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        ' The field doubles as a first-use flag, so the AddressOf delegate is built once per proxy
        ' instance.
        If (Me.JK_pobierz_liste_pozycji_zapisow_kh_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_pozycji_zapisow_kh_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_pozycji_zapisow_kh_paginationOperationCompleted
        End If
        ' InvokeAsync captures the caller's synchronization context, so the callback runs back on
        ' that context (the UI thread in a forms app) rather than on an arbitrary worker thread.
        Me.InvokeAsync("JK_pobierz_liste_pozycji_zapisow_kh_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_pozycji_zapisow_kh_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' The base class passes its completion object as a plain Object, so it is cast back to
    ''' InvokeCompletedEventArgs before its parts are copied into the typed args.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_pozycji_zapisow_kh_paginationOperationCompleted(ByVal arg As Object)
        ' The hidden ...CompletedEvent field is the event's own delegate list. Testing it for
        ' Nothing skips building args when no handler is attached.
        If (Not (Me.JK_pobierz_liste_pozycji_zapisow_kh_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Results, Error, Cancelled and UserState pass through untouched. A failed call still
            ' raises the event, and its error surfaces only when the handler reads it.
            RaiseEvent JK_pobierz_liste_pozycji_zapisow_kh_paginationCompleted(Me, New JK_pobierz_liste_pozycji_zapisow_kh_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Binds this call to its SOAP action and namespaces. Literal use with wrapped style sends the
    ''' six arguments as child elements of one element named after the operation, so renaming a
    ''' parameter changes what goes on the wire.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://garlato.example/wsdl/JK_pobierz_liste_dziennikow_kh_pagination", RequestNamespace:="http://garlato.example/wsdl/", ResponseNamespace:="http://garlato.example/wsdl/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function JK_pobierz_liste_dziennikow_kh_pagination(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String) As String
        ' Blocks until the response arrives. Invoke throws on a SOAP fault or transport failure,
        ' so those cases never reach the cast below.
        Dim results() As Object = Me.Invoke("JK_pobierz_liste_dziennikow_kh_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY})
        ' The return value is element 0 of the results array. If the service sent no value it is
        ' Nothing, and CType passes Nothing through.
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Passes Nothing as userState. Calls started this way cannot be told apart in the completed
    ''' event, and CancelAsync cannot single one out.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_dziennikow_kh_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String)
        Me.JK_pobierz_liste_dziennikow_kh_paginationAsync(_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY, Nothing)
    End Sub
    
    ''' <summary>
    ''' Mirrors the pozycji Async method for the dziennikow operation. The operation name string
    ''' must equal the sync method's name, because InvokeAsync looks up the SOAP mapping by that
    ''' name.
    ''' </summary>
    Public Overloads Sub JK_pobierz_liste_dziennikow_kh_paginationAsync(ByVal _Kolumny As String, ByVal _Warunek As String, ByVal _Sortowanie As String, ByVal _Od As String, ByVal _Ile As String, ByVal _KEY As String, ByVal userState As Object)
        If (Me.JK_pobierz_liste_dziennikow_kh_paginationOperationCompleted Is Nothing) Then
            Me.JK_pobierz_liste_dziennikow_kh_paginationOperationCompleted = AddressOf Me.OnJK_pobierz_liste_dziennikow_kh_paginationOperationCompleted
        End If
        ' The same six strings, in the same order as the sync call, plus the cached callback and
        ' the caller's userState.
        Me.InvokeAsync("JK_pobierz_liste_dziennikow_kh_pagination", New Object() {_Kolumny, _Warunek, _Sortowanie, _Od, _Ile, _KEY}, Me.JK_pobierz_liste_dziennikow_kh_paginationOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs on the context captured when the dziennikow Async call started, once the response, a
    ''' fault or a cancel completes the operation.
    ''' </summary>
    Private Sub OnJK_pobierz_liste_dziennikow_kh_paginationOperationCompleted(ByVal arg As Object)
        ' With no subscriber, the completion is simply discarded and nothing is thrown.
        If (Not (Me.JK_pobierz_liste_dziennikow_kh_paginationCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            ' Sender is this proxy, so one handler can serve several proxy instances and tell them
            ' apart.
            RaiseEvent JK_pobierz_liste_dziennikow_kh_paginationCompleted(Me, New JK_pobierz_liste_dziennikow_kh_paginationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Forwards to the base cancel. userState must be the same object given to the Async call. The
    ''' cancelled call still completes, reaching its handler with Cancelled set to True.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Returns True only for a URL whose host is localhost (in any letter case) and whose port is
    ''' 1024 or above. Returns False for every other host or port.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' A missing or empty URL returns False here before the Uri constructor runs.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' A relative or malformed URL makes this constructor throw UriFormatException instead of
        ' returning False.
        Dim wsUri As System.Uri = New System.Uri(url)
        ' Example: localhost with port 8080 gives True, LOCALHOST with port 1024 also gives True,
        ' and localhost with no port uses the scheme default 80 and gives False.
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        Return false
    End Function
End Class

''' <summary>
''' Carries the outcome of the zepnij_dokumenty background call: the raw results array, plus the
''' error, cancel flag and userState that the base AsyncCompletedEventArgs keeps.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_zepnij_dokumentyCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Raw array from the SOAP response. Element 0 holds the return value and is reachable only
    ''' through Result.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' RaiseExceptionIfNecessary throws if the call failed or was cancelled, so Result
            ' never hands out a value from an unsuccessful call.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Same shape as the other completed args: one String result at index 0, guarded by the error and
''' cancel checks.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_operator_dodajCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Friend constructor, so only code in this assembly builds these args. It keeps the results
    ''' array reference it is given.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A missing return value arrives as Nothing at index 0 and comes out as Nothing, not
            ' as an empty string.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Typed completion args for the operator_zablokuj call, with a single String result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_operator_zablokujCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' After a failure this throws a TargetInvocationException whose InnerException is the
            ' original error, so handlers should check Error first.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Typed completion args for the operator_odblokuj call.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_operator_odblokujCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' After a cancel, reading Result throws InvalidOperationException, so check Cancelled
            ' before reading.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for dodaj_firme, exposing one String result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_dodaj_firmeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Error, cancelled and userState go to the base class, which exposes them as Error, Cancelled
    ''' and UserState. Only results is stored here.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for wykonaj_kopie_firmy.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_wykonaj_kopie_firmyCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Assumes the array has at least one element. An empty array would throw
            ' IndexOutOfRangeException here.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for przywroc_kopie_firmy.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_przywroc_kopie_firmyCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Arguments arrive in the order the base class needs: exception, cancelled, userState.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for edytuj_pieczatke_firmy.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_edytuj_pieczatke_firmyCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' The check must come before the index. Otherwise a failed call could return a stale
            ' or missing element instead of raising its error.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for dodaj_kategorie, with the String returned by the service.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_dodaj_kategorieCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Set once in the constructor and never replaced, so every read of Result sees the same array.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for edytuj_kategorie.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_edytuj_kategorieCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' CType under Option Strict Off converts at run time. A non-string element would be
            ' converted or throw InvalidCastException here.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for usun_kategorie.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_usun_kategorieCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Every read of Result repeats the error and cancel check, so a handler that caches
            ' the value should read it once inside a Try block.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for dodaj_kontrahenta.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_dodaj_kontrahentaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Results may be Nothing when the call failed. Nothing is touched until Result is read, so
    ''' construction itself never fails.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for usun_kontrahenta.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_usun_kontrahentaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Index 0 is the service's return value, because the SOAP response carries it ahead of
            ' any out parameters.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for edytuj_kontrahenta.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_edytuj_kontrahentaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for usun_pracownika.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_usun_pracownikaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Throws instead of returning when Error is set or Cancelled is True.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for dodaj_pracownika.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_dodaj_pracownikaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Builds the args from the parts of a base InvokeCompletedEventArgs that a completion callback
    ''' unpacks.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for edytuj_pracownika.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_edytuj_pracownikaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for usun_liste_plac.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_usun_liste_placCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' The UserState handed to the matching Async call is still readable even when this
            ' throws, so a handler can tell which call failed.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for dodaj_liste_plac.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_dodaj_liste_placCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for edytuj_liste_plac.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_edytuj_liste_placCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for dodaj_kwote_deklaracji_PIT36, with a String result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_dodaj_kwote_deklaracji_PIT36CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for usun_kwote_deklaracji_PIT36.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_usun_kwote_deklaracji_PIT36CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Guards the cast below: for a cancelled call, results may hold nothing usable.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for dodaj_umowe_C_P.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_dodaj_umowe_C_PCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for edytuj_umowe_C_P.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_edytuj_umowe_C_PCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for usun_umowe_C_P.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_usun_umowe_C_PCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for dodaj_nieobecnosc.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_dodaj_nieobecnoscCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for usun_nieobecnosc.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_usun_nieobecnoscCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for edytuj_nieobecnosc.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_edytuj_nieobecnoscCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for ksieguj_liste_plac_do_KPiR, returning the service's String reply.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_ksieguj_liste_plac_do_KPiRCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Throws for a failed or cancelled call. For a successful call it returns whatever
            ' String the service put first in the response.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for dodaj_dodatki_per_pracownik.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_dodaj_dodatki_per_pracownikCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for edytuj_dodatek_per_pracownik.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_edytuj_dodatek_per_pracownikCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Completion args for usun_dodatek_per_pracownik, built and read the same way as every other args
''' class here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class JK_usun_dodatek_per_pracownikCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Reading Result is the only path to the stored array, so this check applies to every
            ' consumer.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class
