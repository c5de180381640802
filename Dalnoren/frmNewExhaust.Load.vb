' Sets up the exhaust parts form when it loads, then handles activation, key presses, closing and
' the Quit button. Load copies three shared arrays into private fields and sets grid fonts,
' highlight styles and owner drawing. It then applies a series of flag- and code-driven layout
' blocks to tdbAPartInfo and other controls; later blocks can override settings made by earlier
' ones, so their order matters. After layout it calls FillGrid and AdjustFilteringComboBoxes.
' Every handler sends any exception to E7000, tagged with ModuleName and the method name.
Option Compare Text
Option Strict Off
Option Explicit On

Imports C1.Win.C1TrueDBGrid
Imports VB = Microsoft.VisualBasic
Imports C1.Win.C1FlexGrid
Namespace Dalnoren
Partial Public Class frmNewExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Set in Load from CreateCopyForArray(TmpGrd); exhPrtGrd and exhResGrd get the same treatment
    ''' from PrtGrd and ResGrd.
    ''' </summary>
    Private exhTmpGrd As XArrayDBObject.XArrayDB
    Private exhResGrd As XArrayDBObject.XArrayDB
    Private exhPrtGrd As XArrayDBObject.XArrayDB

    ''' <summary>
    ''' If any step throws, the catch block reports it and the remaining steps are skipped, so the
    ''' form may show only partly configured.
    ''' </summary>
    Private Sub frmNewExhaust_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Runs before the array copies and before SetupGrids.
            CreateControlarrays()
            Me.exhTmpGrd = CreateCopyForArray(TmpGrd)
            Me.exhPrtGrd = CreateCopyForArray(PrtGrd)
            Me.exhResGrd = CreateCopyForArray(ResGrd)


            CentreMe(Me)
            SetupGrids()

            Dim myrow As Integer

            ' The loop bound is tdbParts' column count, but the same index is also used on
            ' tdbParts2, so tdbParts2 needs at least as many columns or the indexer throws into
            ' the catch block.
            For myrow = 0 To tdbParts.Cols.Count - 1
                tdbParts.Cols(myrow).StyleDisplay.Font = New Font("Segoe UI", 9)
                tdbParts2.Cols(myrow).StyleDisplay.Font = New Font("Segoe UI", 9)
            Next

            Dim exhBase As CellStyleCollection
            Dim exhStyle As CellStyle

            ' reference the table's Styles collection:
            exhBase = tdbParts.Styles

            ' "Highlight1" (yellow) and "Highlight2" (light green) are named styles added to
            ' tdbParts; other code can apply them by name.
            exhStyle = exhBase.Add("Highlight1")
            exhStyle.ForeColor = Color.Black
            exhStyle.BackColor = Color.Yellow
            exhStyle.Border.Color = Color.Gray

            exhStyle = exhBase.Add("Highlight2")
            exhStyle.ForeColor = Color.Black
            exhStyle.BackColor = Color.LightGreen
            exhStyle.Border.Color = Color.Gray

            exhBase.Normal.Border.Color = Color.Gray

            ' Owner draw mode on these three grids allows per-cell drawing when the grids paint.
            GrdExh.DrawMode = DrawModeEnum.OwnerDraw
            tdbAPartInfo.DrawMode = DrawModeEnum.OwnerDraw
            tdbParts.DrawMode = DrawModeEnum.OwnerDraw

            ' FullPrt, Esupp1 and Esupp2 get fresh, empty arrays on each load.
            FullPrt = xArrayCOM.newXArrayDB()
            Esupp1 = xArrayCOM.newXArrayDB()
            Esupp2 = xArrayCOM.newXArrayDB()
            ' Row bounds are -1 to -1 and column bounds are 0 to 14, giving 15 columns.
            ApartGrd.ReDim(-1, -1, 0, 14)


            ' With ApartLink set, UseAPGrid either shows cmdStockMB or hides the whole
            ' tdbAPartInfo grid. Later blocks can still hide cmdStockMB again.
            If ApartLink Then
                If UseAPGrid Then
                    cmdStockMB.Visible = True
                Else
                    tdbAPartInfo.Visible = False
                End If
            End If

            ' Captions come from six field calls on Hdrinfo using "~". Columns 4 to 6 are skipped,
            ' so pieces 5 and 6 go to columns 7 and 8.
            If Trim(Hdrinfo) <> String.Empty Then
                tdbAPartInfo.Cols(0).Caption = field(Hdrinfo, "~", 1)
                tdbAPartInfo.Cols(1).Caption = field(Hdrinfo, "~", 2)
                tdbAPartInfo.Cols(2).Caption = field(Hdrinfo, "~", 3)
                tdbAPartInfo.Cols(3).Caption = field(Hdrinfo, "~", 4)
                tdbAPartInfo.Cols(7).Caption = field(Hdrinfo, "~", 5)
                tdbAPartInfo.Cols(8).Caption = field(Hdrinfo, "~", 6)
            End If

            ' This block overwrites any Hdrinfo captions and sets widths and visibility for
            ' columns 0 to 9. Sec decides whether GrdExh shows column 8 moved to the front or
            ' whether the form is retitled to "Kits".
            If (SYBEMEXCode = "EPS") Or (SYBEMEXCode = "ECPLPL") Then
                cmdFback.Visible = True
                If (Sec = "BOS") Or (Sec = "EJM") Then
                    GrdExh.Cols(8).Visible = True
                    GrdExh.Cols(8).Move(0)
                    GrdExh.Cols(8).Width = TwipIt(1600)
                    GrdExh.Cols(0).Width = TwipIt(1500)
                Else
                    Me.Text = "Kits"
                    Label1.Text = "Kits system number"
                End If

                ' Hidden for these codes even if the ApartLink block made it visible.
                cmdStockMB.Visible = False
                tdbAPartInfo.Cols(0).Caption = "Part Nr"
                tdbAPartInfo.Cols(0).Width = TwipIt(1100)
                tdbAPartInfo.Cols(1).Width = TwipIt(340)
                tdbAPartInfo.Cols(2).Width = TwipIt(1100)
                tdbAPartInfo.Cols(3).Width = TwipIt(2460)
                tdbAPartInfo.Cols(4).Width = TwipIt(790)
                tdbAPartInfo.Cols(5).Width = TwipIt(790)
                tdbAPartInfo.Cols(6).Width = TwipIt(620)
                tdbAPartInfo.Cols(7).Width = TwipIt(1075)
                tdbAPartInfo.Cols(8).Width = TwipIt(500)
                tdbAPartInfo.Cols(9).Width = TwipIt(700)

                tdbAPartInfo.Cols(1).Caption = "Qty"
                tdbAPartInfo.Cols(2).Caption = "Brand"
                tdbAPartInfo.Cols(3).Caption = "Description"
                tdbAPartInfo.Cols(4).Caption = "W/Stock"
                tdbAPartInfo.Cols(5).Caption = "L/Stock"
                tdbAPartInfo.Cols(6).Caption = "W/PO"
                tdbAPartInfo.Cols(7).Caption = "RRP(ex VAT)"
                tdbAPartInfo.Cols(8).Caption = "Net 1"
                tdbAPartInfo.Cols(9).Caption = "B/Stock"
                ' Cols(9) is moved after its caption and width are set. The Visible lines that
                ' follow then use the column indices as they stand after the move.
                tdbAPartInfo.Cols(9).Move(4)
                tdbAPartInfo.Cols(1).Visible = True
                tdbAPartInfo.Cols(2).Visible = True
                tdbAPartInfo.Cols(3).Visible = True
                tdbAPartInfo.Cols(4).Visible = True
                tdbAPartInfo.Cols(5).Visible = True
                tdbAPartInfo.Cols(6).Visible = True
                tdbAPartInfo.Cols(7).Visible = True
                tdbAPartInfo.Cols(8).Visible = True
                tdbAPartInfo.Cols(9).Visible = True
            End If

            ' Five codes are listed here: the two from the block above plus "APLL", "APLL01" and
            ' "ECPL".
            If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or _
            SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                cmdInclude.Text = "Inc/11"
            End If

            ' A non-blank APVer widens column 8 to 1930, replacing the 500 set above, and shows
            ' columns 10 and 11. If column 6 is visible (as it is after the EPS/ECPLPL block), it
            ' is swapped out for column 7.
            If Trim(APVer) <> String.Empty Then
                tdbAPartInfo.Cols(8).Width = TwipIt(1930)
                tdbAPartInfo.Cols(10).Visible = True
                tdbAPartInfo.Cols(11).Visible = True


                If tdbAPartInfo.Cols(6).Visible Then
                    tdbAPartInfo.Cols(6).Visible = False
                    tdbAPartInfo.Cols(7).Visible = True
                End If
            End If


            ' Setting Count to 12 makes sure indices 10 and 11 exist before they are hidden.
            ' Because this block runs last among the tdbAPartInfo layouts, its captions and widths
            ' replace any set by the Hdrinfo, EPS/ECPLPL or APVer blocks.
            If SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                tdbAPartInfo.Cols.Count = 12
                tdbAPartInfo.Cols(0).Caption = "Part Nr"
                tdbAPartInfo.Cols(1).Caption = "Brand"
                tdbAPartInfo.Cols(2).Caption = "Qty"
                tdbAPartInfo.Cols(3).Caption = "Description"
                tdbAPartInfo.Cols(4).Caption = "Nett"
                tdbAPartInfo.Cols(5).Caption = "GM%"
                tdbAPartInfo.Cols(6).Caption = "Surcharge"
                tdbAPartInfo.Cols(7).Caption = "Branch Stock"
                tdbAPartInfo.Cols(8).Caption = "Buddy Stock"
                tdbAPartInfo.Cols(9).Caption = "Sheffield Stock"
                tdbAPartInfo.Cols(10).Caption = String.Empty
                tdbAPartInfo.Cols(11).Caption = String.Empty
                tdbAPartInfo.Cols(0).Width = TwipIt(1200)
                tdbAPartInfo.Cols(1).Width = TwipIt(1200)
                tdbAPartInfo.Cols(2).Width = TwipIt(400)
                tdbAPartInfo.Cols(3).Width = TwipIt(2240)
                tdbAPartInfo.Cols(4).Width = TwipIt(600)
                tdbAPartInfo.Cols(5).Width = TwipIt(600)
                tdbAPartInfo.Cols(6).Width = TwipIt(900)
                tdbAPartInfo.Cols(7).Width = TwipIt(900)
                tdbAPartInfo.Cols(8).Width = TwipIt(900)
                tdbAPartInfo.Cols(9).Width = TwipIt(900)
                tdbAPartInfo.Cols(10).Visible = False
                tdbAPartInfo.Cols(11).Visible = False

                ' Only columns 4 to 8 are centred, both in data cells and in the fixed header
                ' cells.
                tdbAPartInfo.Cols(4).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(4).TextAlignFixed = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(5).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(5).TextAlignFixed = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(6).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(6).TextAlignFixed = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(7).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(7).TextAlignFixed = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(8).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(8).TextAlignFixed = TextAlignEnum.CenterTop
            End If

            If xExSystemSet Then
                GrdPrtInfo.Cols(1).Width = TwipIt(1900)
                GrdPrtInfo.Cols(3).Width = TwipIt(1900)
                GrdPrtInfo.Cols(0).Width = TwipIt(1000)
                GrdPrtInfo.Cols(2).Width = TwipIt(1000)
                GrdPrtInfo.Cols(4).Visible = False
            End If

            Unipartise(Me)
            ' The zoom counter is reset to 1 on each load.
            ZoomCnt = 1
            ' RunDingBro overrides every earlier decision about cmdStockMB.
            If RunDingBro Then
                cmdStockMB.Visible = False
            End If
            ' The grid is filled only after all column layout is final.
            FillGrid()

            AdjustFilteringComboBoxes()

            ' The prefix test matches "APLL", "APLL01" and any other code starting with those four
            ' characters.
            If Microsoft.VisualBasic.Left(SYBEMEXCode, 4) = "APLL" Then
                cmdEmail.Visible = False
            End If

            tdbParts.Focus()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' FormActive makes this setup run once per activation cycle rather than on every focus return.
    ''' The Me.Created check skips activations that arrive before the handle exists.
    ''' </summary>
    Private Sub frmNewExhaust_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If (Not (FormActive)) And Me.Created Then
                Me.ActiveControl = tdbParts
                ' Row 1 is selected only when there is at least one row beyond the fixed header
                ' rows. On an empty grid, focus goes to tdbParts without selecting a row.
                If tdbParts.Rows.Count > tdbParts.Rows.Fixed Then
                    SetRow(tdbParts, 1, True, True)
                End If
                FormActive = True
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub frmNewExhaust_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Suppress starts False. Its value after ProcessKeys decides whether the key press reaches
        ' the focused control.
        Dim Suppress As Boolean
        Try
            ProcessKeys(e.KeyCode, Suppress)
            e.SuppressKeyPress = Suppress
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub frmNewExhaust_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Me.Dispose()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Try
            ' The first Quit press only hides frmImgComp if it is showing. The form closes on a
            ' press when that window is already hidden.
            If frmImgComp.Visible Then
                frmImgComp.Visible = False
            Else
                Me.Close()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
