' Packages the outcome of each asynchronous web-service operation in this namespace for a
' completion handler, one event-argument class per operation. Each class keeps the object array it
' is given, and passes the error, the cancelled flag and the caller's state to the base
' AsyncCompletedEventArgs. Reading Result first lets the base class throw if the call failed or
' was cancelled. Only then does it cast the array's first element to the operation's return type:
' a DataSet in all but four classes, a jagged String array for GetSInfo, an XmlNode for
' GetSPrefAll and a String for PartLookup and PartsPost. Nothing is cached. Every read of Result
' repeats the check and the cast, and the array stays shared with whoever built the object.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACWepSuppAll
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over this class's members instead of into them,
    ''' so stopping inside Result or the constructor needs an explicit breakpoint.
    ''' DesignerCategory("code") keeps the designer from opening the class as a visual component.
    ''' Every class below carries the same three attributes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetPartsDataLJuneCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the operation's raw return values exactly as passed in. Only index 0 is ever read,
        ''' so any further elements are carried but ignored. Nothing but the constructor writes this
        ''' field.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can build these arguments. The exception,
        ''' cancelled flag and userState describe how the call ended and who started it, and the
        ''' base class keeps them, not this class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Visual Basic requires the base constructor call to come first. Handlers then read
            ' these values back through Error, Cancelled and UserState, and userState comes back
            ' unchanged so a handler can match a completion to the call that started it.
            MyBase.New(exception, cancelled, userState)
            ' Assigns the reference, not a copy. The caller and this object share one array, so
            ' replacing results(0) after construction changes what Result returns.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPartsDataLJune operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Throws before the array is touched. When Error is not Nothing it raises a
                ' TargetInvocationException whose InnerException is that error; otherwise, when
                ' Cancelled is True, it raises an InvalidOperationException. If both are set, the
                ' error wins.
                Me.RaiseExceptionIfNecessary
                ' Explicit reference cast of the first element. A Nothing element yields Nothing,
                ' an element of another type raises InvalidCastException, an empty array raises
                ' IndexOutOfRangeException and a Nothing array raises NullReferenceException.
                ' Example: results = {ds}, exception Nothing, cancelled False gives Result = ds.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class zFTSRepairTimeTypesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same storage rule as the class above. The DataSet for a zFTSRepairTimeTypes call is
        ''' expected at index 0, and no other element is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only the same assembly can construct this. The exception and cancelled values decide
        ''' whether Result returns data or throws.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Shares the caller's array rather than copying it.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous zFTSRepairTimeTypes operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' A handler that wants to avoid the throw can test Error and Cancelled itself
                ' before reading Result, since both are plain base-class properties.
                Me.RaiseExceptionIfNecessary
                ' Reading Result twice returns the same DataSet instance, as long as the array has
                ' not been changed in between, because nothing is rebuilt.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class zFTSRepairTimeSubNodesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Array of raw results for a zFTSRepairTimeSubNodes call; index 0 must hold a DataSet or
        ''' Nothing for Result to succeed.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Passing a non-Nothing exception makes every later read of Result throw, whatever the
        ''' array holds.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Kept as given; no length or type check happens here, so a bad array only surfaces
            ' when Result is read.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous zFTSRepairTimeSubNodes operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' With exception Nothing and cancelled True, this raises
                ' InvalidOperationException, and the DataSet in the array is never reached.
                Me.RaiseExceptionIfNecessary
                ' Example: results = {Nothing} with no error and no cancellation returns Nothing
                ' without any exception.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class zFTSGetRepairTimeInfosCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same one-array layout; only element 0 matters for zFTSGetRepairTimeInfos.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Builds the completion arguments from the finished call's values; nothing is validated at
        ''' construction.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Reference assignment, so the array's lifetime is tied to this event object and to
            ' its creator.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous zFTSGetRepairTimeInfos operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' The check sits inside the getter, not the constructor, so an errored result can
                ' still be built and delivered, and it throws only when read.
                Me.RaiseExceptionIfNecessary
                ' The cast does not convert; an element that is not a DataSet or derived from it
                ' raises InvalidCastException.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class zFTSRepairTasksWithInfosCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the zFTSRepairTasksWithInfos return values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The same four-argument shape as every class here, so the code that builds these can
        ''' treat them uniformly apart from the class chosen.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' Stores the array by reference; the base class already holds the other three
            ' arguments.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous zFTSRepairTasksWithInfos operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' The TargetInvocationException it may raise wraps the original exception, so
                ' callers that need the service error must look at InnerException.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is the whole payload; an empty array fails here with
                ' IndexOutOfRangeException.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPartsDataSUPPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Return values for GetPartsDataSUPP; a DataSet is expected first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend access limits creation to this assembly, while handlers elsewhere can still read
        ''' Result.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            ' No copy is taken, so later writes to the caller's array show through Result.
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPartsDataSUPP operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Guards the cast: a failed or cancelled call throws here rather than handing back
                ' whatever the array contains.
                Me.RaiseExceptionIfNecessary
                ' Cast is repeated on every read; there is no cached typed field.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPartsDataLMultiPGCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for GetPartsDataLMultiPG; only index 0 is used.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' A cancelled completion is built the same way as a successful one; the cancelled flag
        ''' alone makes Result throw.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPartsDataLMultiPG operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Example: exception set and cancelled True together raise
                ' TargetInvocationException, because the error is checked before cancellation.
                Me.RaiseExceptionIfNecessary
                ' A Nothing array at this point raises NullReferenceException, not a service
                ' error.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPartsDataLMultiPGCOMPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values for GetPartsDataLMultiPGCOMP, with the DataSet first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same constructor contract as the classes above; the base class records exception,
        ''' cancelled and userState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPartsDataLMultiPGCOMP operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' Reference cast to DataSet with no conversion; an object of another type fails
                ' with InvalidCastException.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPartsDataLMultiPGwebCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds GetPartsDataLMultiPGweb results; any elements past index 0 are never read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Nothing beyond what the base class and this array hold is captured from the finished
        ''' call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPartsDataLMultiPGweb operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Must stay ahead of the cast so errors and cancellations surface as their own
                ' exceptions rather than as a bad cast.
                Me.RaiseExceptionIfNecessary
                ' Returns the DataSet object itself, so a handler that modifies it changes the
                ' instance stored in the shared array.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPartsDataLMultiPGwebCOMPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for GetPartsDataLMultiPGwebCOMP.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only the same assembly can create this; there is no public way to build one in tests
        ''' from outside.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPartsDataLMultiPGwebCOMP operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' Example: results = {ds, extra} returns ds; extra is ignored.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPartsDataLCOMPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values for GetPartsDataLCOMP, DataSet at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' userState is kept untouched by the base class and returned through UserState, so it may
        ''' be any object, including Nothing.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPartsDataLCOMP operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' No throw happens when Error is Nothing and Cancelled is False; the getter then
                ' falls through to the cast.
                Me.RaiseExceptionIfNecessary
                ' Nothing in the array gives Nothing back, so handlers should expect a possibly
                ' empty Result even on success.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPartsDataLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds GetPartsDataL results, read only at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The exception parameter becomes the base class's Error and decides whether Result
        ''' throws.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPartsDataL operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Throws on every read while the call is marked failed or cancelled; retrying the
                ' read does not change the outcome.
                Me.RaiseExceptionIfNecessary
                ' The cast happens only after that check passes.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPartsDataLAPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values for GetPartsDataLAP.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same four-value contract as every class here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPartsDataLAP operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Raises TargetInvocationException or InvalidOperationException before any
                ' indexing, as described for the first class.
                Me.RaiseExceptionIfNecessary
                ' The DataSet returned is the one held in the shared array, not a copy.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPartsDataLUPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetPartsDataLUP return values, DataSet first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built once per completed call; the object has no setters, so its data changes only
        ''' through the shared array.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPartsDataLUP operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Checks Error before Cancelled, so a cancelled call that also carries an error
                ' reports the error.
                Me.RaiseExceptionIfNecessary
                ' An empty array fails here with IndexOutOfRangeException even though no error was
                ' reported.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPartsDataLECPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Result array for GetPartsDataLECP.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The cancelled flag is stored by the base class; this class does not inspect it directly.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPartsDataLECP operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Keeps failed calls from yielding a half-formed DataSet to the handler.
                Me.RaiseExceptionIfNecessary
                ' Reference cast; a subclass of DataSet passes through unchanged.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPartsDataLECPTESTCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values for GetPartsDataLECPTEST; index 0 holds the payload.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor with the same shape as the others.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPartsDataLECPTEST operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Example: cancelled True and exception Nothing gives InvalidOperationException on
                ' read.
                Me.RaiseExceptionIfNecessary
                ' Returns Nothing when element 0 is Nothing.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPartsSecCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds GetPartsSec results.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Captures the outcome of one call; each completion gets its own instance.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPartsSec operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Must run before the cast; removing it would let a failed call return whatever
                ' the array holds, or Nothing, with no error raised.
                Me.RaiseExceptionIfNecessary
                ' Only element 0 is cast; its type must be DataSet or derived from it.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPartsSecLCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetPartsSecL return values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same storage split: the array here, the status values in the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPartsSecL operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Throws TargetInvocationException wrapping the stored error when one exists.
                Me.RaiseExceptionIfNecessary
                ' Repeated on each read, with no caching.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPartsSecLFTCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values for GetPartsSecLFT, DataSet first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only the same assembly can create these arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPartsSecLFT operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Failure and cancellation checks come before the array is indexed.
                Me.RaiseExceptionIfNecessary
                ' A Nothing array raises NullReferenceException here.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPGrpCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetPGrp results, with only index 0 in use.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The userState passed here lets a handler tell concurrent GetPGrp completions apart
        ''' through UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPGrp operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Any read after a failed call throws, so handlers should check Error first if
                ' they want no exception.
                Me.RaiseExceptionIfNecessary
                ' Reference cast to DataSet.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPLineCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds GetPLine return values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same constructor contract as the others.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPLine operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Raises InvalidOperationException when Cancelled is True and no error is set.
                Me.RaiseExceptionIfNecessary
                ' Example: results = {ds} with no error returns ds.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetPrefNoteCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values for GetPrefNote.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Stores nothing itself except the array; status lives in the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetPrefNote operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Ensures the handler sees the service error instead of a cast failure.
                Me.RaiseExceptionIfNecessary
                ' An element of the wrong type raises InvalidCastException.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetSecInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetSecInfo results, DataSet at index 0.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor; one instance per completed call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetSecInfo operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Error is checked before Cancelled.
                Me.RaiseExceptionIfNecessary
                ' Nothing in element 0 comes back as Nothing.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetSecOthCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds GetSecOth return values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same four inputs as every class here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetSecOth operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Throws on every read while a failure or cancellation is recorded.
                Me.RaiseExceptionIfNecessary
                ' Returns the shared DataSet instance.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetSecOthFTECPCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values for GetSecOthFTECP.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only the same assembly can construct this.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetSecOthFTECP operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Guards the cast against failed or cancelled calls.
                Me.RaiseExceptionIfNecessary
                ' An empty array fails with IndexOutOfRangeException.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetSecOthFTCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetSecOthFT results; only index 0 is read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same shape as the other constructors.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetSecOthFT operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Raises TargetInvocationException with the stored error as InnerException.
                Me.RaiseExceptionIfNecessary
                ' Reference cast to DataSet; no conversion is attempted.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetSHistCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds GetSHist return values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' userState is returned unchanged through UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetSHist operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' The check runs before indexing.
                Me.RaiseExceptionIfNecessary
                ' Example: results = {Nothing} gives Nothing, with no exception.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetSInfoCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds GetSInfo results; unlike most classes here, index 0 carries a jagged String array,
        ''' not a DataSet.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same constructor contract as the DataSet classes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetSInfo operation.
        '''</summary>
        Public ReadOnly Property Result() As String()()
            Get
                ' Still throws for failed or cancelled calls before any cast.
                Me.RaiseExceptionIfNecessary
                ' Cast to an array of String arrays. The element must already be a String()() or
                ' Nothing; a one-dimensional String() or another array type raises
                ' InvalidCastException, because array casts do not convert elements. Inner arrays
                ' may be Nothing or of differing lengths.
                Return CType(Me.results(0),String()())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetSPrefCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetSPref results, DataSet first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor; status is kept by the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetSPref operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Throws before the array is read when an error or cancellation is recorded.
                Me.RaiseExceptionIfNecessary
                ' Returns the DataSet held in the shared array.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetSPrefAllCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds GetSPrefAll results; index 0 carries an XmlNode rather than a DataSet.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same four inputs as the other classes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetSPrefAll operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Xml.XmlNode
            Get
                ' Failure and cancellation are raised before the cast.
                Me.RaiseExceptionIfNecessary
                ' Reference cast to XmlNode. Any derived node, such as an XmlDocument or
                ' XmlElement, passes unchanged, and handlers that need a specific node type must
                ' test it themselves.
                Return CType(Me.results(0),System.Xml.XmlNode)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetStEndYearCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetStEndYear return values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Built once per completion; only this assembly can create it.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetStEndYear operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Error is checked before Cancelled.
                Me.RaiseExceptionIfNecessary
                ' A Nothing array raises NullReferenceException here.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetSubGrpCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds GetSubGrp results.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same storage split as the others.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetSubGrp operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Throws on every read after a failed call.
                Me.RaiseExceptionIfNecessary
                ' The element must be a DataSet or Nothing.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetAllSuppWEBCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values for GetAllSuppWEB, DataSet first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same four-argument contract.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetAllSuppWEB operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Stops a cancelled call with InvalidOperationException before indexing.
                Me.RaiseExceptionIfNecessary
                ' Example: results = {ds, x} returns ds; x is never read.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetSuppCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds GetSupp return values.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor shared in shape with every class here.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetSupp operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' A handler can read Error and Cancelled directly to avoid this throw.
                Me.RaiseExceptionIfNecessary
                ' Reference cast to DataSet.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetSuppDetailsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetSuppDetails results; only index 0 is used.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The exception passed here decides whether Result throws.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetSuppDetails operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Raises TargetInvocationException wrapping the stored error.
                Me.RaiseExceptionIfNecessary
                ' An empty array raises IndexOutOfRangeException.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetSuppNewCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values for GetSuppNew.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same constructor contract.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetSuppNew operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' The check comes before the cast.
                Me.RaiseExceptionIfNecessary
                ' Nothing in element 0 comes back as Nothing.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetSuppPrefCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds GetSuppPref results.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' userState comes back through UserState unchanged.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetSuppPref operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Throws while a failure or cancellation is recorded.
                Me.RaiseExceptionIfNecessary
                ' Returns the shared DataSet instance without copying it.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetTmCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' GetTm return values, DataSet first.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Only the same assembly can build this.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetTm operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Error takes precedence over Cancelled.
                Me.RaiseExceptionIfNecessary
                ' The wrong element type raises InvalidCastException.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetYearCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds GetYear results.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same four inputs as the other classes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetYear operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Guards the cast against failed calls.
                Me.RaiseExceptionIfNecessary
                ' Reference cast; there is no conversion.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class GetYearsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw values for GetYears.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor with the common shape.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous GetYears operation.
        '''</summary>
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' The check runs on every read, before indexing.
                Me.RaiseExceptionIfNecessary
                ' Returns Nothing when element 0 is Nothing.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class PartLookupCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the PartLookup result; index 0 carries a String rather than a DataSet.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Same constructor contract as the other classes.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous PartLookup operation.
        '''</summary>
        Public ReadOnly Property Result() As String
            Get
                ' Failure or cancellation is raised before the conversion.
                Me.RaiseExceptionIfNecessary
                ' CType from Object to String goes through the Visual Basic runtime conversion,
                ' not a plain reference cast. A boxed Integer 5 becomes "5" instead of failing,
                ' Nothing stays Nothing, and a value that cannot be converted raises
                ' InvalidCastException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.6.1087.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategory("code")>  _
    Public Class PartsPostCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the PartsPost result; index 0 carries a String.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend constructor; status values go to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<summary>
        '''Gets the result of an asynchronous PartsPost operation.
        '''</summary>
        Public ReadOnly Property Result() As String
            Get
                ' Throws TargetInvocationException or InvalidOperationException before the array
                ' is read.
                Me.RaiseExceptionIfNecessary
                ' Same runtime String conversion as PartLookup. Example: results = {"ok"} returns
                ' "ok", while an empty array raises IndexOutOfRangeException.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
