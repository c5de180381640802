' Sets up the form's four flex grids (column counts, captions, widths, visibility, alignment,
' editing, selection and colour styles) and maps logical column indexes to grid columns for the
' EPS and ECPLPL codes. GridSetup changes only grid layout and styles; the two mapping functions
' only read Globals.SYBEMEXCode. Any exception is passed to E7000 with this module's name and the
' failing method's name. Option Compare Text makes the "=" code comparisons ignore case, so "eps"
' matches "EPS".
Option Compare Text

Imports C1.Win.C1FlexGrid
Imports System.Drawing
Imports System.Drawing.Font

Namespace Dalnoren
Partial Public Class frmExhaust_copy
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub GridSetup()
        Try

            tdbAPartInfo.Rows.DefaultSize = 17
            ' Cols.Count has to be set before the indexed column settings below, or Cols(11) would
            ' be out of range.
            tdbAPartInfo.Cols.Count = 12
            tdbAPartInfo.Cols(0).Caption = "Part"
            tdbAPartInfo.Cols(1).Caption = "Description"
            tdbAPartInfo.Cols(2).Caption = "Qty"
            tdbAPartInfo.Cols(3).Caption = "Free"
            tdbAPartInfo.Cols(4).Caption = "Sell Price"
            tdbAPartInfo.Cols(5).Caption = "Trade Price"
            tdbAPartInfo.Cols(6).Caption = "Cost Price"
            tdbAPartInfo.Cols(7).Caption = "Order Qty"
            tdbAPartInfo.Cols(8).Caption = "Product Information"
            tdbAPartInfo.Cols(10).Caption = "Min"
            tdbAPartInfo.Cols(11).Caption = "Max"

            ' Each width is the TwipIt result for the given number, rounded to a whole number
            ' (ties go to the even value) before it is assigned.
            tdbAPartInfo.Cols(0).Width = Math.Round(TwipIt(1725.165))
            tdbAPartInfo.Cols(1).Width = Math.Round(TwipIt(2055.118))
            tdbAPartInfo.Cols(2).Width = Math.Round(TwipIt(450.1418))
            tdbAPartInfo.Cols(3).Width = Math.Round(TwipIt(450.1418))
            tdbAPartInfo.Cols(4).Width = Math.Round(TwipIt(975.1182))
            tdbAPartInfo.Cols(5).Width = Math.Round(TwipIt(975.1182))
            tdbAPartInfo.Cols(6).Width = Math.Round(TwipIt(975.1182))
            tdbAPartInfo.Cols(7).Width = Math.Round(TwipIt(860))
            tdbAPartInfo.Cols(8).Width = Math.Round(TwipIt(2910.047))
            tdbAPartInfo.Cols(9).Width = Math.Round(TwipIt(74.83465))
            tdbAPartInfo.Cols(10).Width = Math.Round(TwipIt(494.9292))
            tdbAPartInfo.Cols(11).Width = Math.Round(TwipIt(494.9292))

            ' Column 9 has no caption and stays hidden along with Cost Price, Min and Max, so
            ' eight columns are shown.
            tdbAPartInfo.Cols(6).Visible = False
            tdbAPartInfo.Cols(9).Visible = False
            tdbAPartInfo.Cols(10).Visible = False
            tdbAPartInfo.Cols(11).Visible = False

            ' Locks every column and makes it left-aligned first; the lines after the loop then
            ' override single columns, so they must stay after it or the loop would undo them.
            For i = 0 To tdbAPartInfo.Cols.Count - 1
                tdbAPartInfo.Cols(i).TextAlign = TextAlignEnum.LeftCenter
                tdbAPartInfo.Cols(i).TextAlignFixed = TextAlignEnum.LeftCenter
                tdbAPartInfo.Cols(i).AllowEditing = False
                tdbAPartInfo.Cols(i).AllowResizing = False
            Next
            ' Qty is the only column a user can edit; Sell and Trade Price are right-aligned in
            ' both the cells and the header.
            tdbAPartInfo.Cols(2).AllowEditing = True
            tdbAPartInfo.Cols(4).TextAlign = TextAlignEnum.RightCenter
            tdbAPartInfo.Cols(4).TextAlignFixed = TextAlignEnum.RightCenter
            tdbAPartInfo.Cols(5).TextAlign = TextAlignEnum.RightCenter
            tdbAPartInfo.Cols(5).TextAlignFixed = TextAlignEnum.RightCenter

            tdbAPartInfo.SelectionMode = SelectionModeEnum.Row
            tdbAPartInfo.FocusRect = FocusRectEnum.None
            ' In OwnerDraw mode the grid raises OwnerDrawCell for each cell, so how cells finally
            ' look can depend on that handler as well as these styles.
            tdbAPartInfo.DrawMode = DrawModeEnum.OwnerDraw

            ' Selected rows show black on yellow, and unselected rows black on white, with gray
            ' borders in both cases.
            With tdbAPartInfo.Styles.Highlight
                .ForeColor = Color.Black
                .BackColor = Color.Yellow
                .Border.Color = Color.Gray
            End With

            With tdbAPartInfo.Styles.Normal
                .ForeColor = Color.Black
                .BackColor = Color.White
                .Border.Color = Color.Gray
            End With

            With tdbAPartInfo.Styles.Editor
                .BackColor = Color.Yellow
                .ForeColor = Color.Black
            End With

            ' GrdPrtInfo1 has no captions; ExtendLastCol stretches column 3 to fill whatever width
            ' is left in the grid.
            GrdPrtInfo1.Cols.Count = 4
            GrdPrtInfo1.Rows.DefaultSize = 17
            GrdPrtInfo1.Cols(0).Width = Math.Round(TwipIt(1395.213))
            GrdPrtInfo1.Cols(1).Width = Math.Round(TwipIt(1544.882))
            GrdPrtInfo1.Cols(2).Width = Math.Round(TwipIt(1544.882))
            GrdPrtInfo1.Cols(3).Width = Math.Round(TwipIt(1844.787))
            GrdPrtInfo1.Cols(0).TextAlign = TextAlignEnum.LeftCenter
            GrdPrtInfo1.Cols(1).TextAlign = TextAlignEnum.LeftCenter
            GrdPrtInfo1.Cols(2).TextAlign = TextAlignEnum.LeftCenter
            GrdPrtInfo1.Cols(3).TextAlign = TextAlignEnum.LeftCenter
            GrdPrtInfo1.ExtendLastCol = True

            GrdExh.Cols.Count = 9
            GrdExh.Rows.DefaultSize = 17
            GrdExh.Cols(0).Caption = "Part Number"
            GrdExh.Cols(1).Caption = "Product Line"
            GrdExh.Cols(2).Caption = "Supplier"
            GrdExh.Cols(3).Caption = "Price"
            GrdExh.Cols(4).Caption = "Free"
            GrdExh.Cols(5).Caption = "Comp Free"
            GrdExh.Cols(6).Caption = "Qty"
            GrdExh.Cols(7).Caption = "Inc"
            GrdExh.Cols(8).Caption = "ECP Part Number"

            GrdExh.Cols(0).Width = Math.Round(TwipIt(3089.764))
            GrdExh.Cols(1).Width = Math.Round(TwipIt(4334.74))
            GrdExh.Cols(2).Width = Math.Round(TwipIt(2729.764))
            GrdExh.Cols(3).Width = Math.Round(TwipIt(1904.882))
            GrdExh.Cols(4).Width = Math.Round(TwipIt(720.0001))
            GrdExh.Cols(5).Width = Math.Round(TwipIt(1035.213))
            GrdExh.Cols(6).Width = Math.Round(TwipIt(524.9764))
            GrdExh.Cols(7).Width = Math.Round(TwipIt(540.2835))
            GrdExh.Cols(8).Width = Math.Round(TwipIt(1544.882))

            ' Only Part Number, Product Line, Supplier and Qty stay visible; the other five
            ' columns still exist and can hold values.
            GrdExh.Cols(3).Visible = False
            GrdExh.Cols(4).Visible = False
            GrdExh.Cols(5).Visible = False
            GrdExh.Cols(7).Visible = False
            GrdExh.Cols(8).Visible = False
            GrdExh.Styles.Normal.Border.Color = Color.Gray
            For i = 0 To GrdExh.Cols.Count - 1
                GrdExh.Cols(i).TextAlign = TextAlignEnum.LeftCenter
            Next

            ' Editing is switched off for the whole grid. Column 4 gets no width, and
            ' ExtendLastCol sizes it to the remaining space.
            GrdComp.AllowEditing = False
            GrdComp.Rows.DefaultSize = 17
            GrdComp.Cols.Count = 5
            GrdComp.Cols(0).Caption = "Model details"
            GrdComp.Cols(1).Caption = "Years"
            GrdComp.Cols(2).Caption = "Description"
            GrdComp.Cols(3).Caption = "Part"
            GrdComp.Cols(4).Caption = "Supplier"
            GrdComp.Cols(0).Width = Math.Round(TwipIt(3644.788))
            GrdComp.Cols(1).Width = Math.Round(TwipIt(1184.882))
            GrdComp.Cols(2).Width = Math.Round(TwipIt(1874.835))
            GrdComp.Cols(3).Width = Math.Round(TwipIt(2190.047))
            GrdComp.Cols(0).TextAlign = TextAlignEnum.LeftCenter
            GrdComp.Cols(1).TextAlign = TextAlignEnum.LeftCenter
            GrdComp.Cols(2).TextAlign = TextAlignEnum.LeftCenter
            GrdComp.Cols(3).TextAlign = TextAlignEnum.LeftCenter
            GrdComp.Cols(4).TextAlign = TextAlignEnum.LeftCenter
            GrdComp.ExtendLastCol = True
            GrdComp.Styles.Normal.Border.Color = Color.Gray

            GrdExh.FocusRect = FocusRectEnum.None
            GrdExh.SelectionMode = SelectionModeEnum.Row
            GrdComp.FocusRect = FocusRectEnum.None
            GrdComp.SelectionMode = SelectionModeEnum.Row
            ' GrdPrtInfo's empty area is white, while the other grids use the system control
            ' colour.
            tdbAPartInfo.Styles.EmptyArea.BackColor = SystemColors.Control
            GrdPrtInfo.Styles.EmptyArea.BackColor = Color.White
            GrdPrtInfo1.Styles.EmptyArea.BackColor = SystemColors.Control
            GrdExh.Styles.EmptyArea.BackColor = SystemColors.Control

            ' Named styles with the same colours as Highlight and Normal, so a cell given one of
            ' these names looks like a selected or an unselected row.
            With tdbAPartInfo.Styles.Add("Highlighted")
                .ForeColor = Color.Black
                .BackColor = Color.Yellow
                .Border.Color = Color.Gray
            End With
            With tdbAPartInfo.Styles.Add("NotHighlighted")
                .ForeColor = Color.Black
                .BackColor = Color.White
                .Border.Color = Color.Gray
            End With

            ' The empty Then branch keeps the default look for codes starting with "UPART" in any
            ' case; every other code gets bold columns 1 and 3 in GrdPrtInfo and a yellow
            ' GrdPrtInfo1. If SYBEMEXCode is Nothing, ToUpper throws and the error goes to the
            ' Catch.
            If Globals.SYBEMEXCode.ToUpper.StartsWith("UPART") Then
            Else
                GrdPrtInfo.Cols(1).Style = FontBoldStyle
                GrdPrtInfo.Cols(3).Style = FontBoldStyle
                With GrdPrtInfo1.Styles.Normal
                    .ForeColor = Color.Black
                    .BackColor = Color.Yellow
                    .Border.Color = Color.Gray
                End With
            End If

        Catch ex As Exception
            ' A failure stops setup at that step, so the settings made before it stay in place and
            ' the rest are not applied.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


    ''' <summary>
    ''' For EPS and ECPLPL, indexes 4 through 9 are rotated: 4→5, 5→6, 6→7, 7→8, 8→9 and 9→4.
    ''' Indexes below 4 or above 9 pass through unchanged, as do all indexes for other codes. For
    ''' example, index 9 returns 4.
    ''' </summary>
    Private Function GetAPartCol(ByVal index As Integer) As Integer
        ' If an exception occurs, 0 is returned.
        Dim ACol As Integer = 0
        Try
            If Globals.SYBEMEXCode = "EPS" Or Globals.SYBEMEXCode = "ECPLPL" Then
                If index < 4 Or index > 9 Then
                    ACol = index
                Else
                    If index = 9 Then
                        ACol = 4
                    Else
                        ACol = index + 1
                    End If
                End If
            Else
                ACol = index
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
        Return ACol
    End Function


    ''' <summary>
    ''' For EPS and ECPLPL, indexes 0 through 8 are rotated one place: 0→1 … 7→8, and 8 wraps to 0.
    ''' Indexes above 8 are unchanged, and other codes get the index back as it is. A negative index
    ''' -1 also returns 0, the same result as 8.
    ''' </summary>
    Private Function GetExhCol(ByVal index As Integer) As Integer
        Dim ACol As Integer = 0
        Try
            ' Or evaluates both comparisons. Option Compare Text makes both ignore case.
            If Globals.SYBEMEXCode = "EPS" Or Globals.SYBEMEXCode = "ECPLPL" Then
                If index > 8 Then
                    ACol = index
                ElseIf index = 8 Then
                    ACol = 0
                Else
                    ACol = index + 1
                End If
            Else
                ACol = index
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
        Return ACol
    End Function

End Class
End Namespace
