' Builds and caches the product, product-group and shortcut data used by the rest of the program,
' and handles some grid and form display work. Most data comes from
' ACwebPrimaryAllServices.GetCustDatQ with a numeric query code and the encrypted password. Each
' returned row is split by Field on the caret. The results go into module-level globals
' (dtBindApProdGrpAc, MasterProdList, AllPrg, ProdGrps and the shortcut lists), which callers read
' after invoking the matching loader. Grid column widths are saved to and restored from a per-Pcn
' ini file. Option Compare Text makes every string comparison and Select Case here
' case-insensitive, so a style named "green" still matches "Green".
Option Compare Text

#Region "Imports"

Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Imports C1.Win.C1FlexGrid

#End Region

Namespace Dalnoren
Partial Public Module Globals

#Region " Methods "

    ''' <summary>
    ''' Sets the grid's single Highlight style to match the colour of the current row. If the row
    ''' has no style, or its style name is not one of the five colours, the style of the current
    ''' cell at (Row, Col) is used instead. A negative grid.Row, meaning there is no current row,
    ''' also exits at the guard before Rows is indexed.
    ''' </summary>
    Public Sub ACSetHighlightedLine(ByVal grid As SYBEMEXFlexGrid)
        Try

            'Do not highlight Row 0, it makes it look messy !
            If grid.Row <= 0 Then Exit Sub

            Dim orow As C1.Win.C1FlexGrid.Row = grid.Rows(grid.Row)

            'Highlight the Line one Cell at Time
            '---------------------------------------------------
            grid.Styles.Highlight.Border.Width = 1
            ' The border and colours are written to grid.Styles.Highlight. That one style is
            ' shared by the whole grid, so each call restyles whatever is highlighted, not only
            ' this row.
            grid.Styles.Highlight.Border.Color = Color.Black
            grid.Styles.Highlight.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.Double
            grid.Styles.Highlight.Border.Direction = C1.Win.C1FlexGrid.BorderDirEnum.Horizontal

            ' The normal colours are assigned first as the default. Any name other than the five
            ' below then falls back to them instead of keeping the colours left by the previous
            ' call.
            grid.Styles.Highlight.BackColor = ACColours.NormalHighlight.BackColor
            grid.Styles.Highlight.ForeColor = ACColours.NormalHighlight.ForeColor

            ' The row style takes priority. For example, a row styled "Custom" whose current cell
            ' is styled "Red" falls through Case Else and gets the red highlight.
            If orow.Style IsNot Nothing Then
                Select Case orow.Style.Name
                    Case "Green"
                        grid.Styles.Highlight.BackColor = ACColours.GreenHighlight.BackColor
                        grid.Styles.Highlight.ForeColor = ACColours.GreenHighlight.ForeColor
                    Case "Yellow"
                        grid.Styles.Highlight.BackColor = ACColours.YellowHighlight.BackColor
                        grid.Styles.Highlight.ForeColor = ACColours.YellowHighlight.ForeColor
                    Case "Blue"
                        grid.Styles.Highlight.BackColor = ACColours.BlueHighlight.BackColor
                        grid.Styles.Highlight.ForeColor = ACColours.BlueHighlight.ForeColor
                    Case "Red"
                        grid.Styles.Highlight.BackColor = ACColours.RedHighlight.BackColor
                        grid.Styles.Highlight.ForeColor = ACColours.RedHighlight.ForeColor
                    Case "Purple"
                        grid.Styles.Highlight.BackColor = ACColours.PurpleHighlight.BackColor
                        grid.Styles.Highlight.ForeColor = ACColours.PurpleHighlight.ForeColor

                    Case Else
                        ' The cell style is tested for Nothing before its Name is read in the
                        ' nested Select.
                        If grid.GetCellStyle(grid.Row, grid.Col) IsNot Nothing Then
                            Select Case grid.GetCellStyle(grid.Row, grid.Col).Name
                                Case "Green"
                                    grid.Styles.Highlight.BackColor = ACColours.GreenHighlight.BackColor
                                    grid.Styles.Highlight.ForeColor = ACColours.GreenHighlight.ForeColor
                                Case "Yellow"
                                    grid.Styles.Highlight.BackColor = ACColours.YellowHighlight.BackColor
                                    grid.Styles.Highlight.ForeColor = ACColours.YellowHighlight.ForeColor
                                Case "Blue"
                                    grid.Styles.Highlight.BackColor = ACColours.BlueHighlight.BackColor
                                    grid.Styles.Highlight.ForeColor = ACColours.BlueHighlight.ForeColor
                                Case "Red"
                                    grid.Styles.Highlight.BackColor = ACColours.RedHighlight.BackColor
                                    grid.Styles.Highlight.ForeColor = ACColours.RedHighlight.ForeColor
                                Case "Purple"
                                    grid.Styles.Highlight.BackColor = ACColours.PurpleHighlight.BackColor
                                    grid.Styles.Highlight.ForeColor = ACColours.PurpleHighlight.ForeColor
                            End Select
                        End If
                End Select
            Else
                ' If the row has no style at all, only the current cell's style can choose a
                ' colour.
                If grid.GetCellStyle(grid.Row, grid.Col) IsNot Nothing Then
                    Select Case grid.GetCellStyle(grid.Row, grid.Col).Name
                        Case "Green"
                            grid.Styles.Highlight.BackColor = ACColours.GreenHighlight.BackColor
                            grid.Styles.Highlight.ForeColor = ACColours.GreenHighlight.ForeColor
                        Case "Yellow"
                            grid.Styles.Highlight.BackColor = ACColours.YellowHighlight.BackColor
                            grid.Styles.Highlight.ForeColor = ACColours.YellowHighlight.ForeColor
                        Case "Blue"
                            grid.Styles.Highlight.BackColor = ACColours.BlueHighlight.BackColor
                            grid.Styles.Highlight.ForeColor = ACColours.BlueHighlight.ForeColor
                        Case "Red"
                            grid.Styles.Highlight.BackColor = ACColours.RedHighlight.BackColor
                            grid.Styles.Highlight.ForeColor = ACColours.RedHighlight.ForeColor
                        Case "Purple"
                            grid.Styles.Highlight.BackColor = ACColours.PurpleHighlight.BackColor
                            grid.Styles.Highlight.ForeColor = ACColours.PurpleHighlight.ForeColor
                    End Select
                End If
            End If


        Catch ex As Exception
            ' Errors are both shown to the user and written to the log.
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            WriteAClog("ACSetHighlightedLine ERROR - " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds dtBindApProdGrpAc from scratch on every call, with four string columns. Query 279
    ''' supplies the rows, and the first column of each row is split on "^" into fields 1 to 4. If
    ''' an exception occurs partway, the table keeps the rows added so far.
    ''' </summary>
    Public Sub GetApProdGrpAc()
        Try
            dtBindApProdGrpAc = New DataTable

            With dtBindApProdGrpAc.Columns
                .Add(New DataColumn("KeyCode", Type.GetType("System.String")))
                .Add(New DataColumn("A1", Type.GetType("System.String")))
                .Add(New DataColumn("Sub Prod Code", Type.GetType("System.String")))
                .Add(New DataColumn("Sub Product Desc", Type.GetType("System.String")))
            End With

            ' When the returned DataSet has no tables, dtBindApProdGrpAc is left as an empty table
            ' with its columns, not Nothing.
            Dim ap As DataSet = ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password), SYBEMEXCode, 279)
            If ap.Tables.Count > 0 Then
                Dim dr As DataRow

                For Each ApdRow As DataRow In ap.Tables(0).Rows


                    dr = dtBindApProdGrpAc.NewRow
                    ' "Keycode" still reaches the "KeyCode" column, because DataTable column
                    ' lookup falls back to a case-insensitive match when there is no exact one.
                    dr("Keycode") = Field(ApdRow(0), "^", 1)
                    dr("A1") = Field(ApdRow(0), "^", 2)
                    dr("Sub Prod Code") = Field(ApdRow(0), "^", 3)
                    dr("Sub Product Desc") = Field(ApdRow(0), "^", 4)

                    dtBindApProdGrpAc.Rows.Add(dr)
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' True only when all four corners of the form lie inside a screen's bounds. Right and Bottom
    ''' are one past the last pixel, so 1 is subtracted. For example, Left 0 with Width 800 gives
    ''' Right 800, and the last pixel checked is 799. A form spanning two adjacent monitors still
    ''' passes, because each corner is tested separately.
    ''' </summary>
    Public Function FormOnScreen(ByVal frm As Form) As Boolean
        Return PointVisible(New Point(frm.Left, frm.Top)) AndAlso PointVisible(New Point(frm.Right - 1, frm.Top)) AndAlso PointVisible(New Point(frm.Right - 1, frm.Bottom - 1)) AndAlso PointVisible(New Point(frm.Left, frm.Bottom - 1))
    End Function
    Private Function PointVisible(ByVal p As Point) As Boolean
        ' Screen.FromPoint returns the nearest screen even for a point on no screen, so the
        ' Contains test is what rejects off-screen points.
        Return Screen.FromPoint(p).Bounds.Contains(p)
    End Function

    ''' <summary>
    ''' Stores one width as a key under the Grid section of DataFiles\&lt;Pcn&gt;.ini below the
    ''' startup folder. The folder is created first so the ini file has a directory to be written
    ''' into. LoadGridColumnWidth reads the section by the grid control's Name and the key by the
    ''' column's Name, so callers must pass those names here.
    ''' </summary>
    Public Sub SaveGridColumnWidth(ByVal Grid As String, ByVal ColumnIndex As String, ByVal ColumnWidth As String)

        If Not Directory.Exists(Application.StartupPath & "\" & "DataFiles" & "\") Then
            Directory.CreateDirectory(Application.StartupPath & "\" & "DataFiles" & "\")
        End If

        Dim AppIniFilePath = Application.StartupPath & "\" & "DataFiles" & "\" & Pcn & ".ini"
        WritePrivateProfileString(Grid, ColumnIndex, ColumnWidth, AppIniFilePath)

    End Sub

    ''' <summary>
    ''' Restores each column's width from the same ini file written by SaveGridColumnWidth. If the
    ''' file is missing, nothing is changed.
    ''' </summary>
    Public Sub LoadGridColumnWidth(ByVal grid As C1.Win.C1FlexGrid.C1FlexGrid)
        'read the value from ini file and initiate the column.
        'need to call this method in parent form according to load

        'put key and column Index in grid col. Sub will find in ini file and load to column width

        Dim sbGetData As New StringBuilder
        Dim ColumnWidth As Integer = 0
        Dim AppIniFilePath = Application.StartupPath & "\" & "DataFiles" & "\" & Pcn & ".ini"

        If File.Exists(AppIniFilePath) Then

            For Each col As Column In grid.Cols

                ' The empty default means a column with no saved key leaves the buffer empty and
                ' keeps its current width.
                GetPrivateProfileString(CType(grid, System.Windows.Forms.Control).Name, grid.Cols(col.Index).Name, "", sbGetData, sbGetData.Capacity, AppIniFilePath)

                If sbGetData.ToString <> "" Then
                    ColumnWidth = Integer.Parse(sbGetData.ToString)
                    grid.Cols(col.Index).Width = ColumnWidth
                End If


            Next
        End If

    End Sub

    Public Sub LoadMasterProductList()
        ' Loads the master product list with query 287, passing an empty string where other calls
        ' pass SYBEMEXCode.
        MasterProdList = ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password), "", 287)
    End Sub

    ''' <summary>
    ''' Fills AllPrg with four-column product rows, read from the encrypted daily cache file aprd.dl
    ''' in Path when it is present. Otherwise it fetches them as XML from the web service and writes
    ''' the cache. Either way, the rows are sorted by column 3 at the end.
    ''' </summary>
    Public Sub LoadAllPrg()
        Dim ObjRead As StreamReader = Nothing
        Dim ObjWrite As StreamWriter = Nothing
        Dim tmpStr As String
        Dim ac As Integer
        Dim RMErr As String = String.Empty

        AllPrg = xArrayCOM.newXArrayDB()    'Create new blank array 0 rows, 0 columns
        AllPrg.Clear()            'Clear any old data left in the array
        AllPrg.ReDim(0, 0, 0, 4)  'Insert the number of columns into the array (fill with blanks)

        If File.Exists(Path & "aprd.dl") Then
            ' The cache is discarded unless its timestamp has the same first space-separated part,
            ' the date, as Now. It is therefore reused only on the day it was written.
            If Field(CStr(FileDateTime(Path & "aprd.dl")), " ", 1) <> Field(Now, " ", 1) Then
                File.Delete(Path & "aprd.dl")
            End If
        End If

        ' Row 0 already exists after the ReDim, so each line fills row ac and only then appends a
        ' row. One blank row therefore trails the loaded data.
        ac = -1 'then increment at start of loop (so we start at 0)

        If File.Exists(Path & "Aprd.dl") Then
            ObjRead = OpenReader(Path & "aprd.dl")
            Do While Not ObjRead.EndOfStream
                tmpStr = ObjRead.ReadLine()
                ac = ac + 1
                tmpStr = Enc.Decr(tmpStr)
                AllPrg(ac, 0) = Field(tmpStr, "^", 1)
                AllPrg(ac, 1) = Field(tmpStr, "^", 2)
                AllPrg(ac, 2) = Field(tmpStr, "^", 3)
                AllPrg(ac, 3) = Field(tmpStr, "^", 4)
                AllPrg.AppendRows(1)               'Increase the array size by 1 row
            Loop
            CloseReader(ObjRead)
        Else
            ' The XML request carries the same parameters as GetCustDatQ in its query string, with
            ' V=42 as the query code. A parse error is saved in VRMErr and is not thrown.
            XmlUrl = MainUrl & "GetCustDatQ" & "?" & "UserName=" & UserName & "&" & "Password=" & Enc.Encr(Password) & "&" & "MAMc=" & SYBEMEXCode & "&" & "V=" & "42"

            VObjXml = New XmlDocument
            GetRemoteXML(XmlUrl, VObjXml, RMErr, 0)

            If RMErr <> String.Empty Then VRMErr = "Parse error = " & RMErr

            ' Rows are read only when the document has a second child node (the element after the
            ' declaration) with content. The "AC" elements then supply one caret-separated record
            ' each.
            If VObjXml.ChildNodes.Count > 1 AndAlso VObjXml.ChildNodes(1).ChildNodes.Count <> 0 Then
                Dim VObjXmlNodes As XmlNodeList = VObjXml.GetElementsByTagName("AC")
                AllPrg.ReDim(0, VObjXmlNodes.Count, 0, 4)
                For ac = 0 To VObjXmlNodes.Count - 1
                    AllPrg(ac, 0) = Field(VObjXmlNodes.Item(ac).InnerText, "^", 1)
                    AllPrg(ac, 1) = Field(VObjXmlNodes.Item(ac).InnerText, "^", 2)
                    AllPrg(ac, 2) = Field(VObjXmlNodes.Item(ac).InnerText, "^", 3)
                    AllPrg(ac, 3) = Field(VObjXmlNodes.Item(ac).InnerText, "^", 4)
                Next
            End If


            VObjXml = Nothing

            ' The cache is written even when nothing was fetched. In that case the empty rows are
            ' saved, and those are reused for the rest of the day.
            ObjWrite = OpenWriter(Path & "Aprd.dl")
            For ac = 0 To AllPrg.UpperBound(1)
                ObjWrite.WriteLine(Enc.Encr(AllPrg(ac, 0) & "^" & AllPrg(ac, 1) & "^" & AllPrg(ac, 2) & "^" & AllPrg(ac, 3)))
            Next
            CloseWriter(ObjWrite)
        End If

        ' Sorts every row ascending as strings on column 3, which holds the fourth caret field.
        AllPrg.QuickSort(AllPrg.LowerBound(1), AllPrg.UpperBound(1), New Object() {3, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING})

    End Sub


    ''' <summary>
    ''' With LoadDefault, this only calls LoadDefPGrp and returns, leaving ProdGrps untouched.
    ''' Otherwise it rebuilds ProdGrps. It reuses the XML cache prodsrch&lt;SYBEMEXCode&gt; only
    ''' when prodVer&lt;SYBEMEXCode&gt; holds the same version as ProdVer, CacheSearch is False and
    ''' ProdVer is not "0". In every other case it reloads from query 273 and rewrites the cache.
    ''' Exceptions are only logged, so ProdGrps may be left partly built.
    ''' </summary>
    Public Sub CreateProdGrps(Optional ByVal CacheSearch As Boolean = False, Optional ByVal LoadDefault As Boolean = False)

        Try
            Dim ProdNames As String = String.Empty
            Dim VPrdList As New ListBox
            Dim LoadedFromCache As Boolean = False
            Dim fileversion As String = String.Empty


            If LoadDefault Then
                LoadDefPGrp(VPrdList)
                Exit Sub
            End If

            ProdGroup(VPrdList)

            ProdGrps = New DataSet("ProdGrps")
            Dim ProdGrpTable As New DataTable("ProdGrps")

            Dim ProdGrpColumn As DataColumn
            ProdGrpColumn = New DataColumn("PrdGrp", Type.GetType("System.String"))
            ProdGrpTable.Columns.Add(ProdGrpColumn)

            ProdGrpColumn = New DataColumn("PrdSGrp", Type.GetType("System.String"))
            ProdGrpTable.Columns.Add(ProdGrpColumn)

            ProdGrpColumn = New DataColumn("Other", Type.GetType("System.String"))
            ProdGrpTable.Columns.Add(ProdGrpColumn)

            ProdGrpColumn = New DataColumn("SProdCode", Type.GetType("System.String"))
            ProdGrpTable.Columns.Add(ProdGrpColumn)

            ProdGrpColumn = New DataColumn("ProdCode", Type.GetType("System.String"))
            ProdGrpTable.Columns.Add(ProdGrpColumn)

            ProdGrps.Tables.Add(ProdGrpTable)

            ' The fixed GTBL row supplies four values, so the fifth column, ProdCode, stays null.
            If SYBEMEXCode = "GTBL" Then
                ProdGrps.Tables("ProdGrps").Rows.Add("Accesories & Consumables", "", "", "")
            End If

            'prodsrch "14^Printer^JP50-PSU^AC Module 15V Supply To Laser - JP50^36^354"
            If File.Exists(Application.StartupPath & "\prodVer" & SYBEMEXCode) Then
                If File.Exists(Application.StartupPath & "\prodsrch" & SYBEMEXCode) Then
                    If Not CacheSearch And ProdVer <> "0" Then
                        Using sr As New StreamReader(Application.StartupPath & "\prodVer" & SYBEMEXCode)
                            fileversion = sr.ReadLine()
                        End Using

                        ' A matching version loads the table from cache. A different version is
                        ' written to the version file, and the code then falls through to reload,
                        ' so the new cache matches it.
                        If fileversion = ProdVer Then
                            ProdGrps.Tables("ProdGrps").ReadXml(Application.StartupPath & "\prodsrch" & SYBEMEXCode)
                            LoadedFromCache = True
                        Else
                            File.Delete(Application.StartupPath & "\prodVer" & SYBEMEXCode)
                            Using sw As New StreamWriter(Application.StartupPath & "\prodVer" & SYBEMEXCode)
                                sw.WriteLine(ProdVer)
                            End Using
                        End If
                    End If
                Else
                    ' With a version file but no cached table, the version file is rewritten with
                    ' ProdVer and the data is reloaded.
                    File.Delete(Application.StartupPath & "\prodVer" & SYBEMEXCode)
                    Using sw As New StreamWriter(Application.StartupPath & "\prodVer" & SYBEMEXCode)
                        sw.WriteLine(ProdVer)
                    End Using
                End If
            Else
                ' With no version file, a new version stamp is made from today's date with its
                ' slashes removed and the time of day without colons or fractions. For example, a
                ' time of "14:07:33.1234567" becomes "140733". The stamp is sent with query 266
                ' and saved locally.
                Dim ProdVerDate As String = Replace(DateTime.Now.Date, "/", "") & " " & Field(Replace(DateTime.Now.TimeOfDay.ToString, ":", ""), ".", 1)
                ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password), SYBEMEXCode & "^" & ProdVerDate, 266)

                Using sw As New StreamWriter(Application.StartupPath & "\prodVer" & SYBEMEXCode)
                    sw.WriteLine(ProdVerDate)
                End Using
            End If

            If Not LoadedFromCache Then
                ' The old cache is removed before the fetch, so a failed fetch leaves no stale
                ' table behind.
                File.Delete(Application.StartupPath & "\prodsrch" & SYBEMEXCode)

                Dim Pr As DataSet = ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password), SYBEMEXCode, 273)

                If Pr.Tables.Count > 0 Then
                    Dim dr As DataRow
                    Dim PrdRow As DataRow

                    For Each PrdRow In Pr.Tables(0).Rows


                        dr = ProdGrps.Tables("ProdGrps").NewRow
                        dr(0) = Field(PrdRow(0), "^", 1)
                        dr(1) = Field(PrdRow(0), "^", 2)
                        dr(2) = Field(PrdRow(0), "^", 3)
                        dr(3) = Field(PrdRow(0), "^", 4)

                        ProdGrps.Tables("ProdGrps").Rows.Add(dr)
                    Next
                End If
                ' The whole table is saved as the new cache, including the GTBL row when it was
                ' added.
                ProdGrps.Tables("ProdGrps").WriteXml(Application.StartupPath & "\prodsrch" & SYBEMEXCode)
            End If
        Catch ex As Exception
            WriteAClog("CreateProdGrps - " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Downloads the image at ServerUrl(URL) and returns a copy, or Nothing on any error, which is
    ''' logged. The copy into a new Bitmap lets the result outlive the response stream and tmpImg,
    ''' both of which are disposed here.
    ''' </summary>
    Public Function UrlImageToImage(ByVal URL As String, ByVal WidthDimension As Integer, ByVal HeightDimension As Integer) As Image
        Dim Img As Image = Nothing
        Try
            Dim req As System.Net.HttpWebRequest = DirectCast(System.Net.HttpWebRequest.Create(ServerUrl(URL)), HttpWebRequest)
            Using res As System.Net.HttpWebResponse = DirectCast(req.GetResponse(), HttpWebResponse)
                Using tmpImg As Image = Image.FromStream(res.GetResponseStream())
                    Img = New Bitmap(tmpImg)
                End Using
            End Using
        Catch ex As Exception
            WriteAClog("UrlImageToPictureBoxImage - " & ex.Message)
        End Try
        Return Img
    End Function


    Public Sub GetCustomerShortcutsList()
        Try

            ' Maps query 296's named columns into CustomerShortcuts objects. ToList finishes
            ' before the assignment, so a failure leaves the previous CustomerShortcutsList in
            ' place.
            CustomerShortcutsList = (From dr In ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password), SYBEMEXCode, 296).Tables(0).Rows()
                          Select New CustomerShortcuts With {
                        .ShortcutName = dr("ShortcutName"),
                        .ShortcutIcon = dr("ShortcutIcon"),
                        .ProductCodes = dr("ProductCodes"),
                        .SybemexCode = dr("SybemexCode"),
                        .Order = dr("OrderNo"),
                        .IsCustom = dr("IsCustom")
                        }).ToList()


        Catch ex As Exception
            WriteAClog("GetCustomerShortcutsList - " & ex.Message)
        End Try
    End Sub

    Public Sub GetDefaultShortcutsList()
        Try

            ' Same pattern as the customer list, using query 297 and the DefaultShortcuts fields.
            ' On error, DefaultShortcutsList keeps its previous value.
            DefaultShortcutsList = (From dr In ACwebPrimaryAllServices.GetCustDatQ(UserName, Enc.Encr(Password), SYBEMEXCode, 297).Tables(0).Rows()
                         Select New DefaultShortcuts With {
                       .ShortcutName = dr("ShortcutName"),
                       .ShortcutIcon = dr("ShortcutIcon"),
                       .IsDefault = dr("IsDefault"),
                       .ProductCodes = dr("ProductCodes")
                       }).ToList()


        Catch ex As Exception
            WriteAClog("GetDefaultShortcutsList - " & ex.Message)
        End Try
    End Sub

#End Region

#Region " Classes "

    Partial Public Class WindowSearch

        Private _winList As List(Of String)
        Private winSearch As String

        ''' <summary>
        ''' Get returns the stored list itself, so changes a caller makes to it are visible through
        ''' this property.
        ''' </summary>
        Public Property WinList As List(Of String)
            Get
                Return _winList
            End Get
            Set(ByVal value As List(Of String))
                _winList = value
            End Set
        End Property

    End Class

#End Region

End Module
End Namespace
