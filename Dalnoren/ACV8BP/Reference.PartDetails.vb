' Defines the record type read from XML service responses, along with the argument and delegate
' types that deliver an array of those records when an asynchronous call completes. PartDetails is
' a flat holder of forty-one String properties, each a plain get/set over its own private field,
' which XmlSerializer fills from elements in the XML namespace set on the class. When a call
' finishes, a raw Object array is passed to GetPartsDataLV8KeyVer6APICompletedEventArgs. Its
' Result property first rethrows any recorded error or cancellation, then casts the first slot to
' a PartDetails array. Handlers receive these arguments through
' GetPartsDataLV8KeyVer6APICompletedEventHandler.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Dalnoren.ACV8BP
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="https://www.dalnorenplus.co.uk/services/ACWebV8/"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class PartDetails
        
        ''' <summary>
        ''' Every backing field is a String that starts as Nothing and stays Nothing unless its
        ''' setter runs or the XML being read contains the matching element, so any reader of these
        ''' properties must allow for Nothing. Because the class is marked Serializable, field-based
        ''' runtime serializers record these private field names, so renaming a field changes that
        ''' form even though the XML form follows the public property names.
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
        ''' Counts and measurements such as this one and exactccField are kept as text, so nothing
        ''' here parses or range-checks them; a value like "4" is returned exactly as received, and
        ''' any arithmetic needs the caller's own conversion.
        ''' </summary>
        Private cylindersField As String
        
        Private camField As String
        
        Private valveField As String
        
        Private transdriveField As String
        
        ''' <summary>
        ''' First of twenty numbered slots, xinfo1Field through xinfo20Field, all handled
        ''' identically; the class gives them no order, grouping or meaning, so any such rule
        ''' belongs to whoever fills or reads them.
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
        ''' The field is lower-case but the property is UNote, and XmlSerializer names the element
        ''' after the public property. The field can therefore be renamed without changing the XML,
        ''' but the property cannot.
        ''' </summary>
        Private uNoteField As String
        
        Private fueltypeField As String
        
        Private bodytypeField As String
        
        ''' <summary>
        ''' Same casing split as uNoteField: the XML element for this value is V7Key, and v8KeyField
        ''' pairs with V8Key in the same way.
        ''' </summary>
        Private v7KeyField As String
        
        Private productcodeField As String
        
        Private xNoteField As String
        
        Private v8KeyField As String
        
        ''' <summary>
        ''' Every property below has this shape: the getter returns the field, and the setter stores
        ''' value with no trimming, validation or change notification, so a later assignment simply
        ''' replaces an earlier one.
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
        ''' Free text, so no year format, range or ordering is checked here.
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
        ''' No property is marked required or unique, so two records in one Result array with the
        ''' same part number remain separate objects.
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
        ''' XmlSerializer reads and writes this property under the element name UNote; XML names are
        ''' case-sensitive, so an element spelled with other casing leaves it at Nothing.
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
        ''' V7Key and V8Key are independent; the class neither requires one of them nor keeps them
        ''' consistent, so a record may carry both, either or neither.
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
        ''' Outcome array handed over when the call completes; only index 0 is read, by Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly can create these arguments; other code just
        ''' receives them in a completion handler.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            ' Passes the error, cancel flag and caller token to AsyncCompletedEventArgs, which
            ' exposes them as Error, Cancelled and UserState and checks them in
            ' RaiseExceptionIfNecessary.
            MyBase.New(exception, cancelled, userState)
            ' Keeps the caller's array itself rather than a copy, so later changes to that array
            ' show through Result.
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As PartDetails()
            Get
                ' Throws before results is touched when the call failed or was cancelled: a
                ' recorded error comes out wrapped in a TargetInvocationException, and
                ' cancellation raises InvalidOperationException. Checking Error and Cancelled
                ' first avoids this exception.
                Me.RaiseExceptionIfNecessary
                ' Converts slot 0 to a PartDetails array. A Nothing slot yields Nothing, an
                ' element of another type raises InvalidCastException, and a Nothing or empty
                ' results array fails on the index, so the response array must sit at position 0.
                Return CType(Me.results(0),PartDetails())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Signature a completion handler must match: sender is the object raising the event and e
    ''' carries the outcome, whose Result is usable only when Error is Nothing and Cancelled is
    ''' False.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")> _
    Public Delegate Sub GetPartsDataLV8KeyVer6APICompletedEventHandler(ByVal sender As System.Object, ByVal e As GetPartsDataLV8KeyVer6APICompletedEventArgs)
    
End Namespace
