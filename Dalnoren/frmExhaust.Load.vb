' Sets up the exhaust parts form when it loads, adjusts its grids for the active SYBEMEXCode,
' forwards key presses to ProcessKeys and saves user settings on close. In the load handler, later
' steps override earlier ones: captions from Hdrinfo are set first, then the code-specific
' branches overwrite them, and the APVer and FPST blocks change columns already set. Each handler
' passes any exception to E7000 with the module and method name, so a failure mid-load skips every
' later step. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text
Imports System.ComponentModel
Imports C1.Win.C1Ribbon
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic
Imports XArrayDBObject
Imports System.Drawing.Printing
Imports System.Reflection

Namespace Dalnoren
Partial Public Class frmExhaust
    Inherits C1RibbonForm
    ''' <summary>
    ''' Reset to 1 on each load, before the saved user settings are read.
    ''' </summary>
    Private ZoomCnt%

    Private Sub FrmExhaust_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Fman = New SYBEMEXFocusManager    ' Set Focus Manager
            Fman.AddForm(Me, "", "", "")

            ' Any code starting with APLL, such as "APLL" or "APLL01", gets both info grids in
            ' pale yellow (RGB 255,250,205) with 1-pixel flat black borders.
            If Microsoft.VisualBasic.Left$(SYBEMEXCode, 4) = "APLL" Then
                GrdPrtInfo.Styles.Normal.BackColor = Color.FromArgb(255, 250, 205)
                GrdPrtInfo1.Styles.Normal.BackColor = Color.FromArgb(255, 250, 205)
                GrdPrtInfo.Styles.Normal.Border.Width = 1
                GrdPrtInfo.Styles.Normal.Border.Color = Color.Black
                GrdPrtInfo.Styles.Normal.Border.Style = BorderStyleEnum.Flat
                GrdPrtInfo1.Styles.Normal.Border.Width = 1
                GrdPrtInfo1.Styles.Normal.Border.Color = Color.Black
                GrdPrtInfo1.Styles.Normal.Border.Style = BorderStyleEnum.Flat
            End If
            ' The stock button can be hidden here, in the EPS/ECPLPL branch or by RunValleRix, and
            ' nothing in this handler shows it again.
            If ApartLink = False Then cmdStockMB.Visible = False
            ' Adds a style named "B" to GrdPrtInfo that keeps the font's name and size but makes
            ' it bold.
            FontBoldStyle = GrdPrtInfo.Styles.Add("B")
            FontBoldStyle.Font = New Font(FontBoldStyle.Font.Name, FontBoldStyle.Font.Size, FontStyle.Bold)

            Panel2.SendToBack()
            Panel2.Visible = False
            Unipartise(Me)
            ' Every column change below runs after GridSetup, so it takes effect on top of
            ' whatever GridSetup set.
            GridSetup()
            CentreMe(Me)
            ' Three new, empty XArrayDB holders are created on every load.
            FullPrt = xArrayCOM.newXArrayDB
            Esupp1 = xArrayCOM.newXArrayDB
            Esupp2 = xArrayCOM.newXArrayDB

            ' Hdrinfo is split on "~": fields 1 to 4 caption columns 0 to 3, and fields 5 and 6
            ' caption columns 7 and 8. For "A~B~C~D~E~F", column 7 gets "E" and column 8 gets "F".
            ' Columns 4 to 6 keep their captions, and a blank value leaves every caption alone.
            If Trim$(Hdrinfo) <> String.Empty Then
                tdbAPartInfo.Cols(0).Caption = Field(Hdrinfo, "~", 1)
                tdbAPartInfo.Cols(1).Caption = Field(Hdrinfo, "~", 2)
                tdbAPartInfo.Cols(2).Caption = Field(Hdrinfo, "~", 3)
                tdbAPartInfo.Cols(3).Caption = Field(Hdrinfo, "~", 4)
                tdbAPartInfo.Cols(7).Caption = Field(Hdrinfo, "~", 5)
                tdbAPartInfo.Cols(8).Caption = Field(Hdrinfo, "~", 6)
            End If

            ' Exact codes only, so "ECPL" does not take this branch.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then

                'Exhaust diagram Kits select screen 
                cmdFback.Visible = True
                GrdExh.Cols(0).Width = TwipIt(1500)
                GrdExh.Cols(8).Visible = True
                ' After the move, the column that was at index 8 sits at index 0 and the columns
                ' before it shift right by one.
                GrdExh.Cols(8).Move(0)
                GrdExh.Cols(8).Width = TwipIt(1600)
                Me.Text = "Kits"
                Label1.Text = "Kits system number"

                'Remove stock column from grid 
                cmdStockMB.Visible = False
                'setup headings, widths, visibility 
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

                'Changed from Net & VAT to Buddy Stock & VAT
                tdbAPartInfo.Cols(9).Caption = "B/Stock"
                tdbAPartInfo.Cols(9).Width = TwipIt(700)
                ' After this move the order is Part Nr, Qty, Brand, Description, B/Stock, W/Stock,
                ' L/Stock, W/PO, RRP(ex VAT), Net 1. The visibility lines that follow use these
                ' new positions.
                tdbAPartInfo.Cols(9).Move(4)


                Me.tdbAPartInfo.Cols(1).Visible = True
                Me.tdbAPartInfo.Cols(2).Visible = True
                Me.tdbAPartInfo.Cols(3).Visible = True
                Me.tdbAPartInfo.Cols(4).Visible = True
                Me.tdbAPartInfo.Cols(5).Visible = True
                Me.tdbAPartInfo.Cols(6).Visible = True
                Me.tdbAPartInfo.Cols(7).Visible = True
                Me.tdbAPartInfo.Cols(8).Visible = True
                Me.tdbAPartInfo.Cols(9).Visible = True
            End If

            If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                cmdInclude.Text = "Inc/11"
            End If
            ' Any non-blank APVer widens column 8 and shows columns 10 and 11. If column 6 is
            ' showing, column 7 is shown in its place. Indices refer to positions after any
            ' earlier Move.
            If Trim$(APVer) <> String.Empty Then
                tdbAPartInfo.Cols(8).Width = TwipIt(1930)
                tdbAPartInfo.Cols(10).Visible = True    ' kit no qty
                tdbAPartInfo.Cols(11).Visible = True    ' kit partno
                If tdbAPartInfo.Cols(6).Visible = True Then
                    tdbAPartInfo.Cols(6).Visible = False
                    tdbAPartInfo.Cols(7).Visible = True
                End If
            End If

            ' These codes set captions, widths and visibility for columns 0 to 9 themselves. They
            ' also hide columns 10 and 11, which overrides the APVer block above.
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
                tdbAPartInfo.Cols(4).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterTop

                tdbAPartInfo.Cols(5).Caption = "GM%"
                tdbAPartInfo.Cols(5).Visible = True
                tdbAPartInfo.Cols(5).Width = TwipIt(600)
                tdbAPartInfo.Cols(5).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterTop

                tdbAPartInfo.Cols(6).Caption = "Surcharge"
                tdbAPartInfo.Cols(6).Visible = True
                tdbAPartInfo.Cols(6).Width = TwipIt(900)
                tdbAPartInfo.Cols(6).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterTop

                tdbAPartInfo.Cols(7).Caption = "Branch Stock"
                tdbAPartInfo.Cols(7).Visible = True
                tdbAPartInfo.Cols(7).Width = TwipIt(900)
                tdbAPartInfo.Cols(7).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterTop

                tdbAPartInfo.Cols(8).Caption = "Buddy Stock"
                tdbAPartInfo.Cols(8).Visible = True
                tdbAPartInfo.Cols(8).Width = TwipIt(900)
                tdbAPartInfo.Cols(8).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterTop

                tdbAPartInfo.Cols(9).Caption = "Sheffield Stock"
                tdbAPartInfo.Cols(9).Visible = True
                tdbAPartInfo.Cols(9).Width = TwipIt(900)

                tdbAPartInfo.Cols(10).Caption = String.Empty
                tdbAPartInfo.Cols(10).Visible = False
                tdbAPartInfo.Cols(11).Caption = String.Empty
                tdbAPartInfo.Cols(11).Visible = False
                tdbAPartInfo.SelectionMode = SelectionModeEnum.Row
            End If
            If RunValleRix = True Then cmdStockMB.Visible = False
            ZoomCnt = 1
            ' Settings are loaded only after the whole layout is built, and the display button is
            ' then clicked in code so the grids fill using the final layout.
            LoadUserSettings()
            cmdDisplay.PerformClick()

        Catch ex As Exception
            ' This also catches a failure in the display click's handler, since PerformClick runs
            ' that handler before returning.
            E7000(ModuleName + Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)

        End Try
    End Sub
    Private Sub FrmExhaust_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim suppress As Boolean
        Try
            ' suppress starts as False, so the key press goes on to the control unless ProcessKeys
            ' changes it.
            ProcessKeys(e.KeyCode, suppress)
            e.SuppressKeyPress = suppress

        Catch ex As Exception
            E7000(ModuleName + Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)

        End Try
    End Sub
    Private Sub FrmExhaust_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try


            ' The grid reference is cleared before the settings are saved and the form is
            ' disposed.
            ApartGrd = Nothing
            SaveUserSettings()
            Me.Dispose()
        Catch ex As Exception
            E7000(ModuleName + Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)

        End Try
    End Sub

    Private Sub cmdQuit_Click(sender As Object, e As EventArgs) Handles cmdQuit.Click
        Try
            ' Closing raises FormClosed, so the user settings are saved through that handler.
            Close()
        Catch ex As Exception
            E7000(ModuleName + Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)

        End Try
    End Sub

End Class
End Namespace
