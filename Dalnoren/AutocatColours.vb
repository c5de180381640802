' Builds a fixed set of named FlexGrid cell styles and exposes them through public fields for
' other grid code to use. The constructor creates a grid instance, adds every style to that grid's
' Styles collection, and then sets each style's colours. Two styles also get a bold font or a
' border.
Namespace Dalnoren
Public Class AutocatColours
    Public NormalLine As C1.Win.C1FlexGrid.CellStyle
    Public NormalHighlight As C1.Win.C1FlexGrid.CellStyle
    Public GreenLine As C1.Win.C1FlexGrid.CellStyle
    Public GreenHighlight As C1.Win.C1FlexGrid.CellStyle
    Public RedLine As C1.Win.C1FlexGrid.CellStyle
    Public RedHighlight As C1.Win.C1FlexGrid.CellStyle
    Public YellowLine As C1.Win.C1FlexGrid.CellStyle
    Public YellowHighlight As C1.Win.C1FlexGrid.CellStyle
    Public PurpleLine As C1.Win.C1FlexGrid.CellStyle
    Public PurpleHighlight As C1.Win.C1FlexGrid.CellStyle
    Public BlueLine As C1.Win.C1FlexGrid.CellStyle
    Public BlueHighlight As C1.Win.C1FlexGrid.CellStyle
    Public OrangeLine As C1.Win.C1FlexGrid.CellStyle
    Public GreyLineBold As C1.Win.C1FlexGrid.CellStyle
    Public VRMHighlight As C1.Win.C1FlexGrid.CellStyle
    Public GreyLine As C1.Win.C1FlexGrid.CellStyle
    Public CyanLine As C1.Win.C1FlexGrid.CellStyle
    Public CyanHighlight As C1.Win.C1FlexGrid.CellStyle
    Public DarkGreen As C1.Win.C1FlexGrid.CellStyle
    Public WhiteLine As C1.Win.C1FlexGrid.CellStyle
    ''' <summary>
    ''' This grid owns the Styles collection that every CellStyle field comes from. It is never
    ''' displayed here.
    ''' </summary>
    Public tempFlxGrd As C1.Win.C1FlexGrid.C1FlexGrid


    Public Sub New()
        ' The grid has to exist before the With block below, because each style is created through
        ' this grid's Styles.Add.
        tempFlxGrd = New C1.Win.C1FlexGrid.C1FlexGrid
        With tempFlxGrd

            ' Each string passed to Add is the style's name within this grid. Some names differ
            ' from the field names, for example GreenLine is registered as Green, so any lookup by
            ' name must use these strings.
            NormalLine = .Styles.Add("Normal Line")
            NormalHighlight = .Styles.Add("NormalHighlight")
            GreenLine = .Styles.Add("Green")
            GreenHighlight = .Styles.Add("GreenHighlight")
            RedLine = .Styles.Add("Red")
            RedHighlight = .Styles.Add("RedHighlight")
            YellowLine = .Styles.Add("Yellow")
            YellowHighlight = .Styles.Add("YellowHighlight")
            PurpleLine = .Styles.Add("Purple")
            PurpleHighlight = .Styles.Add("PurpleHighlight")
            BlueLine = .Styles.Add("Blue")
            BlueHighlight = .Styles.Add("BlueHighlight")
            OrangeLine = .Styles.Add("Orange")
            GreyLineBold = .Styles.Add("GreyBold")
            VRMHighlight = .Styles.Add("VRMHighlight")
            GreyLine = .Styles.Add("Grey")
            CyanLine = .Styles.Add("Cyan")
            CyanHighlight = .Styles.Add("CyanHighlight")
            DarkGreen = .Styles.Add("DarkGreen")
            WhiteLine = .Styles.Add("White Line")
        End With
        ' Colours are applied only after all styles have been added. Each Line style gets black
        ' text, and most Highlight styles get white text; YellowHighlight is the exception and
        ' keeps black.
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
        ' This uses the same colours as GreyLine, so the two differ only in font.
        With GreyLineBold
            .BackColor = Color.FromArgb(217, 217, 217)
            .ForeColor = Color.Black
            ' A new font is built from the style's current font with its style set to Bold alone,
            ' which drops any italic or underline the base font had.
            .Font = New Font(.Font, FontStyle.Bold)
        End With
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
        ' These colours match NormalLine, so the only difference is the border width of 1.
        With WhiteLine
            .BackColor = Color.White
            .ForeColor = Color.Black
            .Border.Width = 1
        End With
    End Sub
End Class
End Namespace
