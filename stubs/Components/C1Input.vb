' Stand-in for ComponentOne's C1.Win.C1Input: C1TextBox (a TextBox with a Value), C1DropDownControl
' (a C1TextBox with a drop-down button that opens the form named by DropDownFormClassName below
' it) and DropDownForm, the base of those drop-down forms.
Imports System.ComponentModel

Namespace C1.Win.C1Input

    Public Enum VisualStyle
        Custom = 0
        System = 1
        Office2007Blue = 2
        Office2007Silver = 3
        Office2007Black = 4
        Office2010Blue = 5
        Office2010Silver = 6
        Office2010Black = 7
    End Enum

    <Flags> Public Enum DropDownControlButtonFlags
        None = 0
        DropDown = 1
    End Enum

    Public Class DropDownClosedEventArgs
        Inherits EventArgs
        Public Sub New(selected As Boolean)
            Me.Selected = selected
        End Sub
        ''' <summary>True when the form closed the drop-down itself (a choice was made).</summary>
        Public ReadOnly Property Selected As Boolean
    End Class

    ''' <summary>A text box whose Value is its text.</summary>
    Public Class C1TextBox
        Inherits TextBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property Value As Object
            Get
                Return Text
            End Get
            Set(value As Object)
                Text = If(value Is Nothing OrElse IsDBNull(value), "", value.ToString())
            End Set
        End Property

        Public Property BorderColor As Color = SystemColors.ControlDark
        Public Property DisabledForeColor As Color = SystemColors.GrayText
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle
    End Class

    ''' <summary>A text box with a button that opens a DropDownForm below it.</summary>
    Public Class C1DropDownControl
        Inherits C1TextBox

        Private ReadOnly _button As New Button With {.Dock = DockStyle.Right, .Width = 18, .TabStop = False, .FlatStyle = FlatStyle.Flat, .Cursor = Cursors.Default, .BackColor = SystemColors.Control}
        Private _form As DropDownForm
        Private _buttons As DropDownControlButtonFlags = DropDownControlButtonFlags.DropDown

        Public Event DropDownOpening(sender As Object, e As EventArgs)
        Public Event DropDownClosed(sender As Object, e As DropDownClosedEventArgs)

        Public Sub New()
            _button.FlatAppearance.BorderSize = 0
            Dim arrow As New Bitmap(9, 5)
            Using g = Graphics.FromImage(arrow)
                g.FillPolygon(Brushes.Black, {New Point(0, 0), New Point(9, 0), New Point(4, 5)})
            End Using
            _button.Image = arrow
            Controls.Add(_button)
            AddHandler _button.Click, Sub() If DroppedDown Then CloseDropDown(False) Else OpenDropDown()
        End Sub

        ''' <summary>The full name of the DropDownForm class to open, e.g. "Dalnoren.CarList".</summary>
        Public Property DropDownFormClassName As String

        Public Property VisibleButtons As DropDownControlButtonFlags
            Get
                Return _buttons
            End Get
            Set(value As DropDownControlButtonFlags)
                _buttons = value
                _button.Visible = (value And DropDownControlButtonFlags.DropDown) <> 0
            End Set
        End Property

        Private ReadOnly Property DroppedDown As Boolean
            Get
                Return _form IsNot Nothing AndAlso _form.Visible
            End Get
        End Property

        ''' <summary>The drop-down form, made from DropDownFormClassName the first time it opens.</summary>
        Private Function LoadForm() As DropDownForm
            If _form Is Nothing OrElse _form.IsDisposed Then
                _form = Nothing
                Dim t As Type = Nothing
                For Each a In AppDomain.CurrentDomain.GetAssemblies()
                    t = a.GetType(DropDownFormClassName, False, True)
                    If t IsNot Nothing Then Exit For
                Next
                If t Is Nothing Then Throw New TypeLoadException("Drop-down form not found: " & DropDownFormClassName)
                _form = CType(Activator.CreateInstance(t), DropDownForm)
                _form.OwnerControl = Me
            End If
            Return _form
        End Function

        Public Sub OpenDropDown()
            If DroppedDown Then Return
            RaiseEvent DropDownOpening(Me, EventArgs.Empty)
            Dim f = LoadForm()
            f.Location = PointToScreen(New Point(0, Height))
            f.Show(FindForm())
            f.RaiseOpen()
        End Sub

        Public Sub CloseDropDown()
            CloseDropDown(True)
        End Sub

        Friend Sub CloseDropDown(selected As Boolean)
            If Not DroppedDown Then Return
            _form.Hide()
            RaiseEvent DropDownClosed(Me, New DropDownClosedEventArgs(selected))
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If (e.KeyCode = Keys.Down AndAlso e.Alt) OrElse e.KeyCode = Keys.F4 Then OpenDropDown() : e.Handled = True
        End Sub
    End Class

    ''' <summary>A borderless form that drops down below its C1DropDownControl and closes when it loses focus.</summary>
    Public Class DropDownForm
        Inherits Form

        Public Event Open(sender As Object, e As EventArgs)

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.Manual
            ShowInTaskbar = False
        End Sub

        Public Property OwnerControl As C1DropDownControl

        Friend Sub RaiseOpen()
            RaiseEvent Open(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnDeactivate(e As EventArgs)
            MyBase.OnDeactivate(e)
            If OwnerControl IsNot Nothing AndAlso Visible Then OwnerControl.CloseDropDown(False)
        End Sub

        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            ' Closing the form only hides it, so its choices stay for the next time it drops down.
            If e.CloseReason = CloseReason.UserClosing AndAlso OwnerControl IsNot Nothing Then
                e.Cancel = True
                OwnerControl.CloseDropDown(False)
            End If
        End Sub
    End Class

End Namespace
