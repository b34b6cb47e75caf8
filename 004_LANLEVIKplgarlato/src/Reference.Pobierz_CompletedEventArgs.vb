' These classes carry the outcome of finished asynchronous web service calls to the code that
' handles their completion. Each one stores an object array of return values next to the error,
' cancellation flag and user state kept by AsyncCompletedEventArgs. Instances can be created only
' inside the assembly, through the Friend constructor. A handler then reads Result, which first
' rethrows a stored failure or cancellation and only afterwards converts the first array element
' to a String. No state is shared between instances, and every class repeats the same logic under
' its own name, so each completion event has a distinct argument type.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Result reads only element 0 of the stored array, so any further elements are ignored. Every
''' class below has this exact shape, so a change to the access logic must be repeated in each
''' class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_deklaracji_VAT_UE_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the raw return values supplied at completion. Only Result reads it, and nothing here
    ''' changes it after construction. It may be Nothing for a failed call, which Result tolerates
    ''' because it checks for errors before indexing.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend keeps construction inside the assembly, so outside callers only receive finished
    ''' instances. The exception, cancelled flag and userState go straight to the base class, which
    ''' exposes them as Error, Cancelled and UserState.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Throws before any array access. A stored Error comes back wrapped in a
            ' TargetInvocationException, and a cancelled call raises InvalidOperationException, so
            ' a failed call never reaches the conversion below.
            Me.RaiseExceptionIfNecessary
            ' A Nothing element yields Nothing. A String passes through unchanged. Under Visual
            ' Basic conversion rules an Integer 5 becomes "5", while an object with no String
            ' conversion throws InvalidCastException.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The DebuggerStepThrough attribute makes the debugger step over these members, so stepping into
''' Result from a handler does not stop inside its body.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_deklaracji_VAT_7_UE_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Arrays are reference types, so this field keeps the caller's array itself. Any code that
    ''' still holds that array can change element 0 before Result is read.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Result is computed on every read, so reading it twice repeats both the error check
            ' and the conversion; nothing is cached.
            Me.RaiseExceptionIfNecessary
            ' With results holding one String element, Result returns that element; with two
            ' elements, the second is never looked at.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' DesignerCategory("code") tells the designer to open the class as code rather than as a design
''' surface.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_pracownikow_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' When cancelled is True, Result throws even if results holds a value, because the base check
    ''' runs first.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' The order matters. If the conversion ran first, a failed call with no array would
            ' surface as a NullReferenceException or an IndexOutOfRangeException instead of its
            ' real error.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' A handler can read the inherited Error and Cancelled properties directly without triggering any
''' exception, and read Result only when both show success.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_pracownikowCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The userState passed here comes back unchanged as UserState, which lets a handler tell apart
    ''' overlapping calls that raise the same event. Result never uses it.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' An empty results array would throw IndexOutOfRangeException here, because nothing
            ' checks the length before reading element 0.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The return value is a single String. Any parsing of its contents is left to whoever reads
''' Result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_etaty_pracownikaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Nothing is validated here. A Nothing results array is accepted and only causes trouble if
    ''' Result is read on an instance without an error or cancellation.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' If both exception and cancelled were given, the error check runs first, so the
            ' caller sees the TargetInvocationException rather than the InvalidOperationException.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Result has no setter, so after construction the value can only change through the shared array
''' reference, never through this class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_etaty_pracownika_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The base constructor must run first, which the language enforces, so Error and Cancelled are
    ''' already set before results is assigned.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' The original exception sits in the InnerException of the thrown
            ' TargetInvocationException, so handlers that catch it should look there for the
            ' cause.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Deriving from AsyncCompletedEventArgs also makes the class an EventArgs, so it fits the standard
''' two-argument event handler signature.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_list_plac_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' results stays private, so Result is the only way a handler sees the returned values.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Worked case: results = {Nothing} with no error returns Nothing, so handlers should
            ' allow for a Nothing String as well as an empty one.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Reading Result off the thread that raised the event is possible because the instance holds only
''' fields set once at construction.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_list_placCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Passing exception as Nothing and cancelled as False marks the call as successful; only then
    ''' does Result return data.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' The check uses the state stored at construction, so an instance created as failed
            ' always throws from Result.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Besides Result, only the inherited Error, Cancelled and UserState properties are public.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_wyplat_pracownikowCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        ' Storing the array without copying it makes construction cost the same whatever the size
        ' of the reply.
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' An Int64 or Decimal element would also pass through Visual Basic's conversion rules
            ' and come out as digits, not as an error.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The class declares no members of its own beyond the array field, the constructor and Result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_elementy_wyplaty_pracownikaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Because the constructor is Friend, a handler in another assembly cannot build a test
    ''' instance directly and has to obtain one from code inside this assembly.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Calling Result inside a Try block that catches TargetInvocationException and
            ' InvalidOperationException covers both failure paths the base check can raise.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Each read of Result costs one state check and one element conversion, with no allocation unless
''' a non-String value has to be converted.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_nieobecnosci_pracownikow_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The exception parameter is typed as System.Exception, so any failure type can be stored and
    ''' later wrapped unchanged.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A Boolean element True would be converted by Visual Basic to the text "True".
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The instance holds no reference to the object that made the call, only to the values passed in.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_umow_pracownikow_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' userState may be Nothing; the base class stores it as given.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' Since this property can throw, binding a UI control directly to Result will surface
            ' any call failure at binding time.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The structure is identical to the paginated variant above, so both deliver their reply as a
''' single String.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_umow_pracownikowCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Arguments go to the base class in the order exception, cancelled, userState, matching its
    ''' constructor.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            ' After a successful check the remaining risk lies only in the array's length and
            ' element type.
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Result is the only member here that can throw after construction.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_typow_wyplatCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' A results array of length zero is accepted here and fails later in Result.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A Char element 'A' would convert to the one-character String "A".
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Handlers should inspect Cancelled before Result whenever cancellation is expected, to avoid
''' relying on exceptions for normal flow.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_typow_wyplat_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Passing cancelled as True together with a results array still blocks access to that data.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Element 0 is the only position consulted, so the completing code must place the
            ' reply there.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Equality is not overridden, so two instances compare by reference even when they hold the same
''' values.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_typow_nieobecnosci_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The constructor does no work beyond the base call and one field assignment.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' An object array holding an arbitrary class instance with no String conversion raises
            ' InvalidCastException here.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The inherited Error property returns the raw exception, whereas Result throws it wrapped.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_tytulow_ubezpieczenia_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' An exception passed here is kept, not thrown, until Result is read.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A Double element 1.5 converts according to the current culture, so the decimal
            ' separator in the text can differ between machines.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The instance lives only as long as something references it. Result recomputes each time, so a
''' late read behaves like an early one.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_tytulow_wyrejestrowania_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Reusing one results array for several instances would make them all see the same element 0.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Concurrent reads of Result only read fields, so the class itself adds no lock.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' This class takes no part in serialization. It simply carries data after the call has finished.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_tytulow_umow_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The exception and results arguments can both be set. The exception still takes precedence
    ''' when Result is read.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A Date element converts using Visual Basic's date-to-text rules rather than ISO
            ' formatting.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' A handler can keep the instance and read Result later; the outcome stays the same because the
''' stored state does not change.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_symboli_list_plac_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Nothing is logged or raised here, so failures surface only when Result is read or Error is
    ''' inspected.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Returning the raw String leaves any empty-text handling to the reader of Result.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The name differs from its neighbours but the behaviour does not, so handlers can share one
''' helper that reads Result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_deklaracji_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' All four parameters are ByVal, but the array is a reference, so the instance still holds the
    ''' caller's array.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Same order of check then conversion as every other class, so errors never masquerade
            ' as cast failures.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' UserState remains readable even when Result throws, so handlers can still identify which request
''' failed.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_elementy_deklaracji_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The base class stores the cancelled flag as given; nothing here derives it from the
    ''' exception.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A handler expecting structured data must parse the returned String itself.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' No member validates the content of the reply; Result only guarantees it came from a call that
''' was neither failed nor cancelled.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_deklaracji_JOIN_elementy_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' A Nothing exception with cancelled False is the only combination under which Result returns
    ''' a value.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A results element holding a String of length zero comes back as that empty String.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Instances carry no timeout or timing information, only the outcome.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_elementy_wydruku_deklaracji_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Callers that build several of these for one array must accept that all of them see the same
    ''' element 0.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' If the element is already a String, no conversion work is done and the same
            ' reference is returned.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Result throws on every read of a failed instance, not only the first.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_limitow_nieobecnosci_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The assignment runs after the base constructor, so a base failure would prevent results from
    ''' being set.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A Short element 42 converts to "42".
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Handlers sharing one method across these classes can rely on Result having the same type and the
''' same failure behaviour in each.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_limitow_pracownika_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The results parameter name shadows the field, so Me is required to target the field.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Result exposes only a String; the array's other contents stay hidden.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' This class has no paginated counterpart, unlike many of its neighbours, but its behaviour
''' matches theirs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_daty_limitow_pracownikaCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The constructor itself never throws for the values shown, leaving all failure to Result.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A Nothing results array causes a NullReferenceException here if the instance was
            ' built without error or cancellation.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Events using this type carry one completed call each. Several calls produce several instances.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_przyczyn_zwolnienia_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' UserState is typed Object, so any value, including Nothing, is carried through unchanged.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A Byte element 7 becomes "7".
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Like every class here, it only wraps the outcome and performs no call itself.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_skladki_firma_ZUSCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Error set and results Nothing is the expected failure shape, and Result handles it by
    ''' throwing before indexing.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' The cast happens on each read, so a large String is not duplicated and the same
            ' reference is returned.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The paired classes for different declaration lists share identical logic, so only their names
''' tell the events apart.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_deklaracji_PIT4_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' There is no overload, so every creation supplies all four values explicitly.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Reading Result on a cancelled instance throws InvalidOperationException even when
            ' element 0 holds text.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Result does not trim or normalise the reply text; it is returned exactly as stored.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_deklaracji_PIT8_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The base constructor keeps the userState reference as given rather than copying it.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A Single element converts with culture-dependent formatting, just as Double does.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' A handler that only needs Error or Cancelled never has to touch Result or trigger its
''' conversion.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_kwot_deklaracji_per_wlasciciel_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Results with extra elements are accepted, but Result ignores everything past element 0.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' When the element cannot be converted, the InvalidCastException reaches the handler
            ' unwrapped, unlike call errors.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Its instances behave the same whether the event is raised on the calling thread or on another
''' one.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_dodatkow_per_pracownik_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' No default values are assumed; a missing error must be passed explicitly as Nothing.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A Decimal element 2.50 converts to text under the current culture.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Result is a plain String, so any identifier it carries arrives as text and must be converted by
''' the reader.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_Last_DkN_DkNIDCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The field is written only here, so its value is fixed from construction onwards.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' An empty results array fails here with IndexOutOfRangeException after the error
            ' check has passed.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The paginated and non-paginated variants share the same access rules, so handlers can treat
''' their Result identically.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_srodkow_trwalych_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Passing an exception here is enough to make every later read of Result throw, whatever
    ''' results contains.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A Long element converts to its decimal digits with no grouping separators.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The instance keeps no link to the paginated variant above; each event has its own separate
''' argument object.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_srodkow_trwalychCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' cancelled alone, with no exception, still blocks Result through InvalidOperationException.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' The String returned is whatever the completing code placed in element 0, with no
            ' further processing here.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' Handlers can keep several of these instances at once, since each holds only its own array and
''' base state.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_dokumentow_srodka_trwalego_paginationCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' The exception is held until it is observed through Result or Error; nothing here clears it.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' Reading Result before checking Cancelled is fine only inside a handler prepared to
            ' catch InvalidOperationException.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' This class follows the same check-then-convert contract as every class above, ending the set.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class JK_pobierz_liste_dokumentow_srodka_trwalegoCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    ''' <summary>
    ''' Construction does not inspect results, so its shape is checked only when Result runs.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            ' A String element "abc" comes back as "abc". A Nothing element comes back as Nothing,
            ' and a handler comparing it with an empty String must allow for both.
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class
