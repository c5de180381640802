' Stand-in for ComponentOne's C1.Win.C1SuperTooltip: tool tips whose HTML text is shown as plain
' text through a WinForms ToolTip.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace C1.Win.C1SuperTooltip

    Public Enum BackgroundGradient
        None = 0
        Gold = 1
        Blue = 2
    End Enum

    Public Class C1SuperTooltip
        Inherits Component

        Private ReadOnly _tip As New ToolTip

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property IsBalloon As Boolean
            Get
                Return _tip.IsBalloon
            End Get
            Set(value As Boolean)
                _tip.IsBalloon = value
            End Set
        End Property

        Public Property AutomaticDelay As Integer
            Get
                Return _tip.AutomaticDelay
            End Get
            Set(value As Integer)
                _tip.AutomaticDelay = value
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _tip.BackColor
            End Get
            Set(value As Color)
                _tip.BackColor = value
            End Set
        End Property

        Public Property RoundedCorners As Boolean
        Public Property MaximumWidth As Integer
        Public Property Opacity As Double = 1.0
        Public Property Font As Font
        Public Property BackgroundGradient As BackgroundGradient
        Public ReadOnly Property Images As New Dictionary(Of String, Image)

        ''' <summary>Sets a control's tip; markup is dropped and line breaks kept.</summary>
        Public Sub SetToolTip(control As Control, text As String)
            Dim plain = Regex.Replace(If(text, ""), "<br\s*/?>|</p>|</tr>|</div>", vbCrLf, RegexOptions.IgnoreCase)
            plain = Regex.Replace(plain, "<[^>]*>", "")
            plain = Net.WebUtility.HtmlDecode(plain).Trim()
            _tip.SetToolTip(control, plain)
        End Sub

        Public Sub RemoveAll()
            _tip.RemoveAll()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
