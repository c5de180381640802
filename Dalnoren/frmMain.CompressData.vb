' Merges catalogue rows into one summary row per part, fits a part picture inside an embedded
' browser, and handles the main form's resize, close and start-up placement. CompressData stands
' alone: it reads a DataTable and returns a new one with the same schema, and it does not modify
' the input. frmMain_Resize calls ResizePartImg after each resize that is not a minimize in
' ApartLink mode. Both frmMain_Resize and LoadUserSettings write the form's state to windState, so
' windState holds the last normal or maximized state. Option Compare Text makes operator string
' comparisons here (=, <, >, <>) case-insensitive, including the year checks in CompressData.
Option Compare Text

Imports System.ComponentModel
Imports System.Text
Imports System.IO
Imports C1.Win.C1FlexGrid
Imports System.Data.SqlClient
Imports C1.Win.C1Command
Imports C1.Win.C1Input
Imports C1.Win.C1Ribbon
Imports System.ComponentModel.Design
Imports Microsoft.VisualBasic.FileIO
Imports System.Net.Mail


Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Builds the result in three passes. First, rows whose v7 is 'A' are copied unchanged. Next,
    ''' one merged row marked 'B' is added for each distinct combination of the columns listed for
    ''' rn1. Last, merged rows that ended up with no model words are removed. Each merge gathers
    ''' every 'B' row that shares the combination's Part Number, Sec and Years. If anything throws,
    ''' the error goes to E7000 and the table is returned as far as it was built, so callers may get
    ''' it partly filled.
    ''' </summary>
    Private Function CompressData(ByVal dt As DataTable) As DataTable

        Dim mycount As Object
        Dim vPart As Object
        ' Separator inside the merged Pos, FT, Body, CC, Cyl, Cam, Valve and Trans lists. Each
        ' value is stored followed by it, and the trailing one is cut off before output.
        Dim DecPoint As String = "+"

        Dim engCodeV7 As String = ""

        Dim varYfrom As String = ""
        Dim varYto As String = ""
        Dim varYQtrFrom As String = ""
        Dim varYQtrTo As String = ""
        Dim varFrom As String = ""
        Dim varTo As String = ""
        Dim tempFrom As String = ""
        Dim tempTo As String = ""

        Dim ModelDetails As String = ""

        Dim varPos As String = ""
        Dim varFT As String = ""
        Dim varBody As String = ""
        Dim varCC As String = ""
        Dim varCyl As String = ""
        Dim varCam As String = ""
        Dim varValve As String = ""
        Dim varTransv As String = ""

        Dim SybemexKey As String = ""

        ' Clone copies only the schema, so the result starts empty with the same columns as the
        ' input.
        Dim newv7dt As DataTable = dt.Clone()
        Dim newv7dv As New DataView(dt)
        ' ToTable with True keeps one row per distinct combination of the listed columns. 'A' rows
        ' are included, so a key with only 'A' rows still produces a merged row. The final delete
        ' removes that row because its Model Details stays empty.
        Dim rn1 As DataTable = newv7dv.ToTable(True, "Part Number", "Sec", "ProdCode", "Years", "Description", "Supplier", "custom1", "custom2", "adHoc1", "adHoc2", "adHoc3", "adHoc4", "adHoc5", "ImgPath", "PrefOrder", "Note", "Prefix")

        Try

            Dim bRow As DataRow
            ' 'A' rows enter the result first and unchanged, so they come before every merged row.
            Dim bn As DataRow() = dt.Select("v7 = 'A'")
            For bb As Integer = 0 To bn.Length - 1
                bRow = bn(bb)
                newv7dt.ImportRow(bRow)
            Next

            Dim newRow As DataRow
            For Each ROW1 As DataRow In rn1.Rows
                ' All accumulators are reset for each group, so values never carry over from one
                ' part to the next.
                ModelDetails = ""
                varYfrom = ""
                varYQtrFrom = ""
                varYto = ""
                varYQtrTo = ""
                varFrom = ""
                tempFrom = ""
                varTo = ""
                tempTo = ""
                varFT = ""
                varPos = ""
                varBody = ""
                varCC = ""
                varCyl = ""
                varCam = ""
                varValve = ""
                varTransv = ""

                ' One accumulator per Xinfo column: index 0 holds Xinfo1 and index 19 holds
                ' Xinfo20.
                Dim xinfoArr As New List(Of String)(New String() {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""})
                ' The values are placed between single quotes as they are, so Part Number, Sec and
                ' Years must not contain a single quote. If one does, the filter expression fails
                ' and the Catch ends the whole merge. rn1 rows that differ only in other columns
                ' each gather the same set of 'B' rows.
                Dim dv As DataRow() = dt.Select("[Part Number] = '" & ROW1("Part Number") & "' AND Sec = '" & ROW1("Sec") & "' AND Years = '" & ROW1("Years") & "' AND v7 = 'B'")

                For Each row As DataRow In dv

                    SybemexKey = If(IsDBNull(row("SYBEMEXKey")), "", row("SYBEMEXKey"))
                    engCodeV7 = If(IsDBNull(row("EngCode")), "", row("EngCode"))

                    Dim colDetails As String() = row("Model Details").ToString().Split(New Char() {" "c})
                    For Each details As String In colDetails
                        ' Words are matched whole, so GT is still added after GTI. Empty words
                        ' from double spaces are skipped.
                        If details <> "" And Not (" " & ModelDetails.Replace("^", " ")).Contains(" " & details & " ") Then
                            ModelDetails = ModelDetails & details & " "
                        End If

                    Next

                    ' A '^' closes each row's words and is later turned into '+', which keeps the
                    ' rows' word groups apart in the output. Example: rows '1.6 GL' and '1.6 GLX'
                    ' build '1.6 GL ^GLX ^', which is output as '1.6 GL +GLX '. A row that adds no
                    ' new words adds no second '^', because the text already ends with one.
                    If Not ModelDetails.EndsWith("^") Then
                        ModelDetails = ModelDetails & "^"
                    End If
                    If IsDBNull(row("Years")) = False Then
                        If row("Years").ToString.Contains("-") Then

                            ' A Years value containing a dash is split into a start side and an
                            ' end side.
                            Dim colYears As String() = row("Years").ToString().Split(New Char() {"-"c})

                            ' When field_max reports 2 for '/', field is asked for part 1 of each
                            ' side for the varY variables and part 2 for the varYQtr variables.
                            If field_max(row("Years").ToString, "/") = 2 Then
                                varYfrom = field(colYears(0), "/", 1)
                                varYQtrFrom = field(colYears(0), "/", 2)
                                varYto = field(colYears(1), "/", 1)
                                varYQtrTo = field(colYears(1), "/", 2)
                            Else
                                ' A start side without '/' is taken whole as varYQtrFrom, with
                                ' varYfrom set to -1, and the end side is handled the same way.
                                ' When only the start has '/', its parts are read through field,
                                ' the end is taken whole as varYQtrTo, and varYto is left empty.
                                If colYears(0).Contains("/") = False Then
                                    varYfrom = -1
                                    varYQtrFrom = colYears(0)
                                    If colYears(1).Contains("/") = False Then
                                        varYto = -1
                                        varYQtrTo = colYears(1)
                                    Else
                                        varYto = field(colYears(1), "/", 1)
                                        varYQtrTo = field(colYears(1), "/", 2)
                                    End If
                                Else
                                    varYfrom = field(colYears(0), "/", 1)
                                    varYQtrFrom = field(colYears(0), "/", 2)
                                    varYto = ""
                                    varYQtrTo = colYears(1)

                                End If
                            End If


                        End If
                    End If

                    ' The first row of a group seeds the running start and end values; later rows
                    ' replace them only through the comparisons below.
                    If varFrom = "" Then varFrom = varYQtrFrom

                    If tempFrom = "" Then tempFrom = varYfrom

                    If varTo = "" Then varTo = varYQtrTo

                    If tempTo = "" Then tempTo = varYto

                    ' Start values from 51 to 99 rank before all others. Example: with varFrom
                    ' '03', a row with '98' replaces it. A later row with '01' leaves '98' in
                    ' place, because the current value is in that band and the new one is not.
                    ' Within the same band, the lower value by text comparison wins.
                    If Val(varYQtrFrom) > 50 And Val(varYQtrFrom) <= 99 Then
                        If varFrom > 50 And varFrom <= 99 Then
                            If varYQtrFrom <= varFrom Then
                                varFrom = varYQtrFrom
                                If varYfrom < tempFrom Then tempFrom = varYfrom
                            End If
                        Else
                            varFrom = varYQtrFrom
                            tempFrom = varYfrom
                        End If
                    ElseIf Val(varFrom) > 50 And Val(varFrom) <= 99 Then
                    Else
                        If varYQtrFrom < varFrom Then
                            varFrom = varYQtrFrom
                            tempFrom = varYfrom
                        End If
                    End If


                    ' When the check passes, an end value replaces the running one if it is equal
                    ' or later by text comparison, and '00' is always taken. An empty end value
                    ' clears both running end values.
                    If varYQtrTo <> "" Then

                        If Not (varYQtrTo > 50 And varTo <= 99) Then
                            If varYQtrTo >= varTo Then
                                varTo = varYQtrTo
                                tempTo = varYto
                            End If

                            If varYQtrTo = "00" Then
                                varTo = varYQtrTo
                                tempTo = varYto
                            End If
                        End If
                    Else
                        varTo = ""
                        tempTo = ""
                    End If

                    If Not IsDBNull(row("Pos")) Then
                        ' Values are matched with a separator on both sides, so 'L' is not
                        ' mistaken for part of 'LH'. Example: Pos values L, R, L build 'L+R+',
                        ' which is output as 'L+R'.
                        If row("Pos") <> "" And (DecPoint & varPos).Contains(DecPoint & row("Pos") & DecPoint) = False Then
                            varPos = varPos & row("Pos") & DecPoint
                        End If
                    End If
                    If Not IsDBNull(row("FT")) Then
                        If row("FT") <> "" And (DecPoint & varFT).Contains(DecPoint & row("FT") & DecPoint) = False Then
                            varFT = varFT & row("FT") & DecPoint
                        End If
                        ' An empty FT is recorded as 'Blank' only after a real value has been
                        ' collected, so empty FT values before the first real one are not listed.
                        If row("FT") = "" And varFT <> "" AndAlso varFT.Contains("Blank") = False Then
                            varFT = varFT & "Blank" & DecPoint
                        End If

                    End If
                    ' Unlike FT, a missing or empty Body is recorded as 'Blank' whether or not a
                    ' value exists yet, and only once per group.
                    If Not IsDBNull(row("Body")) Then
                        If row("Body") <> "" Then
                            If (DecPoint & varBody).Contains(DecPoint & row("Body") & DecPoint) = False Then
                                varBody = varBody & row("Body") & DecPoint
                            End If
                        Else
                            If varBody.Contains("Blank") = False Then
                                varBody = varBody & "Blank" & DecPoint
                            End If

                        End If
                    Else
                        If varBody.Contains("Blank") = False Then
                            varBody = varBody & "Blank" & DecPoint
                        End If

                    End If
                    If Not IsDBNull(row("CC")) Then
                        ' An empty value is never appended. The same holds for Cyl, Cam and Trans.
                        If row("CC") <> "" And (DecPoint & varCC).Contains(DecPoint & row("CC") & DecPoint) = False Then
                            varCC = varCC & row("CC") & DecPoint
                        End If
                    End If
                    If Not IsDBNull(row("Cyl")) Then
                        If row("Cyl") <> "" And (DecPoint & varCyl).Contains(DecPoint & row("Cyl") & DecPoint) = False Then
                            varCyl = varCyl & row("Cyl") & DecPoint
                        End If
                    End If
                    If Not IsDBNull(row("Cam")) Then
                        If row("Cam") <> "" And (DecPoint & varCam).Contains(DecPoint & row("Cam") & DecPoint) = False Then
                            varCam = varCam & row("Cam") & DecPoint
                        End If
                    End If
                    If Not IsDBNull(row("Valve")) Then
                        If row("Valve") <> "" Then
                            If (DecPoint & varValve).Contains(DecPoint & row("Valve") & DecPoint) = False Then
                                varValve = varValve & row("Valve") & DecPoint
                            End If
                        Else
                            ' An empty Valve adds 'Blank' only when a real value has already been
                            ' collected; comparing against a lone '+' keeps a bare separator from
                            ' counting as a value.
                            If varValve <> "" AndAlso varValve <> DecPoint Then
                                If varValve.Contains("Blank") = False Then
                                    varValve = varValve & "Blank" & DecPoint
                                End If
                            End If
                        End If

                    End If
                    If Not IsDBNull(row("Trans")) Then
                        If row("Trans") <> "" And (DecPoint & varTransv).Contains(DecPoint & row("Trans") & DecPoint) = False Then
                            varTransv = varTransv & row("Trans") & DecPoint
                        End If
                    End If

                    For mycount = 1 To 20
                        If Not IsDBNull(row("Xinfo" & mycount)) Then
                            If row("Xinfo" & mycount) <> "" Then
                                ' Each value is stored with a trailing "^" and a "," separator,
                                ' and the duplicate check matches a whole value. For example, ABS
                                ' and ESP build "ABS^,ESP^,", which is output as "ABS,ESP".
                                If ("," & xinfoArr((mycount - 1))).Contains("," & row("Xinfo" & mycount) & "^,") = False Then
                                    xinfoArr((mycount - 1)) = xinfoArr((mycount - 1)) & row("Xinfo" & mycount) & "^,"

                                End If
                            End If
                        End If

                    Next
                Next

                newRow = newv7dt.NewRow

                ' Each trailing separator is cut once, leaving the values joined by '+'.
                If ModelDetails.EndsWith("^") Then
                    ModelDetails = ModelDetails.Remove(ModelDetails.Length - 1)
                End If

                If varPos.EndsWith("+") Then
                    varPos = varPos.Remove(varPos.Length - 1)
                End If

                If varFT.EndsWith("+") Then
                    varFT = varFT.Remove(varFT.Length - 1)
                End If

                If varBody.EndsWith("+") Then
                    varBody = varBody.Remove(varBody.Length - 1)
                End If

                If varCC.EndsWith("+") Then
                    varCC = varCC.Remove(varCC.Length - 1)
                End If

                If varCyl.EndsWith("+") Then
                    varCyl = varCyl.Remove(varCyl.Length - 1)
                End If

                If varCam.EndsWith("+") Then
                    varCam = varCam.Remove(varCam.Length - 1)
                End If

                If varValve.EndsWith("+") Then
                    varValve = varValve.Remove(varValve.Length - 1)
                End If

                If varTransv.EndsWith("+") Then
                    varTransv = varTransv.Remove(varTransv.Length - 1)
                End If

                ' Only the merged columns come from the gathered rows; the rest are copied from
                ' the rn1 row, so they reflect that distinct combination.
                newRow("Model Details") = ModelDetails.Replace("^", "+")
                newRow("Years") = ROW1("Years")
                newRow("Description") = ROW1("Description")
                newRow("Part Number") = ROW1("Part Number")
                newRow("Supplier") = ROW1("Supplier")
                newRow("Pos") = varPos
                newRow("FT") = varFT
                newRow("Body") = varBody
                newRow("CC") = varCC
                newRow("Cyl") = varCyl
                newRow("Cam") = varCam
                newRow("Valve") = varValve
                newRow("Trans") = varTransv
                newRow("Sec") = ROW1("Sec")
                newRow("ImgPath") = ROW1("ImgPath")
                newRow("custom1") = ROW1("custom1")
                newRow("custom2") = ROW1("custom2")
                newRow("adHoc1") = ROW1("adHoc1")
                newRow("adHoc2") = ROW1("adHoc2")
                newRow("adHoc3") = ROW1("adHoc3")
                newRow("adHoc4") = ROW1("adHoc4")
                newRow("adHoc5") = ROW1("adHoc5")
                newRow("v7") = "B"

                ' Merged rows carry empty SYBEMEXKey, SYBEMEXKeyV8 and EngCode values.
                newRow("SYBEMEXKey") = ""
                newRow("SYBEMEXKeyV8") = ""
                newRow("EngCode") = ""
                newRow("ProdCode") = ROW1("ProdCode")
                newRow("PrefOrder") = ROW1("PrefOrder")
                newRow("Note") = ROW1("Note")
                newRow("Prefix") = ROW1("Prefix")


                For mycount = 1 To 20
                    ' Removing every '^' and then the last comma leaves the values
                    ' comma-separated; an empty slot stays empty.
                    xinfoArr(mycount - 1) = xinfoArr(mycount - 1).Replace("^", "")
                    If xinfoArr(mycount - 1).EndsWith(",") Then
                        xinfoArr(mycount - 1) = xinfoArr(mycount - 1).Remove(xinfoArr(mycount - 1).Length - 1)
                    End If
                    ' DataRow column lookup falls back to a case-insensitive match, so 'xinfo'
                    ' names reach the same columns as the 'Xinfo' names read above.
                    newRow("xinfo" & mycount) = xinfoArr(mycount - 1)

                Next

                newv7dt.Rows.Add(newRow)

            Next

            ' Drops merged rows with no model words. This covers keys with only 'A' rows and
            ' groups whose 'B' rows all have empty Model Details, since a lone '^' was trimmed to
            ' empty above. Rows that were only just added are removed from the table outright by
            ' Delete.
            For Each jRow As DataRow In newv7dt.Select("[Model Details] = '' AND v7 = 'B'")
                jRow.Delete()
            Next

        Catch ex As Exception
            ' The exception goes to E7000 with this method's name, and the partly built table is
            ' still returned below.
            E7000(vPart & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
        Return newv7dt
    End Function
    ''' <summary>
    ''' Fits the first image on the page in webPartPic to the control's size minus 10 pixels each
    ''' way. CalculateDisplaySize supplies the new dimensions, which are written back as the img's
    ''' WIDTH and HEIGHT. Any error, such as a page with no images or non-numeric size attributes,
    ''' is swallowed and leaves the picture unchanged.
    ''' </summary>
    Private Sub ResizePartImg()
        Dim intWidth, intHeight As Integer
        ' The 10 pixels subtracted match the 5-pixel body margins set on each side below.
        intWidth = webPartPic.Width - 10
        intHeight = webPartPic.Height - 10
        Try
            ' A page whose title contains '404' is replaced with about:blank, so no resize is
            ' attempted on it.
            If InStr(webPartPic.DocumentTitle, "404", CompareMethod.Text) Then
                webPartPic.Navigate("about:blank")
            End If

            If webPartPic.Url IsNot Nothing Then
                ' The Uri of about:blank has the path 'blank', so nothing is done while the blank
                ' page is shown.
                If webPartPic.Url.AbsolutePath = "blank" Then 'Picture not loaded yet
                    Exit Sub
                End If
            Else
                Exit Sub
            End If

            'Obtain the HtmlElement pointing to the image tag on the webpage
            Dim imageelement As HtmlElement
            ' Only the first image is handled; Images(0) throws when the page has none, and the
            ' Catch absorbs it.
            imageelement = webPartPic.Document.Images(0)

            'Read the original image dimensions (refer to the img tag attributes)
            Dim iImageWidth, iImageHeight As Integer
            iImageWidth = imageelement.GetAttribute("WIDTH")
            iImageHeight = imageelement.GetAttribute("HEIGHT")

            'Calculate the dimension for the image as displayed on the IE client area
            Dim Image_Attrib() As Integer
            Image_Attrib = CalculateDisplaySize(intWidth, intHeight, iImageWidth, iImageHeight)

            'Hide the vertical and horizontal scroll bar of the webpage
            webPartPic.Document.Body.SetAttribute("SCROLL", "NO")
            webPartPic.Document.Body.SetAttribute("LEFTMARGIN", "5")
            webPartPic.Document.Body.SetAttribute("RIGHTMARGIN", "5")
            webPartPic.Document.Body.SetAttribute("TOPMARGIN", "5")
            webPartPic.Document.Body.SetAttribute("BOTTOMMARGIN", "5")
            'Resize the image within the webpage that is displayed in the IE client area
            imageelement.SetAttribute("WIDTH", Image_Attrib(0))
            imageelement.SetAttribute("HEIGHT", Image_Attrib(1))
            ' The ALT text records both the original and the new size.
            imageelement.SetAttribute("ALT", String.Format("Original size {0} x {1}, resized to {2} x {3}", iImageWidth, iImageHeight, Image_Attrib(0), Image_Attrib(1)))
        Catch oError As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Remembers the last normal or maximized state. When minimized in ApartLink mode, it hands
    ''' focus to another window; otherwise it re-fits the part image. All errors are swallowed.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Dim myText As Object
        Try
            ' The minimized state is never stored, so windState keeps the state to return to.
            If Me.WindowState = FormWindowState.Maximized Or Me.WindowState = FormWindowState.Normal Then
                windState = Me.WindowState
            End If
            WriteAClog("frmMain_Resize - Start")
            If Me.WindowState = FormWindowState.Minimized Then
                ' In ApartLink mode, minimizing hands control to another application and skips the
                ' image resize. The window titled POSHandle is brought forward if found; if
                ' POSHandle is empty, IsMinimized is set and the window titled Autopart is
                ' activated.
                If ApartLink Then
                    If POSHandle <> "" Then
                        Dim hw As Long = FindWindow(vbNullString, POSHandle)
                        ' FindWindow returns 0 when no window has that title, and then nothing is
                        ' forced forward.
                        If hw > 0 Then
                            ForceForegroundWindow(hw)
                        End If
                    Else
                        IsMinimized = True
                        AppActivate("Autopart")
                    End If

                    Exit Sub
                End If

            End If

            ' maximizing is a one-shot flag: the first resize after it is set moves focus to
            ' cmbVrm and clears it.
            If maximizing = True Then
                Me.cmbVrm.Focus()
                maximizing = False
            End If

            myText = False
            ResizePartImg()
            myText = Me.Width
            WriteAClog("frmMain_Resize - End")
        Catch
        End Try


    End Sub
    ''' <summary>
    ''' Asks for confirmation before closing. Yes saves settings, closes frmBuyersXref if it is
    ''' visible, calls GetSysInfo(True) and deletes TESTBACKUP from the start-up folder. No sets
    ''' e.Cancel so the form stays open.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If MsgBox("Are you sure you want to quit Autocat " & AutocatVer & "?", MsgBoxStyle.Information Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            SaveUserSettings()
            If frmBuyersXref.Visible Then frmBuyersXref.Close()

            Call GetSysInfo(True)
            If File.Exists(Application.StartupPath & "\TESTBACKUP") Then File.Delete(Application.StartupPath & "\TESTBACKUP")
        Else
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' Restores window size, position and maximized state from an INI file named after Pcn in the
    ''' DataFiles folder. If the file does not exist, it is created from the form's current values.
    ''' The method ends by recording the resulting state in windState, as frmMain_Resize does.
    ''' </summary>
    Private Sub LoadUserSettings()
        Dim sSettingsFile As String = Application.StartupPath & "\DataFiles\" & Pcn & ".ini"
        ' The folder is created first, so the writes below have somewhere to put a new file.
        If Directory.Exists(System.Windows.Forms.Application.StartupPath & "\DataFiles\") = False Then
            Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\DataFiles\")
        End If
        If File.Exists(sSettingsFile) Then
            ' One buffer is reused for every key; each call overwrites its contents.
            Dim ret As New System.Text.StringBuilder(500)
            GetPrivateProfileString("ScreenDetails", "Width", "", ret, ret.Capacity, sSettingsFile)
            ' Each key must be present and numeric. A missing key returns the empty default,
            ' Integer.Parse then throws, and nothing here catches it.
            Me.Width = Integer.Parse(ret.ToString)

            GetPrivateProfileString("ScreenDetails", "Height", "", ret, ret.Capacity, sSettingsFile)
            Me.Height = Integer.Parse(ret.ToString)

            GetPrivateProfileString("ScreenDetails", "Top", "", ret, ret.Capacity, sSettingsFile)
            Me.Top = Integer.Parse(ret.ToString)
            ' Negative positions are clamped to 0, so the form's corner is never placed above or
            ' left of the screen origin.
            If Me.Top < 0 Then Me.Top = 0

            GetPrivateProfileString("ScreenDetails", "Left", "", ret, ret.Capacity, sSettingsFile)
            Me.Left = Integer.Parse(ret.ToString)
            If Me.Left < 0 Then Me.Left = 0


            GetPrivateProfileString("ScreenDetails", "Maximized", "", ret, ret.Capacity, sSettingsFile)
            ' The stored text is the 'True' or 'False' produced by CStr in the branch below, which
            ' CBool reads back.
            If CBool(ret.ToString) Then Me.WindowState = FormWindowState.Maximized
        Else
            ' These writes store the current values as text in the format the read branch parses
            ' on the next start.
            WritePrivateProfileString("ScreenDetails", "Maximized", CStr(Me.WindowState = FormWindowState.Maximized), sSettingsFile)
            WritePrivateProfileString("ScreenDetails", "Width", CStr(Me.Width), sSettingsFile)
            WritePrivateProfileString("ScreenDetails", "Height", CStr(Me.Height), sSettingsFile)
            WritePrivateProfileString("ScreenDetails", "Top", CStr(Me.Top), sSettingsFile)
            WritePrivateProfileString("ScreenDetails", "Left", CStr(Me.Left), sSettingsFile)

        End If
        windState = Me.WindowState

    End Sub
End Class
End Namespace
