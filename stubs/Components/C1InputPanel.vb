' Stand-in for ComponentOne's C1.Win.C1InputPanel: a panel that shows its input menus as buttons
' that drop down their input buttons as menu items.
Imports System.ComponentModel

Namespace C1.Win.C1InputPanel

    Public Enum VisualStyle
        Custom = 0
        System = 1
        Office2007Blue = 2
        Office2010Blue = 3
    End Enum

    Public Enum InputImageScaling
        None = 0
        Scale = 1
        Clip = 2
    End Enum

    Public Enum BreakType
        None = 0
        Column = 1
        Row = 2
        Group = 3
    End Enum

    Public Class C1InputPanel
        Inherits FlowLayoutPanel
        Implements ISupportInitialize

        Public Sub New()
            Items = New ItemCollection(Me)
        End Sub

        Public ReadOnly Property Items As ItemCollection
        Public Property VisualStyle As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Class ItemCollection
            Private ReadOnly _owner As C1InputPanel
            Friend Sub New(owner As C1InputPanel)
                _owner = owner
            End Sub
            Public Sub Add(menu As InputMenu)
                _owner.Controls.Add(menu.Button)
                If menu.Break = BreakType.Row Then _owner.SetFlowBreak(menu.Button, True)
            End Sub
        End Class
    End Class

    ''' <summary>A button that opens a menu of InputButtons.</summary>
    Public Class InputMenu
        Inherits Component

        Friend ReadOnly Button As New Button With {.AutoSize = True, .TextImageRelation = TextImageRelation.ImageAboveText}
        Private ReadOnly _menu As New ContextMenuStrip

        Public Sub New()
            Items = New ButtonCollection(Me)
            AddHandler Button.Click, Sub() _menu.Show(Button, New Point(0, Button.Height))
        End Sub

        Public ReadOnly Property Items As ButtonCollection
        Public Property Break As BreakType
        Public Property ImageScaling As InputImageScaling
        Public Property ImageSize As Size

        Public Property Name As String
            Get
                Return Button.Name
            End Get
            Set(value As String)
                Button.Name = value
            End Set
        End Property

        Public Property Text As String
            Get
                Return Button.Text
            End Get
            Set(value As String)
                Button.Text = value
            End Set
        End Property

        Public Property Image As Image
            Get
                Return Button.Image
            End Get
            Set(value As Image)
                Button.Image = value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return Button.Width
            End Get
            Set(value As Integer)
                Button.AutoSize = False
                Button.Width = value
            End Set
        End Property

        Public Class ButtonCollection
            Private ReadOnly _owner As InputMenu
            Friend Sub New(owner As InputMenu)
                _owner = owner
            End Sub
            Public Sub Add(button As InputButton)
                _owner._menu.Items.Add(button.Item)
            End Sub
        End Class
    End Class

    ''' <summary>A menu entry of an InputMenu.</summary>
    Public Class InputButton
        Inherits Component

        Friend ReadOnly Item As New ToolStripMenuItem

        Public Property Name As String
            Get
                Return Item.Name
            End Get
            Set(value As String)
                Item.Name = value
            End Set
        End Property

        Public Property Text As String
            Get
                Return Item.Text
            End Get
            Set(value As String)
                Item.Text = value
            End Set
        End Property

        Public Property Image As Image
            Get
                Return Item.Image
            End Get
            Set(value As Image)
                Item.Image = value
            End Set
        End Property
    End Class

End Namespace
