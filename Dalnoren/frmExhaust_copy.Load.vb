' Sets up the exhaust form when it loads and handles its key presses and closing. Load assigns
' FullPrt, Esupp1 and Esupp2 from xArrayCOM.newXArrayDB. It then shapes the grids and buttons
' through a run of checks on ApartLink, Hdrinfo, SYBEMEXCode, APVer and RunDingBro. These blocks
' write to the same columns and controls, so whichever runs last wins. KeyDown passes each key to
' ProcessKeys, and FormClosed clears ApartGrd before disposing the form. Each handler sends
' exceptions to E7000, tagged with ModuleName and its own method name, instead of letting them
' escape.
Option Compare Text
Option Strict Off
Option Explicit On

Imports XArrayDBObject
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Ribbon

Namespace Dalnoren
Partial Public Class frmExhaust_copy
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub FrmExhaust_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception skips the rest of the setup below, including the ZoomCnt reset. It is
        ' passed to E7000 rather than rethrown, so the form keeps whatever setup had already run.
        Try
            Unipartise(Me)

            GridSetup()
            CentreMe(Me)

            ' FullPrt, Esupp1 and Esupp2 are reassigned on every load, so they do not keep the
            ' objects from an earlier load.
            FullPrt = xArrayCOM.newXArrayDB()
            Esupp1 = xArrayCOM.newXArrayDB()
            Esupp2 = xArrayCOM.newXArrayDB()
            ' cmdStockMB is shown only when ApartLink and UseAPGrid are both set. ApartLink
            ' without UseAPGrid hides tdbAPartInfo instead. The EPS/ECPLPL and RunDingBro blocks
            ' below can hide the button again.
            If ApartLink Then
                If UseAPGrid Then
                    cmdStockMB.Visible = True
                Else
                    Me.tdbAPartInfo.Visible = False
                End If
            End If
            ' Hdrinfo positions 1 to 4 go to columns 0 to 3, but positions 5 and 6 go to columns 7
            ' and 8, so the captions of columns 4 to 6 stay as they were. A blank or all-space
            ' Hdrinfo leaves every caption untouched.
            If Trim(Hdrinfo) <> "" Then
                tdbAPartInfo.Cols(0).Caption = Field(Hdrinfo, "~", 1)
                tdbAPartInfo.Cols(1).Caption = Field(Hdrinfo, "~", 2)
                tdbAPartInfo.Cols(2).Caption = Field(Hdrinfo, "~", 3)

                tdbAPartInfo.Cols(3).Caption = Field(Hdrinfo, "~", 4)
                tdbAPartInfo.Cols(7).Caption = Field(Hdrinfo, "~", 5)
                tdbAPartInfo.Cols(8).Caption = Field(Hdrinfo, "~", 6)

            End If

            ' Runs after the header captions, so for these codes the fixed captions below replace
            ' any taken from Hdrinfo. With Option Compare Text, this and every other SYBEMEXCode test
            ' ignores case.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                Me.cmdFback.Visible = True
                GrdExh.Cols(0).Width = TwipIt(1500)
                GrdExh.Cols(8).Visible = True
                GrdExh.Cols(8).Move(0)
                GrdExh.Cols(8).Width = TwipIt(1600)
                Me.Text = "Kits"
                Me.Label1.Text = "Kits system number"
                Me.cmdStockMB.Visible = False
                ' These captions and widths are set before the APVer block below, which can then
                ' change column 8's width and the visibility of columns 6 and 7.
                tdbAPartInfo.Cols(0).Caption = "Part Nr"
                tdbAPartInfo.Cols(0).Width = TwipIt(1100)
                tdbAPartInfo.Cols(1).Caption = "Qty"
                tdbAPartInfo.Cols(1).Width = TwipIt(340)
                tdbAPartInfo.Cols(2).Caption = "Brand"
                tdbAPartInfo.Cols(2).Width = TwipIt(1100)
                tdbAPartInfo.Cols(3).Caption = "Description"
                tdbAPartInfo.Cols(3).Width = TwipIt(2460)
                tdbAPartInfo.Cols(4).Caption = "W/Stock"
                tdbAPartInfo.Cols(4).Width = TwipIt(790)
                tdbAPartInfo.Cols(5).Caption = "L/Stock"
                tdbAPartInfo.Cols(5).Width = TwipIt(790)
                tdbAPartInfo.Cols(6).Caption = "W/PO"
                tdbAPartInfo.Cols(6).Width = TwipIt(620)
                tdbAPartInfo.Cols(7).Caption = "RRP(ex VAT)"
                tdbAPartInfo.Cols(7).Width = TwipIt(1075)
                tdbAPartInfo.Cols(8).Caption = "Net 1"
                tdbAPartInfo.Cols(8).Width = TwipIt(500)
                tdbAPartInfo.Cols(9).Caption = "B/Stock"
                tdbAPartInfo.Cols(9).Width = TwipIt(700)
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

            ' This test is separate from the kit layout above, so APLL, APLL01 and ECPL get the
            ' Inc/11 caption without the kit columns.
            If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                cmdInclude.Text = "Inc/11"
            End If
            ' Worked case: with APVer set and column 6 visible, as after the kit block, column 6
            ' is hidden and column 7 shown. Column 8 is widened to TwipIt(1930), and columns 10
            ' and 11 are shown. If column 6 is already hidden, columns 6 and 7 keep their current
            ' visibility.
            If Trim(APVer) <> "" Then
                tdbAPartInfo.Cols(8).Width = TwipIt(1930)
                tdbAPartInfo.Cols(10).Visible = True
                tdbAPartInfo.Cols(11).Visible = True
                If tdbAPartInfo.Cols(6).Visible Then
                    tdbAPartInfo.Cols(6).Visible = False
                    tdbAPartInfo.Cols(7).Visible = True
                End If
            End If

            ' This block runs after the APVer block, so for FPST2 and FPST3 it hides columns 10
            ' and 11 and resets column 8's width even when APVer is set. It also switches the grid
            ' to whole-row selection.
            If SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                tdbAPartInfo.Cols(0).Caption = "Part Nr"
                tdbAPartInfo.Cols(0).Visible = True
                tdbAPartInfo.Cols(0).Width = TwipIt(1200)
                tdbAPartInfo.Cols(1).Caption = "Brand"
                tdbAPartInfo.Cols(1).Visible = True
                tdbAPartInfo.Cols(1).Width = TwipIt(1200)
                tdbAPartInfo.Cols(2).Caption = "Qty"
                tdbAPartInfo.Cols(2).Visible = True
                tdbAPartInfo.Cols(2).Width = TwipIt(400)
                tdbAPartInfo.Cols(3).Caption = "Description"
                tdbAPartInfo.Cols(3).Visible = True
                tdbAPartInfo.Cols(3).Width = TwipIt(2240)
                tdbAPartInfo.Cols(4).Caption = "Nett"
                tdbAPartInfo.Cols(4).Visible = True
                tdbAPartInfo.Cols(4).Width = TwipIt(600)
                tdbAPartInfo.Cols(4).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(5).Caption = "GM%"
                tdbAPartInfo.Cols(5).Visible = True
                tdbAPartInfo.Cols(5).Width = TwipIt(600)
                tdbAPartInfo.Cols(5).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(6).Caption = "Surcharge"
                tdbAPartInfo.Cols(6).Visible = True
                tdbAPartInfo.Cols(6).Width = TwipIt(900)
                tdbAPartInfo.Cols(6).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(7).Caption = "Branch Stock"
                tdbAPartInfo.Cols(7).Visible = True
                tdbAPartInfo.Cols(7).Width = TwipIt(900)
                tdbAPartInfo.Cols(7).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(8).Caption = "Buddy Stock"
                tdbAPartInfo.Cols(8).Visible = True
                tdbAPartInfo.Cols(8).Width = TwipIt(900)
                tdbAPartInfo.Cols(8).TextAlign = TextAlignEnum.CenterTop
                tdbAPartInfo.Cols(9).Caption = "Sheffield Stock"
                tdbAPartInfo.Cols(9).Visible = True
                tdbAPartInfo.Cols(9).Width = TwipIt(900)
                tdbAPartInfo.Cols(10).Caption = String.Empty
                tdbAPartInfo.Cols(10).Visible = False
                tdbAPartInfo.Cols(11).Caption = String.Empty
                tdbAPartInfo.Cols(11).Visible = False
                tdbAPartInfo.SelectionMode = SelectionModeEnum.Row
            End If

            ' Left takes at most five characters, so any code starting with UPART in any case
            ' matches, such as "upart7", while a code shorter than five characters never does.
            ' These sizes are plain numbers, not passed through TwipIt like the grid widths.
            If Microsoft.VisualBasic.Left(SYBEMEXCode, 5) = "UPART" Then
                Me.Width = 900
                Me.WebBrowser1.Width = 890
                Me.cmdXref.Visible = True
                Me.GrdPrtInfo.Left = 410
            End If

            ' This check comes last, so RunDingBro hides cmdStockMB even when the ApartLink block
            ' showed it.
            If RunDingBro Then
                Me.cmdStockMB.Visible = False
            End If
            ' ZoomCnt is set back to 1 at the end of every load that completes without an
            ' exception.
            ZoomCnt = 1

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub


    Private Sub FrmExhaust_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Handled starts False, so the key press is suppressed only if ProcessKeys leaves it True.
        Dim Handled As Boolean
        Try
            ProcessKeys(e.KeyCode, Handled)
            e.SuppressKeyPress = Handled
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub


    Private Sub FrmExhaust_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' ApartGrd is cleared before disposing, so that reference does not outlive this form.
            ApartGrd = Nothing
            Me.Dispose()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Me.Dispose()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub


End Class
End Namespace
