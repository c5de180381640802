' Stand-in for the XArrayDB COM library (XArrayDBObject.XArrayDB): a two-dimensional array of values
' with its own bounds (dimension 1 the rows, 2 the columns) that keeps its contents when resized, and
' finds and sorts rows by a column. XA.clXA is the factory the program keeps in Globals.xArrayCOM.
Imports System.Globalization

Namespace XArrayDBObject

    Public Enum XTYPE
        XTYPE_DEFAULT = 0
        XTYPE_STRING = 1
        XTYPE_INTEGER = 2
        XTYPE_DATE = 3
    End Enum

    Public Enum XORDER
        XORDER_ASCEND = 0
        XORDER_DESCEND = 1
    End Enum

    Public Enum XCOMP
        XCOMP_EQ = 0
    End Enum

    Public Class XArrayDB
        Private _data As Object(,) = New Object(-1, -1) {}
        Private _lb1, _lb2 As Integer
        Private _ub1 As Integer = -1, _ub2 As Integer = -1

        Public Function LowerBound(dimension As Integer) As Integer
            Return If(dimension = 1, _lb1, _lb2)
        End Function

        Public Function UpperBound(dimension As Integer) As Integer
            Return If(dimension = 1, _ub1, _ub2)
        End Function

        ''' <summary>Sets new bounds; values whose indexes lie inside both the old and new bounds stay.</summary>
        Public Sub [ReDim](LBound1 As Integer, UBound1 As Integer, LBound2 As Integer, UBound2 As Integer)
            Dim data(Math.Max(0, UBound1 - LBound1 + 1) - 1, Math.Max(0, UBound2 - LBound2 + 1) - 1) As Object
            For r = Math.Max(LBound1, _lb1) To Math.Min(UBound1, _ub1)
                For c = Math.Max(LBound2, _lb2) To Math.Min(UBound2, _ub2)
                    data(r - LBound1, c - LBound2) = _data(r - _lb1, c - _lb2)
                Next
            Next
            _data = data
            _lb1 = LBound1 : _ub1 = UBound1 : _lb2 = LBound2 : _ub2 = UBound2
        End Sub

        ''' <summary>Empties every cell; the bounds stay.</summary>
        Public Sub Clear()
            Array.Clear(_data, 0, _data.Length)
        End Sub

        Default Public Property Value(row As Integer, col As Integer) As Object
            Get
                Return _data(row - _lb1, col - _lb2)
            End Get
            Set(value As Object)
                _data(row - _lb1, col - _lb2) = value
            End Set
        End Property

        Public Property Item(row As Integer, col As Integer) As Object
            Get
                Return Value(row, col)
            End Get
            Set(value As Object)
                Me.Value(row, col) = value
            End Set
        End Property

        Public Sub AppendRows(Optional count As Integer = 1)
            [ReDim](_lb1, _ub1 + count, _lb2, _ub2)
        End Sub

        ''' <summary>Removes count rows from start on; the rows below move up.</summary>
        Public Sub DeleteRows(start As Integer, Optional count As Integer = 1)
            count = Math.Min(count, _ub1 - start + 1)
            If count <= 0 Then Return
            For r = start To _ub1 - count
                For c = _lb2 To _ub2
                    _data(r - _lb1, c - _lb2) = _data(r + count - _lb1, c - _lb2)
                Next
            Next
            [ReDim](_lb1, _ub1 - count, _lb2, _ub2)
        End Sub

        ''' <summary>The first row from startRow on (back to the first row when the order is descending) whose cell in col equals value, or -1.</summary>
        Public Function Find(startRow As Integer, col As Integer, value As Object, Optional order As XORDER = XORDER.XORDER_ASCEND,
                             Optional compare As XCOMP = XCOMP.XCOMP_EQ, Optional type As XTYPE = XTYPE.XTYPE_DEFAULT) As Integer
            Dim stepBy = If(order = XORDER.XORDER_DESCEND, -1, 1)
            Dim r = Math.Max(startRow, _lb1)
            If stepBy < 0 Then r = Math.Min(startRow, _ub1)
            Do While r >= _lb1 AndAlso r <= _ub1
                If CompareValues(_data(r - _lb1, col - _lb2), value, type) = 0 Then Return r
                r += stepBy
            Loop
            Return -1
        End Function

        ''' <summary>
        ''' Sorts the rows from rowStart to rowEnd by one or more keys, each given as three values:
        ''' column, order (XORDER) and type (XTYPE). Rows with equal keys keep their order.
        ''' </summary>
        Public Sub QuickSort(rowStart As Integer, rowEnd As Integer, ParamArray keys() As Object)
            If rowEnd <= rowStart Then Return
            Dim cols As New List(Of Integer), descending As New List(Of Boolean), types As New List(Of XTYPE)
            For i = 0 To keys.Length - 3 Step 3
                cols.Add(CInt(keys(i)))
                descending.Add(CInt(keys(i + 1)) = XORDER.XORDER_DESCEND)
                types.Add(CType(CInt(keys(i + 2)), XTYPE))
            Next
            Dim width = _ub2 - _lb2 + 1
            Dim rows As New List(Of Object())
            For r = rowStart To rowEnd
                Dim cells(width - 1) As Object
                For c = 0 To width - 1
                    cells(c) = _data(r - _lb1, c)
                Next
                rows.Add(cells)
            Next
            Dim ordered = rows.Select(Function(cells, i) New With {cells, i}).ToList()
            ordered.Sort(Function(a, b)
                             For k = 0 To cols.Count - 1
                                 Dim d = CompareValues(a.cells(cols(k) - _lb2), b.cells(cols(k) - _lb2), types(k))
                                 If d <> 0 Then Return If(descending(k), -d, d)
                             Next
                             Return a.i.CompareTo(b.i)
                         End Function)
            For r = 0 To ordered.Count - 1
                For c = 0 To width - 1
                    _data(rowStart + r - _lb1, c) = ordered(r).cells(c)
                Next
            Next
        End Sub

        ' Compares two cells as the type says: strings by their characters, integers and dates by
        ' value; by default two numbers (or a number and a numeric text) as numbers, else as text.
        Private Shared Function CompareValues(a As Object, b As Object, type As XTYPE) As Integer
            Dim sa = If(a Is Nothing OrElse IsDBNull(a), "", a.ToString())
            Dim sb = If(b Is Nothing OrElse IsDBNull(b), "", b.ToString())
            Select Case type
                Case XTYPE.XTYPE_INTEGER
                    Return Conversion.Val(sa).CompareTo(Conversion.Val(sb))
                Case XTYPE.XTYPE_DATE
                    Return AsDate(a, sa).CompareTo(AsDate(b, sb))
                Case XTYPE.XTYPE_DEFAULT
                    Dim da, db As Double
                    If (IsNumber(a) OrElse IsNumber(b)) AndAlso Double.TryParse(sa, NumberStyles.Float, CultureInfo.CurrentCulture, da) AndAlso Double.TryParse(sb, NumberStyles.Float, CultureInfo.CurrentCulture, db) Then Return da.CompareTo(db)
            End Select
            Return String.CompareOrdinal(sa, sb)
        End Function

        Private Shared Function IsNumber(v As Object) As Boolean
            Return TypeOf v Is Integer OrElse TypeOf v Is Long OrElse TypeOf v Is Short OrElse TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal OrElse TypeOf v Is Byte
        End Function

        Private Shared Function AsDate(v As Object, s As String) As Date
            If TypeOf v Is Date Then Return CDate(v)
            Dim d As Date
            If Date.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            Return Date.MinValue
        End Function
    End Class

End Namespace

Namespace XA

    ''' <summary>Makes XArrayDB objects.</summary>
    Public Class clXA
        Public Function newXArrayDB() As XArrayDBObject.XArrayDB
            Return New XArrayDBObject.XArrayDB
        End Function
    End Class

End Namespace
