' Stand-in for ComponentOne's C1.Win.C1SuperTooltip: tool tips written in HTML, shown through an
' owner-drawn WinForms ToolTip: the images that <img src="key"> names (from Images) side by side,
' then the text without its markup.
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

        Private ReadOnly _tip As New ToolTip With {.OwnerDraw = True}
        Private ReadOnly _tips As New Dictionary(Of Control, String)

        Public Sub New()
            AddHandler _tip.Popup, AddressOf OnPopup
            AddHandler _tip.Draw, AddressOf OnDraw
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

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

        Public Property IsBalloon As Boolean
        Public Property RoundedCorners As Boolean
        Public Property MaximumWidth As Integer
        Public Property Opacity As Double = 1.0
        Public Property Font As Font
        Public Property BackgroundGradient As BackgroundGradient
        Public ReadOnly Property Images As New Dictionary(Of String, Image)

        ''' <summary>Sets a control's tip from its HTML; an empty text removes it.</summary>
        Public Sub SetToolTip(control As Control, text As String)
            If String.IsNullOrEmpty(text) Then
                _tips.Remove(control)
                _tip.SetToolTip(control, "")
                Return
            End If
            _tips(control) = text
            Dim plain = PlainText(text)
            _tip.SetToolTip(control, If(plain = "", " ", plain))
        End Sub

        Public Sub RemoveAll()
            _tips.Clear()
            _tip.RemoveAll()
        End Sub

        Private Shared Function PlainText(html As String) As String
            Dim t = Regex.Replace(html, "<br\s*/?>|</p>|</tr>|</div>", vbCrLf, RegexOptions.IgnoreCase)
            t = Regex.Replace(t, "<[^>]*>", "")
            Return Net.WebUtility.HtmlDecode(t).Trim()
        End Function

        ' The images that the tip's <img src="key"> tags name, in order.
        Private Function TipImages(control As Control) As List(Of Image)
            Dim found As New List(Of Image)
            Dim html As String = Nothing
            If control Is Nothing OrElse Not _tips.TryGetValue(control, html) Then Return found
            For Each m As Match In Regex.Matches(html, "<img[^>]*src\s*=\s*[""']?([^""'\s/>]+)", RegexOptions.IgnoreCase)
                Dim img As Image = Nothing
                If Images.TryGetValue(m.Groups(1).Value, img) Then found.Add(img)
            Next
            Return found
        End Function

        Private Function TipFont() As Font
            Return If(Font, SystemFonts.DefaultFont)
        End Function

        Private Sub OnPopup(sender As Object, e As PopupEventArgs)
            Dim imgs = TipImages(e.AssociatedControl)
            Dim text = PlainText(If(_tips.ContainsKey(e.AssociatedControl), _tips(e.AssociatedControl), ""))
            Dim w = imgs.Sum(Function(i) i.Width + 4), h = If(imgs.Count = 0, 0, imgs.Max(Function(i) i.Height) + 4)
            If text <> "" Then
                Dim ts = TextRenderer.MeasureText(text, TipFont(), New Size(If(MaximumWidth > 0, MaximumWidth, 400), 0), TextFormatFlags.WordBreak)
                w = Math.Max(w, ts.Width + 8)
                h += ts.Height + 6
            End If
            e.ToolTipSize = New Size(Math.Max(w + 4, 8), Math.Max(h + 4, 8))
        End Sub

        Private Sub OnDraw(sender As Object, e As DrawToolTipEventArgs)
            e.DrawBackground()
            e.DrawBorder()
            Dim x = e.Bounds.Left + 4, y = e.Bounds.Top + 4, rowH = 0
            For Each img In TipImages(e.AssociatedControl)
                e.Graphics.DrawImage(img, x, y, img.Width, img.Height)
                x += img.Width + 4
                rowH = Math.Max(rowH, img.Height + 4)
            Next
            Dim text = PlainText(If(_tips.ContainsKey(e.AssociatedControl), _tips(e.AssociatedControl), ""))
            If text <> "" Then TextRenderer.DrawText(e.Graphics, text, TipFont(), New Rectangle(e.Bounds.Left + 4, y + rowH, e.Bounds.Width - 8, e.Bounds.Height - rowH - 6), SystemColors.InfoText, TextFormatFlags.WordBreak)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _tip.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
