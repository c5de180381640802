' Stand-in for ComponentOne's C1.Win.C1Command: commands and their links shown as WinForms menu items
' (a C1ContextMenu is a ContextMenuStrip attached through C1CommandHolder.SetC1ContextMenu, and a
' click on an item raises the command's Click), and C1DockingTab as a TabControl.
Imports System.ComponentModel

Namespace C1.Win.C1Command

    Public Enum VisualStyle
        Custom = 0
        System = 1
        Office2007Blue = 2
        Office2007Silver = 3
        Office2007Black = 4
        Office2010Blue = 5
        Office2010Silver = 6
        Office2010Black = 7
        Classic = 8
    End Enum

    Public Enum TabSizeModeEnum
        [Default] = 0
        Fit = 1
        FillToEnd = 2
    End Enum

    Public Enum TabStyleEnum
        [Default] = 0
        Office2007 = 1
        Sloping = 2
    End Enum

    Public Enum TabTextDirectionEnum
        Horizontal = 0
        Vertical = 1
    End Enum

    Public Class ClickEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>An action that menu items run; Click is raised when one of its links is clicked.</summary>
    Public Class C1Command
        Inherits Component

        Public Property Name As String
        Public Property Text As String
        Public Property Image As Image
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True

        Public Event Click(sender As Object, e As ClickEventArgs)

        Friend Sub PerformClick()
            If Enabled Then RaiseEvent Click(Me, New ClickEventArgs)
        End Sub

        ' The menu item that shows this command through a link.
        Friend Overridable Function CreateItem(link As C1CommandLink) As ToolStripItem
            Dim item As New ToolStripMenuItem(If(String.IsNullOrEmpty(link.Text), Text, link.Text), Image)
            item.Enabled = Enabled
            item.Visible = Visible
            item.Name = Name
            AddHandler item.Click, Sub() PerformClick()
            Return item
        End Function
    End Class

    ''' <summary>A command's place in a menu, with its own text.</summary>
    Public Class C1CommandLink
        Inherits Component

        Public Property Command As C1Command
        Public Property SortOrder As Integer
        Public Property Text As String
    End Class

    ''' <summary>A command that opens a menu of links.</summary>
    Public Class C1CommandMenu
        Inherits C1Command

        Public ReadOnly Property CommandLinks As New List(Of C1CommandLink)
        Public Property HideNonRecentLinks As Boolean
        Public Property VisualStyleBase As VisualStyle

        Friend Sub FillItems(items As ToolStripItemCollection)
            items.Clear()
            For Each link In CommandLinks
                If link.Command IsNot Nothing Then items.Add(link.Command.CreateItem(link))
            Next
        End Sub

        Friend Overrides Function CreateItem(link As C1CommandLink) As ToolStripItem
            Dim item = CType(MyBase.CreateItem(link), ToolStripMenuItem)
            FillItems(item.DropDownItems)
            Return item
        End Function
    End Class

    ''' <summary>A pop-up menu of links; Popup is raised each time it opens.</summary>
    Public Class C1ContextMenu
        Inherits C1CommandMenu

        Private _strip As ContextMenuStrip

        Public Event Popup(sender As Object, e As EventArgs)

        Friend ReadOnly Property Strip As ContextMenuStrip
            Get
                If _strip Is Nothing Then
                    _strip = New ContextMenuStrip
                    AddHandler _strip.Opening, Sub(s, e)
                                                   RaiseEvent Popup(Me, EventArgs.Empty)
                                                   FillItems(_strip.Items)
                                                   e.Cancel = Not Enabled OrElse _strip.Items.Count = 0
                                               End Sub
                    _strip.Items.Add(New ToolStripSeparator)
                End If
                Return _strip
            End Get
        End Property
    End Class

    ''' <summary>Holds a form's commands and attaches context menus to its controls.</summary>
    Public Class C1CommandHolder
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Commands As New List(Of C1Command)
        Public Property Owner As Form

        Public Sub SetC1ContextMenu(control As Control, menu As C1ContextMenu)
            control.ContextMenuStrip = If(menu Is Nothing, Nothing, menu.Strip)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A tab control whose pages are C1DockingTabPages.</summary>
    Public Class C1DockingTab
        Inherits TabControl
        Implements ISupportInitialize

        Public Property SelectedTabBold As Boolean
        Public Property TabSizeMode As TabSizeModeEnum
        Public Property TabsSpacing As Integer
        Public Property TabStyle As TabStyleEnum
        Public Property TextDirection As TabTextDirectionEnum
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage
    End Class

End Namespace
