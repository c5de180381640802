' Recolours WinForms controls as they gain focus or are hovered, and raises FocusOn and FocusOff
' around focus changes. AddForm walks a control tree and descends into panels, group boxes, and
' tab, split and docking containers. It sends tool strips to AddToolStrip and everything else to
' AddControl, which attaches this class's Enter, Leave, MouseEnter, MouseLeave, MouseDown and
' MouseUp handlers according to control type. Enter saves the focused control's colours and paints
' the enter colours, and Leave writes them back; MouseEnter and MouseLeave do the same with a
' separate saved pair for the hovered control. The two pairs meet when a hovered control takes
' focus: Enter then treats the colours MouseEnter saved as that control's originals. Colour
' properties may be set before or after AddForm, because the handlers read them when each event
' fires.
Option Compare Text

Namespace Dalnoren
''' <summary>
''' One instance holds one focused-control slot and one hovered-control slot, so every control
''' hooked through the same manager shares those saved colours.
''' </summary>
Public Class SYBEMEXFocusManager
    Implements IDisposable

    Public Property DebugEvents As Boolean = False

    ReadOnly _exportGridExcelStop As Boolean = False
    ReadOnly _exportGridPdfStop As Boolean = False

    ''' <summary>
    ''' Original colours of the control in _tempControl. SYBEMEXEvent_Enter records them;
    ''' SYBEMEXEvent_Leave writes them back, or the next Enter does if a different control is still
    ''' tracked.
    ''' </summary>
    Dim mTempBackColor As System.Drawing.Color
    Dim mTempForeColor As System.Drawing.Color
    ''' <summary>
    ''' Colours the hovered control had before MouseEnter repainted it. MouseLeave and MouseEnter
    ''' write them back, and Enter adopts them as originals when the control taking focus is the
    ''' hovered one.
    ''' </summary>
    Dim mTempMouseEnterBackColor As System.Drawing.Color
    Dim mTempMouseEnterForeColor As System.Drawing.Color
    ''' <summary>
    ''' Fallback colours for CheckBox and RadioButton on Leave when no original was saved; they are
    ''' set only in New, and no property changes them.
    ''' </summary>
    Dim mSYBEMEXFormBackColor As System.Drawing.Color
    Dim mSYBEMEXFormForeColor As System.Drawing.Color

    ''' <summary>
    ''' The control currently painted with the enter colours, and its Name. Presence is tested
    ''' through _tempControlName, so "" means no control is tracked.
    ''' </summary>
    Dim _tempControl As Windows.Forms.Control
    ''' <summary>
    ''' The control currently painted with hover colours, compared by reference; Nothing means no
    ''' hover is active.
    ''' </summary>
    Dim _tempMouseControl As Windows.Forms.Control
    Dim _tempControlName As String
    ''' <summary>
    ''' Set only when AddForm is given a Form, and replaced by a later AddForm with another Form.
    ''' Leave reads it through ?. so Nothing is allowed.
    ''' </summary>
    Dim _focusManagerForm As Windows.Forms.Form = Nothing
    ''' <summary>
    ''' Each AddForm call with a non-empty excludeList appends "~" and that list, and AddControl
    ''' appends each hooked control's upper-cased Name followed by "~". Because AddForm passes
    ''' excludeList down to every container it descends into, a form with one Panel and excludeList
    ''' "X" gains "~X" twice.
    ''' </summary>
    Dim _excludeList As String

    ''' <summary>
    ''' Replaced, not appended, with the upper-cased noCheckList on each AddForm call where that
    ''' list is non-empty, so the last such call wins.
    ''' </summary>
    Dim _noCheckList As String

    ''' <summary>
    ''' Leave falls back to these Window colours, set in New, for controls other than buttons and
    ''' grids when nothing was saved on Enter.
    ''' </summary>
    Dim mSYBEMEXNormalBackColor As System.Drawing.Color
    Dim mSYBEMEXNormalForeColor As System.Drawing.Color

    ''' <summary>
    ''' Default enter back colour is red 255, green 250, blue 205, fully opaque because the
    ''' three-argument FromArgb sets alpha to 255.
    ''' </summary>
    Dim mSYBEMEXEnterBackColor As System.Drawing.Color = Color.FromArgb(&HFF, &HFA, &HCD)
    Dim mSYBEMEXEnterForeColor As System.Drawing.Color = Color.Black

    ''' <summary>
    ''' Hover colours for every hooked type other than RadioButton, CheckBox and Button.
    ''' </summary>
    Dim mSYBEMEXMouseEnterBackColor As System.Drawing.Color
    Dim mSYBEMEXMouseEnterForeColor As System.Drawing.Color

    ''' <summary>
    ''' Hover colours for RadioButton, CheckBox and Button, the three types MouseEnter groups under
    ''' sendIsCheckOrRadio.
    ''' </summary>
    Dim mSYBEMEXMouseEnterBackColor2 As System.Drawing.Color
    Dim mSYBEMEXMouseEnterForeColor2 As System.Drawing.Color

    Public Property SYBEMEXNormalBackColor As System.Drawing.Color
        Get
            Return mSYBEMEXNormalBackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mSYBEMEXNormalBackColor = value
        End Set
    End Property

    Public Property SYBEMEXNormalForeColor As System.Drawing.Color
        Get
            Return mSYBEMEXNormalForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mSYBEMEXNormalForeColor = value
        End Set
    End Property

    ''' <summary>
    ''' Also serves as a marker. Enter does not record a control's colours as original when its back
    ''' colour already equals this value, and MouseEnter and MouseLeave skip controls showing it.
    ''' </summary>
    Public Property SYBEMEXEnterBackColor As System.Drawing.Color
        Get
            Return mSYBEMEXEnterBackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mSYBEMEXEnterBackColor = value
        End Set
    End Property

    Public Property SYBEMEXEnterForeColor As System.Drawing.Color
        Get
            Return mSYBEMEXEnterForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mSYBEMEXEnterForeColor = value
        End Set
    End Property

    Public Property SYBEMEXMouseEnterBackColor As System.Drawing.Color
        Get
            Return mSYBEMEXMouseEnterBackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mSYBEMEXMouseEnterBackColor = value
        End Set
    End Property

    Public Property SYBEMEXMouseEnterForeColor As System.Drawing.Color
        Get
            Return mSYBEMEXMouseEnterForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            mSYBEMEXMouseEnterForeColor = value
        End Set
    End Property

    Public Property SYBEMEXMouseEnterBackColor2 As System.Drawing.Color
        Get
            Return mSYBEMEXMouseEnterBackColor2
        End Get
        Set(ByVal value As System.Drawing.Color)
            mSYBEMEXMouseEnterBackColor2 = value
        End Set
    End Property

    Public Property SYBEMEXMouseEnterForeColor2 As System.Drawing.Color
        Get
            Return mSYBEMEXMouseEnterForeColor2
        End Get
        Set(ByVal value As System.Drawing.Color)
            mSYBEMEXMouseEnterForeColor2 = value
        End Set
    End Property

    ''' <summary>
    ''' Only the Window and Control system colours get defaults here; the enter colours come from
    ''' the field initialisers.
    ''' </summary>
    Sub New()
        mSYBEMEXNormalBackColor = System.Drawing.SystemColors.Window
        mSYBEMEXNormalForeColor = System.Drawing.SystemColors.WindowText
        mSYBEMEXFormBackColor = System.Drawing.SystemColors.Control
        mSYBEMEXFormForeColor = System.Drawing.SystemColors.ControlText


        _noCheckList = ""
        _excludeList = ""
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Public Sub SetNoCheck(ByVal sender As Object)
    End Sub

    ''' <summary>
    ''' Moves focus to the item's owning ToolStrip. Returns True when the owner still lacks focus
    ''' afterwards, for example because the control being left cancelled its Validating event; False
    ''' means the focus moved.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Public Function ToolStripError(sender As Windows.Forms.ToolStripItem) As Boolean
        sender.Owner.Focus()
        If sender.Owner.Focused = False Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Both events pass the control ByRef. In Leave, a handler that assigns a new value to c
    ''' changes what is then stored in LastControl, because sender is passed as the argument and
    ''' read again after RaiseEvent.
    ''' </summary>
    Public Event FocusOff(ByRef c As Object)
    Public Event FocusOn(ByRef c As Object)

    ''' <summary>
    ''' Cleared by every hooked MouseUp; Leave reads it before raising FocusOff.
    ''' </summary>
    Private _NoCheck As Boolean
    Public Property NoCheck() As Boolean
        Get
            Return _NoCheck
        End Get
        Set(ByVal value As Boolean)
            _NoCheck = value
        End Set
    End Property

    ''' <summary>
    ''' Recurses only through the container types listed below. Other containers, such as a
    ''' UserControl, reach AddControl, match no type there, and their children are skipped.
    ''' AddHandler does not check for existing subscriptions, so calling AddForm twice on the same
    ''' controls attaches every handler twice.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    <System.ComponentModel.Description("You can add forms, containers or single controls to this method.  Woohoo")>
    Public Sub AddForm(ByVal targetControl As Windows.Forms.Control, Optional ByVal excludeList As String = "", Optional ByVal noCheckList As String = "", Optional ByVal flags As String = "")
        ' Recursion descends only into the container types below, so in practice this stores the
        ' Form given to the top-level call.
        If TypeOf targetControl Is Windows.Forms.Form Then
            _focusManagerForm = targetControl
        End If
        If String.IsNullOrEmpty(excludeList) = False Then
            _excludeList = _excludeList & "~" & excludeList
        End If
        If String.IsNullOrEmpty(noCheckList) = False Then
            _noCheckList = noCheckList.ToUpper
        End If

        ' Each direct child is dispatched by type. MenuStrip and StatusStrip derive from
        ' ToolStrip, so they also go to AddToolStrip.
        For Each control As Windows.Forms.Control In targetControl.Controls
            If TypeOf control Is Windows.Forms.Panel Then
                AddForm(control, excludeList, noCheckList, flags)
            ElseIf TypeOf control Is C1.Win.C1Sizer.C1Sizer Then
                AddForm(control, excludeList, noCheckList, flags)
            ElseIf TypeOf control Is Windows.Forms.GroupBox Then
                AddForm(control, excludeList, noCheckList, flags)
            ElseIf TypeOf control Is C1.Win.C1Command.C1DockingTab Then
                AddForm(control, excludeList, noCheckList, flags)
            ElseIf TypeOf control Is C1.Win.C1Command.C1DockingTabPage Then
                AddForm(control, excludeList, noCheckList, flags)
            ElseIf TypeOf control Is Windows.Forms.TabControl Then
                AddForm(control, excludeList, noCheckList, flags)
            ElseIf TypeOf control Is Windows.Forms.TabPage Then
                AddForm(control, excludeList, noCheckList, flags)
            ElseIf TypeOf control Is Windows.Forms.SplitContainer Then
                AddForm(control, excludeList, noCheckList, flags)
            ElseIf TypeOf control Is Windows.Forms.SplitterPanel Then
                AddForm(control, excludeList, noCheckList, flags)
            ElseIf TypeOf control Is Windows.Forms.ToolStrip Then
                ' excludeList, noCheckList and flags are not passed on; AddToolStrip runs with its
                ' defaults.
                AddToolStrip(control)
            Else
                ' Non-container controls end here, including types AddControl does not recognise;
                ' those get no handlers.
                AddControl(control, flags)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Runs for every hooked control, grids included, but only the listed types are recoloured;
    ''' FocusOn is raised for all of them.
    ''' </summary>
    Private Sub SYBEMEXEvent_Enter(ByVal sender As Object, ByVal e As EventArgs)
        If DebugEvents Then
        End If

        ' Option Compare Text makes these name comparisons case-insensitive, so controls named
        ' "txt1" and "TXT1" count as the same control. This branch handles a tracked control that
        ' no matching Leave has cleared: its saved colours are written back before the new control
        ' is processed.
        If _tempControlName <> "" Then
            If _tempControlName <> sender.name Then
                _tempControl.BackColor = mTempBackColor
                _tempControl.ForeColor = mTempForeColor
                _tempControlName = ""
                _tempControl = Nothing
                ' Setting a Color to Nothing gives Color.Empty. An Empty back and fore pair is the
                ' marker SYBEMEXEvent_Leave reads as "no original colour saved".
                mTempBackColor = Nothing
                mTempForeColor = Nothing
            End If
        End If


        If _tempControlName = "" Then
            If TypeOf sender Is Windows.Forms.TextBox _
            OrElse TypeOf sender Is Windows.Forms.CheckBox _
            OrElse TypeOf sender Is Windows.Forms.ListBox _
            OrElse TypeOf sender Is Windows.Forms.ListView _
            OrElse TypeOf sender Is Windows.Forms.RadioButton _
            OrElse TypeOf sender Is C1.Win.C1List.C1Combo _
            OrElse TypeOf sender Is Windows.Forms.ComboBox Then

                ' A hovered control already shows the hover colours, so its real originals are the
                ' pair MouseEnter saved, not its current colours.
                If _tempMouseControl Is sender Then
                    mTempBackColor = mTempMouseEnterBackColor
                    mTempForeColor = mTempMouseEnterForeColor
                Else
                    ' Color equality compares more than ARGB. A control coloured with a named
                    ' Color therefore does not match an enter colour built with FromArgb, even
                    ' when the ARGB values agree.
                    If sender.backcolor <> SYBEMEXEnterBackColor Then
                        mTempBackColor = sender.Backcolor
                        mTempForeColor = sender.forecolor
                    End If
                End If
                ' The name and reference are recorded before painting, so Leave can find this
                ' control by name.
                _tempControlName = sender.name
                _tempControl = sender
                sender.backcolor = mSYBEMEXEnterBackColor
                sender.forecolor = mSYBEMEXEnterForeColor
            End If
        End If
        RaiseEvent FocusOn(sender)
    End Sub


    Private Sub SYBEMEXEvent_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If DebugEvents Then
        End If
    End Sub

    ''' <summary>
    ''' Any mouse release on a hooked control or toolstrip button clears NoCheck.
    ''' </summary>
    Private Sub SYBEMEXEvent_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If DebugEvents Then
        End If
        _NoCheck = False
    End Sub

    ''' <summary>
    ''' Restores the leaving control's colours only when it is the tracked one. For every hooked
    ''' type, recoloured or not, it then raises FocusOff and records the control as LastControl.
    ''' </summary>
    Private Sub SYBEMEXEvent_Leave(ByVal sender As Object, ByVal e As EventArgs)
        If DebugEvents Then
        End If
        If _tempControlName <> "" Then
            If _tempControlName = sender.name Then
                ' With no saved original, CheckBox and RadioButton take the form's Control colours
                ' because they sit on the form background. Grids are left alone, and every other
                ' type takes the Window colours from SYBEMEXNormalBackColor and SYBEMEXNormalForeColor.
                If mTempBackColor = Nothing AndAlso mTempForeColor = Nothing Then
                    If TypeOf sender Is Windows.Forms.CheckBox OrElse TypeOf sender Is Windows.Forms.RadioButton Then
                        sender.backcolor = mSYBEMEXFormBackColor
                        sender.forecolor = mSYBEMEXFormForeColor
                    ElseIf TypeOf sender Is C1.Win.C1FlexGrid.C1FlexGrid _
                        OrElse TypeOf sender Is C1.Win.C1FlexGrid.C1FlexGrid _
                        OrElse TypeOf sender Is C1.Win.C1TrueDBGrid.C1TrueDBGrid Then
                        'do nothing for now.
                    Else
                        sender.backcolor = SYBEMEXNormalBackColor
                        sender.forecolor = SYBEMEXNormalForeColor
                    End If
                Else
                    ' These are the originals saved by Enter, which are the pre-hover colours if
                    ' the control was hovered when it took focus.
                    sender.backcolor = mTempBackColor
                    sender.forecolor = mTempForeColor
                End If
                ' Only the name is cleared; _tempControl and both saved colours keep their values
                ' until the next Enter overwrites them.
                _tempControlName = ""
            End If
        End If

        If Not _NoCheck Then
            If _focusManagerForm?.ActiveControl IsNot Nothing Then
                If TypeOf _focusManagerForm.ActiveControl Is Windows.Forms.Button Then

                End If
            End If
        End If


        ' FocusOff sees the control after its colours are restored and before LastControl changes,
        ' so handlers can still read the previous LastControl.
        RaiseEvent FocusOff(sender)
        _LastControl = sender
    End Sub


    ''' <summary>
    ''' First releases any other control still holding hover colours, then paints this one if it
    ''' qualifies. Hover painting is skipped for focused controls and for controls showing the enter
    ''' colour, so a focused control keeps its enter colours.
    ''' </summary>
    Private Sub SYBEMEXEvent_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)
        If DebugEvents Then
        End If

        If _tempMouseControl IsNot Nothing Then
            If sender IsNot _tempMouseControl Then
                ' The previous hovered control is restored only if it has lost focus, or whenever
                ' the control now entered is a Button. Otherwise it keeps its current colours, and
                ' the hover slot is released anyway.
                If _tempMouseControl.Focused = False OrElse TypeOf sender Is Windows.Forms.Button Then
                    _tempMouseControl.BackColor = mTempMouseEnterBackColor
                    _tempMouseControl.ForeColor = mTempMouseEnterForeColor
                End If
                _tempMouseControl = Nothing
            End If
        End If

        ' If sender is the control already tracked, _tempMouseControl is still set, so re-entering
        ' the same control changes nothing.
        If Not sender.focused AndAlso _tempMouseControl Is Nothing AndAlso sender.backcolor <> SYBEMEXEnterBackColor Then
            ' Despite its name, the flag also covers Button, so buttons use the second hover pair.
            Dim sendIsCheckOrRadio = TypeOf (sender) Is Windows.Forms.RadioButton OrElse TypeOf (sender) Is Windows.Forms.CheckBox OrElse TypeOf (sender) Is Windows.Forms.Button
            ' Proceeds only when the hover back colour for this kind of control is not Empty. For
            ' example, if SYBEMEXMouseEnterBackColor is never set, text boxes and combos get no hover
            ' effect while check boxes can still get one. The hover colours start Empty, since New
            ' does not set them.
            If Not (sendIsCheckOrRadio And Not mSYBEMEXMouseEnterBackColor2 = Nothing) Then
                ' Reached only when the first test found no usable colour. For a Button with
                ' SYBEMEXMouseEnterBackColor2 Empty, sendIsCheckOrRadio is True, so this test is
                ' Not (False And ...) = True and the method returns even if
                ' SYBEMEXMouseEnterBackColor is set.
                If Not (Not sendIsCheckOrRadio And Not mSYBEMEXMouseEnterBackColor = Nothing) Then Return
            End If
            ' Current colours are saved before repainting, so MouseLeave, a later MouseEnter, or
            ' Enter can put them back.
            mTempMouseEnterBackColor = sender.backcolor
            mTempMouseEnterForeColor = sender.forecolor
            _tempMouseControl = sender
            If sendIsCheckOrRadio Then
                sender.backcolor = mSYBEMEXMouseEnterBackColor2
                ' The checks above guarantee a non-Empty back colour here; the fore colour is
                ' changed only when one has been set.
                If Not mSYBEMEXMouseEnterForeColor2 = Nothing Then sender.forecolor = mSYBEMEXMouseEnterForeColor2
            Else
                sender.backcolor = mSYBEMEXMouseEnterBackColor
                If Not mSYBEMEXMouseEnterForeColor = Nothing Then sender.forecolor = mSYBEMEXMouseEnterForeColor
            End If
        End If
    End Sub


    Private Sub SYBEMEXEvent_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)
        If DebugEvents Then
        End If

        If _tempMouseControl IsNot Nothing Then
            If _tempMouseControl Is sender Then
                ' AndAlso binds tighter than OrElse. The restore therefore runs when the control
                ' is a Button, or when it is unfocused, an enter colour is set, and it is not
                ' showing that colour. A focused TextBox keeps its enter colours when the mouse
                ' leaves, and the hover slot is cleared either way.
                If Not sender.focused AndAlso (SYBEMEXEnterBackColor <> Nothing AndAlso sender.backcolor <> SYBEMEXEnterBackColor) OrElse TypeOf sender Is Windows.Forms.Button Then
                    sender.backcolor = mTempMouseEnterBackColor
                    sender.forecolor = mTempMouseEnterForeColor
                End If
                _tempMouseControl = Nothing
            End If
        End If
    End Sub


    ''' <summary>
    ''' Giving focus to the owning ToolStrip makes the control that had focus raise Leave, so its
    ''' colours are restored and FocusOff fires.
    ''' </summary>
    Private Sub SYBEMEXEvent_TSButtonClick(ByVal sender As Object, ByVal e As EventArgs)
        If DebugEvents Then
        End If
        sender.owner.focus()
    End Sub

    ''' <summary>
    ''' Appends one of this manager's handlers to the named event of a toolstrip button, matching
    ''' the name case-insensitively; names not listed are ignored. Appended handlers run after any
    ''' the button already has.
    ''' </summary>
    Private Sub GetSYBEMEXEvents(ByVal target As Windows.Forms.ToolStripButton, ByVal eventName As String)
        Select Case eventName.ToUpper

            Case "CLICK"
                AddHandler target.Click, AddressOf SYBEMEXEvent_TSButtonClick
            Case "MOUSEDOWN"
                AddHandler target.MouseDown, AddressOf SYBEMEXEvent_MouseDown
            Case "MOUSEUP"
                AddHandler target.MouseUp, AddressOf SYBEMEXEvent_MouseUp
        End Select
    End Sub

    ''' <summary>
    ''' Works like the ToolStripButton overload, but for control events. AddControl uses it for
    ''' Enter, MouseEnter, MouseLeave, MouseDown and MouseUp, so those handlers run after the
    ''' control's existing ones.
    ''' </summary>
    Private Sub GetSYBEMEXEvents(ByVal target As Windows.Forms.Control, ByVal eventName As String)
        Select Case eventName.ToUpper
            Case "LEAVE"
                AddHandler target.Leave, AddressOf SYBEMEXEvent_Leave
            Case "ENTER"
                AddHandler target.Enter, AddressOf SYBEMEXEvent_Enter
            Case "MOUSEENTER"
                AddHandler target.MouseEnter, AddressOf SYBEMEXEvent_MouseEnter
            Case "MOUSELEAVE"
                AddHandler target.MouseLeave, AddressOf SYBEMEXEvent_MouseLeave
            Case "MOUSEDOWN"
                AddHandler target.MouseDown, AddressOf SYBEMEXEvent_MouseDown
            Case "MOUSEUP"
                AddHandler target.MouseUp, AddressOf SYBEMEXEvent_MouseUp
        End Select
    End Sub

    Private Function GetEventHandler(ByVal target As Windows.Forms.ToolStripButton, ByVal eventName As String) As EventHandler
        Dim _list As ComponentModel.EventHandlerList
        Dim _key As Object
        Dim _handler As EventHandler = Nothing
        Dim _mouseHandler As Windows.Forms.MouseEventHandler
        Dim type As Type = GetType(Windows.Forms.Control)
        _key = type.GetField("Event" & eventName, Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        _list = CType(type.GetProperty("Events", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(target, Nothing), System.ComponentModel.EventHandlerList)

        If eventName.ToUpper = "MOUSEUP" OrElse eventName.ToUpper = "MOUSEDOWN" Then
            _mouseHandler = CType(_list(_key), System.Windows.Forms.MouseEventHandler)
        Else
            _handler = CType(_list(_key), System.EventHandler)
        End If
        Return _handler
    End Function

    Private Sub GetSYBEMEXEventsInOrder(ByVal target As Windows.Forms.ToolStripButton, ByVal eventName As String)
        Dim _list As ComponentModel.EventHandlerList = Nothing
        Dim _key As Object
        Dim _handler As EventHandler = Nothing
        Dim _mouseHandler As Windows.Forms.MouseEventHandler = Nothing
        Dim type As Type = GetType(Windows.Forms.ToolStripButton)
        _key = type.GetField("Event" & eventName, Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)

        If eventName.ToUpper = "MOUSEUP" Or eventName.ToUpper = "MOUSEDOWN" Then
            _mouseHandler = CType(_list(_key), System.Windows.Forms.MouseEventHandler)
        Else
            _handler = CType(_list(_key), System.EventHandler)
        End If

        Select Case eventName.ToUpper
            Case "CLICK"
                If DebugEvents = True Then
                    Dim test As Boolean = IsNothing(_handler)
                End If
                RemoveHandler target.Click, _handler
                AddHandler target.Click, AddressOf SYBEMEXEvent_TSButtonClick
                AddHandler target.Click, _handler
            Case "MOUSEENTER"
                RemoveHandler target.MouseEnter, _handler
                AddHandler target.MouseEnter, AddressOf SYBEMEXEvent_MouseEnter
                AddHandler target.MouseEnter, _handler
            Case "MOUSELEAVE"
                RemoveHandler target.MouseLeave, _handler
                AddHandler target.MouseLeave, AddressOf SYBEMEXEvent_MouseLeave
                AddHandler target.MouseLeave, _handler
            Case "MOUSEDOWN"
                RemoveHandler target.MouseDown, _mouseHandler
                AddHandler target.MouseDown, AddressOf SYBEMEXEvent_MouseDown
                AddHandler target.MouseUp, _mouseHandler
            Case "MOUSEUP"
                RemoveHandler target.MouseUp, _mouseHandler
                AddHandler target.MouseUp, AddressOf SYBEMEXEvent_MouseUp
                AddHandler target.MouseUp, _mouseHandler
        End Select
    End Sub

    ''' <summary>
    ''' Reads the control's private Events list by reflection, removes any Leave/Enter/Mouse
    ''' handlers already attached, then attaches this manager's handler followed by the removed
    ''' ones. The manager's handler therefore runs first. eventName must match a private static
    ''' key field of that event on Control ("Event" &amp; eventName, or eventName &amp; "Event" under
    ''' Mono) with exact casing; otherwise GetValue is called on Nothing and throws.
    ''' </summary>
    Private Sub GetSYBEMEXEventsInOrder(ByVal target As Windows.Forms.Control, ByVal eventName As String)
        Dim _list As ComponentModel.EventHandlerList
        Dim _key As Object
        Dim _handler As EventHandler = Nothing
        Dim _mouseHandler As Windows.Forms.MouseEventHandler = Nothing
        Dim type As Type = GetType(Windows.Forms.Control)
        ' .NET Framework names the key field "Event" & eventName, Mono eventName & "Event".
        _key = If(type.GetField("Event" & eventName, Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic), type.GetField(eventName & "Event", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)).GetValue(Nothing)
        _list = CType(type.GetProperty("Events", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(target, Nothing), System.ComponentModel.EventHandlerList)
        ' Mouse events store MouseEventHandler delegates in the list, so they need their own
        ' variable; a cast to EventHandler would fail.
        If eventName.ToUpper = "MOUSEUP" Or eventName.ToUpper = "MOUSEDOWN" Then
            _mouseHandler = CType(_list(_key), System.Windows.Forms.MouseEventHandler)
        Else
            ' When the control has no handler yet, the entry is Nothing. Removing or adding
            ' Nothing below then leaves the event unchanged, so only the manager's handler ends up
            ' attached.
            _handler = CType(_list(_key), System.EventHandler)
        End If

        Select Case eventName.ToUpper
            ' AddControl calls this overload only with "Leave", so the manager restores colours
            ' and raises FocusOff before the control's own Leave handlers run.
            Case "LEAVE"
                RemoveHandler target.Leave, _handler
                AddHandler target.Leave, AddressOf SYBEMEXEvent_Leave
                ' _handler can be a multicast delegate holding several handlers; adding it back in
                ' one step keeps their order relative to each other.
                AddHandler target.Leave, _handler
            Case "ENTER"
                RemoveHandler target.Enter, _handler
                AddHandler target.Enter, AddressOf SYBEMEXEvent_Enter
                AddHandler target.Enter, _handler
            Case "MOUSEENTER"
                RemoveHandler target.MouseEnter, _handler
                AddHandler target.MouseEnter, AddressOf SYBEMEXEvent_MouseEnter
                AddHandler target.MouseEnter, _handler
            Case "MOUSELEAVE"
                RemoveHandler target.MouseLeave, _handler
                AddHandler target.MouseLeave, AddressOf SYBEMEXEvent_MouseLeave
                AddHandler target.MouseLeave, _handler
            Case "MOUSEDOWN"
                RemoveHandler target.MouseDown, _mouseHandler
                AddHandler target.MouseDown, AddressOf SYBEMEXEvent_MouseDown
                AddHandler target.MouseUp, _mouseHandler
            Case "MOUSEUP"
                RemoveHandler target.MouseUp, _mouseHandler
                AddHandler target.MouseUp, AddressOf SYBEMEXEvent_MouseUp
                AddHandler target.MouseUp, _mouseHandler
        End Select
    End Sub


    ''' <summary>
    ''' Only ToolStripButton items are hooked; other item kinds and the items inside drop-downs are
    ''' not visited.
    ''' </summary>
    Private Sub AddToolStrip(ByVal targetStrip As Windows.Forms.ToolStrip, Optional ByVal excludeList As String = "", Optional ByVal noCheckList As String = "", Optional ByVal flags As String = "")
        For Each control As Windows.Forms.ToolStripItem In targetStrip.Items
            If TypeOf control Is Windows.Forms.ToolStripButton Then
                AddControl(control, flags)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Toolstrip buttons get only MouseDown and MouseUp, so releasing the mouse on one clears
    ''' NoCheck; they are never recoloured.
    ''' </summary>
    Private Sub AddControl(ByVal targetControl As Windows.Forms.ToolStripItem, Optional ByVal flags As String = "")
        If TypeOf targetControl Is Windows.Forms.ToolStripButton Then
            GetSYBEMEXEvents(targetControl, "MouseDown")
            GetSYBEMEXEvents(targetControl, "MouseUp")
        End If
    End Sub

    ''' <summary>
    ''' Each type gets its Leave handler placed first, its other handlers appended, and its
    ''' upper-cased Name added to _excludeList. TypeOf also matches subclasses, so a class derived
    ''' from TextBox is hooked, while a RichTextBox, which derives from TextBoxBase, is not.
    ''' </summary>
    Private Sub AddControl(ByVal targetControl As Windows.Forms.Control, Optional ByVal flags As String = "")
        If _exportGridExcelStop Then
        ElseIf _exportGridPdfStop Then
        End If

        If TypeOf targetControl Is Windows.Forms.TextBox Then
            GetSYBEMEXEventsInOrder(targetControl, "Leave")
            GetSYBEMEXEvents(targetControl, "Enter")
            GetSYBEMEXEvents(targetControl, "MouseEnter")
            GetSYBEMEXEvents(targetControl, "MouseLeave")
            _excludeList = _excludeList & targetControl.Name.ToUpper & "~"
        ElseIf TypeOf targetControl Is Windows.Forms.CheckBox Then
            GetSYBEMEXEventsInOrder(targetControl, "Leave")
            GetSYBEMEXEvents(targetControl, "Enter")
            GetSYBEMEXEvents(targetControl, "MouseEnter")
            GetSYBEMEXEvents(targetControl, "MouseLeave")
            _excludeList = _excludeList & targetControl.Name.ToUpper & "~"
        ElseIf TypeOf targetControl Is C1.Win.C1List.C1Combo Then
            GetSYBEMEXEventsInOrder(targetControl, "Leave")
            GetSYBEMEXEvents(targetControl, "Enter")
            GetSYBEMEXEvents(targetControl, "MouseEnter")
            GetSYBEMEXEvents(targetControl, "MouseLeave")
            _excludeList = _excludeList & targetControl.Name.ToUpper & "~"
        ElseIf TypeOf targetControl Is Windows.Forms.ListBox Then
            ' ListBox gets focus colouring but no hover colouring.
            GetSYBEMEXEventsInOrder(targetControl, "Leave")
            GetSYBEMEXEvents(targetControl, "Enter")
            _excludeList = _excludeList & targetControl.Name.ToUpper & "~"
        ElseIf TypeOf targetControl Is Windows.Forms.ListView Then
            ' ListView is only named in _excludeList; it gets no handlers, so its colours never
            ' change.
            _excludeList = _excludeList & targetControl.Name.ToUpper & "~"
        ElseIf TypeOf targetControl Is Windows.Forms.RadioButton Then
            GetSYBEMEXEventsInOrder(targetControl, "Leave")
            GetSYBEMEXEvents(targetControl, "Enter")
            GetSYBEMEXEvents(targetControl, "MouseEnter")
            GetSYBEMEXEvents(targetControl, "MouseLeave")
            _excludeList = _excludeList & targetControl.Name.ToUpper & "~"
        ElseIf TypeOf targetControl Is Windows.Forms.ComboBox Then
            GetSYBEMEXEventsInOrder(targetControl, "Leave")
            GetSYBEMEXEvents(targetControl, "Enter")
            GetSYBEMEXEvents(targetControl, "MouseEnter")
            GetSYBEMEXEvents(targetControl, "MouseLeave")
            _excludeList = _excludeList & targetControl.Name.ToUpper & "~"
        ElseIf TypeOf targetControl Is Windows.Forms.Button Then
            ' Buttons get hover colouring and mouse tracking but no Enter or Leave, so they are
            ' never focus-coloured and never become LastControl.
            GetSYBEMEXEvents(targetControl, "MouseDown")
            GetSYBEMEXEvents(targetControl, "MouseUp")
            GetSYBEMEXEvents(targetControl, "MouseEnter")
            GetSYBEMEXEvents(targetControl, "MouseLeave")
            _excludeList = _excludeList & targetControl.Name.ToUpper & "~"
        ElseIf TypeOf targetControl Is C1.Win.C1FlexGrid.C1FlexGrid _
            OrElse TypeOf targetControl Is C1.Win.C1FlexGrid.C1FlexGrid _
            OrElse TypeOf targetControl Is C1.Win.C1TrueDBGrid.C1TrueDBGrid Then
            ' Grids raise FocusOn and FocusOff and update LastControl, but SYBEMEXEvent_Enter and
            ' SYBEMEXEvent_Leave never recolour them.
            GetSYBEMEXEventsInOrder(targetControl, "Leave")
            GetSYBEMEXEvents(targetControl, "Enter")
        End If
    End Sub


    ''' <summary>
    ''' Set by Leave to the control that just lost focus, for the types whose Leave is hooked. It is
    ''' Nothing until the first such Leave, and callers may overwrite it.
    ''' </summary>
    Private _LastControl As Windows.Forms.Control
    <System.ComponentModel.Description("The last property to receive focus through the focus manager")>
    Public Property LastControl() As Windows.Forms.Control
        Get
            Return _LastControl
        End Get
        Set(ByVal value As Windows.Forms.Control)
            _LastControl = value
        End Set
    End Property

    ''' <summary>
    ''' Private wrapper over _excludeList; nothing outside this class can read it.
    ''' </summary>
    <System.ComponentModel.Description("This is an internal list of controls that are handled by the focus manager")>
    Private Property ExcludeListStr As String
        Get
            Return _excludeList
        End Get
        Set(ByVal value As String)
            _excludeList = value
        End Set
    End Property

    ''' <summary>
    ''' Set by the first Dispose call; later calls skip the clearing.
    ''' </summary>
    Private _disposedValue As Boolean    ' // To detect redundant calls

    ''' <summary>
    ''' Clears only the two tracked control references. Handlers attached by AddForm stay on the
    ''' controls and keep calling this instance.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me._disposedValue Then
            If disposing Then
                If (_tempControl IsNot Nothing) Then _tempControl = Nothing
                If (_tempMouseControl IsNot Nothing) Then _tempMouseControl = Nothing
            End If
        End If
        Me._disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' // Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

End Namespace
