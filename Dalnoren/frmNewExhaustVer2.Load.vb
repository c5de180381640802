' Sets up an exhaust and parts lookup form. The writable properties take the main form, a parts
' table and a caret-separated system string, and the Load handler then builds the grids. The
' xExSystem setter resets the display and sets xExSystemSet, which Load reads to decide whether to
' re-lay-out GrdPrtInfo. Load shapes the grids from Hdrinfo, SYBEMEXCode, Sec and APVer, creates
' the Esupp1 and Esupp2 arrays that the setter clears, and then calls FillGrid. Option Compare
' Text makes every string comparison here case-insensitive.
Option Compare Text

Imports System.Reflection.MethodBase
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class frmNewExhaustVer2
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Public WriteOnly Property _MainForm() As frmMain
        Set(ByVal frm As frmMain)
            ' Keeps a reference to the main form in MForm; it cannot be read back through this
            ' property.
            MForm = frm
        End Set
    End Property
    Public Property PartsList As DataTable
        Get
            Return _PartsList
        End Get
        Set(value As DataTable)
            _PartsList = value
        End Set
    End Property
    ''' <summary>
    ''' Takes a record made of caret-separated pieces. Piece 1 gives the exhaust number, piece 2 the
    ''' image, and piece 4 the vehicle details.
    ''' </summary>
    Public WriteOnly Property xExSystem() As String
        Set(ByVal value As String)
            Try
                ' Set before the blank check so that Load still treats the system as supplied when
                ' the value is empty.
                xExSystemSet = True
                ' The browser and the part count are reset before the blank exit, so an empty
                ' value still clears the old display.
                WebBrowser1.Navigate("about:blank")
                lblPFnd.Text = "Total parts found = 0"
                If Trim(value) = vbNullString Then Exit Property
                txtExhaust.Text = field(value, "^", 1)
                ' Keeps only the first "."-separated piece of the exhaust number.
                txtExhaust.Text = field(txtExhaust.Text, ".", 1)
                lblVehDets.Text = "Vehicle Details : " & field(field(value, "^", 4), "\/", 1)
                ' Under Option Compare Text, the label's "Vehicle Details : " matches "Vehicle
                ' details : " when the details piece is empty. ",  ,  ,  " is the form the details
                ' take when all four comma-separated parts are blank.
                If lblVehDets.Text = "Vehicle details : " OrElse (field(field(value, "^", 4), "\/", 1)) = ",  ,  ,  " Then
                    cmdComp.Visible = False
                    tsscmdComp.Visible = False
                Else 'Only display the compare button if the Vehicle details are not blank.
                    cmdComp.Visible = True
                    tsscmdComp.Visible = True
                End If

                CurImg = field(value, "^", 2)
                ' Clears the array and reshapes it, so no earlier supplier data is left.
                Esupp1.Clear()
                Esupp1.ReDim(-1, -1, 0, 0)

                value = Mid(field(value, "\/", 2), 2)
                ' Removes every data row but keeps the fixed header rows.
                GrdPrtInfo.Rows.Count = GrdPrtInfo.Rows.Fixed

                Esupp2.Clear()
                Esupp2.ReDim(-1, -1, 0, 0)
            Catch ex As Exception
                ' Any failure goes to E7000 together with the method name, and the property exits
                ' without rethrowing.
                E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Order matters here. SetupGrids must run before the fonts, captions and widths below are
    ''' applied, and FillGrid runs last, after every column is configured.
    ''' </summary>
    Private Sub frmNewExhaust_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim I As Integer
        Try
            CentreMe(Me)
            SetupGrids()
            'NB Set the font to small for the top grid
            For I = 0 To tdbParts.Cols.Count - 1
                tdbParts.Cols(I).StyleDisplay.Font = New Font("Segoe UI", 9)
                tdbParts2.Cols(I).StyleDisplay.Font = New Font("Segoe UI", 9)
            Next
            With tdbParts.Styles
                With .Add("Highlight1")
                    .ForeColor = Color.Black
                    .BackColor = Color.Yellow
                    .Border.Color = Color.Gray
                End With
                With .Add("Highlight2")
                    .ForeColor = Color.Black
                    .BackColor = Color.LightGreen
                    .Border.Color = Color.Gray
                End With
                .Normal.Border.Color = Color.Gray
            End With
            ' Owner drawing is turned on so these grids raise draw events, in which cells can be
            ' painted, for example with the Highlight styles added above.
            GrdExh.DrawMode = DrawModeEnum.OwnerDraw
            tdbAPartInfo.DrawMode = DrawModeEnum.OwnerDraw
            tdbParts.DrawMode = DrawModeEnum.OwnerDraw


            ' The arrays are created here, so code that uses Esupp1 or Esupp2 relies on Load
            ' having run.
            FullPrt = xArrayCOM.newXArrayDB
            Esupp1 = xArrayCOM.newXArrayDB
            Esupp2 = xArrayCOM.newXArrayDB
            ' Shapes ApartGrd to columns 0 through 14, which is 15 columns.
            ApartGrd.ReDim(-1, -1, 0, 14)
            If ApartLink Then
                If UseAPGrid Then
                    cmdStockMB.Visible = True
                Else
                    tdbAPartInfo.Visible = False
                End If
            End If
            ' The six "~"-separated header pieces go to columns 0 to 3, 7 and 8. The code blocks
            ' below can overwrite them.
            If Trim(Hdrinfo) <> vbNullString Then
                tdbAPartInfo.Cols(0).Caption = field(Hdrinfo, "~", 1)
                tdbAPartInfo.Cols(1).Caption = field(Hdrinfo, "~", 2)
                tdbAPartInfo.Cols(2).Caption = field(Hdrinfo, "~", 3)
                tdbAPartInfo.Cols(3).Caption = field(Hdrinfo, "~", 4)
                tdbAPartInfo.Cols(7).Caption = field(Hdrinfo, "~", 5)
                tdbAPartInfo.Cols(8).Caption = field(Hdrinfo, "~", 6)
            End If
            ' These codes replace the captions and widths taken from Hdrinfo with a fixed
            ' ten-column layout.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                'NB Change Back End and Feedback buttons
                cmdFback.Visible = True
                ' For BOS or EJM, column 8 becomes visible and moves to the front. Any other
                ' section retitles the form for kits instead.
                If Sec = "BOS" Or Sec = "EJM" Then
                    GrdExh.Cols(8).Visible = True
                    GrdExh.Cols(8).Move(0)
                    GrdExh.Cols(8).Width = TwipIt(1600) 'NB Only have the back end button for BOS 7/12/09
                    GrdExh.Cols(0).Width = TwipIt(1500)
                Else
                    Me.Text = "Kits"
                    Label1.Text = "Kits system number"
                End If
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
                ' Cols(n) indexes by current position, so once B/Stock moves to 4, the old columns
                ' 4 to 8 shift right by one. Later lines such as Cols(8) then refer to RRP.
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

            ' Sets the caption of the include button for these codes only.
            If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then cmdInclude.Text = "Inc/11"
            ' A non-blank APVer shows columns 10 and 11. If column 6 is visible, it is swapped out
            ' for column 7.
            If (Trim(APVer)) <> "" Then
                tdbAPartInfo.Cols(8).Width = TwipIt(1930)
                tdbAPartInfo.Cols(10).Visible = True
                tdbAPartInfo.Cols(11).Visible = True
                If tdbAPartInfo.Cols(6).Visible = True Then
                    tdbAPartInfo.Cols(6).Visible = False
                    tdbAPartInfo.Cols(7).Visible = True
                End If
            End If


            ' Runs after the APVer block, so for FPST2 and FPST3 columns 10 and 11 end up hidden
            ' whatever APVer holds.
            If SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
                ' Fixes the grid at twelve columns, 0 to 11, before each one is captioned and
                ' sized.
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

                tdbAPartInfo.Cols(4).TextAlign = TextAlignEnum.RightCenter
                tdbAPartInfo.Cols(4).TextAlignFixed = TextAlignEnum.RightCenter
                tdbAPartInfo.Cols(5).TextAlign = TextAlignEnum.RightCenter
                tdbAPartInfo.Cols(5).TextAlignFixed = TextAlignEnum.RightCenter
                tdbAPartInfo.Cols(6).TextAlign = TextAlignEnum.RightCenter
                tdbAPartInfo.Cols(6).TextAlignFixed = TextAlignEnum.RightCenter
                tdbAPartInfo.Cols(7).TextAlign = TextAlignEnum.RightCenter
                tdbAPartInfo.Cols(7).TextAlignFixed = TextAlignEnum.RightCenter
                tdbAPartInfo.Cols(8).TextAlign = TextAlignEnum.RightCenter
                tdbAPartInfo.Cols(8).TextAlignFixed = TextAlignEnum.RightCenter

            End If
            ' True only if the xExSystem setter ran before Load. The part info grid then gets
            ' wider name columns and hides column 4.
            If xExSystemSet Then
                GrdPrtInfo.Cols(1).Width = TwipIt(1900)
                GrdPrtInfo.Cols(3).Width = TwipIt(1900)
                GrdPrtInfo.Cols(0).Width = TwipIt(1000)
                GrdPrtInfo.Cols(2).Width = TwipIt(1000)
                GrdPrtInfo.Cols(4).Visible = False
            End If
            Prileriaise(Me)
            ' Starts the zoom count at 1 before the grid is filled.
            ZoomCnt = 1
            If RunDingBro Then cmdStockMB.Visible = False
            FillGrid()
            ' A four-character prefix test covers both APLL and APLL01, in any letter case.
            If Microsoft.VisualBasic.Left(SYBEMEXCode, 4) = "APLL" Then cmdEmail.Visible = False
            tdbParts.Focus()

        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub frmNewExhaust_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' FormActive limits this to the first activation after the form is created. Setting
            ' the active control and highlighting row 1 here, rather than in Load, keeps focus
            ' when the window is maximised.
            If Not FormActive And Me.Created Then
                'if the window is maximised, then the focus is lost again.
                Me.ActiveControl = tdbParts
                'Highlight first row
                If tdbParts.Rows.Count > tdbParts.Rows.Fixed Then
                    SetRow(tdbParts, 1, True, False)
                End If
                FormActive = True
            End If
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub frmNewExhaust_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Starts as False, so a key passes through unless ProcessKeys sets it.
        Dim SuppressKey As Boolean
        Try
            ProcessKeys(e.KeyCode, SuppressKey)
            ' The key press is suppressed only when ProcessKeys reports that it handled the key.
            e.SuppressKeyPress = SuppressKey
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub


End Class
End Namespace
