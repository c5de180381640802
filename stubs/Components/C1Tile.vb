' Stand-in for ComponentOne's C1.Win.C1Tile: a tile control that shows its groups' tiles as large
' buttons under its title, in the order they were added. The template elements only describe looks.
Imports System.Collections.ObjectModel

Namespace C1.Win.C1Tile

    ''' <summary>A panel of tiles with its Text as a title.</summary>
    Public Class C1TileControl
        Inherits FlowLayoutPanel

        Public Sub New()
            AutoScroll = True
            Padding = New Padding(20, 50, 20, 20)
            Groups = New GroupCollection(Me)
        End Sub

        Public Property AllowChecking As Boolean
        Public ReadOnly Property DefaultTemplate As New Template
        Public ReadOnly Property Groups As GroupCollection

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using f As New Font(Font.FontFamily, 20)
                TextRenderer.DrawText(e.Graphics, Text, f, New Point(20, 10), ForeColor)
            End Using
        End Sub

        Public Class Template
            Public ReadOnly Property Elements As New List(Of BaseElement)
        End Class

        Public Class GroupCollection
            Inherits Collection(Of Group)
            Private ReadOnly _owner As C1TileControl
            Friend Sub New(owner As C1TileControl)
                _owner = owner
            End Sub
            Protected Overrides Sub InsertItem(index As Integer, item As Group)
                MyBase.InsertItem(index, item)
                item.Owner = _owner
                For Each t In item.Tiles
                    _owner.Controls.Add(t)
                Next
            End Sub
        End Class
    End Class

    ''' <summary>A group of tiles; its tiles show in the tile control it was added to.</summary>
    Public Class Group
        Inherits ComponentModel.Component

        Public Sub New()
            Tiles = New TileCollection(Me)
        End Sub

        Public Property Name As String
        Public ReadOnly Property Tiles As TileCollection
        Friend Owner As C1TileControl

        Public Class TileCollection
            Inherits Collection(Of Tile)
            Private ReadOnly _group As Group
            Friend Sub New(group As Group)
                _group = group
            End Sub
            Protected Overrides Sub InsertItem(index As Integer, item As Tile)
                MyBase.InsertItem(index, item)
                item.Group = _group
                If _group.Owner IsNot Nothing Then _group.Owner.Controls.Add(item)
            End Sub
        End Class
    End Class

    ''' <summary>A tile: a square button that can be checked through code.</summary>
    Public Class Tile
        Inherits CheckBox

        Private _horizontal As Integer = 1
        Friend Group As Group

        Public Sub New()
            Appearance = Appearance.Button
            AutoCheck = False
            FlatStyle = FlatStyle.Flat
            ForeColor = Color.White
            BackColor = Color.SteelBlue
            TextAlign = ContentAlignment.BottomLeft
            Size = New Size(120, 120)
            Margin = New Padding(6)
        End Sub

        Public Property HorizontalSize As Integer
            Get
                Return _horizontal
            End Get
            Set(value As Integer)
                _horizontal = value
                Width = 120 * value + Margin.Horizontal * (value - 1)
            End Set
        End Property
    End Class

    Public Class BaseElement
        Public Property Alignment As ContentAlignment
        Public Property Margin As Padding
        Public ReadOnly Property Children As New List(Of BaseElement)
    End Class

    Public Class PanelElement
        Inherits BaseElement
    End Class

    Public Class ImageElement
        Inherits BaseElement
    End Class

    Public Class TextElement
        Inherits BaseElement
    End Class

End Namespace
