' Stand-in for the ADODB COM library (Connection, Recordset). No OLE DB provider can be had here:
' a Connection keeps its provider and properties and opens and closes in memory; a Recordset holds
' nothing the callers read.
Namespace ADODB

    Public Class Connection
        Public Property Provider As String
        Public ReadOnly Property Properties As New ConnectionProperties
        Private State As Integer

        Public Sub Open()
            State = 1
        End Sub

        Public Sub Close()
            If State = 0 Then Throw New InvalidOperationException("The connection is not open.")
            State = 0
        End Sub

        ''' <summary>A connection's named properties, each with a Value.</summary>
        Public Class ConnectionProperties
            Private ReadOnly _items As New Dictionary(Of String, ConnectionProperty)(StringComparer.OrdinalIgnoreCase)
            Default Public ReadOnly Property Item(name As String) As ConnectionProperty
                Get
                    If Not _items.ContainsKey(name) Then _items(name) = New ConnectionProperty
                    Return _items(name)
                End Get
            End Property
        End Class

        Public Class ConnectionProperty
            Public Property Value As Object
        End Class
    End Class

    Public Class Recordset
    End Class

End Namespace
