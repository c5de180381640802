' Sets up four C1FlexGrid controls on the main form: GrdPrtInfo, the cart, the history list and
' the glass list. Each method follows the same order. It suspends layout and sets grid-wide
' sizing. A loop then gives every column read-only, fixed-width defaults, which the per-column
' blocks override. Finally it sets colours and resumes layout. The cart, history and glass grids
' then copy each caption into the column Name, so other code can address their columns by caption
' text. Each method catches its own exceptions and passes them to E7000 with ModuleName joined to
' the method's name.
Namespace Dalnoren
Partial Public Class MainForm

    Inherits System.Windows.Forms.Form

#Region "Grid Methods"
    'GRID METHODS
    Private Sub SetGridProperties_GrdPrtInfo()
        'Grid Properties
        Try
            Dim I As Integer
            With GrdPrtInfo
                ' Suspending layout stops the grid recalculating after every property change
                ' below; ResumeLayout at the end applies them in one pass.
                .SuspendLayout()
                .Tag = String.Empty
                ' Zero fixed rows and columns means there is no header row, so the empty captions
                ' below never show and every row added later is a data row.
                .Cols.Count = 5
                .Cols.Fixed = 0
                .Rows.Count = 0
                .Rows.Fixed = 0
                .Rows.DefaultSize = 17
                ' Grid-wide column resizing is switched on, but each column must also allow it;
                ' here all five columns re-enable it below.
                .AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
                .ExtendLastCol = True
                ' In OwnerDraw mode the grid raises OwnerDrawCell before painting each cell, so a
                ' handler can change how any cell looks.
                .DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
                .ScrollBars = ScrollBars.Both
                ' Cell selection, unlike the row selection of the other grids, lets the user land
                ' on a single cell, such as the editable columns 1 and 3.
                .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
                .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None

                ' Defaults for every column: read-only, not resizable and top-left aligned. The
                ' With blocks that follow must come after this loop, or the loop would undo their
                ' settings.
                For I = 0 To .Cols.Count - 1
                    .Cols(I).AllowEditing = False
                    .Cols(I).AllowResizing = False
                    .Cols(I).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                    .Cols(I).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                Next

                ' Columns 0 and 2 stay read-only and are bold, while columns 1 and 3 turn editing
                ' back on and use the plain font.
                With .Cols(0)
                    .Caption = String.Empty
                    .AllowResizing = True
                    .Visible = True
                    .Width = 93
                    .Style.WordWrap = True
                    ' A new Font is built from the column style's current family and size, so only
                    ' the weight changes to bold.
                    .Style.Font = New Font(.Style.Font.FontFamily, .Style.Font.Size, FontStyle.Bold)
                End With

                With .Cols(1)
                    .Caption = String.Empty
                    .AllowResizing = True
                    .AllowEditing = True
                    .Visible = True
                    .Width = 103
                    .Style.WordWrap = True
                End With

                With .Cols(2)
                    .Caption = String.Empty
                    .AllowResizing = True
                    .Visible = True
                    .Width = 103
                    .Style.WordWrap = True
                    .Style.Font = New Font(.Style.Font.FontFamily, .Style.Font.Size, FontStyle.Bold)
                End With

                With .Cols(3)
                    .Caption = String.Empty
                    .AllowEditing = True
                    .AllowResizing = True
                    .Visible = True
                    .Width = 103
                    .Style.WordWrap = True
                End With

                ' The column is hidden, but it still holds whatever values are put in it and code
                ' can read them.
                With .Cols(4) 'Line Number
                    .Caption = String.Empty
                    .AllowResizing = True
                    .Visible = False
                    .Width = 103
                    .Style.WordWrap = True
                End With

                ' Normal, Highlight and Editor all use a yellow background, so a selected or
                ' edited cell keeps the same background as the rest of the grid.
                With .Styles.Normal
                    .BackColor = Color.Yellow
                    .ForeColor = SystemColors.WindowText
                    .Border.Color = Color.Gray
                End With ' .Styles.Normal

                With .Styles.Highlight
                    .BackColor = Color.Yellow
                    .ForeColor = Color.Black
                End With ' .Styles.Highlight

                With .Styles.Editor
                    .BackColor = Color.Yellow
                    .ForeColor = Color.Black
                End With ' .Styles.Editor

                ' EmptyArea is the space past the last row and column, drawn in the standard
                ' control colour.
                .Styles.EmptyArea.BackColor = SystemColors.Control

                .ResumeLayout()
            End With 'GrdPrtInfo
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try

    End Sub

    Private Sub SetGridProperties_tdbCart()
        'Grid Properties
        Try
            Dim I As Integer
            With tdbCart
                .SuspendLayout()
                .Cols.Count = 5
                .Cols.Fixed = 0
                ' One row that is also the single fixed row: the cart starts with just the caption
                ' header and no data rows.
                .Rows.Count = 1
                .Rows.Fixed = 1
                .Rows.DefaultSize = 17
                .AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
                .ExtendLastCol = True
                .DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
                .ScrollBars = ScrollBars.Both
                ' Row selection highlights the whole row whichever cell is clicked.
                .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
                .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None

                For I = 0 To .Cols.Count - 1
                    .Cols(I).AllowEditing = False
                    .Cols(I).AllowResizing = False
                    ' Defaults are left-centred; Qty, Sell and Inc VAT override both cell and
                    ' header alignment to centred.
                    .Cols(I).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                    .Cols(I).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                Next

                With .Cols(0)
                    .Caption = "Part"
                    .Visible = True 'Part No.
                    .Width = 141
                End With

                With .Cols(1)
                    .Caption = "Description"
                    .Visible = True 'Description
                    .Width = 317
                End With

                With .Cols(2)
                    .Caption = "Qty"

                    .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .Visible = True 'Quantity
                    .Width = 27
                End With

                With .Cols(3)
                    .Caption = "Sell"
                    .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .Visible = True 'Sell Price
                    .Width = 52
                End With

                ' The Inc VAT column is hidden, though its width stays set for when it is shown.
                With .Cols(4)
                    .Caption = "Inc VAT"
                    .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .Visible = False 'Price Including VAT
                    .Width = 47
                End With

                ' Each column Name is copied from its caption only after all captions are set, so
                ' lookups such as Cols("Qty") or Cols("Inc VAT") work. Moving this loop earlier
                ' would leave the names empty, and changing a caption changes its name.
                For I = 0 To .Cols.Count - 1
                    .Cols(I).Name = .Cols(I).Caption
                Next

                With .Styles.Normal
                    .BackColor = System.Drawing.SystemColors.Window
                    .ForeColor = System.Drawing.SystemColors.WindowText
                    .Border.Color = System.Drawing.Color.Gray
                End With ' .Styles.Normal

                With .Styles.Highlight
                    .BackColor = System.Drawing.Color.Yellow
                    .ForeColor = System.Drawing.Color.Black
                End With ' .Styles.Highlight

                ' The editor style has black on yellow, the reverse of the highlight colours, and
                ' applies only while a cell is in edit mode.
                With .Styles.Editor
                    .BackColor = Color.Black
                    .ForeColor = Color.Yellow
                End With ' .Styles.Editor
                .Styles.EmptyArea.BackColor = SystemColors.Control

                .ResumeLayout()
            End With
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub SetGridProperties_GrdHistory()
        Try
            Dim I As Integer
            'Grid Properties
            With GrdHistory
                .SuspendLayout()
                ' Eleven columns with one fixed header row; rows are 21 high, taller than the 17
                ' used by the other grids.
                .Cols.Count = 11
                .Cols.Fixed = 0
                .Rows.Count = 1
                .Rows.Fixed = 1
                .Rows.DefaultSize = 21
                .AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
                ' The last column is not stretched to fill the width, so Cust keeps its own width.
                .ExtendLastCol = False
                .DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
                .ScrollBars = ScrollBars.Both
                .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
                .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None

                For I = 0 To .Cols.Count - 1
                    .Cols(I).AllowEditing = False
                    .Cols(I).AllowResizing = False
                    ' Every history column, header included, is centred; no column overrides this.
                    .Cols(I).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .Cols(I).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                Next

                With .Cols(0)
                    .Caption = "Vehicle"
                    .Visible = True
                    .Width = 72
                End With

                ' Columns 1 to 4 (Make, Model, Engine, Category) are hidden but keep captions,
                ' widths and names.
                With .Cols(1)
                    .Caption = "Make"

                    .Visible = False
                    .Width = 12
                End With

                With .Cols(2)
                    .Caption = "Model"

                    .Visible = False
                    .Width = 94
                End With

                With .Cols(3)
                    .Caption = "Engine"

                    .Visible = False
                    .Width = 46
                End With

                With .Cols(4)
                    .Caption = "Category"

                    .Visible = False
                    .Width = 131
                End With

                With .Cols(5)
                    .Caption = "Sub group"
                    .Visible = True 'Group Description
                    .Width = 142
                End With

                With .Cols(6)
                    .Caption = "Supplier"
                    .Visible = True 'Supplier
                    .Width = 109
                End With

                With .Cols(7)
                    .Caption = "Date"
                    .Visible = True 'Date Sent
                    .Width = 68
                End With

                ' OP re-enables editing and resizing; of the visible columns, only OP does.
                With .Cols(8)
                    .Caption = "OP"
                    .AllowEditing = True
                    .AllowResizing = True
                    .Visible = True 'Operator
                    .Width = 33
                End With

                ' Branch is editable and resizable like OP but is hidden.
                With .Cols(9)
                    .Caption = "Branch"
                    .AllowEditing = True
                    .AllowResizing = True
                    .Visible = False 'Branch
                    .Width = 16
                End With

                ' Cust is visible yet 0 wide, so it takes no space on screen while still holding
                ' data and keeping the name Cust.
                With .Cols(10)
                    .Caption = "Cust"
                    .Visible = True 'Customer No
                    .Width = 0
                End With

                ' Column names come from the captions set above, spaces included, so the sixth
                ' column is addressed as "Sub group".
                For I = 0 To .Cols.Count - 1
                    .Cols(I).Name = .Cols(I).Caption
                Next

                With .Styles.Normal
                    .BackColor = System.Drawing.SystemColors.Window
                    .ForeColor = System.Drawing.SystemColors.WindowText
                    .Border.Color = System.Drawing.Color.Gray
                End With ' .Styles.Normal

                ' No Editor style is set here, so the OP and Branch editors keep the grid's
                ' default editor colours.
                With .Styles.Highlight
                    .BackColor = System.Drawing.Color.Yellow
                    .ForeColor = System.Drawing.Color.Black
                End With ' .Styles.Highlight

                .Styles.EmptyArea.BackColor = SystemColors.Control
                .ResumeLayout()
            End With
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub SetGridProperties_GrdGlass()
        Try
            Dim I As Integer
            'Grid Properties
            With GrdGlass
                .SuspendLayout()
                ' Six columns and one fixed header row; the grid starts with no data rows.
                .Cols.Count = 6
                .Cols.Fixed = 0
                .Rows.Count = 1
                .Rows.Fixed = 1
                .Rows.DefaultSize = 17
                .AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
                .ExtendLastCol = True
                .DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
                .ScrollBars = ScrollBars.Both
                .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
                .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None

                For I = 0 To .Cols.Count - 1
                    .Cols(I).AllowEditing = False
                    .Cols(I).AllowResizing = False
                    ' Left-centred is the default; only the two price columns change their cell
                    ' alignment.
                    .Cols(I).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                    .Cols(I).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                Next

                With .Cols(0)
                    .Caption = "Part"
                    .Visible = True 'Part No.
                    .Width = 81
                End With

                With .Cols(1)
                    .Caption = "Description"
                    .Visible = True 'Description
                    .Width = 137
                End With

                With .Cols(2)
                    .Caption = "Qty"
                    .Visible = True 'Quantity
                    .Width = 30
                End With

                With .Cols(3)
                    .Caption = "Free"
                    .Visible = True
                    .Width = 30
                End With

                ' Only TextAlign is overridden, so price values are right-aligned while their
                ' headers keep the left-centred alignment from the loop.
                With .Cols(4)
                    .Caption = "Sell Price"
                    .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    .Visible = True 'Sell Price
                    .Width = 65
                End With

                ' Cost Price is hidden but still holds data and is reachable by the name "Cost
                ' Price".
                With .Cols(5)
                    .Caption = "Cost Price"
                    .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    .Visible = False 'Cost Price
                    .Width = 65
                End With

                ' Names are copied from captions after they are all set, so other code can refer
                ' to columns such as "Sell Price" by text.
                For I = 0 To .Cols.Count - 1
                    .Cols(I).Name = .Cols(I).Caption
                Next

                With .Styles.Normal
                    .BackColor = System.Drawing.SystemColors.Window
                    .ForeColor = System.Drawing.SystemColors.WindowText
                    .Border.Color = System.Drawing.Color.Gray
                End With ' .Styles.Normal

                With .Styles.Highlight
                    .BackColor = System.Drawing.Color.Yellow
                    .ForeColor = System.Drawing.Color.Black
                End With ' .Styles.Highlight

                .Styles.EmptyArea.BackColor = SystemColors.Control
                .ResumeLayout()
            End With
        Catch ex As Exception
            ' Any exception stops the setup where it happened; settings applied before that point
            ' stay on the grid, and the method name goes to E7000 with ModuleName as a prefix.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
#End Region

End Class
End Namespace
