' Prepares the main form before the user sees it. Command-line switches and flag files in Path
' decide which link features run. Login and settings then set the customer code in SYBEMEXCode,
' and that code drives screen size, layout, captions, optional data sources and web endpoints. The
' form stays disabled and at zero opacity until near the end, and On Error sends nearly every
' failure to L3, which usually resumes at the next statement, so a failed step does not stop the
' load. Option Compare Text makes string equality, ordering and default InStr searches here ignore
' case, so "eps" matches "EPS".
Option Compare Text
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.IO.Ports
Imports System.Xml
Imports System.Data.SqlClient
Imports System.Web.Services
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports C1.Win.C1SuperTooltip
Imports CPLCode.UtilsVB8
Imports XArrayDBObject
Imports CPLCode.Globals
Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


    Private Sub MainForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CC As Integer
        Dim Stim As String
        Dim Etim As String
        Dim tmPnt As String
        Dim oSW As StreamWriter = Nothing
        Dim oFile As StreamWriter = Nothing
        Dim osrKeyB As StreamReader = Nothing
        Dim XmlNL As XmlNodeList
        Dim ErrMsg As String = String.Empty
        refMainForm = Me

        ' These two calls run before On Error is set up, so an exception in either one goes to the
        ' caller instead of the L3 handler.
        CreateControlarrays()
        SetupGrids()
        ' From here on, any runtime error jumps to L3. Apart from the cases that call End, L3 uses
        ' Resume Next, so loading carries on after the failing statement with whatever state that
        ' statement had left.
        On Error GoTo L3
        ' The form is kept fully transparent while the layout is rebuilt and is only revealed by
        ' Opacity = 1 just before Exit Sub.
        Me.Opacity = 0

        RunPrileriaOwnData = True

        UseTrace = False
        ' A file named "trace" in Path turns tracing on. Only whether the file exists matters, not
        ' what it holds.
        If File.Exists(Path + "trace") Then
            UseTrace = True
        End If

        Me.Enabled = False

        RunBackupButton = False

        LastUsed = String.Empty

        Tab_On = System.Drawing.Color.Yellow
        Tab_Off = System.Drawing.Color.White
        NetDown = False

        Me.Height = TwipIt(8535)
        RunLarge = False
        XX = GetCurrentRes()
        ' Val reads only the leading digits, so "1280x1024" gives 1280. Any width over 800 selects
        ' the large layout, and the checks below fold some resolutions back to "1024x768". For
        ' example, a height part of "800" as in "1280x800", or a width string between "1280" and
        ' "1440" such as "1366".
        If Val(XX) > 800 Then
            RunLarge = True
            If Field(XX, "x", 2) = "800" Then
                XX = "1024x768"
            End If
            If Field(XX, "x", 1) > "1280" And Field(XX, "x", 1) < "1440" Then
                XX = "1024x768"
            End If
            If XX = "1280x768" Then
                XX = "1024x768"
            End If
        Else

            ' Screens 800 wide or smaller keep the small layout, and the picture is pinned just
            ' above the tool strip at the left edge.
            picWhatsn1.Left = 1
            picWhatsn1.Top = ToolStrip1.Top - 80
            picWhatsn1.BringToFront()
        End If

        USA = False

        Me.Text = "Autocat Plus - Ver 7.0"

        Application.DoEvents()
        GetPCname()
        Tdf = String.Empty
        ' Opening time.txt and closing it at once leaves it ready for the timing log that is
        ' reopened after CreateLoadINI.
        oSW = OpenWriter(Path + "time.txt", False)
        CloseWriter(oSW, True)
        ' When the ap.dl flag file exists, the program refuses to start unless the command line
        ' contains /CUST1. End stops the whole process at once.
        If File.Exists(Path + "ap.dl") Then
            If InStr(Command(), "/CUST1", CompareMethod.Text) = 0 Then
                End
            End If
        End If

        ACPVer = "7.0"
        ACPVerREV = "3.1 (07-03-2014)"
        UseUniData = 0

        ClearDown()
        UserName = String.Empty
        Password = String.Empty
        SYBEMEXCode = String.Empty

        VRMUserName = String.Empty
        VRMPword = String.Empty
        VRMPath = String.Empty

        Hdrinfo = String.Empty

        PCname = String.Empty
        APVer = String.Empty
        UseAPGrid = True
        RecordBackupLog = False

        ' Under a debugger the flag-file checks are skipped and flow falls through to L0, so the
        ' link-grid setup always runs. UseArnC, UseSyvoFen and UsePriceFA keep their previous
        ' values.
        If Debugger.IsAttached Then

        Else


            ' The flag files are checked as a cascade. Once arc.dl, qco.dl or sapf.dl is found,
            ' the later checks are skipped and those flags keep their earlier values, and flow
            ' reaches L0. With no flag file, L0 is still reached if vallero.csv or fps.csv exists
            ' or /CUST1 is on the command line. Otherwise L1 hides the link grid.
            UseArnC = False
            If File.Exists(Path + "arc.dl") Then
                UseArnC = True
            Else

                UseSyvoFen = False
                If File.Exists(Path + "qco.dl") Then
                    UseSyvoFen = True
                Else

                    UsePriceFA = False
                    If File.Exists(Path + "sapf.dl") Then
                        UsePriceFA = True
                    Else

                        If File.Exists(Path + "vallero.csv") Then
                            GoTo L0
                        End If

                        If File.Exists(Path + "fps.csv") Then
                            GoTo L0
                        End If

                        If InStr(Command(), "/CUST1") = 0 Then
                            GoTo L1
                        End If
                    End If
                End If
            End If

        End If
L0:
        If UseAPGrid Then
            If Strings.Left(SYBEMEXCode, 4) <> "APLL" Then
                tdbAPartInfo.Visible = True
            End If
        End If

        ' The grid positions set here are the defaults for the link path, and the small-screen
        ' branch further down may move them again.
        tdbAPartInfo.Left = tdbParts.Left
        tdbAPartInfo.Top = 70
        tdbParts.Top = 143
        tdbParts.Height = 224

        cmdInclude.Visible = True

        cmdStockMB.Visible = True

        cmdIncParts.Visible = True

        CustEmail = String.Empty

        ' ApartLink is set True only on the path through L0. On the L1 path it keeps its earlier
        ' value, and that value later decides the small-screen grid placement and whether VRMApart
        ' runs.
        ApartLink = True

        ' The prefix test uses ToUpper, so switches match in any case. Mid is 1-based, so each
        ' value starts one character after its prefix: "/CUST1=" is 7 characters, so "/CUST1= ABC
        ' " gives "ABC". /HDR takes up to six "~"-separated captions for grid columns 0, 1, 2, 3,
        ' 7 and 8 through GetAPartGridCol.
        For Each sItem As String In My.Application.CommandLineArgs
            If sItem.ToUpper().StartsWith("/CUST1=") Then
                Cust1 = Mid(sItem, 8).Trim
            ElseIf sItem.ToUpper().StartsWith("/CUST2=") Then
                Cust2 = Mid(sItem, 8).Trim
            ElseIf sItem.ToUpper().StartsWith("/BRANCH=") Then
                Branch = Mid(sItem, 9).Trim
            ElseIf sItem.ToUpper().StartsWith("/OPER=") Then
                Oper = Mid(sItem, 7).Trim
            ElseIf sItem.ToUpper().StartsWith("/HDR=") Then
                Hdrinfo = Trim(Mid(sItem, 6))
                tdbAPartInfo.Cols(GetAPartGridCol(0)).Caption = Field(Hdrinfo, "~", 1)
                tdbAPartInfo.Cols(GetAPartGridCol(1)).Caption = Field(Hdrinfo, "~", 2)
                tdbAPartInfo.Cols(GetAPartGridCol(2)).Caption = Field(Hdrinfo, "~", 3)
                tdbAPartInfo.Cols(GetAPartGridCol(3)).Caption = Field(Hdrinfo, "~", 4)
                tdbAPartInfo.Cols(GetAPartGridCol(7)).Caption = Field(Hdrinfo, "~", 5)
                tdbAPartInfo.Cols(GetAPartGridCol(8)).Caption = Field(Hdrinfo, "~", 6)
            End If
        Next

        ReDim Labr(0)
        Labr(0) = "Not Found"
        ' This searches the whole command line in upper case and takes the text after "/LAB=" up
        ' to the next "/". For "/LAB=ABC /PCN=X", Mid from CC+5 gives "ABC /PCN=X", and the first
        ' "/" field trimmed is "ABC". If the switch is absent, Labr(0) keeps "Not Found".
        CC = InStr(UCase(Command()), "/LAB=")
        If CC > 0 Then
            Labr(0) = Trim(Field(Mid(Command(), CC + 5), "/", 1))
        End If
        CC = InStr(UCase(Command()), "/PCN=")
        If CC > 0 Then
            PCname = Trim(Field(Mid(Command(), CC + 5), "/", 1))
        End If

        ' "/APVER=" is 7 characters, hence CC + 7. Passing a version also reveals grid columns 9
        ' and 10.
        CC = InStr(UCase(Command()), "/APVER=")
        If CC > 0 Then
            APVer = Trim(Field(Mid(Command(), CC + 7), "/", 1))
            tdbAPartInfo.Cols(GetAPartGridCol(9)).Visible = True
            tdbAPartInfo.Cols(GetAPartGridCol(10)).Visible = True
        End If

        ' /NOGRID wins over the grid shown at L0, and UseAPGrid = False also stops later code that
        ' checks it.
        CC = InStr(UCase(Command()), "/NOGRID")
        If CC > 0 Then
            tdbAPartInfo.Visible = False
            UseAPGrid = False
        End If

        ' ORCust1 and ORCust2 keep the command-line values as they were before RunLink, while the
        ' captions just after RunLink use Cust1 and Cust2 as they stand after it.
        ORCust1 = Cust1
        ORCust2 = Cust2


        RunLink()

        tdbAPartInfo.Cols(GetAPartGridCol(4)).Caption = Cust1
        tdbAPartInfo.Cols(GetAPartGridCol(5)).Caption = Cust2

        UseAPHistory = False

        UseONEnq = String.Empty

        CC = InStr(UCase(Command()), "/ENENQ")
        If CC > 0 Then
            ' "/ENENQ" is 6 characters, but the offset of 7 also skips the separator after it. For
            ' "/ENENQ=ABCD", Mid gives "ABCD" and Left keeps "ABC", which becomes the button
            ' caption.
            UseONEnq = Strings.Left(Trim(Field(Mid(Command(), CC + 7), "/", 1)), 3)
            cmdFPS.Text = UseONEnq
        End If
        ' The jump keeps the L0 path from falling into L1, which would hide the grid just set up.
        GoTo L2
L1:
        tdbAPartInfo.Visible = False
L2:

        CreateLoadINI()
        ' Later code appends file names directly to VRMPath, so a trailing backslash is forced.
        ' For example, "C:\data" becomes "C:\data\".
        If Strings.Right(VRMPath, 1) <> "\" Then
            VRMPath = VRMPath + "\"
        End If

        USECVDATA = False

        ' oSW stays open from here until the CloseWriter near the end, and every stage writes its
        ' time to it. Stim is the start time used for Tdf.
        oSW = OpenWriter(Path + "time.txt", False)
        Stim = Format(Now, "HH:mm:ss", False)
        oSW.WriteLine("start login        " + Format(Now, "HH:mm:ss", False))
        LoginERR = String.Empty
        ' If login fails the program ends. The message depends on LoginERR: an empty LoginERR
        ' gives the credentials message, and any other value gives the server-connection message.
        If GetLoginDetails() = False Then
            If LoginERR = String.Empty Then
                MsgBox("Unable to verify Username and Password for   (" + SYBEMEXCode + ")       " + vbNewLine + vbNewLine + "Please contact SYBEMEX Technical Support.   " + vbNewLine + vbNewLine + LoginERR, vbInformation, "Unable to Logon")
            Else
                MsgBox("Unable to connect to SYBEMEX Servers, Please try again    ", vbInformation, "Connect")
            End If
            OFFLINE = True
            End
        End If

        ' This is checked after a successful GetLoginDetails call, so a rejected PC name also ends
        ' the program.
        If Trim(SYBEMEXCode) = "Invalid PC Name" Then
            MsgBox("Unauthorised Access.  (" + Pcn + ")  -  Please contact SYBEMEX Technical Support.   " + vbNewLine + vbNewLine + LoginERR, vbInformation, "Unable to Logon")
            End
        End If

        PutBackINI()


        ' In backup-server mode the check interval is shown in the title (UPART codes excepted)
        ' and cmdGen is disabled. Any open frmWhatsNew window is told that the backup server is
        ' connected.
        If RunBackupURL Then
            Dim xWS As frmWhatsNew = FindFormByName("frmWhatsNew")
            If xWS IsNot Nothing Then
                xWS.lblCustAc3.Visible = True
                xWS.lblCustAc3.Text = "Backup Server - Connected"
            End If
            If Strings.Left(SYBEMEXCode, 5) <> "UPART" Then
                Me.Text = Me.Text + "        * * * *    USING    BACKUP    SERVER    * * * *  CHECK INTERVAL = " & CheckPriInterval & " Minutes"
            End If
            cmdGen.Enabled = False
        End If

        oSW.WriteLine("end login          " + Format(Now, "HH:mm:ss", False))


        ' Certain customer codes pin the resolution string to "1024x768" before the per-PC
        ' overrides from ReadParams are applied.
        If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
            XX = "1024x768"
        End If


        If SYBEMEXCode = "DIDA" Or SYBEMEXCode = "DIDA2" Then
            XX = "1024x768"
            RunValleRix = True

            cmdStockMB.Visible = False


        End If

        If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
            cmdXref.Width = 43
            cmdPrint.Width = 41
            cmdComp.Width = 43
            cmdStockMB.Visible = False
        End If

        ReadParams()

        ' Force800 and Force1024 hold "PCname^flag". For example, with "SHOP1^1" and Pcn "SHOP1",
        ' the flag 1 applies. Force1024 is tested second, so when both name this PC the large
        ' layout wins. Its cap uses string order, so "1280x1024" counts as greater than
        ' "1024x768".
        If Field(Force800, "^", 1) = Pcn Then
            If Val(Field(Force800, "^", 2)) = 1 Then
                RunLarge = False
            End If
        End If

        If Field(Force1024, "^", 1) = Pcn Then
            If Val(Field(Force1024, "^", 2)) = 1 Then
                RunLarge = True
                If XX > "1024x768" Then
                    XX = "1024x768"
                End If
            End If
        End If


        If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
            ' This caps these codes at 1024x768. Widths above 1024 are cut back, and so is a 1024
            ' width whose height text sorts above "768", such as "1024x800".
            If Val(XX) > 1024 Or (Val(XX) = 1024 And XX > "1024x768") Then
                XX = "1024x768"
            End If

        End If

        ' The large layout keeps the full "WxH" string for SetLargeScreen. The small layout
        ' reduces XX to its width, so "800x600" becomes "800" before NewScreenLayout and the XX =
        ' "800" test further down.
        If RunLarge Then
            SetLargeScreen(XX)
        Else
            XX = Field(XX, "x", 1)
        End If

        NewScreenLayout(XX)



        ' The small-screen layout uses fixed pixel positions. The parts grid is placed below the
        ' link grid only when ApartLink is set, and otherwise it takes the link grid's space.
        If Not RunLarge Then
            cmdSolid.Left = 525
            cmdSolid.Top = 485
            cmdSolid.Width = 45
            cmdVented.Top = 505
            cmdVented.Left = 525
            cmdVented.Width = 45

            Label11.Top = 20
            Label19.Top = 20


            lstPrgGrp.Top = 33
            lstSubGrp.Top = 33

            lstMulti.Top = 33

            cmdAddtoMulti.Top = 64
            cmdClearMulti.Top = 33

            cmdDisplay.Top = 33
            cmdAllSubGrps.Top = 35


            If ApartLink Then
                tdbAPartInfo.Top = 91
                tdbParts.Top = 163
                tdbParts.Height = 203
            Else
                tdbParts.Top = 91
                tdbParts.Height = 270
            End If


            cmbMake.Top = 35
            cmbMod.Top = 57
            cmbSubMod.Top = 79
            cmbEng.Top = 101
            cmbYear.Top = 123
            Label13.Top = 144

            VRMGrid.Top = 157


            Label11.Text = "Cross Reference"
            Label11.Visible = True
            Label11.Top = 448
            Label11.Left = 1

            txtECPSC0.Left = 1
            txtECPSC0.Top = 460
            txtECPSC0.Width = 122
            txtECPSC0.Visible = True
            txtECPSC0.BringToFront()

            cmbMake.Top = 35
            cmbMod.Top = 57
            cmbSubMod.Top = 79
            cmbEng.Top = 101
            cmbYear.Top = 123
            Label13.Top = 144

            VRMGrid.Top = 157
            cmbMod.Left = cmbMake.Left
            cmbSubMod.Left = cmbMake.Left
            cmbEng.Left = cmbMake.Left
            cmbYear.Left = cmbMake.Left

        Else
            VRMGrid.Height = 393
        End If

        ' The link grid stays disabled while data loads and is enabled again only after Show and
        ' DoEvents.
        tdbAPartInfo.Enabled = False
        RunLocal = False
        Me.Cursor = Cursors.WaitCursor
        ConnectMan = True
        ' EPS, UPART* and APLL* codes skip the what's-new check. For the rest, a False result
        ' shows picWhatsn0 under the year combo.
        If Not SYBEMEXCode = "EPS" And Strings.Left(SYBEMEXCode, 5) <> "UPART" And Strings.Left(SYBEMEXCode, 4) <> "APLL" Then
            If SeeWhatsNew(False) = False Then
                picWhatsn0.Visible = True
                picWhatsn0.Top = cmbYear.Top + 80
                picWhatsn0.Left = 1
            End If

        End If

        oSW.WriteLine("start lastvrm      " + Format(Now, "HH:mm:ss", False))
        ' VrmDate is stamped with today's date before the last-registration list is cleared and
        ' reloaded.
        VrmDate = Format(Now, "dd/MM/yyyy", False)
        ClearLastV()
        LoadLastVrm(False)
        oSW.WriteLine("end   lastvrm      " + Format(Now, "HH:mm:ss", False))
        oSW.WriteLine("start popmfg       " + Format(Now, "HH:mm:ss", False))
        PopMFGNew()
        oSW.WriteLine("end   popmfg       " + Format(Now, "HH:mm:ss", False))
        oSW.WriteLine("start prodgroup    " + Format(Now, "HH:mm:ss", False))
        ProdGroup(lstPrgGrp)
        oSW.WriteLine("end   prodgroup    " + Format(Now, "HH:mm:ss", False))

        SetGridUp()

        ' VRMApart runs only when the link path set ApartLink, and never for APLL001.
        If ApartLink Then

            If SYBEMEXCode <> "APLL001" Then
                VRMApart()
            End If
        End If

        oSW.WriteLine("start preference   " + Format(Now, "HH:mm:ss", False))
        LoadPreference(False)
        oSW.WriteLine("end   preference   " + Format(Now, "HH:mm:ss", False))
        oSW.WriteLine("start suppinfo     " + Format(Now, "HH:mm:ss", False))
        LoadSuppInfo()
        oSW.WriteLine("end   suppinfo     " + Format(Now, "HH:mm:ss", False))
        oSW.WriteLine("start show         " + Format(Now, "HH:mm:ss", False))


        TimLbl.Enabled = True

        GetCtrMsg()
        CtrMsgC = 0
        ' With no counter message and CtrMOff equal to 1, the label setup is skipped, so lblMsg is
        ' not made visible here.
        If Trim(CtrMsg) = String.Empty And CtrMOff = 1 Then
            GoTo l2k
        End If
        CtrMsg = Replace(CtrMsg, "^", "     -     ")
        If Trim(CtrMsg) = String.Empty Then
            CtrMsg = "           *********    Instant Messages For Counter Staff      *********"
        End If
        Dim lenadj As String
        Dim tspc As Integer
        ' Short messages are padded to 75 characters. For example, a 60-character message gets 15
        ' spaces.
        lenadj = Len(CtrMsg)
        If lenadj < 75 Then

            tspc = 75 - Len(CtrMsg)
            CtrMsg = CtrMsg + Space(Math.Abs(tspc))

        End If
        ' When CtrMsgS is 1, the label gets the message and TimLbl ticks every 200 ms. Otherwise
        ' the label is only centred.
        If CtrMsgS = 1 Then
            lblMsg.Text = CtrMsg
        End If
        lblMsg.Top = 0
        lblMsg.Visible = True

l2k:
        If CtrMsgS = 1 Then
            TimLbl.Interval = 200
        Else
            lblMsg.TextAlign = ContentAlignment.TopCenter
        End If

        ' The advert labels are laid out for the small screen, a 1024 width, or anything larger.
        ' Label111 always sits 13 pixels above Label21, so a Label21.Top of 390 puts it at 377.
        If Trim(TmpAd) <> String.Empty And SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" And SYBEMEXCode <> "FPST2" And SYBEMEXCode <> "ECPL" Then

            Label111.Visible = True
            Label21.Visible = True
            Label21.Left = 1

            If XX = "800" Or RunLarge = False Then
                Label21.Top = 390
                Label21.Width = 120
                Label21.Height = 90
                Label111.Left = 1

            ElseIf XX = "1024" Then
                Label21.Top = 35
                Label21.Left = WebBrowser1.Left
                Label21.Height = 65
                Label21.Width = 230
                Label111.Left = 830

            Else

                Label21.Top = 20
                Label21.Left = WebBrowser1.Left
                Label21.Height = 82
                Label21.Width = 230
                Label111.Left = 980
            End If
            Label111.Top = Label21.Top - 13
        End If

        Prileriaise(Me)

        ' Only the listed codes hide picWhatsn1. The Then branch is empty, so all other codes
        ' leave it as it was.
        If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPL" And SYBEMEXCode <> "ECPLPL" And Strings.Left(SYBEMEXCode, 5) <> "UPART" And SYBEMEXCode <> "APLL" And SYBEMEXCode <> "APLL1" And SYBEMEXCode <> "APLLT" Then

        Else
            picWhatsn1.Visible = False
        End If

        ' Any frmWhatsNew still open from the login stage is closed before the main form is shown.
        Dim xWSN As frmWhatsNew = FindFormByName("frmWhatsNew")
        If xWSN IsNot Nothing Then
            xWSN.Close()
        End If

        ' The form is shown but is still transparent and disabled. Forcing a normal window state
        ' lets the move to 0,0 take effect.
        Me.Show()

        Me.Cursor = Cursors.Default

        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        End If
        Me.Top = 0
        Me.Left = 0


        oSW.WriteLine("end show           " + Format(Now, "HH:mm:ss", False))

        Application.DoEvents()

        tdbAPartInfo.Enabled = True

        ' Etim marks the end of the timed span. Tdf below is the whole seconds from Stim to Etim,
        ' so "09:00:05" and "09:00:47" give 42.
        Etim = Format(Now, "HH:mm:ss", False)
        oSW.WriteLine("1" + Format(Now, "HH:mm:ss", False))
        If UseFitTimes Then
            If RunLarge Then
                cmdFitTimes.Left = cmdInclude.Left
                cmdFitTimes.Top = cmdInclude.Top - 53
                cmdFitTimes.Width = cmdInclude.Width
            Else
                ' On the small screen the second Top assignment wins. With height 30 and Top at
                ' cmdDisplay.Top - 30, the button sits directly above cmdDisplay, so a Top of 33
                ' becomes 3.
                cmdFitTimes.Left = cmdDisplay.Left
                cmdFitTimes.Top = cmdDisplay.Top - 53
                cmdFitTimes.Height = 30
                cmdFitTimes.Top = cmdDisplay.Top - 30

                cmdFitTimes.Image = Nothing
                cmdFitTimes.Width = cmdDisplay.Width
            End If

            cmdFitTimes.Visible = True
            cmdFitTimes.BringToFront()
        End If

        oSW.WriteLine("2" + Format(Now, "HH:mm:ss", False))
        Tdf = DateDiff("s", Stim, Etim)
        FoneVRM = False
        cmdRVRM.Visible = False
        ' The RVRM.DL flag file alone switches on FoneVRM and its button.
        If File.Exists(Path + "RVRM.DL") Then
            FoneVRM = True

            cmdRVRM.Visible = True
        End If
        oSW.WriteLine("3" + Format(Now, "HH:mm:ss", False))

        GetSysInfo(False)
        oSW.WriteLine("4" + Format(Now, "HH:mm:ss", False))

        getUpdateSec()

        oSW.WriteLine("5" + Format(Now, "HH:mm:ss", False))


        If SYBEMEXCode = "NSN" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "ECPL" Then

            loadECPdata()
        End If

        oSW.WriteLine("6" + Format(Now, "HH:mm:ss", False))


        LoadWebS()
        ' The web-service button is shown only when WebSadd's first dimension has an upper bound
        ' above 0. Small screens use the toolbar button and recalculate the tool strip width, and
        ' large screens use cmdWS sized like cmdDisplay.
        If WebSadd.UpperBound(1) > 0 Then

            If Not RunLarge Then
                cmdWsT.Width = 46
                cmdWsT.Visible = True
                CalculateToolStripWidth()
            Else

                cmdWS.Width = cmdDisplay.Width

                cmdWS.Visible = True
            End If

        End If

        If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
            cmdWS.Width = 60
            cmdSprod.Width = cmdWS.Width
            cmdDisplay.Width = cmdWS.Width
            cmdClearMulti.Width = cmdWS.Width
        End If

        ' NetDown starts False near the top, so any True here comes from one of the calls made
        ' since then. It disables the network-only controls and marks the title as using local
        ' data.
        If NetDown Then
            cmdGen.Enabled = False
            cmdBuyGuide.Enabled = False
            txtPrtFly.Enabled = False
            cmdWS.Visible = False
            cmdWsT.Visible = False
            Me.Text = Me.Text + "                                    * * * *    USING    LOCAL    DATA    * * * *"
        End If

        oSW.WriteLine("7" + Format(Now, "HH:mm:ss", False))

        ' And binds tighter than Or, so this block runs for every EPS code and for ECPL only when
        ' ECPurl is not blank.
        If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" And Trim(ECPurl) <> String.Empty Then


            Application.DoEvents()

            WriteECPlog("ADP Start Connect")


            Me.Cursor = Cursors.WaitCursor
            tmPnt = Me.Text

            Me.Text = Space(60) + "Connecting to ADP - Please Wait..."

            Application.DoEvents()

            ' These two PC names are both mapped to "WSACAT2" with a fixed endpoint before SoapUrl
            ' is chosen.
            If PCname = "SHOP-PC1" Or PCname = "WSACAT2" Then
                PCname = "WSACAT2"
                ECPurl = "http://soap-gateway.example/CTRL807/PartsCat?wsdl"
            End If

            Me.Text = "EPS Version 2" + Space(60) + " ADP Connected  " + "(" & PCname & ")"

            If RunBackupURL Then
                Me.Text = "EPS Version 2" + Space(20) + " ADP Connected " + "(" & PCname & ")" + "        * * * *    USING    BACKUP    SERVER    * * * *  CHECK INTERVAL = " & CheckPriInterval & " Minutes"
            End If


            If File.Exists(Path + "ECPU.dl") Then
                osrKeyB = OpenReader(Path + "ECPU.dl")
                ECPurlMN = osrKeyB.ReadLine
                Etim = osrKeyB.ReadLine

                CloseReader(osrKeyB, True)
                If Val(Etim) = 1 Then
                    SoapUrl = ECPurlMN

                Else
                    SoapUrl = ECPurl
                End If

            Else
                SoapUrl = ECPurl

            End If

            WriteECPlog("ADP Finished Connect")
            ' The "f" copy is made only when it does not exist yet. This also keeps File.Copy,
            ' which does not overwrite here, from meeting an existing destination.
            If Not File.Exists(Path + "awaiting_imagef.jpg") Then
                ECPAWimg()

                If File.Exists(Path + "awaiting_image.jpg") Then
                    File.Copy(Path + "awaiting_image.jpg", Path + "awaiting_imagef.jpg")
                End If
            End If

            mnuResp.Text = "Data Query Maintenance"
            Application.DoEvents()

            Me.Cursor = Cursors.Default

            cmbVrmLast.Enabled = True


        End If

        oSW.WriteLine("8" + Format(Now, "HH:mm:ss", False))

        If SYBEMEXCode = "ECPL" Then
            Me.Text = "TESTING - " + Me.Text
        End If

        If SYBEMEXCode = "UPARTE" Then
            Me.Text = "TESTING - " + Me.Text
        End If

        oSW.WriteLine("9" + Format(Now, "HH:mm:ss", False))
        ' An empty fps.csv is created if needed, and Dispose releases the handle File.Create
        ' returns. Because fps.csv exists, the next start reaches L0 even without flag files.
        ' FPSwsdl.txt supplies the endpoint on its first line.
        If SYBEMEXCode = "FPST2" Or SYBEMEXCode = "FPST3" Then
            If Not File.Exists(Path + "fps.csv") Then
                File.Create(Path + "fps.csv").Dispose()
            End If
            If File.Exists(Path + "FPSwsdl.txt") Then
                osrKeyB = OpenReader(Path + "FPSwsdl.txt")
                FPSurl = osrKeyB.ReadLine
                CloseReader(osrKeyB, True)
            End If

            If Trim(FPSurl) <> String.Empty Then
                tmPnt = Me.Text
                WriteFPSlog("ADP Start Connect")
                Me.Text = Space(60) + "Connecting to ADP - Please Wait..."

                Application.DoEvents()

                SoapUrl = FPSurl

                WriteFPSlog("ADP Finished Connect")
                Me.Text = "Autocat Plus " + ACPVer + Space(60) + " ADP Connected  " + "(" & PCname & ")"

            End If

        End If
        SingleItemClick = True


        oSW.WriteLine("10" + Format(Now, "HH:mm:ss", False))

        ' This is a branch-specific trace flag. For Branch "B01" the file is "traceB01". The flag
        ' is only ever set True here.
        If File.Exists(Path + "trace" + Branch) Then
            UseTraceBranch = True
        End If

        If SYBEMEXCode = "EPS" Then

            If Not File.Exists(Path + "nostartup.txt") Then
                DownloadFileToStartupFolder()
            End If

            Dim dno As String = String.Empty


            Label125.Text = "Enter Part Number"
            ' This finds how many days back the last Friday was, so on a Wednesday i stops at 5.
            ' It relies on the current culture abbreviating Friday as "Fri".
            For i = 1 To 7

                If UCase(Format(DateAdd("d", -i, Now), "ddd", False)) = "FRI" Then
                    dno = CStr(i)
                    Exit For
                End If
            Next
            ' The popup shows on every Friday. On other days it shows only if the iecp marker is
            ' at least dno days old, meaning it was not rewritten since the last Friday. On a
            ' Wednesday (dno 5), a marker from Monday (age 2) suppresses it, and one from the
            ' previous Thursday (age 6) does not. Reopening the marker for writing updates the
            ' date FileDateTime reads.
            If Format(Now, "ddd", False) = "Fri" Then
                Dim xWS3 As New frmWhatsNew

                xWS3.xWhichScreen = 6
                xWS3.xNoteUrl = "http://intranet.example/oldintranet/intranet/news/inside_popup.html"
                xWS3.Show()
                oFile = OpenWriter(Path + "iecp", False)
                CloseWriter(oFile, True)

            Else
                If File.Exists(Path + "iecp") Then
                    Dim xFile = FileDateTime(Path + "iecp")

                    If DateDiff("d", xFile, Now.Date) < dno Then
                        'don't open it!
                    Else
                        Dim xWS3 As New frmWhatsNew

                        xWS3.xWhichScreen = 6
                        xWS3.xNoteUrl = "http://intranet.example/oldintranet/intranet/news/inside_popup.html"
                        xWS3.Show()
                        oFile = OpenWriter(Path + "iecp", False)
                        CloseWriter(oFile, True)
                    End If
                Else

                    Dim xWS3 As New frmWhatsNew

                    xWS3.xWhichScreen = 6
                    xWS3.xNoteUrl = "http://intranet.example/oldintranet/intranet/news/inside_popup.html"
                    xWS3.Show()
                    oFile = OpenWriter(Path + "iecp", False)
                    CloseWriter(oFile, True)

                End If
            End If
        End If

        oSW.WriteLine("11" + Format(Now, "HH:mm:ss", False))

        If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLL01" Or SYBEMEXCode = "APLLT" Then
            PagesSections = String.Empty
            ' The password goes into the query string only after passing through Enc.Encr. Reply
            ' element AC fills PagesSections, with "^" turned into ",", and AC1 fills
            ' PagesPCSOther. A ClientName found in PagesPCSOther sets RemoveOther to 0.
            XmlUrl = MainUrl + "GetCustDatQ?UserName=" + UserName + "&Password=" + Enc.Encr(Password, False) + "&MAMc=" + "APLL" + "&V=228"
            Dim resxMl As New XmlDocument
            GetRemoteXML(XmlUrl, resxMl, ErrMsg, 0)
            If ErrMsg <> String.Empty Then
                VRMErr = "Parse error = " & ErrMsg

            End If
            ' ChildNodes(1) is the document's second top-level node. A reply without it raises an
            ' error, and L3 resumes past it.
            If resxMl.ChildNodes(1).ChildNodes.Count <> 0 Then
                XmlNL = resxMl.GetElementsByTagName("AC")
                If XmlNL.Count > 0 Then

                    PagesSections = XmlNL.Item(0).InnerText
                End If
            End If
            If resxMl.GetElementsByTagName("AC1").Count <> 0 Then
                XmlNL = resxMl.GetElementsByTagName("AC1")
                If XmlNL.Count > 0 Then

                    PagesPCSOther = XmlNL.Item(0).InnerText
                End If
            End If
            XmlNL = Nothing
            resxMl = Nothing
            If Trim(PagesSections) <> String.Empty Then
                PagesSections = Replace(PagesSections, "^", ",")
            End If
            If InStr(PagesPCSOther, ClientName) <> 0 Then
                RemoveOther = 0


            End If

            UseIndVal = 0

            SetFontSize(lstPrgGrp, 10)
            SetFontSize(lstSubGrp, 10)
            SetFontSize(lstMulti, 10)
            SetFontSize(lstSelMake, 10)
            SetFontSize(lstSelMod, 10)
            SetFontSize(lstSelSmod, 10)
            SetFontSize(lstSelEng, 10)
            SetFontSize(lstSelYear, 10)

            SetFontSize(tdbParts, 10)

            mnuResp.Text = "Data Query Maintenance"

            Tab_On = System.Drawing.Color.FromArgb(255, 255, 192)

            Me.GrdPrtInfo.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)


            lblMsg.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)


            cmbVrmLast.BackColor = System.Drawing.Color.FromArgb(255, 255, 192)


            cmdFback.Visible = True

            ' Each page not yet seen is added to AssSPageFlash, its button turns red, and TimLbl
            ' slows to 700 ms. If both are unseen the list is "Sales,Misc", and if only Misc is
            ' unseen it is ",Misc".
            If Not SeeAssSalesPAGE(True, "Sales") Then
                'flash button 
                AssSPageFlash = "Sales"
                TimLbl.Interval = 700
                cmdEPSDQ4.BackColor = Color.Red
            End If

            If Not SeeAssSalesPAGE(True, "Misc") Then
                'flash button 
                AssSPageFlash = AssSPageFlash & ",Misc"
                TimLbl.Interval = 700
                cmdEPSDQ0.BackColor = Color.Red
            End If
        End If
        oSW.WriteLine("12" + Format(Now, "HH:mm:ss", False))

        If SYBEMEXCode = "ECPL" Or SYBEMEXCode = "EPS" Then
            SetFontSize(lstPrgGrp, 10)
            SetFontSize(lstSubGrp, 10)
            SetFontSize(lstProdCodeLevel, 10)


            SetFontSize(lstMulti, 10)
            SetFontSize(lstSelMake, 10)
            SetFontSize(lstSelMod, 10)
            SetFontSize(lstSelSmod, 10)
            SetFontSize(lstSelEng, 10)
            SetFontSize(lstSelYear, 10)

            SetFontSize(tdbParts, 10)
            cmdIncParts.Text = "Basket/8"
            ' EPSPriority starts as one row by three columns. Each "a^b^c" line of epspr.dl grows
            ' the row bound to CC and fills columns 0 to 2, so the first line fills row 0. An
            ' empty or missing file leaves the single initial row.
            EPSPriority = xArrayCOM.newXArrayDB()

            EPSPriority.Clear()
            EPSPriority.ReDim(0, 0, 0, 2)
            If File.Exists(Path + "epspr.dl") Then
                osrKeyB = OpenReader(Path + "epspr.dl")
                CC = 0

                Do Until osrKeyB.EndOfStream
                    tmPnt = osrKeyB.ReadLine()


                    EPSPriority.ReDim(0, CC, 0, 2)
                    EPSPriority(CC, 0) = Field(tmPnt, "^", 1)
                    EPSPriority(CC, 1) = Field(tmPnt, "^", 2)
                    EPSPriority(CC, 2) = Field(tmPnt, "^", 3)
                    CC = CC + 1


                Loop
                CloseReader(osrKeyB, True)
            End If

        End If
        oSW.WriteLine("13" + Format(Now, "HH:mm:ss", False))

        If SYBEMEXCode = "APLLT" Then
            Me.Text = "TESTING - " + Me.Text
        End If


        If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then

            mnuVALLEROResponse.Visible = True
            mnuResp.Text = "Data Query Maintenance"
            mnuResp.Visible = True
            lstMulti.Height = 130
            imgUPART.Left = lstMulti.Left + 2
            imgUPART.Top = 150
            imgUPART.Visible = True

        End If

        oSW.WriteLine("14" + Format(Now, "HH:mm:ss", False))

        ' The log is kept only on the day it was last written. Its date plus one day at or before
        ' today means it is deleted, so yesterday's log goes and today's stays.
        If File.Exists(Path + "AClog" + PCname + ".txt") Then
            tmPnt = Field(CStr(FileDateTime(Path + "AClog" + PCname + ".txt")), " ", 1)
            Stim = CStr(DateAdd("d", 1, CDate(tmPnt)))
            If CDate(Stim) <= CDate(Format(Now, "dd/MM/yyyy", False)) Then
                File.Delete(Path + "AClog" + PCname + ".txt")


            End If
        End If

        ' The form is enabled again only after every load step above. Focus goes to the
        ' last-registration combo.
        Me.Enabled = True
        cmbVrmLast.Focus()
        ' An AEGG code turns UseArnC on even without arc.dl. In the same way, a QCBDR code turns
        ' UseSyvoFen on unless DontShowQCBDR is set.
        If UseArnC Or Strings.Left(SYBEMEXCode, 4) = "AEGG" Then

            UseArnC = True

            LoadElrotraC(True)
        End If

        If UsePriceFA Then

            LoadPriceFile()
        End If

        If UseSyvoFen Or Strings.Left(SYBEMEXCode, 5) = "QCBDR" Then
            If DontShowQCBDR Then
                UseSyvoFen = False
            Else
                UseSyvoFen = True
                LoadSyvofen(True)
            End If

        End If

        ' The timing log closes here, so no stage below may write to oSW.
        CloseWriter(oSW, True)
        TestURL = String.Empty
        If File.Exists(Path + "testurl.txt") Then
            osrKeyB = OpenReader(Path + "testurl.txt")
            TestURL = osrKeyB.ReadLine
            CloseReader(osrKeyB, True)
        End If

        If Not File.Exists(Path + "mkap.xml") Then
            GetMakeModelAP()
        End If

        If HideStockButton <> 0 Then
            cmdStockMB.Visible = False
        End If
        If SYBEMEXCode = "APLL" Then
            cmdInclude.Visible = True
            cmdInclude.Left = cmdDisplay.Left
            cmdInclude.Top = 233
            Dim xWs3 As New frmWhatsNew
            xWs3.xWhichScreen = 11
            ' The news page address comes from MainUrl. Its "acweb/acweb.asmx/" part is replaced
            ' with "download/productnews.htm", matched in upper case, and the whole result is
            ' lowercased. An empty "PCname~pn" marker file is then written.
            xWs3.xNoteUrl = LCase(Replace(UCase(MainUrl), "ACWEB/ACWEB.ASMX/", "download/productnews.htm", 1, -1, CompareMethod.Text))

            xWs3.Show()
            Dim oFilee As StreamWriter = OpenWriter(Path + PCname + "~pn", False)
            CloseWriter(oFilee, True)
        End If

        ' RunPrileriaOwnData is set True at the top, so this runs for UPART codes unless a call in
        ' between has cleared it.
        If Strings.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True Then

            cmdEPSDQ7.Visible = True
            cmdEPSDQ7.BringToFront()
            cmdEPSDQ7.Top = 576
            cmdEPSDQ7.Left = 130
            cmdEPSDQ7.Height = 17


            UPMSURL = "http://prefs.example/acweb/acweb.asmx/"

            PrileriaPrefs.Clear()
            PrileriaPrefs.ReDim(0, 0, 0, 0)
            XmlUrl = UPMSURL + "ACGetSPref?MAMcode=" + "UPART"
            ErrMsg = String.Empty
            Dim resxMl As New XmlDocument

            GetRemoteXML(XmlUrl, resxMl, ErrMsg, 0)

            If ErrMsg <> String.Empty Then

                VRMErr = "Parse error = " & ErrMsg
            End If

            ' The preferences are the child nodes of the first element under the document's second
            ' top-level node. Each "name^value" fills one row, with the name in upper case, so
            ' "abc^1" gives ("ABC", "1"). With no children the loop does not run and a single
            ' empty row remains.
            XmlNL = resxMl.ChildNodes(1).ChildNodes

            If XmlNL(0).ChildNodes.Count - 1 > -1 Then
                PrileriaPrefs.ReDim(0, XmlNL(0).ChildNodes.Count - 1, 0, 1)
            Else
                PrileriaPrefs.ReDim(0, 0, 0, 5)
            End If

            For i = 0 To XmlNL(0).ChildNodes.Count - 1

                PrileriaPrefs(i, 0) = UCase(Field(XmlNL(0).ChildNodes(i).InnerText, "^", 1))
                PrileriaPrefs(i, 1) = Field(XmlNL(0).ChildNodes(i).InnerText, "^", 2)


            Next


            XmlNL = Nothing

            cmdFback.Visible = True
            cmdFback.Width = cmdInclude.Width
            cmdFback.Text = "F-Back"
        End If


        If SYBEMEXCode = "FOAS" Then

            cmdEPSDQ7.Visible = True
            cmdEPSDQ7.Text = "Cost Check"
            cmdEPSDQ7.Left = cmdInclude.Left
            ' The Cost Check button is stacked directly under cmdInclude, with the same left edge
            ' and width.
            cmdEPSDQ7.Top = cmdInclude.Top + cmdInclude.Height
            cmdEPSDQ7.Height = 35
            cmdEPSDQ7.Width = cmdInclude.Width
            cmdEPSDQ7.BackColor = Color.Lime

        End If

        CheckEurope()

        Me.Opacity = 1
        ' Exit Sub keeps the normal path from falling into the error handler below.
        Exit Sub
L3:
        ' Error 35761 ends the program after a server-connection message. FPST codes resume
        ' silently. EPS codes resume as well, first showing a connection message and marking the
        ' title as not connected for the two listed error numbers. All other errors are passed to
        ' E7000 with this method's name before resuming.
        If Err.Number = 35761 Then
            MsgBox("Unable to connect to SYBEMEX Servers, Please try again    ", vbInformation, "Connect")
            End
        End If
        If Strings.Left(SYBEMEXCode, 4) = "FPST" Then
            Resume Next
        End If
        If SYBEMEXCode = "EPS" Then
            If Err.Number = -2147024811 Or Err.Number = -2147024809 Then
                MsgBox("Unable to connect to ADP       ", vbInformation, "Connect")
                Me.Text = "EPS Version 1b" + Space(60) + " ADP NOT Connected  " + "(" & PCname & ")"

                If RunBackupURL Then
                    Me.Text = "EPS Version 1b" + Space(20) + " ADP Connected " + "(" & PCname & ")" + "        * * * *    USING    BACKUP    SERVER    * * * *  CHECK INTERVAL = " & CheckPriInterval & " Minutes"
                End If


            End If
            Resume Next
        End If
        E7000("MainForm_Formload", Err, "", False)
        Resume Next



    End Sub

 End Class
End Namespace
