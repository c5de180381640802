Option Compare Text

Imports Autocat.Globals

Namespace Dalnoren
Public Class SYBEMEXCombo
    Inherits ComboBox
    Private Const ModuleName As String = "SYBEMEXCombo/"

    ''' <summary>
    ''' These keep the last value requested through the shadowed setters. They start from the base
    ''' values at construction.
    ''' </summary>
    Private _LocalVisible As Boolean = MyBase.Visible
    Private _LocalEnabled As Boolean = MyBase.Enabled


    ''' <summary>
    ''' "¨" marks that no baseline text is saved. DoneCheck is False until a baseline matching Text
    ''' is stored.
    ''' </summary>
    Private mSaveText As String = "¨"
    Private WM_PAINT As Integer = &HF
    Private WM_MOUSEMOVE As Integer = &H200
    Private WM_MOUSEHOVER As Integer = &H2A1
    Private design As Boolean = (ComponentModel.LicenseManager.UsageMode = ComponentModel.LicenseUsageMode.Designtime)
    Private Const WM_SETFOCUS As Integer = 7
    Private Const WM_KILLFOCUS As Integer = 8
    Private bnds As Rectangle

    Public Sub New()
        MyBase.Text = ""
        mSaveText = "¨"
    End Sub

    <ComponentModel.DefaultValue("")> Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal Value As String)
            ' Once the control exists at run time, text assigned while it is not focused becomes
            ' the new baseline. Text assigned while focused counts as an edit.
            If Not design And Me.Created Then
                ' Without trying the not designed check before created it is not guranteed
                '   That we will be allowed to access created control => exception
                ' So we simple block assigning the text before the control gets focus
                ' Which means after a load
                If Not Focused Then
                    mSaveText = Value
                End If
            ElseIf Not (Value = MyBase.Text) Then
                ' Before creation or in the designer, the baseline follows only if it still
                ' matched the old text, so a pending change is kept.
                If mSaveText = MyBase.Text Then
                    mSaveText = Value
                End If
            End If
            MyBase.Text = Value
        End Set
    End Property

    <ComponentModel.DefaultValue(False)> Public Property DoneCheck() As Boolean
        Get
            ' Option Compare Text makes this comparison case-insensitive, so a change in case
            ' alone does not count as an edit.
            Return (Text = mSaveText)
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                mSaveText = Text
            Else
                mSaveText = "¨"
            End If
        End Set
    End Property

    Public Sub RestoreText()
        Text = Field(mSaveText, "¨", 1)
    End Sub

    ''' <summary>
    ''' The list is always emptied first. sItems is split on sDelimeter, "~" by default, and one
    ''' item is added per field.
    ''' </summary>
    Public Sub AddList(ByVal sItems As String, Optional ByVal sDelimeter As String = "~", Optional ByVal bSetTag As Boolean = False)
        Try
            ' Clear Existing items of the combobox all always
            Items.Clear()
            For iReps As Integer = 1 To DCount(sItems, sDelimeter)
                Items.Add(Field(sItems, sDelimeter, iReps))
            Next iReps
            If bSetTag Then ClearTaggedCboSelection() ' Make sure combo flagged as unselected!
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


    Public Sub SelectItem(ByVal sFind As String, Optional ByVal exactMatch As Boolean = False, _
                           Optional ByVal bSetTag As Boolean = False, _
                           Optional ByVal bOverrideList As Boolean = False)
        Try
            ' With neither tagging nor an override, a failed search leaves nothing selected and
            ' the method stops there.
            Dim setBlank As Boolean = (Not bSetTag AndAlso Not bOverrideList)
            Dim bMatchDone As Boolean = False
            If exactMatch Then
                For iReps As Integer = 0 To Me.Items.Count - 1
                    If StrComp(CStr(Me.Items(iReps)), sFind, CompareMethod.Text) = 0 Then
                        Me.SelectedIndex = iReps
                        bMatchDone = True
                        Exit For
                    End If
                Next iReps
            Else
                For iReps As Integer = 0 To Me.Items.Count - 1
                    ' A loose match compares sFind with Field(item, "-", 1) trimmed, not with the
                    ' whole item text.
                    If StrComp(Field(CStr(Me.Items(iReps)), "-", 1).Trim, sFind, CompareMethod.Text) = 0 Then
                        Me.SelectedIndex = iReps
                        bMatchDone = True
                        Exit For
                    End If
                Next iReps
            End If
            If setBlank Then
                If Not bMatchDone Then Me.SelectedIndex = -1 ' Make sure blank
                Exit Sub
            End If
            If Not bMatchDone Then
                Select Case Me.DropDownStyle
                    Case ComboBoxStyle.Simple, ComboBoxStyle.DropDownList
                        If bOverrideList Then Me.Text = sFind
                    Case Else
                End Select
            End If
            If bSetTag Then
                Select Case Me.DropDownStyle
                    Case ComboBoxStyle.Simple, ComboBoxStyle.DropDownList
                        Me.Tag = Me.Text
                    Case Else
                        ' For the editable DropDown style, only a real selection is tagged. Text
                        ' typed freely leaves Tag empty.
                        If Me.SelectedIndex >= 0 Then
                            Me.Tag = Me.Text
                        Else
                            Me.Tag = ""
                        End If
                End Select
            End If
        Catch ex As Exception
            Call E7000(ModuleName & "electItem", ex, "", False)
        End Try
    End Sub


    Public Sub SelectTaggedCboByIndex(ByVal iIndex As Integer)
        ' An out-of-range index, such as -1 from an empty search, clears the selection instead of
        ' throwing.
        If iIndex < 0 OrElse iIndex >= Me.Items.Count Then
            ClearTaggedCboSelection()
        Else
            Me.SelectedIndex = iIndex
            Me.Tag = Me.Text
        End If
    End Sub

    Public Sub ClearTaggedCboSelection()
        ' DropDownList text can only come from an item, so its selection is cleared by index. The
        ' other styles clear Text directly.
        Select Case Me.DropDownStyle
            Case ComboBoxStyle.DropDownList
                Me.SelectedIndex = -1
                Me.Tag = ""
            Case Else
                Me.Text = ""
                Me.Tag = ""
        End Select
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The border is drawn after base processing so the default painting does not cover it.
        MyBase.WndProc(m) 'needed so anchored child controls move properly
        If (Me.FlatStyle = FlatStyle.Flat Or Me.FlatStyle = FlatStyle.Popup) Then
            Select Case m.Msg
                Case WM_PAINT, WM_SETFOCUS, WM_KILLFOCUS, WM_MOUSEMOVE, WM_MOUSEHOVER
                    Call PaintControlBorder()
            End Select
        End If
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub PaintControlBorder()
        Using g As System.Drawing.Graphics = Graphics.FromHwnd(Me.Handle)
            Using p As System.Drawing.Pen = New Pen(SystemColors.ControlDark, 1.0F)
                g.DrawRectangle(p, bnds)
            End Using
        End Using
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub SYBEMEXCombo_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Width-1 and Height-1 keep the 1-pixel outline inside the control. A 120x21 combo gets a
        ' rectangle 0,0,119,20, because DrawRectangle covers width+1 by height+1 pixels.
        bnds = New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
    End Sub

    ''' <summary>
    ''' Shadows applies only when the control is used as SYBEMEXCombo. Setting Visible through a
    ''' Control reference skips _LocalVisible.
    ''' </summary>
    Public Shadows Property Visible As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(value As Boolean)
            _LocalVisible = value
            MyBase.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' This can be True while Visible is False, for example when a parent container is hidden.
    ''' </summary>
    Public ReadOnly Property LocalVisible As Boolean
        Get
            Return _LocalVisible
        End Get
    End Property

    ''' <summary>
    ''' Shadows applies only when the control is used as SYBEMEXCombo. Setting Enabled through a
    ''' Control reference skips _LocalEnabled.
    ''' </summary>
    Public Shadows Property Enabled As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(value As Boolean)
            _LocalEnabled = value
            MyBase.Enabled = value
        End Set
    End Property

    Public ReadOnly Property LocalEnabled As Boolean
        Get
            Return _LocalEnabled
        End Get
    End Property

End Class
End Namespace
