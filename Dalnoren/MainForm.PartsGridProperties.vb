' Sets up three C1FlexGrid controls on the main form: the tdbParts list, the tdbAPartInfo grid and
' VRMGrid. Each routine follows the same order. It suspends layout, sets the grid-wide options and
' column count, then applies shared defaults to every column in a loop. Next it overrides caption,
' visibility and width column by column, sets the colour styles, and finally resumes layout. Only
' tdbAPartInfo finds its physical column indices through GetAPartGridCol; the other two use
' literal indices. Any exception is passed to E7000 with the module name and the current method
' name.
Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds tdbParts with 61 columns and a single fixed header row. Columns 0–7 are visible,
    ''' columns 8–14 are hidden but named, and columns 15–60 are hidden and blank, so data rows can
    ''' only appear after this runs.
    ''' </summary>
    Private Sub SetGridProperties_tdbParts()
        Try
            With tdbParts
                Dim lngColumn As Integer

                .SuspendLayout()

                ' The column count has to be set first, because both loops use Cols.Count - 1 as
                ' their bound and the literal indices up to 16 must already exist.
                .Cols.Count = 61
                .Cols.Fixed = 0
                .Rows.Count = 1
                .Rows.Fixed = 1
                .Rows.DefaultSize = 21
                ' Resizing is allowed at grid level, but the loop below turns it off for each
                ' column. As a result, only the hidden columns from 8 onward, which set it back to
                ' True, can be dragged.
                .AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
                .ExtendLastCol = False
                ' With OwnerDraw, the grid raises OwnerDrawCell for its cells so a handler can
                ' paint them.
                .DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
                ' Only a vertical bar is shown and ExtendLastCol is off. The visible widths add up
                ' to 214+66+85+65+18+17+99+59 = 623 pixels, so anything past that shows as the
                ' EmptyArea colour.
                .ScrollBars = System.Windows.Forms.ScrollBars.Vertical
                .ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.AlwaysVisible
                .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
                .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None

                ' These defaults must come before the per-column blocks, which override
                ' AllowResizing for columns 8 and above.
                For lngColumn = 0 To .Cols.Count - 1
                    .Cols(lngColumn).AllowEditing = False
                    .Cols(lngColumn).AllowResizing = False
                    .Cols(lngColumn).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                    .Cols(lngColumn).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftTop
                Next lngColumn

                With .Cols(0)
                    .Caption = "Model details"
                    .Visible = True
                    .Width = 214
                End With

                With .Cols(1)
                    .Caption = "Years"
                    .Visible = True
                    .Width = 66
                End With

                With .Cols(2)
                    .Caption = "Description"
                    .Visible = True
                    .Width = 85
                End With

                With .Cols(3)
                    .Caption = "Part"
                    .Visible = True
                    .Width = 65
                End With

                ' Columns 4 and 5 are narrow and have no caption. After the naming loop their Name
                ' is empty, so code has to reach them by index.
                With .Cols(4)
                    .Caption = String.Empty
                    .Visible = True
                    .Width = 18
                End With

                ' This refers to the same grid as the enclosing With block, so it behaves exactly
                ' like .Cols(5).
                With tdbParts.Cols(5)
                    .Caption = String.Empty
                    .Visible = True
                    .Width = 17
                End With

                With .Cols(6)
                    .Caption = "Supplier"
                    .Visible = True
                    .Width = 99
                End With

                With .Cols(7)
                    .Caption = "Pos"
                    .Visible = True
                    .Width = 59
                End With


                With .Cols(8)
                    .Caption = "Ft"
                    .AllowResizing = True
                    .Visible = False
                    .Width = 17
                End With


                With .Cols(9)
                    .Caption = "Body"
                    .AllowResizing = True
                    .Visible = False
                    .Width = 17
                End With

                With .Cols(10)
                    .Caption = "CC"
                    .AllowResizing = True
                    .Visible = False
                    .Width = 38
                End With

                With .Cols(11)
                    .Caption = "Cyl"
                    .AllowResizing = True
                    .Visible = False
                    .Width = 35
                End With

                With .Cols(12)
                    .Caption = "Cam"
                    .AllowResizing = True
                    .Visible = False
                    .Width = 45
                End With

                With .Cols(13)
                    .Caption = "Valve"
                    .AllowResizing = True
                    .Visible = False
                    .Width = 33
                End With

                With .Cols(14)
                    .Caption = "Drive"
                    .AllowResizing = True
                    .Visible = False
                    .Width = 28
                End With

                ' Applies blank, hidden, 103-pixel defaults to the 46 columns from 15 to 60.
                For lngColumn = 15 To .Cols.Count - 1
                    With .Cols(lngColumn)
                        .Caption = String.Empty
                        .AllowResizing = True
                        .Visible = False
                        .Width = 103
                    End With
                Next lngColumn

                ' These two widths must be set after the loop. Set before it, they would be
                ' overwritten back to 103.
                .Cols(15).Width = 43
                .Cols(16).Width = 43

                ' Copies each caption into Name once every caption is final, so columns can be
                ' looked up by caption text. Columns 0–3 and 6–14 get distinct names. Columns 4, 5
                ' and 15–60 all end up with an empty name.
                For lngColumn = 0 To .Cols.Count - 1
                    .Cols(lngColumn).Name = .Cols(lngColumn).Caption
                Next lngColumn

                With .Styles.Normal
                    .BackColor = SystemColors.Window
                    .ForeColor = SystemColors.WindowText
                    .Border.Color = Color.Gray
                End With

                ' The selected row is drawn in ControlDark with Window-coloured text.
                With .Styles.Highlight
                    .BackColor = SystemColors.ControlDark
                    .ForeColor = SystemColors.Window
                End With

                With .Styles.Editor
                    .BackColor = SystemColors.ControlDark
                    .ForeColor = SystemColors.WindowText
                End With

                .Styles.EmptyArea.BackColor = SystemColors.Control

                .ResumeLayout()
            End With

        Catch ex As Exception
            ' The first argument joins ModuleName with this method's name, so the error record
            ' shows which grid setup failed.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


    ''' <summary>
    ''' Builds tdbAPartInfo with 13 columns, one header row and 17-pixel rows. ExtendLastCol
    ''' stretches the last column to fill the width, and both scroll bars are allowed because this
    ''' grid can be wider than its control.
    ''' </summary>
    Private Sub SetGridProperties_tdbAPartInfo()
        Try
            With tdbAPartInfo
                Dim lngColumn As Integer

                .SuspendLayout()

                .Cols.Count = 13
                .Cols.Fixed = 0
                .Rows.Count = 1
                .Rows.Fixed = 1
                .Rows.DefaultSize = 17
                .AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
                .ExtendLastCol = True
                .DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
                .ScrollBars = System.Windows.Forms.ScrollBars.Both
                .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
                .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None

                For lngColumn = 0 To .Cols.Count - 1
                    .Cols(lngColumn).AllowEditing = False
                    .Cols(lngColumn).AllowResizing = False
                    .Cols(lngColumn).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                    .Cols(lngColumn).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                Next lngColumn

                ' GetAPartGridCol converts each APartsCols member to a physical index, so it alone
                ' decides the column order. The 13 blocks below match the 13 columns. An index
                ' outside 0–12 would throw here, drop into the Catch, and leave every later column
                ' unset.
                With .Cols(GetAPartGridCol(APartsCols.Part))
                    .Caption = "Part"
                    .Visible = True
                    .Width = 110
                End With

                With .Cols(GetAPartGridCol(APartsCols.Description))
                    .Caption = "Description"
                    .Visible = True
                    .Width = 131
                End With

                ' Qty is the only column whose editing is switched back on after the loop disabled
                ' it for every column, so it is the only cell a user can type into.
                With .Cols(GetAPartGridCol(APartsCols.Qty))
                    .Caption = "Qty"
                    .AllowEditing = True
                    .Visible = True
                    .Width = 24
                End With

                With .Cols(GetAPartGridCol(APartsCols.Free))
                    .Caption = "Free"
                    .Visible = True
                    .Width = 27
                End With

                ' The price columns are right-aligned in both the data and header cells so the
                ' figures and their captions line up.
                With .Cols(GetAPartGridCol(APartsCols.SellPrice))
                    .Caption = "Sell Price"
                    .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    .TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    .Visible = True
                    .Width = 65
                End With

                With .Cols(GetAPartGridCol(APartsCols.TradePrice))
                    .Caption = "Trade Price"
                    .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    .TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    .Visible = True
                    .Width = 62
                End With

                ' Cost Price is set up with a width but hidden, like Min, Max, Comp and the blank
                ' FreeField column further down.
                With .Cols(GetAPartGridCol(APartsCols.CostPrice))
                    .Caption = "Cost Price"
                    .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    .TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter
                    .Visible = False
                    .Width = 65
                End With

                With .Cols(GetAPartGridCol(APartsCols.OrderQty))
                    .Caption = "Order Qty"
                    .Visible = True
                    .Width = 53
                End With

                ' Word wrap is set on this column's own style. Wrapped lines only show when the
                ' row is taller than the 17-pixel default.
                With .Cols(GetAPartGridCol(APartsCols.ProductInfo))
                    .Caption = "Product Information"
                    .AllowResizing = True
                    .Visible = True
                    .Width = 116
                    .Style.WordWrap = True
                End With


                With .Cols(GetAPartGridCol(APartsCols.Minimum))
                    .Caption = "Min"
                    .AllowResizing = True
                    .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .Visible = False
                    .Width = 25
                End With

                With .Cols(GetAPartGridCol(APartsCols.Maximum))
                    .Caption = "Max"
                    .AllowResizing = True
                    .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .Visible = False
                    .Width = 28
                End With

                With .Cols(GetAPartGridCol(APartsCols.Complete))
                    .Caption = "Comp"
                    .Visible = False
                    .Width = 33
                End With

                With .Cols(GetAPartGridCol(APartsCols.FreeField))
                    .Caption = String.Empty
                    .AllowResizing = True
                    .Visible = False
                    .Width = 103
                End With

                With .Styles.Normal
                    .BackColor = SystemColors.Window
                    .ForeColor = SystemColors.WindowText
                    .Border.Color = Color.Gray
                End With
                ' A yellow highlight and a black-and-yellow editor set this grid apart from
                ' tdbParts, which uses system colours for both.
                With .Styles.Highlight
                    .BackColor = Color.Yellow
                    .ForeColor = Color.Black
                End With
                With .Styles.Editor
                    .BackColor = Color.Black
                    .ForeColor = Color.Yellow
                End With
                .Styles.EmptyArea.BackColor = SystemColors.Control

                .ResumeLayout()
            End With

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


    ''' <summary>
    ''' Sets up VRMGrid as a three-column list with no rows and no scroll bars. Only column 0, 92
    ''' pixels wide, is visible.
    ''' </summary>
    Private Sub SetGridProperties_VRMGrid()
        Try
            With VRMGrid
                Dim lngColumn As Integer

                .SuspendLayout()

                .Cols.Count = 3
                .Cols.Fixed = 0
                ' With no fixed row there is no header, so the empty captions below never show.
                ' All rows have to be added after this.
                .Rows.Count = 0
                .Rows.Fixed = 0
                .Rows.DefaultSize = 17
                .AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
                .ExtendLastCol = True
                .ScrollBars = System.Windows.Forms.ScrollBars.None
                .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
                .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
                ' With HighLight set to Never, selection is not painted. The Highlight style set
                ' further down only matters if this setting is changed.
                .HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never

                For lngColumn = 0 To .Cols.Count - 1
                    .Cols(lngColumn).AllowEditing = False
                    .Cols(lngColumn).AllowResizing = False
                    .Cols(lngColumn).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                    .Cols(lngColumn).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                Next lngColumn

                With .Cols(0)
                    .Caption = String.Empty
                    .Visible = True
                    .Width = 92
                End With

                With .Cols(1)
                    .Caption = String.Empty
                    .Visible = False
                    .Width = 103
                End With

                With .Cols(2)
                    .Caption = String.Empty
                    .Visible = False
                    .Width = 103
                End With

                With .Styles.Normal
                    .BackColor = SystemColors.Window
                    .ForeColor = SystemColors.WindowText
                    .Border.Color = Color.Gray
                End With

                With .Styles.Highlight
                    .BackColor = SystemColors.WindowText
                    .ForeColor = SystemColors.Window
                End With

                .Styles.EmptyArea.BackColor = SystemColors.Control

                .ResumeLayout()
            End With

        Catch ex As Exception
            ' Errors are reported the same way as in the other two setup routines, labelled with
            ' this method's name.
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
