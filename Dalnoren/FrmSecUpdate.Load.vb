' Sets up one multi-purpose report form and fills its price grid. The Load handler reads ScrType,
' which xWhichScreen sets beforehand, and lays the form out as one of the screens numbered 0 to 6.
' For some SYBEMEXCode values it fetches a branch list from a remote XML service, and it runs the
' query at once when DisplayQuery is true. The xGridArray setter asks ACLink for price records for
' each category in the array it is given, unpacks them into ApartGrd and shows the sorted rows in
' tdbAPartInfo. Option Compare Text makes every = and <> string test here case-insensitive.
Option Compare Text

Imports C1.Win.C1TrueDBGrid
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Imports System.Xml
Imports System.Math

Namespace Dalnoren
Partial Public Class FrmSecUpdate
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Builds one ApartGrd row per new price record, so the order matters: the category loop
    ''' collects supplier codes, then one APQuitCat call resolves them, then the rows are sorted and
    ''' shown.
    ''' </summary>
    Public WriteOnly Property xGridArray() As XArrayDBObject.XArrayDB
        Set(ApartInfo As XArrayDBObject.XArrayDB)
            Try

                Dim Apart As String = String.Empty
                Dim Brand As String = String.Empty
                Dim Cat As String = String.Empty
                Dim PSpec As String = String.Empty
                Dim r As Integer
                Dim rr As Integer
                Dim o As Integer
                Dim wrkg As String = String.Empty
                Dim APMatch As String = String.Empty
                Dim APMatchAll As String = String.Empty
                Dim APMatchQte As String = String.Empty
                Dim KeepLVRM As String = String.Empty
                Dim APBT As String = String.Empty

                ' LastVRM is overwritten by the supplier lookup further down, so the caller's
                ' value is kept here and put back before the setter returns.
                If ACLink IsNot Nothing Then
                    KeepLVRM = ACLink.LastVRM
                End If
                ApartGrd.Clear()
                ' Leaves the grid with no rows (upper bound -1) and columns 0 to 15, so AppendRows
                ' below starts at row 0.
                ApartGrd.ReDim(-1, -1, 0, 15)

                ' Cust1 and Cust2 are read after this call, both as column captions and as
                ' arguments to APGetPrices.
                PopAPCust()

                tdbAPartInfo.Cols(4).Caption = Cust1
                tdbAPartInfo.Cols(5).Caption = Cust2

                ' Column 4 of each incoming row holds the category that is looked up.
                For r = 0 To ApartInfo.UpperBound(1)
                    Cat = ApartInfo(r, 4)
                    If Trim(Cat) <> String.Empty Then
                        ' A category is skipped when its text appears anywhere in the keys already
                        ' returned. This is a substring test: with APMatch "B12,C7,", both "C7"
                        ' and "12" are skipped.
                        If InStr(APMatch, Trim(Cat), CompareMethod.Text) > 0 Then
                            Cat = String.Empty
                        End If
                    End If
                    If Trim(Cat) <> String.Empty Then

                        If ACLink IsNot Nothing Then

                            ' APBT receives "^"-separated records. When ACLink is Nothing, APBT
                            ' stays empty, because the loop below empties it, so no rows are
                            ' added.
                            ACLink.APGetPrices(Cat, Brand, Cust1, Cust2, APBT)

                        End If
                        WriteAClog(APBT)
                        If Trim(APBT) <> String.Empty Then
                            ' The loop ends only when APBT is empty, so each TrimField call has to
                            ' take one "^" record off the front of APBT.
                            Do While APBT <> String.Empty
                                wrkg = TrimField(APBT, "^")

                                ' The surrounding commas make the duplicate test exact. With
                                ' APMatchAll "K1,K22,", key "K2" is searched as ",K2," in
                                ' ",K1,K22," and is not found, so it is added. Records starting
                                ' with "*" are ignored.
                                If InStr("," & APMatchAll, "," & field(wrkg, "~", 1) & ",", CompareMethod.Text) = 0 _
                                And Strings.Left(wrkg, 1) <> "*" Then
                                    APMatchAll &= field(wrkg, "~", 1) & ","
                                    APMatch &= field(wrkg, "~", 1) & ","
                                    ' Each non-blank supplier code from field 16 is added once,
                                    ' quoted, for the single APQuitCat request later.
                                    If Trim(field(wrkg, "~", 16)) <> String.Empty _
                                    AndAlso InStr(APMatchQte, field(wrkg, "~", 16), CompareMethod.Text) = 0 Then
                                        APMatchQte &= Qte(field(wrkg, "~", 16)) & ","

                                    End If

                                    Dim APMarkUp As Integer = 0
                                    ' AppendRows adds one row at the end, so UpperBound gives the
                                    ' index of the new row.
                                    ApartGrd.AppendRows(1)
                                    rr = ApartGrd.UpperBound(1)
                                    ' Tilde fields go to grid columns as follows: 1→0, 2→1, 3→4,
                                    ' 4→5, 5→3, 6→6, 8→7, 7→8, 13→10, 14→11, 16→12.
                                    ApartGrd(rr, 0) = field(wrkg, "~", 1)
                                    ApartGrd(rr, 1) = field(wrkg, "~", 2)
                                    ApartGrd(rr, 4) = field(wrkg, "~", 3)
                                    ApartGrd(rr, 5) = field(wrkg, "~", 4)
                                    ApartGrd(rr, 3) = field(wrkg, "~", 5)

                                    If Apart = "a" Then
                                        ApartGrd(rr, 15) = Apart & ApartGrd(rr, 3)
                                        Apart = String.Empty
                                    Else
                                        ApartGrd(rr, 15) = ApartGrd(rr, 3)
                                    End If
                                    ApartGrd(rr, 6) = field(wrkg, "~", 6)
                                    ' An empty field 8 becomes "0", so column 7 always holds
                                    ' numeric text.
                                    If field(wrkg, "~", 8) = String.Empty Then
                                        ApartGrd(rr, 7) = "0"
                                    Else
                                        ApartGrd(rr, 7) = field(wrkg, "~", 8)
                                    End If
                                    ApartGrd(rr, 8) = field(wrkg, "~", 7)
                                    ' Sums the markups found in the "(T)" sections. Each section's
                                    ' value is the text between "!" and the next "@". For
                                    ' "x(T)a!12@b(T)c!3@d" the sections give 12 and 3, so APMarkUp
                                    ' becomes 15.
                                    For o = 2 To field_max(wrkg, "(T)") + 1
                                        PSpec = field(wrkg, "(T)", o)
                                        PSpec = field(PSpec, "!", 2)
                                        PSpec = field(PSpec, "@", 1)

                                        ' Val returns 0 for text that is not numeric, so such
                                        ' sections and negative values are ignored. Adding a
                                        ' fractional Val result to the Integer rounds the total.
                                        If Val(PSpec) > 0 Then
                                            APMarkUp += Val(PSpec)
                                        End If

                                    Next

                                    ' Same summing for the "(TO)" sections, added to the same
                                    ' running total.
                                    For o = 2 To field_max(wrkg, "(TO)") + 1
                                        PSpec = field(wrkg, "(TO)", o)
                                        PSpec = field(PSpec, "!", 2)
                                        PSpec = field(PSpec, "@", 1)
                                        If Val(PSpec) > 0 Then
                                            APMarkUp += Val(PSpec)
                                        End If

                                    Next

                                    ApartGrd(rr, 9) = CStr(APMarkUp)
                                    ApartGrd(rr, 10) = field(wrkg, "~", 13)
                                    ApartGrd(rr, 11) = field(wrkg, "~", 14)
                                    ' Column 12 starts as the raw supplier code. The lookup below
                                    ' may replace it with the name that APQuitCat returns.
                                    ApartGrd(rr, 12) = Trim(field(wrkg, "~", 16))
                                End If
                            Loop
                        End If
                    End If
                Next

                ' The supplier lookup runs only when at least one record carried a supplier code.
                If Trim(APMatchQte) <> String.Empty Then
                    If Strings.Right(Trim(APMatchQte), 1) = "," Then
                        ' Drops the trailing comma left by the append loop, so the list is sent as
                        ' "a","b" rather than "a","b",.
                        APMatchQte = Strings.Left(APMatchQte, Len(APMatchQte) - 1)
                    End If
                    WriteAClog("PSUPP=" & APMatchQte)
                    ' The lookup results are read back from ACLink.LastVRM, which is why that
                    ' value was saved at the start.
                    ACLink.APQuitCat("PSUPP=" & APMatchQte)
                    If Trim(ACLink.LastVRM) <> String.Empty Then
                        For rr = ApartGrd.LowerBound(1) To ApartGrd.UpperBound(1)
                            wrkg = ApartGrd(rr, 12)

                            ' LastVRM is read as "^"-separated code-name pairs. With
                            ' "S1-North^S2-South", a row whose column 12 holds "S2" gets "South".
                            ' Rows whose code has no match keep the code.
                            For o = 1 To field_max(ACLink.LastVRM, "^")
                                If field(field(ACLink.LastVRM, "^", o), "-", 1) = wrkg Then
                                    wrkg = field(field(ACLink.LastVRM, "^", o), "-", 2)
                                    ApartGrd(rr, 12) = wrkg
                                    Exit For
                                End If
                            Next
                        Next
                    End If

                End If

                ' Sorts all rows ascending on column 6, compared as integers rather than as text.
                ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), 6, Globals.SortOrder.XORDER_ASCEND, Globals.DataType.XTYPE_INTEGER)

                ' With no rows, this method does not touch tdbAPartInfo.
                If ApartGrd.UpperBound(1) >= 0 Then
                    UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                End If
                If ACLink IsNot Nothing Then
                    ACLink.LastVRM = KeepLVRM
                End If
            Catch ex As Exception
                ' Errors are passed to E7000 with the module name and this member's name.
                E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
            End Try
        End Set
    End Property
    ''' <summary>
    ''' When true, Load ticks optComp and runs cmdDisplay_Click as soon as the layout is done, so it
    ''' must be set before the form loads.
    ''' </summary>
    Public Property DisplayQuery() As Boolean
        Set(value As Boolean)
            _displayQuery = Value
        End Set
        Get
            Return _displayQuery
        End Get
    End Property
    ''' <summary>
    ''' Load reads ScrType to choose the layout (0 section update, 1 data query, 2 VRM query, 3
    ''' statistics, 4 lost sale, 5 data query maintenance, 6 price selection), so this must be set
    ''' before the form is shown.
    ''' </summary>
    Public WriteOnly Property xWhichScreen() As Integer
        Set(value As Integer)
            ScrType = Value
        End Set
    End Property

    Friend WriteOnly Property _MainForm As MainForm
        Set(value As MainForm)
            MForm = Value
        End Set
    End Property
    ''' <summary>
    ''' Builds the common grid setup first, then applies the block that matches ScrType. The ScrType
    ''' tests are separate Ifs, but only one can match, because ScrType holds a single value.
    ''' Centring and the optional auto-query run last, after sizes are final.
    ''' </summary>
    Private Sub FrmSecUpdate_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Fman = New SYBEMEXFocusManager

            Fman.AddForm(Me)

            HeadClick = False
            UseFilters = False
            ActiveFrame = "MAIN"
            ' RepD is reset to no rows and a single column.
            RepD.ReDim(-1, -1, 0, 0)
            SetupGrdPref()

            ' Style1 (grey), Style2 (lime) and Style3 (white) are named styles for later use.
            ' Style3 is applied to column 3 at the end of Load.
            With grdPref.Styles.Add("Style1")
                .ForeColor = Color.Black
                .BackColor = Color.FromArgb(192, 192, 192)
            End With
            With grdPref.Styles.Add("Style2")
                .ForeColor = Color.Black
                .BackColor = Color.Lime
            End With
            With grdPref.Styles.Add("Style3")
                .ForeColor = Color.Black
                .BackColor = Color.White
            End With

            grdPref.Cols.Count = 22

            ' Screen 0 fills its grid immediately through Display. The V7 list button appears only
            ' when RunBackupURL is False.
            If ScrType = 0 Then
                Me.Text = "Section Update Report"
                lblEPSmail.Text = "Suppliers Highlighted in Green are V7 data compliant"
                lblEPSmail.Visible = True
                Label1.Visible = True
                Label21.Visible = True
                Label3.Visible = True
                Label4.Visible = True
                optComp.Visible = False
                optIncomp.Visible = False
                If RunBackupURL = False Then
                    cmdV7List.Visible = True
                End If
                cmdDisplay2.Visible = False
                cmdReport.Visible = True
                Display()
            End If

            If ScrType = 1 Then
                optComp.Visible = True
                optIncomp.Visible = True
                Me.Text = "Data Query Report"
                cmdDisplay2.Visible = True
                ' The first two columns each take a third of the grid width, and ExtendLastCol
                ' lets the last column fill the rest.
                grdPref.Cols(0).Width = grdPref.Width \ 3
                grdPref.Cols(1).Width = grdPref.Width \ 3
                grdPref.ExtendLastCol = True

                grdPref.Cols(0).Visible = True
                grdPref.Cols(1).Visible = True
                grdPref.Cols(2).Visible = True

                If SYBEMEXCode = "EPS" Then
                    lblEPSmail.Visible = True
                End If
                ' For these two codes the branch combo gets "(All)" followed by the text of every
                ' AC element from the remote reply.
                If SYBEMEXCode = "DORRADEX" Or SYBEMEXCode = "UPARTE" Then
                    cmbBranch.Items.Clear()
                    cmbBranch.Items.Add("(All)")
                    ' The request URL carries the user name, the password encoded through
                    ' Enc.Encr, the SYBEMEXCode and a fixed V value.
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & SYBEMEXCode & "&V=" & "83"
                    Dim Xdoc As New System.Xml.XmlDocument
                    Dim XErr As String = String.Empty
                    Dim XmlNodeL As XmlNodeList

                    ' If the fetch fails, only VRMErr records the error, and the combo is still
                    ' shown holding just "(All)".
                    If (GetRemoteXML(XmlUrl, Xdoc, XErr)) = True Then
                        XmlNodeL = Xdoc.GetElementsByTagName("AC")
                        Dim i As Integer
                        For i = 0 To XmlNodeL.Count - 1
                            cmbBranch.Items.Add(XmlNodeL(i).InnerText)

                        Next
                    Else
                        VRMErr = "Parse error = " & XErr
                    End If
                    XmlNodeL = Nothing
                    Xdoc = Nothing
                    cmbBranch.Visible = True
                    cmbBranch.Left = TwipIt(3100)
                    cmbBranch.Top = 490
                End If

            End If


            If ScrType = 2 Then
                optComp.Visible = True
                optComp.BringToFront()
                optIncomp.Visible = True
                optIncomp.BringToFront()
                Me.Text = "VRM Query Report"
                cmdDisplay2.Visible = True

            End If


            If ScrType = 3 Then
                grdPref.Top = TwipIt(390)
                grdPref.Height = TwipIt(6700)
                optComp.Visible = False
                optIncomp.Visible = False
                Me.Text = "Statistics Report"
                cmdDisplay2.Visible = True
                cmdPrint.Visible = True
                cmdExport2.Visible = True
                Label6.Visible = True
                Label6.Top = TwipIt(90)
                Label2.Visible = True
                Label2.Top = TwipIt(90)
                cmbRep.Visible = True
                cmbRep.Top = TwipIt(30)
                cmbRep.Items.Clear()
                cmbRep.Items.Add("Top 10 Vehicles")
                cmbRep.Items.Add("Top 10 Product/Sub Group")
                cmbRep.Items.Add("Top 10 Vehicles by Sub Group")
                cmbRep.Items.Add("Vehicle by Year Analysis")
                cmbMonth.Items.Clear()
                cmbMonth.Visible = True
                cmbMonth.Top = TwipIt(30)
                ' The month list holds all 12 months of last year, then January up to the current
                ' month of this year. In March it has 15 entries, and the current month is then
                ' selected.
                Dim mm As Integer = Format(Now, "MM")
                Dim yyyy As Integer = Format(Now, "yyyy")
                yyyy -= 1
                For i As Integer = 1 To 12

                    cmbMonth.Items.Add(Format(New DateTime(yyyy, i, 1), "MMM yyyy"))
                Next
                yyyy += 1
                For i As Integer = 1 To mm

                    cmbMonth.Items.Add(Format(New DateTime(yyyy, i, 1), "MMM yyyy"))

                Next
                SetCombo(cmbMonth, Format(Now, "MMM yyyy"))
            End If
            If ScrType = 4 Then
                Me.Text = "Lost Sale Report"
                Me.Width = TwipIt(13000)
                cmdDisplay2.Visible = True
                v.Visible = True
                cmdExport2.Visible = True
                cmbPGrp.Visible = True
                cmbPGrp.Left = TwipIt(5800)
                cmbPGrp.Width = TwipIt(1550)
                cmbPGrp.Top = 4


                grdPref.Width = TwipIt(12610)
                ' Adds cmbPGrp, paired with grdPref, to CtrlList with the arguments 0 and 7.
                CtrlList.Add(New HostedControl(grdPref, cmbPGrp, 0, 7))
            End If
            If ScrType = 5 Then
                Me.Text = "Data Query Maintenance"
                cmdDisplay2.Visible = True
                optComp.Visible = True
                optIncomp.Visible = True
                grdPref.Top = TwipIt(380)
                grdPref.Height = TwipIt(6650)
                grdPref.Width = TwipIt(13620)
                cmbPGrp.Visible = True
                cmbPGrp.Left = TwipIt(11100)

                cmbMake.Visible = True
                cmbMake.Left = TwipIt(1200)
                cmbMake.Top = cmbPGrp.Top
                cmbSec.Visible = True
                cmbSec.Left = TwipIt(8000)
                cmbSec.Top = cmbMake.Top
                Me.Width = TwipIt(14000)
                cmdExport2.Visible = True

                If SYBEMEXCode = "EPS" Then
                    v.Visible = True
                End If
                ' Same branch fetch as screen 1, but the combo is placed at a different Left.
                If SYBEMEXCode = "DORRADEX" Or SYBEMEXCode = "UPARTE" Then
                    cmbBranch.Items.Clear()
                    cmbBranch.Items.Add("(All)")
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Enc.Encr(Password) & "&MAMc=" & SYBEMEXCode & "&V=" & "83"
                    Dim Xdoc As New System.Xml.XmlDocument
                    Dim XErr As String = String.Empty
                    Dim XmlNodeL As XmlNodeList

                    If (GetRemoteXML(XmlUrl, Xdoc, XErr)) = True Then
                        XmlNodeL = Xdoc.GetElementsByTagName("AC")
                        Dim i As Integer
                        For i = 0 To XmlNodeL.Count - 1
                            cmbBranch.Items.Add(XmlNodeL(i).InnerText)

                        Next
                    Else
                        VRMErr = "Parse error = " & XErr
                    End If
                    XmlNodeL = Nothing
                    Xdoc = Nothing
                    cmbBranch.Visible = True
                    cmbBranch.Left = 500

                    cmbBranch.Top = 490
                End If


            End If

            ' Price selection hides the report controls and grdPref, and SetupAPartInfo prepares
            ' the tdbAPartInfo side that xGridArray fills.
            If ScrType = 6 Then
                Me.Text = "Price Selection"
                cmdHelp.Visible = False
                cmdDisplay2.Visible = False
                v.Visible = False
                cmdExport2.Visible = False
                optComp.Visible = False
                optIncomp.Visible = False
                Label1.Visible = False
                Label4.Visible = False
                Label3.Visible = False
                grdPref.Visible = False
                cmdInclude.Visible = True

                SetupAPartInfo()
            End If
            CentreMe(Me)
            Prileriaise(Me)
            grdPref.Cols(3).Style = grdPref.Styles("Style3")
            ' Acts as if the user chose the complete option and pressed Display, using the same
            ' handlers.
            If DisplayQuery Then
                optComp.Checked = True
                optComp_Click(sender, e)
                cmdDisplay_Click(sender, e)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex)
        End Try
    End Sub
End Class
End Namespace
