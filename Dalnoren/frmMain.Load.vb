' Prepares the main form when it loads. It resets state flags, then reads marker files and
' command-line switches to choose an integration mode. After login succeeds it builds the data
' tables, grids, product lists, history and optional features before showing the form. A nested
' file check either falls through to the switch-parsing block or jumps to ContLi, which skips that
' block, so ApartLink, UseAPGrid and the parsed switches are set only on the first path. Most
' results go into shared fields that later helpers read, so the call order matters. Option Compare
' Text makes every `=` string comparison here case-insensitive, but String.Contains and
' String.Replace stay case-sensitive.
Option Compare Text

Imports Dalnoren
Imports System.Net.Mail
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.Web.Services.Protocols
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports System.Math
Imports System.Linq
Imports C1.Win.C1TrueDBGrid
Imports AutoCat.Globals
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Ribbon
Imports Autocat.GloC1FlexStyle

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub frmmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LastUsed = String.Empty

        v8LookupAudit = False
        TestTrace = False
        UseTraceBranch = False
        ShowPnlFacet = False
        DoingVrm = False
        showImgTooltip = False
        DoingEvents = False
        resetting = False
        _Panel2DoingLayout = False

        _Panel10DoingLayout = False

        RightStart = CDate("00:00:01")
        tvProdSel.Visible = False
        tvSubGrp.Visible = False

        GetSysInfo(False)

        System.Console.WriteLine("Start - " & Now)


        WriteAClog("Start")


        ClearfrmMain()
        ' String.Replace is ordinal, so only the exact token "Ver" in the caption is swapped for
        ' the version text.
        Me.Text = Me.Text.Replace("Ver", AutocatVer)

        Try
            Fman = New SYBEMEXFocusManager
            Fman.AddForm(Me, "", "", "")
            IsMinimized = False
            UseArnC = False
            ' The marker files are checked in priority order: arc.dl, then qco.dl, then an absent
            ' fps.csv, then sapf.dl. If any one leads out of the chain, control reaches the
            ' switch-parsing block below. Only when none applies and the command line lacks
            ' "/CUST1" does the GoTo skip to ContLi. Command.Contains is case-sensitive, so
            ' "/cust1" would not match.
            If IO.File.Exists(Path & "arc.dl") Then
                UseArnC = True

            Else
                UseQuickCo = False
                If IO.File.Exists(Path & "qco.dl") Then
                    UseQuickCo = True
                Else

                    If Not IO.File.Exists(Path & "fps.csv") Then
                        UsePriceFA = False
                        If IO.File.Exists(Path & "sapf.dl") Then
                            UsePriceFA = True
                        Else
                            If Command.Contains("/TESTAC") Then
                                useTestAC = True
                            End If

                            WriteAClog("Check for AP")
                            If Command.Contains("/CUST1") = False Then
                                GoTo ContLi
                            End If
                        End If
                    End If
                End If
            End If


            ApartLink = True
            UseAPGrid = True


            btnPOS.Enabled = True
            btnMainPos.Enabled = True
            btnPartsPos.Enabled = True
            ' Each argument's prefix is matched in upper case. Mid is 1-based, so Mid(S, 8)
            ' returns the text after the 7-character "/CUST1=". For example, "/cust1=AB12 " gives
            ' "AB12".
            For Each S As String In My.Application.CommandLineArgs
                If S.ToUpper.StartsWith("/CUST1=") Then
                    Cust1 = Mid(S, 8).Trim
                ElseIf S.ToUpper.StartsWith("/CUST2=") Then
                    Cust2 = Mid(S, 8).Trim
                ElseIf S.ToUpper.StartsWith("/BRANCH=") Then
                    Branch = Mid(S, 9).Trim
                ElseIf S.ToUpper.StartsWith("/OPER=") Then
                    Oper = UCase(Mid(S, 7).Trim)
                ElseIf S.ToUpper.StartsWith("/HDR=") Then
                    ' HDR holds tilde-separated captions. Fields 1–4 go to logical grid columns
                    ' 0–3, and fields 5–6 go to columns 7 and 8. For example, "/HDR=A~B~C~D~E~F"
                    ' sets E on column 7.
                    Hdrinfo = Trim(Mid(S, 6))
                    flxAutoPartDets.Cols(GetAPartGridCol(0)).Caption = field(Hdrinfo, "~", 1)
                    flxAutoPartDets.Cols(GetAPartGridCol(1)).Caption = field(Hdrinfo, "~", 2)
                    flxAutoPartDets.Cols(GetAPartGridCol(2)).Caption = field(Hdrinfo, "~", 3)
                    flxAutoPartDets.Cols(GetAPartGridCol(3)).Caption = field(Hdrinfo, "~", 4)
                    flxAutoPartDets.Cols(GetAPartGridCol(7)).Caption = field(Hdrinfo, "~", 5)
                    flxAutoPartDets.Cols(GetAPartGridCol(8)).Caption = field(Hdrinfo, "~", 6)
                End If
            Next S
            ' Labr always has exactly one element, which keeps "Not Found" unless a /LAB= switch
            ' supplies a value.
            ReDim Labr(0)
            Labr(0) = "Not Found"
            Dim pC As Object
            ' InStr searches the upper-cased command line, but Mid reads the original, so the
            ' value keeps its case. The offset pC+5 skips "/LAB=", and field(…, "/", 1) stops at
            ' the next slash. For example, "/LAB=Bay 2 /PCN=X" yields "Bay 2".
            pC = InStr(UCase(Command), "/LAB=", CompareMethod.Text)
            If pC > 0 Then
                Labr(0) = Trim(field$(Mid(Command, pC + 5), "/", 1))
            End If
            pC = InStr(UCase(Command), "/PCN=", CompareMethod.Text)
            If pC > 0 Then
                PCname = Trim(field$(Mid(Command, pC + 5), "/", 1))
            End If

            ' The offset of 7 skips the seven characters of "/APVER=". Any APVER switch also turns
            ' on MinMax.
            pC = InStr(UCase(Command), "/APVER=", CompareMethod.Text)
            If pC > 0 Then
                APVer = Trim(field$(Mid(Command, pC + 7), "/", 1))
                MinMax = True

            End If

            ' NOGRID hides the parts-detail grid and clears UseAPGrid, which the parsing block had
            ' just set to True.
            pC = InStr(UCase(Command), "/NOGRID", CompareMethod.Text)
            If pC > 0 Then
                flxAutoPartDets.Visible = False

                UseAPGrid = False
            End If
            ' Any Cust1 value taken from "/CUST1=" above is replaced here by ACLink's value, or by
            ' empty text when ACLink is Nothing. ORCust1 and ORCust2 keep copies of the resulting
            ' values.
            If ACLink IsNot Nothing Then
                Cust1 = ACLink.Cust1
            Else
                Cust1 = ""
            End If
            ORCust1 = Cust1
            ORCust2 = Cust2
            ' The POS switch value is used as a window title. FindWindow with no class name looks
            ' up that window's handle for later use.
            pC = InStr(UCase(Command), "/POS=", CompareMethod.Text)
            If pC > 0 Then
                POSHandle = Trim(field$(Mid(Command, pC + 5), "/", 1))
                HwndPOS = CLng(FindWindow(vbNullString, POSHandle))
            End If
            RunLink()

            UseAPHistory = False
            UseONEnq = String.Empty
            ' The offset pC+7 skips the six-character "/ENENQ" plus one separator. For example,
            ' "/ENENQ=ABCD" gives "ABCD", and Left keeps "ABC", which also becomes the cmdFPS
            ' caption.
            pC = InStr(UCase(Command), "/ENENQ", CompareMethod.Text)
            If pC > 0 Then
                UseONEnq = Microsoft.VisualBasic.Left(Trim(field$(Mid(Command, pC + 7), "/", 1)), 3)

                cmdFPS.Text = UseONEnq
            End If

            ' The switch must read exactly "/VRM=1" (in any case) to request the new AP columns.
            ' An FPST code later clears this flag again.
            pC = InStr(UCase(Command), "/VRM=1", CompareMethod.Text)
            If pC > 0 Then

                NewApCols = True
            End If
            ' Like ENENQ, the offset skips "/APINI" plus one separator character. Without the
            ' switch, the fixed default INI path is used.
            pC = InStr(UCase(Command), "/APINI", CompareMethod.Text)
            If pC > 0 Then
                APIniPath = Microsoft.VisualBasic.Left(Trim(field$(Mid(Command, pC + 7), "/", 1)), 1000)
                If APIniPath.IndexOf("/") > 0 Then
                    APIniPath = APIniPath.Substring(0, APIniPath.IndexOf("/"))
                End If

            Else
                APIniPath = "C:\Autopart\Autopart.ini"

            End If
' Both paths converge here. When parsing was skipped, Branch was not set from the command line
' here. A Branch of "12" enables branch tracing only if a file named "trace12" exists.
ContLi:
            If IO.File.Exists(Path & "trace") Then UseTrace = True

            If Not Branch = "" Then
                If IO.File.Exists(Path & "trace" & Branch) Then
                    UseTraceBranch = True
                End If
            End If
            WriteAClog("CreateLoadINI")
            CreateLoadINI()
            TestSupp = False
            WriteAClog("GetLoginDetails")
            ' Everything that needs a login runs inside this branch. A failed login goes to the
            ' message branch at the end.
            If GetLoginDetails() = True Then
                ' In backup mode the consumables check is skipped and the consumables button is
                ' disabled.
                If RunBackupURL Then
                    SwitchToBackup()
                    btnCons.Enabled = False
                Else

                    ' Single quotes are doubled so the code cannot break the DataTable.Select
                    ' filter string. When the code is found, the consumables dialog runs modally
                    ' and End terminates the process after it closes.
                    If ACwebV8DataRev1.GetConsumableUser(UserName, Enc.Encr(Password, False), SYBEMEXCode).Tables(0).Select("SybemexCode = '" & Replace(Globals.SYBEMEXCode, "'", "''") & "'").Length > 0 Then
                        If Not Globals.RunBackupURL Then
                            Dim frmCons As New Consumables.frmConsumables
                            frmCons.ShowDialog()
                            End
                        Else
                            MsgBox("Primary services are currently unavailable, please try again later.  For further assistance please contact SYBEMEX Technical Support.", vbExclamation)
                            End
                        End If
                    End If


                    ' The supplier-review dialog needs both the text file beside the executable
                    ' and the /TESTAC switch. Only then are the test flags set, and TestSupp later
                    ' adds a caption suffix.
                    If IO.File.Exists(Application.StartupPath & "\SupplierV8Review.txt") And useTestAC Then
                        frmSuppReview.ShowDialog()
                        testV8 = True
                        TestSupp = True
                    End If

                End If
                ' Because of Option Compare Text, this sentinel comparison ignores case.
                If Trim(SYBEMEXCode) = "Invalid PC Name" Then
                    MsgBox("Unauthorised Access.  (" & Pcn & ")  -  Please contact SYBEMEX Technical Support.   " & vbNewLine & vbNewLine & LoginERR, vbInformation, "Unable to Logon")
                    Me.Dispose()
                End If

                PutBackINI()
                SetCellStyles()
                PCname = String.Empty
                Dim objAssembly As System.Reflection.Assembly
                objAssembly = System.Reflection.Assembly.GetExecutingAssembly()
                ' FileVersion fills ACPVer further down, while ProductVersion goes into ACPVerREV,
                ' so the two can differ.
                Dim ACPVer1 As String = FileVersionInfo.GetVersionInfo(objAssembly.Location).FileVersion
                Dim AssemV As String = objAssembly.GetName().Version().ToString
                ACPVerREV = FileVersionInfo.GetVersionInfo(objAssembly.Location).ProductVersion
                usingHistLookup = False
                If Not RunBackupURL Then
                    Me.Text = Me.Text & " (" & SYBEMEXCode & ")"
                Else
                    ' Rnd returns a value in [0,1), so Int(26*Rnd) is 0–25 and the interval is
                    ' 5–30 minutes. Timer4 then runs the periodic primary-server check, and tiles,
                    ' VRM and mail are disabled while on backup.
                    CheckPriInterval = CInt(Int(26 * Rnd())) + 5
                    Me.Text = Me.Text & " (" & SYBEMEXCode & ") **** USING BACKUP SERVER **** CHECK INTERVAL = " & CheckPriInterval & " Minutes"
                    btnTiles.Enabled = False
                    btnVRM.Enabled = False
                    picMail.Enabled = False
                    Timer4.Start()

                End If

                ACPVer = ACPVer1
                If HideStockButton = 1 Then btnStock.Visible = False
                ' A test-supplier session takes precedence over the development-server caption
                ' suffix.
                If TestSupp = True Then
                    Me.Text = Me.Text & " - Test (" & SuppTestName & ")"
                ElseIf UsingDev = True Then
                    Me.Text = Me.Text & " *****CONNECTED TO DEV/TEST SERVER*****"
                End If

                LoadAllPrg()
                LoadMasterProductList()
                LoadProductTree()


                LoadPreference(False)
                LoadWebS()
                KeepRunning = True
                WriteAClog("1")
                ' Named styles are added to each grid's style collection. The bold style copies
                ' the font name and size of its default font and changes only the weight.
                HighLightVRM = grdVRMnew.Styles.Add("H")
                HighLightVRM.BackColor = Color.SteelBlue
                HighLightVRM.ForeColor = Color.White
                WriteAClog("2")
                FontBoldStyle = flxPartInfo.Styles.Add("B")

                FontBoldStyle.Font = New Font(FontBoldStyle.Font.Name, FontBoldStyle.Font.Size, FontStyle.Bold)
                flxPartInfo.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle

                WriteAClog("3")
                TmpAd = Label1.Text

                grdVRMnew.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
                flxLookHistory.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
                ' ACDATASET gets a two-column "VRM" table, bound to grdVRMnew below, and a
                ' nine-column all-string "History" table. CreateDataTables runs first, before
                ' these two are added.
                ACDATASET = New DataSet("VRM")
                CreateDataTables()

                Dim table As DataTable = New DataTable("VRM")
                Dim column As DataColumn
                column = New DataColumn("l1", System.Type.GetType("System.String"))

                table.Columns.Add(column)
                column = New DataColumn("l2", System.Type.GetType("System.String"))

                table.Columns.Add(column)
                ACDATASET.Tables.Add(table)
                ACDATASET.Tables("VRM").Rows.Clear()

                table = New DataTable("History")
                column = New DataColumn("VRM", System.Type.GetType("System.String"))

                table.Columns.Add(column)

                column = New DataColumn("Make", System.Type.GetType("System.String"))

                table.Columns.Add(column)

                column = New DataColumn("Model", System.Type.GetType("System.String"))

                table.Columns.Add(column)

                column = New DataColumn("Sub Model", System.Type.GetType("System.String"))

                table.Columns.Add(column)

                column = New DataColumn("Engine", System.Type.GetType("System.String"))

                table.Columns.Add(column)

                column = New DataColumn("Year", System.Type.GetType("System.String"))

                table.Columns.Add(column)

                column = New DataColumn("Product Group", System.Type.GetType("System.String"))

                table.Columns.Add(column)

                column = New DataColumn("OP", System.Type.GetType("System.String"))

                table.Columns.Add(column)
                column = New DataColumn("Time", System.Type.GetType("System.String"))

                table.Columns.Add(column)
                ACDATASET.Tables.Add(table)
                ACDATASET.Tables("History").Rows.Clear()

                WriteAClog("4")
                Dim tmpAPRegno As String = String.Empty
                Dim tmpAPMake As String = String.Empty
                WriteAClog("5")
                Dim tmpgrpvrm As String
                ' Binding gives the grid one fixed column at Cols(0), followed by l1 and l2.
                ' Hiding 0 and 2 leaves only l1 visible, and Rows.Fixed = 0 removes the header
                ' row. OwnerDraw hands cell painting to the grid's draw handler.
                grdVRMnew.DataSource = ACDATASET.Tables("VRM")
                grdVRMnew.Cols(2).Visible = False
                grdVRMnew.Cols(0).Visible = False
                grdVRMnew.Rows.Fixed = 0
                grdVRMnew.ExtendLastCol = True
                grdVRMnew.ScrollBars = ScrollBars.None
                grdVRMnew.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
                grdVRMnew.TopRow = 0

                grdVRMnew.DrawMode = DrawModeEnum.OwnerDraw

                WriteAClog("6")

                flxAutoPartDets.ExtendLastCol = True
                flxAutoPartDets.ScrollBars = ScrollBars.None
                flxAutoPartDets.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
                flxAutoPartDets.DataSource = Nothing
                lstPrgGrp.Items.Clear()
                lstSubGrp.Items.Clear()
                lstMulti.Items.Clear()
                flxLookHistory.AutoResize = True
                flxLookHistory.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Custom
                WriteAClog("7")
                ImgtoTry = "16660"
                ' The product-list version is read first, then the groups and product list are
                ' built, and then the manufacturers are populated.
                GetProdListVer()
                Globals.CreateProdGrps(False, False)
                LoadProductList()
                WriteAClog("8")
                PopMFGNew()
                WriteAClog("LoadSuppInfo")
                LoadSuppInfo()
                ' ApartLink is set to True only in the switch-parsing block, so a skipped parse
                ' leaves the stock and include controls disabled or hidden.
                If ApartLink = False Then
                    btnInclude.Enabled = False
                    btnStock.Enabled = False
                    btnInclude.Enabled = False
                    chkShowStock.Visible = False
                End If
                If FPSOn = "1" Then
                    cmdFPS.Visible = True
                End If
                ' A nonzero ShowAlines means all lines are already shown, so the button offers to
                ' switch back to matched lines.
                If Not ShowAlines = 0 Then
                    btnShowAll.Text = "Show Matched"
                Else
                    btnShowAll.Text = "Show All"
                End If
                APCatPart = ""
                WriteAClog("LoadParams")
                LoadParams()
                WriteAClog("LoadLastVrm")
                LoadLastVrm(False)
                WriteAClog("PopeulateSearch")
                PopeulateSearch()
                WriteAClog("GetCtrMsg")
                GetCtrMsg()
                GetRSSFeeds()
                WriteAClog("ReadParams")
                ReadParams()
                WriteAClog("LoadVRMHistory")
                LoadVRMHistory(False)
                WriteAClog("GetVRMPartsHistory")
                GetVRMPartsHistory()
                WriteAClog("BindVRMHistoryGrid")
                BindVRMHistoryGrid()

                ' The banner is created unless a noban.dl file sits beside the executable.
                If IO.File.Exists(Application.StartupPath & "\noban.dl") = False Then
                    WriteAClog("SetUpBanner")
                    SetUpBanner()
                End If

                WriteAClog("MoveFACET")
                MoveFACET()
                WriteAClog("ClearLastV")

                ClearLastVRMNEW()

                WriteAClog("CheckEurope")
                CheckEurope()


                SetupHistroyFilters()


                LoadUserSettings()

                WriteAClog("New NewApCols - " & NewApCols)

                ' An FPST code prefix overrides any /VRM=1 request, so the Ilines and IHeads
                ' tables are not fetched for those codes.
                If Microsoft.VisualBasic.Left(SYBEMEXCode, 4) = "FPST" Then NewApCols = False
                WriteAClog("New NewApCols - " & NewApCols)
                If NewApCols Then
                    WriteAClog("GetIlinesTable & GetIHeadsTable")
                    GetIlinesTable()
                    GetIHeadsTable()
                End If
                ' The codes table is loaded only when none of the code's 4-, 5- and 6-character
                ' prefixes is in the exclusion list and price-file mode is off. For example,
                ' "ABCD12" is tested as "ABCD", "ABCD1" and "ABCD12".
                If Not ExludeAPMamcodes.Contains(Microsoft.VisualBasic.Left(SYBEMEXCode, 4)) _
                    AndAlso Not ExludeAPMamcodes.Contains(Microsoft.VisualBasic.Left(SYBEMEXCode, 5)) _
                        AndAlso Not ExludeAPMamcodes.Contains(Microsoft.VisualBasic.Left(SYBEMEXCode, 6)) _
                            AndAlso Not UsePriceFA Then
                    GetCodesTable()
                End If
                WriteAClog("Finish")
                ' Startup ends by disposing any open "What's New" form. The catch block repeats
                ' this so the form is not left open on failure.
                Dim frm As frmWhatsNew = Application.OpenForms("frmWhatsNew")
                If Not frm Is Nothing Then frm.Dispose()

                System.Console.WriteLine("Finish - " & Now)
                lstMulti.Items.Clear()

                ' The operator filter radio buttons get their handlers, become visible and show
                ' the operator's name only when an /OPER= value was supplied.
                If Not Oper = "" Then
                    AddHandler rbSelectAll.CheckedChanged, AddressOf rbAll_CheckedChanged
                    AddHandler rbOperator.CheckedChanged, AddressOf rbOperator_CheckedChanged
                    rbSelectAll.Visible = True
                    rbOperator.Visible = True
                    rbOperator.Text = rbOperator.Text & " (" & Oper & ")"
                End If


                ' A code prefix can force ArnC mode even without arc.dl. QuickCo works the same
                ' way below, but DontShowQCBDR switches it off even when qco.dl exists.
                If UseArnC = True Or (Microsoft.VisualBasic.Left(SYBEMEXCode, 4) = "AEGG") Then
                    UseArnC = True
                    LoadElrotraC(True)
                End If
                If UsePriceFA = True Then
                    LoadPriceFile()
                End If
                If UseQuickCo = True Or (Microsoft.VisualBasic.Left(SYBEMEXCode, 5) = "QCBDR") Then
                    If DontShowQCBDR = True Then
                        UseQuickCo = False
                    Else

                        UseQuickCo = True
                        LoadSyvofen(True)
                    End If
                End If
                GetFPSStockCodes()
                ' FPS sites hide all three POS buttons. When fps.csv is missing, an empty one is
                ' created, so on the next start the marker check sees it and reaches the
                ' switch-parsing block.
                If Microsoft.VisualBasic.Left(SYBEMEXCode, 4) = "FPST" OrElse FPSStockCodes.Contains(SYBEMEXCode) Then

                    WriteAClog("FPS - Startup Process")

                    btnMainPos.Visible = False
                    btnPartsPos.Visible = False
                    btnPOS.Visible = False
                    If Not IO.File.Exists(Application.StartupPath & "\fps.csv") Then
                        File.Create(Application.StartupPath & "\fps.csv")

                    End If
                    ' The settings file is read line by line: URL, user name, password. The URL is
                    ' cut at the first "?" to drop any query string, so "svc.asmx?WSDL" becomes
                    ' "svc.asmx" before it is assigned to the service. Without the file, built-in
                    ' credentials are used.
                    If IO.File.Exists((Application.StartupPath & "\fpsurlv8" & ".txt").ToLower) Then
                        WriteAClog("FPS - File " & Application.StartupPath & "\fpsurlv8.txt found")
                        Dim tmpfpsURL As String
                        Using SR As New StreamReader((Application.StartupPath & "\fpsurlv8" & ".txt").ToLower)
                            tmpfpsURL = SR.ReadLine()
                            FPSunameV8 = SR.ReadLine()
                            FPSpwdV8 = SR.ReadLine()
                            WriteAClog("FPS - TmpFPSURL = " & tmpfpsURL & " FPSunameV8 = " & FPSunameV8)
                        End Using
                        FPSurl = tmpfpsURL
                        WriteAClog("FPS - " & FPSurl)
                        FPSurl = field(FPSurl, "?", 1)
                        FPSAllServicesRev3.Url = FPSurl
                        WriteAClog("FPS - " & FPSAllServicesRev3.Url)
                    Else
                        WriteAClog("FPS - File " & Application.StartupPath & "\fpsurlv8.txt not found")
                        FPSunameV8 = "FPSMAM###"
                        FPSpwdV8 = "passwd###"
                    End If

                    WriteAClog("FPS - Startup Process End")

                End If

                ' The form is shown here, so the remaining service calls and layout changes happen
                ' while it is visible.
                Me.Show()

                ' The parameter is a comma-separated list of codes and needs an exact match. For
                ' example, with "A1,B2" and code "B2", the VRM user becomes the VRM user name, "~"
                ' and the PC name.
                If ACwebPrimaryAllServices.LoadParam(UserName, Enc.Encr(Password, False), "VRMMamcodes").Split(","c).ToList().Contains(SYBEMEXCode) Then
                    GlobalVRMUser = VRMUserName & "~" & Pcn
                Else
                    GlobalVRMUser = VRMUserName
                End If

                ' The VRM link runs only in link mode and for every code except that single
                ' excluded one.
                If ApartLink = True AndAlso SYBEMEXCode <> "APLL001" Then VRMApart()


                ' Codes starting with APLL get a bordered pale-yellow part-info grid, the extra
                ' print, news, misc and consumables buttons, and their own sections.
                If Microsoft.VisualBasic.Left(SYBEMEXCode, 4) = "APLL" Then
                    flxPartInfo.Styles.Normal.BackColor = System.Drawing.Color.FromArgb(255, 250, 205)
                    flxPartInfo.Styles.Normal.Border.Width = 1
                    flxPartInfo.Styles.Normal.Border.Color = Color.Black
                    flxPartInfo.Styles.Normal.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Flat
                    btnPrintVRM.Visible = True
                    btnAPNews.Visible = True
                    btnMisc.Visible = True
                    btnCons.Visible = True
                    LoadAPSections()
                End If
                ' When ShowStock is not 1 the checkbox is hidden but left checked, so code that
                ' reads it still sees it as ticked.
                If ShowStock = 1 Then
                    chkShowStock.Visible = True
                    chkShowStock.Checked = False
                Else
                    chkShowStock.Visible = False
                    chkShowStock.Checked = True
                End If
                CheckForTestAccount()

                BackwordsComp.Show()
                cmbVrm.Focus()
                GetApProdGrpAc()
                DisplayXRefAltsBtn()

                ' PerformClick runs the list-switch button's click handler, so a tree-view default
                ' goes through the same path as a user click.
                If TreeViewDefault = 1 Then
                    btnListSwitch.PerformClick()
                End If

                VRMType()
                ' For Dual or HP VRM accounts, the combo shrinks by the widths of sizer columns 2
                ' and 3, and the picture shrinks by column 5. This happens only when MOTHistory is
                ' set and the primary server is in use.
                If MOTHistory <> 0 AndAlso RunBackupURL = False Then
                    If VRMAcc = VRMAccountType.Dual OrElse VRMAcc = VRMAccountType.HP Then
                        cmbVrm.Width = cmbVrm.Width - (szLeft.Grid.Columns(2).Size + szLeft.Grid.Columns(3).Size)
                        picVrm.Width = picVrm.Width - szLeft.Grid.Columns(5).Size
                    End If
                End If


                GetCustomerShortcutsList()
                GetDefaultShortcutsList()
                Dim dsShortcut As DataSet = ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password, False), SYBEMEXCode, 294)
                ' Custom shortcuts are enabled only when the query returns a table with at least
                ' one row whose first cell is True. Otherwise the preview is set up.
                If dsShortcut.Tables.Count > 0 AndAlso dsShortcut.Tables(0).Rows.Count > 0 AndAlso dsShortcut.Tables(0).Rows(0)(0) = True Then
                    UseCustom = True
                End If
                If UseCustom = False Then
                    SetupPreview()
                Else
                    ' With custom shortcuts, the default shortcuts panel is disposed and sizer row
                    ' 0 is collapsed to zero height.
                    tlpShortcuts.Dispose()
                    C1Sizer3.Grid.Rows(0).Size = 0
                End If

                If ApartLink = False Then
                    btnPOS.Visible = False
                    btnMainPos.Visible = False
                    btnPartsPos.Visible = False
                End If
            Else

                ' An empty LoginERR shows the credentials message, while a non-empty one is
                ' treated as a connection failure. Either way the form is disposed.
                If LoginERR = "" Then
                    MsgBox("Unable to verify Username and Password for   (" & SYBEMEXCode & ")       " & vbNewLine & vbNewLine & "Please contact SYBEMEX Technical Support.   " & vbNewLine & vbNewLine & LoginERR, vbInformation, "Unable to Logon")
                    Me.Dispose()
                Else
                    MsgBox("Unable to connect to SYBEMEX Servers, Please try again    ", vbInformation, "Connect")
                    Me.Dispose()
                End If
            End If
        Catch ex As Exception
            ' Any exception during load is reported through E7000, tagged with this form and
            ' method name.
            Dim frm As frmWhatsNew = Application.OpenForms("frmWhatsNew")
            If Not frm Is Nothing Then frm.Dispose()
            E7000("frmMain/" & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", True)
        End Try

    End Sub


End Class
End Namespace
