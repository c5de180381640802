' Sets up and resets the form's C1FlexGrid controls and manages their tooltips. Two setup routines
' give the vehicle grid and the vehicle-history grid the same three-column, row-select, read-only
' layout with their own captions and widths. A column lookup maps a value to a parts-grid column
' index. A reset routine empties the parts, alternative-parts and cart data and their grids.
' Mouse-move handlers refresh tooltips, and every routine catches its own exceptions and passes
' them to E7000, tagged with ModuleName plus the method name.
Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Grid"
    ''' <summary>
    ''' Rows.Count of 2 with Rows.Fixed of 1 leaves one header row and one empty data row. Layout is
    ''' suspended while the settings are applied and resumed at the end.
    ''' </summary>
    Private Sub SetGridProperties_tdbVRM()
        Try
            Dim I As Int32
            With Me.tdbVRM
                .SuspendLayout()
                .Cols.Count = 3
                .Cols.Fixed = 0
                .Rows.Count = 2
                .Rows.Fixed = 1
                .Rows.DefaultSize = 20
                .AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
                .ExtendLastCol = True
                .DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
                .ScrollBars = ScrollBars.Both
                .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
                .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None

                ' Every column is first set read-only, fixed-width and left-aligned. The
                ' per-column blocks that follow must come after this loop, or the loop would undo
                ' their centring and resizing.
                For I = 0 To .Cols.Count - 1
                    .Cols(I).AllowEditing = False
                    .Cols(I).AllowResizing = False
                    .Cols(I).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                    .Cols(I).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                Next
                ' Only the Vehicle column is centred. Make and Model switch resizing back on, so
                ' Vehicle stays the only fixed-width column.
                With .Cols(0)
                    .Caption = "Vehicle"
                    .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .Visible = True
                    .Width = 72
                End With
                With .Cols(1)
                    .Caption = "Make"
                    .AllowResizing = True
                    .Visible = True
                    .Width = 107
                End With
                With .Cols(2)
                    .Caption = "Model"
                    .AllowResizing = True
                    .Visible = True
                    .Width = 103
                End With

                ' Copying each caption into Name lets other code find these columns by the names
                ' "Vehicle", "Make" and "Model".
                For I = 0 To tdbVRM.Cols.Count - 1
                    .Cols(I).Name = .Cols(I).Caption
                Next

                With .Styles.Normal
                    .BackColor = SystemColors.Window
                    .ForeColor = SystemColors.WindowText
                    .Border.Color = Color.Gray
                End With
                With .Styles.Highlight
                    .BackColor = Color.Yellow
                    .ForeColor = Color.Black
                End With
                .Styles.EmptyArea.BackColor = SystemColors.Control
                .ResumeLayout()
            End With
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same layout as the vehicle grid, except the history grid starts with header only and has a
    ''' hidden third column.
    ''' </summary>
    Private Sub SetGridProperties_tdbVRMhist()
        Try
            Dim I As Int32
            With tdbVRMhist
                .SuspendLayout()
                .Cols.Count = 3
                .Cols.Fixed = 0
                ' Rows.Count equals Rows.Fixed, so only the header row exists until data is
                ' loaded.
                .Rows.Count = 1 'show no rows.
                .Rows.Fixed = 1
                .Rows.DefaultSize = 20
                .AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Columns
                .ExtendLastCol = True
                .DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
                .ScrollBars = ScrollBars.Both
                .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
                .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None

                For I = 0 To tdbVRMhist.Cols.Count - 1
                    .Cols(I).AllowEditing = False
                    .Cols(I).AllowResizing = False
                    .Cols(I).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                    .Cols(I).TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter
                Next
                With .Cols(0)
                    .Caption = "Product Group"
                    .TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .TextAlignFixed = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter
                    .Visible = True
                    .Width = 130
                End With
                ' Sub Group keeps the non-resizable setting from the loop above.
                With .Cols(1)
                    .Caption = "Sub Group"
                    .Visible = True
                    .Width = 107
                End With
                ' This column is hidden and has an empty caption, so the naming loop gives it an
                ' empty Name.
                With .Cols(2)
                    .Caption = String.Empty
                    .AllowResizing = True
                    .Visible = False
                    .Width = 21
                End With

                For I = 0 To tdbVRMhist.Cols.Count - 1
                    .Cols(I).Name = .Cols(I).Caption
                Next

                With .Styles.Normal
                    .BackColor = SystemColors.Window
                    .ForeColor = SystemColors.WindowText
                    .Border.Color = Color.Gray
                End With
                With .Styles.Highlight
                    .BackColor = Color.Yellow
                    .ForeColor = Color.Black
                End With
                .Styles.EmptyArea.BackColor = SystemColors.Control
                .ResumeLayout()
            End With
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns Index unchanged unless a tdbAPartInfo column's Name matches it. The loop does not
    ''' stop early, so the last match wins. Example: if column 3 is named "7", GetAPartGridCol(7)
    ''' returns 3, and with no match it returns 7. If the comparison throws, E7000 reports it and
    ''' the value found so far is returned.
    ''' </summary>
    Private Function GetAPartGridCol(ByVal Index As Integer) As Integer
        Dim I As Integer
        GetAPartGridCol = Index
        Try
            For I = 0 To tdbAPartInfo.Cols.Count - 1
                If tdbAPartInfo.Cols(I).Name = Index Then
                    GetAPartGridCol = I
                End If
            Next
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex)
        End Try
    End Function

    ''' <summary>
    ''' Resets the product info, alternative-part and cart stores along with their grids. Setting
    ''' Rows.Count to Rows.Fixed removes every data row but keeps the headers.
    ''' </summary>
    Public Sub ClearDataTDBPartsEmpty()
        Try
            'tdbPartInfo--reset
            Globals.ProdInfo.Clear()
            Globals.ProdInfo.ReDim(0, -1, 0, 5)
            With Me.GrdPrtInfo
                .Rows.Count = .Rows.Fixed
            End With
            ' Blanks the browser so it stops showing content for the cleared product.
            WebBrowser1.Navigate("about:blank")

            'tdbAPartInfo--reset
            If ApartGrd IsNot Nothing Then
                ApartGrd.Clear()
                ApartGrd.ReDim(-1, -1, 0, 15)
            End If
            With Me.tdbAPartInfo
                .Rows.Count = .Rows.Fixed
            End With

            'tdbCart--reset
            Globals.CartParts.Clear()
            Globals.CartParts.ReDim(0, -1, 0, 4)
            With tdbCart
                .Rows.Count = .Rows.Fixed
            End With

        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex)
        End Try
    End Sub

    Private Sub tdbParts_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tdbParts.MouseMove
        Try
            ' Over columns 4 and 5 the tooltip is cleared. Every other column gets the shared
            ' tooltip from SetToolTip.
            If tdbParts.MouseCol = 4 Or tdbParts.MouseCol = 5 Then
                ToolTip1.SetToolTip(tdbParts, String.Empty)
            Else
                SetToolTip(sender, ToolTip1)
            End If
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves seven grids, and sender tells SetToolTip which grid the mouse is over.
    ''' </summary>
    Private Sub grid_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
                               Handles tdbVRM.MouseMove, tdbVRMhist.MouseMove, tdbCart.MouseMove, _
                                       tdbAPartInfo.MouseMove, _
                                       GrdPrtInfo.MouseMove, GrdGlass.MouseMove, GrdHistory.MouseMove
        Try
            SetToolTip(sender, ToolTip1)
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodInfo.GetCurrentMethod.Name(), ex)
        End Try
    End Sub

#End Region

End Class
End Namespace
