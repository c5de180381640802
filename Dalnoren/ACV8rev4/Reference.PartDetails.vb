' Declares a second, separate set of the same three types: a string-only record read from XML
' responses, completion arguments that unwrap an array of those records, and the matching handler
' delegate. PartDetails here uses the same XML namespace and the same forty-one property names as
' the other namespace's PartDetails, so identical XML can be read into either. They are still
' distinct types, so moving a record between them means copying each property. Data flows the same
' way: the completion code builds the arguments from a raw Object array, and Result checks for
' failure or cancellation before casting the first slot.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACV8rev4
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.dalnorenplus.co.uk/services/ACWebV8/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class PartDetails
        
        ''' <summary>
        ''' Each field is a String defaulting to Nothing. It is set only by its property's setter or
        ''' by XmlSerializer when the matching element appears, so callers must handle Nothing for
        ''' any value the response left out. Serializable makes these private field names part of
        ''' field-based runtime serialized data, while the XML side depends only on the property
        ''' names.
        ''' </summary>
        Private modeldescField As String
        
        Private yearsField As String
        
        Private partnumberField As String
        
        Private mposField As String
        
        Private modindField As String
        
        Private secField As String
        
        Private olrField As String
        
        Private brandsupplierField As String
        
        Private productdescField As String
        
        Private exactccField As String
        
        ''' <summary>
        ''' Stored as text like every other value, so no numeric validation happens; "6" and " 6"
        ''' are two different strings here and are returned unchanged.
        ''' </summary>
        Private cylindersField As String
        
        Private camField As String
        
        Private valveField As String
        
        Private transdriveField As String
        
        ''' <summary>
        ''' Start of the twenty interchangeable slots xinfo1Field to xinfo20Field; they share
        ''' identical handling, and nothing in the class gives one slot precedence over another or
        ''' requires them to be filled in sequence.
        ''' </summary>
        Private xinfo1Field As String
        
        Private xinfo2Field As String
        
        Private xinfo3Field As String
        
        Private xinfo4Field As String
        
        Private xinfo5Field As String
        
        Private xinfo6Field As String
        
        Private xinfo7Field As String
        
        Private xinfo8Field As String
        
        Private xinfo9Field As String
        
        Private xinfo10Field As String
        
        Private xinfo11Field As String
        
        Private xinfo12Field As String
        
        Private xinfo13Field As String
        
        Private xinfo14Field As String
        
        Private xinfo15Field As String
        
        Private xinfo16Field As String
        
        Private xinfo17Field As String
        
        Private xinfo18Field As String
        
        Private xinfo19Field As String
        
        Private xinfo20Field As String
        
        ''' <summary>
        ''' Backs UNote. The element name comes from that property, so renaming this field leaves
        ''' the XML untouched, whereas renaming the property changes which element is read.
        ''' </summary>
        Private uNoteField As String
        
        Private fueltypeField As String
        
        Private bodytypeField As String
        
        ''' <summary>
        ''' Backs V7Key; like v8KeyField, the capitalised property name, not this field, decides the
        ''' XML element name.
        ''' </summary>
        Private v7KeyField As String
        
        Private productcodeField As String
        
        Private xNoteField As String
        
        Private v8KeyField As String
        
        ''' <summary>
        ''' All properties follow this pattern: a direct read and a direct overwrite, with no
        ''' checks, defaults or events, so setting Nothing or an empty string is accepted as-is.
        ''' </summary>
        Public Property modeldesc() As String
            Get
                Return Me.modeldescField
            End Get
            Set
                Me.modeldescField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No format is enforced; whatever text the response carries is kept verbatim.
        ''' </summary>
        Public Property years() As String
            Get
                Return Me.yearsField
            End Get
            Set
                Me.yearsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Records are compared by reference, not by this value, so duplicate part numbers in one
        ''' array stay as separate entries.
        ''' </summary>
        Public Property partnumber() As String
            Get
                Return Me.partnumberField
            End Get
            Set
                Me.partnumberField = value
            End Set
        End Property
        
        Public Property mpos() As String
            Get
                Return Me.mposField
            End Get
            Set
                Me.mposField = value
            End Set
        End Property
        
        Public Property modind() As String
            Get
                Return Me.modindField
            End Get
            Set
                Me.modindField = value
            End Set
        End Property
        
        Public Property sec() As String
            Get
                Return Me.secField
            End Get
            Set
                Me.secField = value
            End Set
        End Property
        
        Public Property olr() As String
            Get
                Return Me.olrField
            End Get
            Set
                Me.olrField = value
            End Set
        End Property
        
        Public Property brandsupplier() As String
            Get
                Return Me.brandsupplierField
            End Get
            Set
                Me.brandsupplierField = value
            End Set
        End Property
        
        Public Property productdesc() As String
            Get
                Return Me.productdescField
            End Get
            Set
                Me.productdescField = value
            End Set
        End Property
        
        Public Property exactcc() As String
            Get
                Return Me.exactccField
            End Get
            Set
                Me.exactccField = value
            End Set
        End Property
        
        Public Property cylinders() As String
            Get
                Return Me.cylindersField
            End Get
            Set
                Me.cylindersField = value
            End Set
        End Property
        
        Public Property cam() As String
            Get
                Return Me.camField
            End Get
            Set
                Me.camField = value
            End Set
        End Property
        
        Public Property valve() As String
            Get
                Return Me.valveField
            End Get
            Set
                Me.valveField = value
            End Set
        End Property
        
        Public Property transdrive() As String
            Get
                Return Me.transdriveField
            End Get
            Set
                Me.transdriveField = value
            End Set
        End Property
        
        Public Property xinfo1() As String
            Get
                Return Me.xinfo1Field
            End Get
            Set
                Me.xinfo1Field = value
            End Set
        End Property
        
        Public Property xinfo2() As String
            Get
                Return Me.xinfo2Field
            End Get
            Set
                Me.xinfo2Field = value
            End Set
        End Property
        
        Public Property xinfo3() As String
            Get
                Return Me.xinfo3Field
            End Get
            Set
                Me.xinfo3Field = value
            End Set
        End Property
        
        Public Property xinfo4() As String
            Get
                Return Me.xinfo4Field
            End Get
            Set
                Me.xinfo4Field = value
            End Set
        End Property
        
        Public Property xinfo5() As String
            Get
                Return Me.xinfo5Field
            End Get
            Set
                Me.xinfo5Field = value
            End Set
        End Property
        
        Public Property xinfo6() As String
            Get
                Return Me.xinfo6Field
            End Get
            Set
                Me.xinfo6Field = value
            End Set
        End Property
        
        Public Property xinfo7() As String
            Get
                Return Me.xinfo7Field
            End Get
            Set
                Me.xinfo7Field = value
            End Set
        End Property
        
        Public Property xinfo8() As String
            Get
                Return Me.xinfo8Field
            End Get
            Set
                Me.xinfo8Field = value
            End Set
        End Property
        
        Public Property xinfo9() As String
            Get
                Return Me.xinfo9Field
            End Get
            Set
                Me.xinfo9Field = value
            End Set
        End Property
        
        Public Property xinfo10() As String
            Get
                Return Me.xinfo10Field
            End Get
            Set
                Me.xinfo10Field = value
            End Set
        End Property
        
        Public Property xinfo11() As String
            Get
                Return Me.xinfo11Field
            End Get
            Set
                Me.xinfo11Field = value
            End Set
        End Property
        
        Public Property xinfo12() As String
            Get
                Return Me.xinfo12Field
            End Get
            Set
                Me.xinfo12Field = value
            End Set
        End Property
        
        Public Property xinfo13() As String
            Get
                Return Me.xinfo13Field
            End Get
            Set
                Me.xinfo13Field = value
            End Set
        End Property
        
        Public Property xinfo14() As String
            Get
                Return Me.xinfo14Field
            End Get
            Set
                Me.xinfo14Field = value
            End Set
        End Property
        
        Public Property xinfo15() As String
            Get
                Return Me.xinfo15Field
            End Get
            Set
                Me.xinfo15Field = value
            End Set
        End Property
        
        Public Property xinfo16() As String
            Get
                Return Me.xinfo16Field
            End Get
            Set
                Me.xinfo16Field = value
            End Set
        End Property
        
        Public Property xinfo17() As String
            Get
                Return Me.xinfo17Field
            End Get
            Set
                Me.xinfo17Field = value
            End Set
        End Property
        
        Public Property xinfo18() As String
            Get
                Return Me.xinfo18Field
            End Get
            Set
                Me.xinfo18Field = value
            End Set
        End Property
        
        Public Property xinfo19() As String
            Get
                Return Me.xinfo19Field
            End Get
            Set
                Me.xinfo19Field = value
            End Set
        End Property
        
        Public Property xinfo20() As String
            Get
                Return Me.xinfo20Field
            End Get
            Set
                Me.xinfo20Field = value
            End Set
        End Property
        
        ''' <summary>
        ''' Bound to the element UNote; a case mismatch in the incoming XML leaves the value at
        ''' Nothing rather than raising an error.
        ''' </summary>
        Public Property UNote() As String
            Get
                Return Me.uNoteField
            End Get
            Set
                Me.uNoteField = value
            End Set
        End Property
        
        Public Property fueltype() As String
            Get
                Return Me.fueltypeField
            End Get
            Set
                Me.fueltypeField = value
            End Set
        End Property
        
        Public Property bodytype() As String
            Get
                Return Me.bodytypeField
            End Get
            Set
                Me.bodytypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' V7Key and V8Key are unrelated as far as this class goes: neither is required, and
        ''' setting one does not touch the other.
        ''' </summary>
        Public Property V7Key() As String
            Get
                Return Me.v7KeyField
            End Get
            Set
                Me.v7KeyField = value
            End Set
        End Property
        
        Public Property productcode() As String
            Get
                Return Me.productcodeField
            End Get
            Set
                Me.productcodeField = value
            End Set
        End Property
        
        Public Property XNote() As String
            Get
                Return Me.xNoteField
            End Get
            Set
                Me.xNoteField = value
            End Set
        End Property
        
        Public Property V8Key() As String
            Get
                Return Me.v8KeyField
            End Get
            Set
                Me.v8KeyField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Partial Class GetPartsDataLV8KeyVer6APICompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw outcome array given to the constructor; Result reads only its first element.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to code in the same assembly; handlers only read the finished
        ''' arguments.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' AsyncCompletedEventArgs keeps the exception, cancel flag and user token and exposes
            ' them as Error, Cancelled and UserState.
            MyBase.New(exception, cancelled, userState)
            ' The array reference is stored directly, so the arguments and the caller share one
            ' array.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As PartDetails()
            Get
                ' Guards the cast: a stored error is rethrown wrapped in
                ' TargetInvocationException, and a cancelled call raises
                ' InvalidOperationException, so handlers should test Error and Cancelled before
                ' reading Result.
                Me.RaiseExceptionIfNecessary
                ' Casts element 0 to a PartDetails array. A Nothing element gives Nothing, a wrong
                ' type raises InvalidCastException, and a Nothing or zero-length results array
                ' fails on the index.
                Return CType(Me.results(0),PartDetails())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Handler shape for the completion event: sender is whatever raised it, and e supplies the
    ''' outcome together with the UserState token passed at the start of the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")> _
    Public Delegate Sub GetPartsDataLV8KeyVer6APICompletedEventHandler(ByVal sender As System.Object, ByVal e As GetPartsDataLV8KeyVer6APICompletedEventArgs)
    
End Namespace
