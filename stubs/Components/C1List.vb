' Stand-in for ComponentOne's C1.Win.C1List.C1Combo: a drop-down ComboBox filled through AddItem.
Imports System.ComponentModel

Namespace C1.Win.C1List

    Public Enum VisualStyle
        [Default] = 0
        System = 1
        Office2007Blue = 2
        Office2010Blue = 3
    End Enum

    Public Enum FlatModeEnum
        Flat = 0
        Standard = 1
        Popup = 2
        System = 3
    End Enum

    Public Enum DataModeEnum
        Normal = 0
        AddItem = 1
    End Enum

    Public Class C1Combo
        Inherits ComboBox
        Implements ISupportInitialize

        Public Property AddItemSeparator As Char = ";"c
        Public Property Caption As String
        Public Property CaptionHeight As Integer
        Public Property CharacterCasing As CharacterCasing
        Public Property ColumnCaptionHeight As Integer
        Public Property ColumnFooterHeight As Integer
        Public Property ColumnHeaders As Boolean
        Public Property ContentHeight As Integer
        Public Property DataMode As DataModeEnum
        Public Property DeadAreaBackColor As Color
        Public Property DefColWidth As Integer
        Public Property EditorBackColor As Color
        Public Property EditorFont As Font
        Public Property EditorForeColor As Color
        Public Property EditorHeight As Integer
        Public Shadows Property FlatStyle As FlatModeEnum
        Public ReadOnly Property Images As New List(Of Image)
        Public Property MatchEntryTimeout As Long
        Public Property MouseCursor As Cursor
        Public Property PropBag As String
        Public Property RowSubDividerColor As Color
        Public Property VisualStyle As VisualStyle
        Public Property BorderStyle As BorderStyle

        ''' <summary>Adds a row; with several columns the text holds them split by AddItemSeparator, the first shown.</summary>
        Public Sub AddItem(item As String)
            Items.Add(item.Split(AddItemSeparator)(0))
        End Sub

        Public Sub ClearItems()
            Items.Clear()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
