' Builds a fixed palette of named grid cell styles and exposes each as a public field. A
' C1FlexGrid is created only to own the style collection. The constructor first registers every
' style by name in that grid's Styles, then sets background and text colours on each. Every Line
' style uses black text, and most Highlight styles pair a darker background with white text.
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Public Class TraderCatColours
    Public NormalLine As CellStyle
    Public NormalHighlight As CellStyle
    Public GreenLine As CellStyle
    Public GreenHighlight As CellStyle
    Public RedLine As CellStyle
    Public RedHighlight As CellStyle
    Public YellowLine As CellStyle
    Public YellowHighlight As CellStyle
    Public PurpleLine As CellStyle
    Public PurpleHighlight As CellStyle
    Public BlueLine As CellStyle
    Public BlueHighlight As CellStyle
    Public OrangeLine As CellStyle
    Public GreyLineBold As CellStyle
    Public VRMHighlight As CellStyle
    Public GreyLine As CellStyle
    Public CyanLine As CellStyle
    Public CyanHighlight As CellStyle
    Public DarkGreen As CellStyle
    Public WhiteLine As CellStyle
    Public FPSLine As CellStyle
    Public FPSHighlight As CellStyle
    ''' <summary>
    ''' Supplies the Styles collection that every CellStyle field below is created in, so all of
    ''' them belong to this grid.
    ''' </summary>
    Public tempFlxGrd As New C1FlexGrid
    ''' <summary>
    ''' Declared together in one statement; each of these six gets white text.
    ''' </summary>
    Public Magenta, Grey15, Grey30, Grey50, Teal, Navy As CellStyle
    Public Sub New()
        With tempFlxGrd.Styles
            ' The strings are the keys in tempFlxGrd.Styles and do not always match the field
            ' names: NormalLine is "Normal Line", GreenLine is "Green", WhiteLine is "White Line"
            ' and FPSHighlight is "FPSHandler", so lookups by name must use these strings.
            NormalLine = .Add("Normal Line")
            NormalHighlight = .Add("NormalHighlight")
            GreenLine = .Add("Green")
            GreenHighlight = .Add("GreenHighlight")
            RedLine = .Add("Red")
            RedHighlight = .Add("RedHighlight")
            YellowLine = .Add("Yellow")
            YellowHighlight = .Add("YellowHighlight")
            PurpleLine = .Add("Purple")
            PurpleHighlight = .Add("PurpleHighlight")
            BlueLine = .Add("Blue")
            BlueHighlight = .Add("BlueHighlight")
            OrangeLine = .Add("Orange")
            GreyLineBold = .Add("GreyBold")
            VRMHighlight = .Add("VRMHighlight")
            GreyLine = .Add("Grey")
            CyanLine = .Add("Cyan")
            CyanHighlight = .Add("CyanHighlight")
            DarkGreen = .Add("DarkGreen")
            WhiteLine = .Add("White Line")
            FPSLine = .Add("FPS Line")
            FPSHighlight = .Add("FPSHandler")
            Magenta = .Add("Magenta")
            Grey15 = .Add("Grey15")
            Grey30 = .Add("Grey30")
            Grey50 = .Add("Grey50")
            Teal = .Add("Teal")
            Navy = .Add("Navy")
        End With

        ' Color.FromArgb with three arguments builds an opaque colour from red, green and blue
        ' values.
        With Magenta
            .BackColor = Color.FromArgb(237, 1, 127)
            .ForeColor = Color.White
        End With
        ' Across Grey15, Grey30 and Grey50 the red value falls from 220 to 188 to 147, and the
        ' other channels fall with it.
        With Grey15
            .BackColor = Color.FromArgb(220, 221, 222)
            .ForeColor = Color.White
        End With
        With Grey30
            .BackColor = Color.FromArgb(188, 190, 192)
            .ForeColor = Color.White
        End With
        With Grey50
            .BackColor = Color.FromArgb(147, 149, 152)
            .ForeColor = Color.White
        End With
        With Teal
            .BackColor = Color.FromArgb(24, 146, 129)
            .ForeColor = Color.White
        End With
        With Navy
            .BackColor = Color.FromArgb(11, 40, 54)
            .ForeColor = Color.White
        End With
        ' The base style: white background with black text, the same colours WhiteLine repeats.
        With NormalLine
            .BackColor = Color.White
            .ForeColor = Color.Black
        End With
        With NormalHighlight
            .BackColor = Color.FromArgb(150, 150, 150)
            .ForeColor = Color.White
        End With
        With GreyLine
            .BackColor = Color.FromArgb(217, 217, 217)
            .ForeColor = Color.Black
        End With
        With GreenLine
            .BackColor = Color.FromArgb(182, 215, 168)
            .ForeColor = Color.Black
        End With
        With GreenHighlight
            .BackColor = Color.FromArgb(106, 168, 79)
            .ForeColor = Color.White
        End With
        With RedLine
            .BackColor = Color.FromArgb(234, 153, 153)
            .ForeColor = Color.Black
        End With
        With RedHighlight
            .BackColor = Color.FromArgb(204, 0, 0)
            .ForeColor = Color.White
        End With
        With YellowLine
            .BackColor = Color.FromArgb(255, 245, 0)
            .ForeColor = Color.Black
        End With
        ' The only Highlight style with black text instead of white.
        With YellowHighlight
            .BackColor = Color.FromArgb(255, 220, 0)
            .ForeColor = Color.Black
        End With
        With PurpleLine
            .BackColor = Color.FromArgb(180, 167, 214)
            .ForeColor = Color.Black
        End With
        With PurpleHighlight
            .BackColor = Color.FromArgb(103, 78, 167)
            .ForeColor = Color.White
        End With
        With BlueLine
            .BackColor = Color.FromArgb(159, 197, 232)
            .ForeColor = Color.Black
        End With
        With BlueHighlight
            .BackColor = Color.FromArgb(61, 133, 198)
            .ForeColor = Color.White
        End With
        With OrangeLine
            .BackColor = Color.FromArgb(255, 192, 128)
            .ForeColor = Color.Black
        End With
        ' Same background and text colour as GreyLine; bold text is the only difference.
        With GreyLineBold
            .BackColor = Color.FromArgb(217, 217, 217)
            .ForeColor = Color.Black
            ' Builds the bold font from the style's current font, keeping its family and size and
            ' changing only the style.
            .Font = New Font(.Font, FontStyle.Bold)
        End With
        ' Uses a named colour rather than FromArgb, as do CyanLine and DarkGreen.
        With VRMHighlight
            .BackColor = Color.SteelBlue
            .ForeColor = Color.White
        End With
        With CyanLine
            .BackColor = Color.Cyan
            .ForeColor = Color.Black
        End With
        With CyanHighlight
            .BackColor = Color.FromArgb(0, 155, 255)
            .ForeColor = Color.White
        End With
        With DarkGreen
            .BackColor = Color.DarkGreen
            .ForeColor = Color.White
        End With
        ' Same colours as NormalLine; setting Border.Width to 1 is what sets it apart.
        With WhiteLine
            .BackColor = Color.White
            .ForeColor = Color.Black
            .Border.Width = 1
        End With
        With FPSLine
            .BackColor = Color.FromArgb(0, 204, 179)
            .ForeColor = Color.Black
        End With
        ' Registered under the key "FPSHandler"; pairs with FPSLine, with a darker background and
        ' white text.
        With FPSHighlight
            .BackColor = Color.FromArgb(0, 142, 123)
            .ForeColor = Color.White
        End With
    End Sub
End Class
End Namespace
