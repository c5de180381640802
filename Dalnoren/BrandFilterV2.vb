' Supplies four column filters for the C1FlexGrid, each implementing IC1ColumnFilter. The grid
' calls Apply to decide whether a cell value stays visible, IsActive to learn whether the filter
' is on, Reset to clear it and GetEditor for the editor where the user picks values. Every Apply
' keeps a row only when its cell text equals one of the selected strings, and Option Compare Text
' makes that equality ignore case. The selected strings sit in a public list whose setter stores
' the list it is given, so outside code and the filter share one list.
Option Compare Text

Imports C1.Win.C1FlexGrid

Namespace Dalnoren
''' <summary>
''' Variant of the value-list filter that writes start, end and error lines through WriteAClog
''' around Apply, GetEditor and Reset. Apply logs End only on the no-match path, because a match
''' returns from inside the loop.
''' </summary>
Public Class BrandFilterV2
    Implements IC1ColumnFilter

#Region "declarations"
#Region "consts"
    ''' <summary>
    ''' Apply and IsActive read only Filtered, so changing this list does not change which rows
    ''' show.
    ''' </summary>
    Private _FilterValues As New List(Of String)
    Public Property FilterValues() As List(Of String)
        Get
            Return _FilterValues
        End Get
        Set(ByVal value As List(Of String))
            _FilterValues = value
        End Set
    End Property

    Private _ColName As String
    Public Property ColName() As String
        Get
            Return _ColName
        End Get
        Set(ByVal value As String)
            _ColName = value
        End Set
    End Property

    ''' <summary>
    ''' These are the selected values: a row stays visible only when its cell text matches one of
    ''' them, and an empty list switches the filter off through IsActive.
    ''' </summary>
    Private _Filtered As New List(Of String)
    Public Property Filtered() As List(Of String)
        Get
            Return _Filtered
        End Get
        Set(ByVal value As List(Of String))
            _Filtered = value
        End Set
    End Property
#End Region
#End Region

#Region "functions"
    Public Function Apply(ByVal value As Object) As Boolean Implements C1.Win.C1FlexGrid.IC1ColumnFilter.Apply
        Try
            WriteAClog("BrandFilterV2 Apply - Start")
            ' Null and empty cells never match, even if an empty string was put into Filtered, so
            ' those rows are hidden whenever the filter is active.
            If Not value Is Nothing Then
                Dim s As String = value.ToString()
                If s.Length > 0 Then
                    For Each sFilt In Filtered
                        ' Option Compare Text makes a Filtered entry "ford" match cell text
                        ' "FORD". The loop stops at the first match, so duplicate entries change
                        ' nothing.
                        If sFilt = s Then Return True 'return true to show item
                    Next
                End If
            End If

            WriteAClog("BrandFilterV2 Apply - End")
            Return False 'not found, don't show
        Catch ex As Exception
            WriteAClog("BrandFilterV2 Apply ERROR - " & ex.Message)
        End Try
    End Function
    Public Function GetEditor() As C1.Win.C1FlexGrid.IC1ColumnFilterEditor Implements C1.Win.C1FlexGrid.IC1ColumnFilter.GetEditor
        Try
            WriteAClog("BrandFilterV2 GetEditor - Start")
            ' A new editor instance is built on every call.
            Return New BrandFilterEditorV2()
        Catch ex As Exception
            WriteAClog("BrandFilterV2 GetEditor ERROR - " & ex.Message)
        End Try
    End Function
    Public ReadOnly Property IsActive() As Boolean Implements C1.Win.C1FlexGrid.IC1ColumnFilter.IsActive
        Get
            ' An empty list reads as off, even though Apply on its own would then return False for
            ' every value.
            Return (Me.Filtered.Count > 0)
        End Get
    End Property

    Public Sub Reset() Implements C1.Win.C1FlexGrid.IC1ColumnFilter.Reset
        Try
            WriteAClog("BrandFilterV2 Reset - Start")
            Me.Filtered.Clear()
            WriteAClog("BrandFilterV2 Reset - End")
        Catch ex As Exception
            WriteAClog("BrandFilterV2 Reset ERROR - " & ex.Message)
        End Try
    End Sub
#End Region

End Class
    ''' <summary>
    ''' Uses the same matching rules as BrandFilterV2 without logging. Its Reset also rebuilds the
    ''' main form's history filters unless ResetAll is set.
    ''' </summary>
    Public Class CustomFilterVrm
        Implements IC1ColumnFilter

#Region "declarations"
#Region "consts"
        Private _FilterValues As New List(Of String)
        Public Property FilterValues() As List(Of String)
            Get
                Return _FilterValues
            End Get
            Set(ByVal value As List(Of String))
                _FilterValues = value
            End Set
        End Property

        Private _ColName As String
        Public Property ColName() As String
            Get
                Return _ColName
            End Get
            Set(ByVal value As String)
                _ColName = value
            End Set
        End Property

        Private _Filtered As New List(Of String)
        Public Property Filtered() As List(Of String)
            Get
                Return _Filtered
            End Get
            Set(ByVal value As List(Of String))
                _Filtered = value
            End Set
        End Property
#End Region
#End Region

#Region "functions"
        Public Function Apply(ByVal value As Object) As Boolean Implements C1.Win.C1FlexGrid.IC1ColumnFilter.Apply
            If Not value Is Nothing Then
                Dim s As String = value.ToString()
                If s.Length > 0 Then
                    For Each sFilt In Filtered
                        If sFilt = s Then Return True 'return true to show item
                    Next
                End If
            End If

            Return False 'not found, don't show
        End Function
        Public Function GetEditor() As C1.Win.C1FlexGrid.IC1ColumnFilterEditor Implements C1.Win.C1FlexGrid.IC1ColumnFilter.GetEditor
            Return New CustomFilterEditorVRM()
        End Function
        Public ReadOnly Property IsActive() As Boolean Implements C1.Win.C1FlexGrid.IC1ColumnFilter.IsActive
            Get
                Return (Me.Filtered.Count > 0)
            End Get
        End Property

        Public Sub Reset() Implements C1.Win.C1FlexGrid.IC1ColumnFilter.Reset
            Me.Filtered.Clear()
            ' When ResetAll is True the main form is not touched here. Otherwise
            ' SetupHistroyFilters runs right after the list is emptied, so it sees this filter
            ' already inactive.
            If Not ResetAll Then My.Forms.frmMain.SetupHistroyFilters()
        End Sub
#End Region

    End Class
    ''' <summary>
    ''' Plain value-list filter with the same Apply and IsActive as the others. Its Reset only
    ''' empties Filtered.
    ''' </summary>
    Public Class CustomFilter
        Implements IC1ColumnFilter

#Region "declarations"
#Region "consts"
        Private _FilterValues As New List(Of String)
        Public Property FilterValues() As List(Of String)
            Get
                Return _FilterValues
            End Get
            Set(ByVal value As List(Of String))
                _FilterValues = value
            End Set
        End Property

        Private _ColName As String
        Public Property ColName() As String
            Get
                Return _ColName
            End Get
            Set(ByVal value As String)
                _ColName = value
            End Set
        End Property

        Private _Filtered As New List(Of String)
        Public Property Filtered() As List(Of String)
            Get
                Return _Filtered
            End Get
            Set(ByVal value As List(Of String))
                _Filtered = value
            End Set
        End Property
#End Region
#End Region

#Region "functions"
        Public Function Apply(ByVal value As Object) As Boolean Implements C1.Win.C1FlexGrid.IC1ColumnFilter.Apply
            If Not value Is Nothing Then
                Dim s As String = value.ToString()
                If s.Length > 0 Then
                    For Each sFilt In Filtered
                        If sFilt = s Then Return True 'return true to show item
                    Next
                End If
            End If

            Return False 'not found, don't show
        End Function
        Public Function GetEditor() As C1.Win.C1FlexGrid.IC1ColumnFilterEditor Implements C1.Win.C1FlexGrid.IC1ColumnFilter.GetEditor
            Return New CustomFilterEditor()
        End Function
        Public ReadOnly Property IsActive() As Boolean Implements C1.Win.C1FlexGrid.IC1ColumnFilter.IsActive
            Get
                Return (Me.Filtered.Count > 0)
            End Get
        End Property

        Public Sub Reset() Implements C1.Win.C1FlexGrid.IC1ColumnFilter.Reset
            Me.Filtered.Clear()
        End Sub
#End Region

    End Class
    ''' <summary>
    ''' Value-list filter whose reset state need not be empty, because Reset restores the selection
    ''' from ResetValues instead of leaving it cleared.
    ''' </summary>
    Public Class BrandFilter
        Implements IC1ColumnFilter

        ' values to display
        Private _brands As New List(Of String)
        Public Property Brands() As List(Of String)
            Get
                Return _brands
            End Get
            Set(ByVal value As List(Of String))
                _brands = value
            End Set
        End Property

        ' values currently filtered/selected by user
        Private _brandsFiltered As New List(Of String)
        Public Property BrandsFiltered() As List(Of String)
            Get
                Return _brandsFiltered
            End Get
            Set(ByVal value As List(Of String))
                _brandsFiltered = value
            End Set
        End Property

        ''' <summary>
        ''' Default selection that Reset copies into BrandsFiltered. With two entries here, IsActive
        ''' is True straight after Reset.
        ''' </summary>
        Private _resetValues As New List(Of String)
        Public Property ResetValues() As List(Of String)
            Get
                Return _resetValues
            End Get
            Set(ByVal value As List(Of String))
                _resetValues = value
            End Set
        End Property

        Public Function Apply(ByVal value As Object) As Boolean Implements C1.Win.C1FlexGrid.IC1ColumnFilter.Apply
            If Not value Is Nothing Then
                Dim s As String = value.ToString()
                If s.Length > 0 Then
                    ' Reads the backing field, so it sees whichever list BrandsFiltered was last
                    ' set to.
                    For Each sFilt In _brandsFiltered
                        If sFilt = s Then Return True
                    Next
                End If
            End If

            Return False
        End Function

        Public Function GetEditor() As C1.Win.C1FlexGrid.IC1ColumnFilterEditor Implements C1.Win.C1FlexGrid.IC1ColumnFilter.GetEditor
            Return New BrandFilterEditor()
        End Function

        Public ReadOnly Property IsActive() As Boolean Implements C1.Win.C1FlexGrid.IC1ColumnFilter.IsActive
            Get
                Return (_brandsFiltered.Count > 0)
            End Get
        End Property

        Public Sub Reset() Implements C1.Win.C1FlexGrid.IC1ColumnFilter.Reset
            ' Items are copied one by one, so later edits to BrandsFiltered leave ResetValues
            ' unchanged. If both properties were set to the same list, Clear empties it first and
            ' the loop then restores nothing.
            _brandsFiltered.Clear()
            For Each item In ResetValues
                _brandsFiltered.Add(item)
            Next
        End Sub
    End Class

End Namespace
