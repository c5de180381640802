' Shows a part picture, or a grid of associated parts, in a form that pairs a WebBrowser with a
' C1FlexGrid, and lets the user page through images, print a part sheet and add parts to the
' shared EstParts estimate. Callers set xECPparts and _MainForm before showing the form, because
' Load reads LinkedParts to choose between grid and picture, and cmdInclude reads selections from
' MForm. For the EPS, ECPL and ECPLPL codes with linked parts, Load queries each part through ADP,
' fills ApartGrd, colours rows whose first eight characters repeat, and hands the array to
' tdbAPartInfo; OwnerDrawCell then reads column 13 of the same array to paint those rows. Image
' paging rewrites the local vl.html page and navigates to it, after which DocumentCompleted
' records the image size and ResizePartImg scales the image through the DOM.
Option Compare Text
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Xml
Imports System.ComponentModel
Imports System.Data
Imports System.IO
Imports C1.Win.C1FlexGrid
Imports XArrayDBObject
Namespace Dalnoren
Public Class frmImage
    ''' <summary>
    ''' Prefix joined to the failing method's name in every E7000 error report from this form.
    ''' </summary>
    Dim ModuleName As String = "frmImage/"
    Private MForm As frmMain
    ''' <summary>
    ''' Semicolon-separated part numbers set through xECPparts; when it is empty, Load shows a fixed
    ''' page instead of the grid.
    ''' </summary>
    Dim LinkedParts As String
    ''' <summary>
    ''' Rows are associated parts; columns 0 to 12 mirror the grid columns and column 13 holds the
    ''' name of the row's highlight colour, empty for none.
    ''' </summary>
    Dim ApartGrd As XArrayDB = xArrayCOM.newXArrayDB
    Dim ImagePath As String
    ''' <summary>
    ''' Image size read from the first image's WIDTH and HEIGHT attributes in DocumentCompleted and
    ''' used by ResizePartImg.
    ''' </summary>
    Dim orginalWidth As Integer
    Dim orginalHeight As Integer

    ''' <summary>
    ''' Chooses the page or grid for the current catalogue code, then applies the common layout and
    ''' paging buttons; any exception is reported through E7000 and the form keeps whatever setup
    ''' was done before it.
    ''' </summary>
    Private Sub frmImage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim loopIdx As Integer
            Dim okToAdd As Boolean
            Dim NumInGrd As Integer
            Dim PartNr As String = String.Empty
            Dim PartLeft8 As String = String.Empty
            Dim PartList As String = String.Empty
            Dim ColorUsed As Color
            Dim NumCols As Integer
            Dim AlistofNotes As XmlNodeList
            Dim count As Integer
            Dim idx As Integer
            Dim ListIdx As Integer
            Dim ListIdx1 As Integer
            Dim ColorToUse As Integer
            ' Only these three codes can show the associated-parts grid; all other codes go to the
            ' Pcn page in the outer Else. With Option Compare Text, these string tests and the
            ' later ones in this file ignore case.
            If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL") Then
                If LinkedParts = String.Empty Then
                    WebBrowser1.Navigate(Path & "ecpvlg.html")
                Else
                    Me.Text = "Associated Parts"
                    ' Starts with no rows and column bounds 0 to 14, so UpperBound(1) is -1 while
                    ' empty and AppendRows below grows it one row at a time.
                    ApartGrd.ReDim(-1, -1, 0, 14)
                    ' One fixed header row, so grid row n shows array row n - 1; OwnerDrawCell and
                    ' the Row = 1 selection below depend on this offset.
                    tdbAPartInfo.Rows.Fixed = 1
                    tdbAPartInfo.Cols.Count = 13
                    tdbAPartInfo.Cols(0).Caption = "Part Nr"
                    tdbAPartInfo.Cols(0).Width = TwipIt(1430)
                    tdbAPartInfo.Cols(1).Caption = "Qty"
                    tdbAPartInfo.Cols(1).Width = TwipIt(600)
                    tdbAPartInfo.Cols(2).Caption = "Brand"
                    tdbAPartInfo.Cols(2).Width = TwipIt(1520)
                    tdbAPartInfo.Cols(3).Caption = "Description"
                    tdbAPartInfo.Cols(3).Width = TwipIt(2430)
                    tdbAPartInfo.Cols(4).Caption = "W/Stock"
                    tdbAPartInfo.Cols(4).Width = TwipIt(910)
                    tdbAPartInfo.Cols(5).Caption = "L/Stock"
                    tdbAPartInfo.Cols(5).Width = TwipIt(910)
                    tdbAPartInfo.Cols(6).Caption = "W/PO"
                    tdbAPartInfo.Cols(6).Width = TwipIt(910)
                    tdbAPartInfo.Cols(7).Caption = "RRP(ex VAT)"
                    tdbAPartInfo.Cols(7).Width = TwipIt(910)
                    ' Column 9 is set before column 8, but captions follow the index, so Sur RRP
                    ' is column 8 and Net 1 is column 9, matching the array columns filled below.
                    tdbAPartInfo.Cols(9).Caption = "Net 1"
                    tdbAPartInfo.Cols(9).Width = TwipIt(910)
                    tdbAPartInfo.Cols(8).Caption = "Sur RRP" 'SurchargeRRP
                    tdbAPartInfo.Cols(8).Width = TwipIt(910)
                    tdbAPartInfo.Cols(10).Caption = "Terms"
                    tdbAPartInfo.Cols(10).Width = TwipIt(910)
                    tdbAPartInfo.Cols(11).Caption = "B/Stock"
                    tdbAPartInfo.Cols(11).Width = TwipIt(910)
                    tdbAPartInfo.Cols(12).Caption = "Sur Trade"
                    tdbAPartInfo.Cols(12).Width = TwipIt(910)
                    tdbAPartInfo.Cols(4).Visible = True
                    tdbAPartInfo.Cols(6).Visible = False
                    tdbAPartInfo.Cols(9).Visible = True
                    tdbAPartInfo.Cols(10).Visible = False
                    tdbAPartInfo.Cols(11).Visible = True
                    tdbAPartInfo.Cols(12).Visible = True
                    tdbAPartInfo.Cols(2).TextAlign = TextAlignEnum.LeftTop
                    tdbAPartInfo.Cols(3).TextAlign = TextAlignEnum.LeftTop
                    tdbAPartInfo.Cols(4).TextAlign = TextAlignEnum.LeftTop
                    tdbAPartInfo.Cols(5).TextAlign = TextAlignEnum.LeftTop
                    tdbAPartInfo.Cols(6).TextAlign = TextAlignEnum.LeftTop
                    tdbAPartInfo.Cols(7).TextAlign = TextAlignEnum.LeftTop
                    tdbAPartInfo.Cols(8).TextAlign = TextAlignEnum.LeftTop
                    tdbAPartInfo.Cols(9).TextAlign = TextAlignEnum.LeftTop
                    tdbAPartInfo.Cols(10).TextAlign = TextAlignEnum.LeftTop
                    tdbAPartInfo.Width = TwipIt(14300)
                    tdbAPartInfo.Height = TwipIt(2000)
                    WebBrowser1.Visible = False
                    tdbAPartInfo.Top = TwipIt(10)
                    tdbAPartInfo.Left = TwipIt(10)
                    ' For APLL codes the grid is laid out and filled, but this code does not make
                    ' it visible.
                    If (Strings.Left(SYBEMEXCode, 4) <> "APLL") Then
                        tdbAPartInfo.Visible = True
                    End If
                    Me.Width = TwipIt(14450)
                    Me.Height = TwipIt(3500)
                    ' Include is the action offered for grid rows, so it is shown while email and
                    ' print are hidden.
                    cmdInclude.Visible = True
                    cmdEmail.Visible = False
                    cmdPrint.Visible = False
                    ' field_max plus one is taken as the count of linked part numbers, and one
                    ' enquiry is sent per entry.
                    NumInGrd = field_max(LinkedParts, ";") + 1
                    For loopIdx = 1 To NumInGrd
                        ' Each enquiry carries the system id, password, PC name and one trimmed
                        ' part number; an rc of 0 is treated as a reply being ready in ADPResp.
                        rc = ADP("<ENQUIRY><SYSID>" & VALLEROSysID & "</SYSID><PWD>" & ECPpwd & "</PWD><PCID>" & PCname & "</PCID><PART>" & Trim(field(LinkedParts, ";", Val(loopIdx))) & "</PART></ENQUIRY>", 1)
                        If (rc = 0) Then
                            KObjXml = New XmlDocument
                            ' The reply is parsed into a fresh KObjXml; a reply without an ENQRESP
                            ' element adds no rows, and a failed enquiry just skips that part.
                            If (GetRemoteXML(ADPResp, KObjXml, "", 0)) Then
                                If (KObjXml.GetElementsByTagName("ENQRESP").Count > 0) Then
                                    AlistofNotes = KObjXml.GetElementsByTagName("PART")
                                    'append the row
                                    For count = 0 To AlistofNotes.Count - 1
                                        ApartGrd.AppendRows(1)
                                        idx = ApartGrd.UpperBound(1)
                                        ApartGrd(idx, 0) = field(AlistofNotes.Item(count).InnerText, "|", 1)
                                        ' Quantity starts at 1; cmdInclude later copies it to the
                                        ' estimate and replaces it with Sold.
                                        ApartGrd(idx, 1) = "1"
                                        ApartGrd(idx, 2) = field(AlistofNotes.Item(count).InnerText, "|", 2)
                                        ApartGrd(idx, 3) = field(AlistofNotes.Item(count).InnerText, "|", 18)
                                        ApartGrd(idx, 4) = field(AlistofNotes.Item(count).InnerText, "|", 15)
                                        ApartGrd(idx, 5) = field(AlistofNotes.Item(count).InnerText, "|", 16)
                                        ApartGrd(idx, 6) = field(AlistofNotes.Item(count).InnerText, "|", 17)
                                        ApartGrd(idx, 7) = field(AlistofNotes.Item(count).InnerText, "|", 3)
                                        ApartGrd(idx, 8) = field(AlistofNotes.Item(count).InnerText, "|", 10)
                                        ApartGrd(idx, 9) = field(AlistofNotes.Item(count).InnerText, "|", 4)
                                        ApartGrd(idx, 10) = field(AlistofNotes.Item(count).InnerText, "|", 13)
                                        ApartGrd(idx, 11) = field(AlistofNotes.Item(count).InnerText, "|", 14)
                                        ApartGrd(idx, 12) = field(AlistofNotes.Item(count).InnerText, "|", 11)
                                    Next
                                End If
                            End If
                        End If
                    Next
                    'init array sort it
                    ApartGrd.QuickSort(ApartGrd.LowerBound(1), ApartGrd.UpperBound(1), New Object() {0, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING})
                    ' PartNr collects each seen prefix followed by ^, PartList each colour already
                    ' handed out, and ColorUsed is the colour for the next repeated prefix.
                    PartNr = String.Empty
                    ColorUsed = Color.White
                    NumCols = 0
                    For ListIdx = 0 To ApartGrd.UpperBound(1)
                        okToAdd = False
                        PartLeft8 = Strings.Left(ApartGrd(ListIdx, 0), 8)
                        ' The first row with a prefix only records it; a later row with the same
                        ' prefix colours every row of that prefix that has no colour yet.
                        If (InStr(PartNr, Strings.Left(ApartGrd(ListIdx, 0), 8)) = 0) Then
                            PartNr = PartNr & Strings.Left(ApartGrd(ListIdx, 0), 8) & "^"
                        Else
                            For ListIdx1 = 0 To ApartGrd.UpperBound(1)
                                ' Rows that already have a colour keep it, so a third row with the
                                ' same prefix finds nothing to colour and okToAdd stays False.
                                If (Strings.Left(ApartGrd(ListIdx1, 0), 8) = PartLeft8 And ApartGrd(ListIdx1, 13) = String.Empty) Then
                                    ApartGrd(ListIdx1, 13) = ColorUsed.Name
                                    ' Color.ToString gives text such as Color [White], trimmed
                                    ' here to White; a colour counts as new only the first time it
                                    ' is used.
                                    If (InStr(PartList, ColorUsed.ToString.Replace("Color [", String.Empty).Replace("]", String.Empty)) = 0) Then
                                        okToAdd = True
                                        PartList = PartList & ColorUsed.ToString.Replace("Color [", String.Empty).Replace("]", String.Empty) & "^"
                                    End If
                                End If
                            Next
                            ' Trace: the first repeated prefix gets White, then NumCols 1 picks
                            ' Blue for the next group, 2 picks Lime and 3 picks Yellow; case 4
                            ' assigns nothing, so ColorUsed stays Yellow, and because Yellow is
                            ' already in PartList every later group is also Yellow.
                            If (okToAdd = True) Then
                                NumCols = NumCols + 1
                                ColorToUse = NumCols
                                Select Case ColorToUse
                                    Case 4
                                    Case 1
                                        ColorUsed = Color.Blue
                                    Case 2
                                        ColorUsed = Color.Lime
                                    Case 3
                                        ColorUsed = Color.Yellow
                                End Select
                            End If
                        End If
                    Next
                    ' Hands the filled array to UpdateTdbGrid for display; row 1 is the first data
                    ' row below the fixed header.
                    UpdateTdbGrid(tdbAPartInfo, ApartGrd)
                    If ApartGrd.UpperBound(1) >= 0 Then
                        tdbAPartInfo.Row = 1
                    End If
                End If

            Else
                ' This is the page that the image paging handlers rewrite.
                WebBrowser1.Navigate(Path & Pcn & "vl.html")
            End If
            ' When frmCons is open, the image in ImageUsing replaces whichever page was requested
            ' above.
            If (FormActive("frmCons")) Then
                WebBrowser1.Navigate(ImageUsing)
            End If

            CentreMe(Me)
            Unipartise(Me)
            ' Paging starts at the first image, so Prev begins disabled until cmdNext_Click
            ' enables it.
            If (MultiImgs = True) Then
                cmdPrev.Enabled = False
                cmdPrev.Visible = True
                cmdNext.Visible = True
            Else
                cmdPrev.Visible = False
                cmdNext.Visible = False
            End If
            ' APLL codes never offer email, whatever the branches above did.
            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                cmdEmail.Visible = False
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    ''' <summary>
    ''' Must be set before the form loads, because frmImage_Load reads LinkedParts to choose between
    ''' the grid and the picture.
    ''' </summary>
    Public WriteOnly Property xECPparts() As String
        Set(ByVal Value As String)
            LinkedParts = Value
        End Set
    End Property
    ''' <summary>
    ''' Supplies the main form whose vehicle and selection controls cmdInclude reads; it must be set
    ''' before Include is clicked.
    ''' </summary>
    Friend WriteOnly Property _MainForm() As frmMain
        Set(ByVal Value As frmMain)
            MForm = Value
        End Set
    End Property
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click

        Try
            ' Disposing closes the form; FormClosed also disposes, so both ways of closing end the
            ' same way.
            Me.Dispose()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub

    Private Sub cmdEmail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdEmail.Click
        Try
            ' Opens frmEmail modally, so this form waits until the email dialog is closed.
            frmEmail.ShowDialog()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Prints a part sheet with a heading, the six caret-separated fields of Label2, the supplier's
    ''' extra fields and a downloaded copy of the current image. It is Friend, so other code in the
    ''' assembly can call it as well as the button and F3.
    ''' </summary>
    Friend Sub cmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint.Click
        Dim CopyImageFile As String
        Try
            Dim Printou As New Printer
            Dim i As Integer
            Dim head As String
            Dim st(5) As String
            Dim drFound As DataRow
            Dim result As String

            ' Buttons stay disabled for the whole job; the Finally block re-enables them even when
            ' the printer dialog is cancelled, because Exit Sub inside Try still runs Finally.
            cmdPrint.Enabled = False
            cmdClose.Enabled = False
            cmdEmail.Enabled = False
            ' With ApartLink set, and not for APLL codes, the printer is chosen through ACLink
            ' without a dialog.
            If (ApartLink = True And Strings.Left(SYBEMEXCode, 4) <> "APLL") Then
                ACLink.APSetPrinter(0, "PICTURE", 0)
            Else
                Dim pSet As DialogResult = Printou.ShowPrinter
                If pSet = Windows.Forms.DialogResult.Cancel Then Exit Sub
            End If

            Me.Cursor = Cursors.WaitCursor
            Printou.FontBold = True
            Printou.Print(String.Empty, False, 0, 0)
            Printou.Font = "Courier New"
            Printou.FontSize = 14
            Printou.FontUnderline = True

            If SYBEMEXCode = "EPS" Then
                head = "EPS Part Information"
            ElseIf Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                head = "UNICAT Part Information"
            Else
                head = "Autocat+ Part Information"
            End If
            ' Centres the heading at half of ScaleWidth minus half the value Printou returns for a
            ' run of W characters as long as the heading.
            Printou.CurrentX = Printou.ScaleWidth / 2 - (Printou(StrDup(Len(head), "W")) / 2)
            Printou.Print(head, False, 0, 0)
            Printou.Print(String.Empty, False, 0, 0)
            Printou.FontBold = False
            Printou.FontUnderline = False
            Printou.Print(String.Empty, False, 0, 0)
            Printou.FontSize = 10
            ' Label2.Text holds six caret-separated values in this order: model, years,
            ' description, part number, supplier and position.
            st(0) = "Model Details       : " & field(Label2.Text, "^", 1)
            st(1) = "Years               : " & field(Label2.Text, "^", 2)
            st(2) = "Description         : " & field(Label2.Text, "^", 3)
            st(3) = "Part number         : " & field(Label2.Text, "^", 4)
            st(4) = "Supplier            : " & field(Label2.Text, "^", 5)
            st(5) = "Position            : " & field(Label2.Text, "^", 6)
            Printou.FontBold = True
            Printou.FontUnderline = True
            Printou.Print(Tab(4) & "General Information Details", False, 0, 0)
            Printou.FontBold = False
            Printou.FontUnderline = False
            Printou.Print(String.Empty, False, 0, 0)
            Printou.Print(Tab(4) & st(0), False, 0, 0)
            Printou.Print(Tab(4) & st(1), False, 0, 0)
            Printou.Print(Tab(4) & st(2), False, 0, 0)
            Printou.Print(Tab(4) & st(3), False, 0, 0)
            Printou.Print(Tab(4) & st(4), False, 0, 0)
            Printou.Print(Tab(4) & st(5), False, 0, 0)
            Printou.Print(String.Empty, False, 0, 0)
            Printou.Print(String.Empty, False, 0, 0)
            Printou.Print(String.Empty, False, 0, 0)
            Printou.FontBold = True
            Printou.FontUnderline = True
            Printou.Print(Tab(4) & "Supplier Information Details", False, 0, 0)
            Printou.FontBold = False
            Printou.FontUnderline = False
            Printou.Print(String.Empty, False, 0, 0)
            ' Finds the catalogue row for the printed part number; single quotes are doubled so
            ' the filter expression stays valid for values containing an apostrophe.
            drFound = CType(frmMain.flxCatParts.DataSource, DataTable).Select("[Part Number] = '" & Replace(field(Label2.Text, "^", 4), "'", "''") & "'").FirstOrDefault
            'U3=Sec,U5=Ddes
            i = SuppInfo.Find(0, 0, drFound!Sec, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
            For j As Integer = 1 To 20
                result = ""
                result = drFound.Item("Xinfo" & j)
                ' Only non-empty Xinfo values are printed; label and value are each padded and cut
                ' to 20 characters so the colons line up.
                If result <> String.Empty Then
                    Printou.Print(Tab(4) & Mid(SuppInfo(i, j).ToString.PadRight(20, " "c), 1, 20) & ": " & Mid(result.PadRight(20, " "c), 1, 20), False, 0, 0)
                End If
            Next
            Printou.Print(String.Empty, False, 0, 0)

            Printou.Print(String.Empty, False, 0, 0)
            Printou.Print(String.Empty, False, 0, 0)
            CopyImageFile = Path & Format(Now, "HHmmss", False)
            DownloadFile(PicUrl & ImageUsing, CopyImageFile, True)
            ' Loading and disposing the image first checks that the download is a readable
            ' picture; any failure skips the picture silently and the rest of the page still
            ' prints.
            Try
                If File.Exists(CopyImageFile) Then
                    Drawing.Image.FromFile(CopyImageFile).Dispose()
                    Printou.Print(CopyImageFile, True, TwipIt(1000), TwipIt(8000))
                End If
            Catch
            End Try

            Printou.EndDoc()
            If Trim(CopyImageFile) <> String.Empty Then
                ' Deletion is retried while Delete throws, pumping messages between attempts; the
                ' loop ends only once the file no longer exists.
                Do While File.Exists(CopyImageFile)
                    Try
                        File.Delete(CopyImageFile)
                    Catch deleteEx As System.Exception
                        DoingEvents = True
                        System.Windows.Forms.Application.DoEvents()
                        DoingEvents = False
                    End Try
                Loop
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            cmdClose.Enabled = True
            cmdEmail.Enabled = True
            cmdPrint.Enabled = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Steps CPic through the image variants listed in CurImgLoaded, where field 1 is the base file
    ''' name and later tilde-separated fields are suffixes, and wraps back to the base once CPic
    ''' reaches field_max + 2.
    ''' </summary>
    Private Sub cmdPicF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPicF.Click
        Dim FileOut As StreamWriter = Nothing
        Try
            Dim pic As String
            pic = String.Empty
            CPic = Val(CPic) + 1

            If (Val(CPic) >= field_max(CurImgLoaded, "~") + 2) Then
                pic = field(CurImgLoaded, "~", 1)
                CPic = 1
            Else
                If (InStr(UCase(CurImgLoaded), ".JPG") <> 0) Then
                    ' The suffix is inserted before the extension of the upper-cased base name,
                    ' e.g. ab.jpg~1~2 with CPic 2 gives AB1.jpg; if the name has neither .JPG nor
                    ' .GIF, pic stays empty.
                    pic = Replace(field(UCase(CurImgLoaded), "~", 1), ".JPG", field(CurImgLoaded, "~", Val(CPic)) & ".jpg")
                End If
                If (InStr(UCase(CurImgLoaded), ".GIF") <> 0) Then
                    pic = Replace(field(UCase(CurImgLoaded), "~", 1), ".GIF", field(CurImgLoaded, "~", Val(CPic)) & ".gif")
                End If
            End If

            pic = "large/" & pic
            ' Overwrites the same vl.html page that Load and the paging buttons navigate to, with
            ' one centred image from the large folder under PicUrl.
            FileOut = OpenWriter(Path & Pcn & "vl.html", False)
            ' When ImageProp is 0 the body blocks the browser's context menu.
            If (ImageProp = 0) Then
                FileOut.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
            End If
            FileOut.WriteLine("<center>")
            FileOut.WriteLine("    <img src=" & Chr(34) & PicUrl & pic & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
            FileOut.WriteLine("</center>")
            If (ImageProp = 0) Then
                FileOut.WriteLine("</body>")
            End If
            CloseWriter(FileOut, True)
            ' Messages are pumped after the writer is closed and before navigating to the
            ' rewritten file.
            DoingEvents = True
            System.Windows.Forms.Application.DoEvents()
            DoingEvents = False
            WebBrowser1.Navigate(Path & Pcn & "vl.html")

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
            ' On failure the partly written page is still closed, passing False instead of True.
            CloseWriter(FileOut, False)
        End Try
    End Sub
    ''' <summary>
    ''' Adds the selected associated part to the shared EstParts estimate, or adds its quantity to
    ''' an existing estimate line, then marks the grid row Sold so the same row cannot be added
    ''' twice.
    ''' </summary>
    Private Sub cmdInclude_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdInclude.Click
        Try
            Dim Mdet As String
            Dim Part As String
            Dim Sec As String
            Dim Qty As String
            Dim ArrayIdx As Integer
            Mdet = String.Empty
            Part = String.Empty
            Sec = String.Empty
            Qty = "0"

            ' GetRow serves as the array index of the selected row throughout, and Part is read
            ' only when that index is within the array.
            If ApartGrd.UpperBound(1) >= tdbAPartInfo.GetRow Then
                Part = ApartGrd(tdbAPartInfo.GetRow, 0)
                Qty = ApartGrd(tdbAPartInfo.GetRow, 2)
            End If
            If (Val(Qty) = 0) Then Qty = 1
            If (ApartGrd Is Nothing) Then Exit Sub

            If (Trim(field(MForm.cmbVrm.Text, "-", 1)) <> String.Empty) Then
                Mdet = Trim(field(MForm.cmbVrm.Text, "-", 1)) & " "
            End If

            If (InStr(MForm.cmbVrm.Text, "-") = 0) Then
                Mdet = MForm.cmbVrm.Text & " - "
            Else
                Mdet = field(MForm.cmbVrm.Text, " - ", 1) & " - "
            End If

            If (MForm.lstSelYear.Text <> String.Empty) Then
                Mdet = Mdet & MForm.lstSelYear.Text & " "
            End If
            Mdet = Mdet & MForm.lstSelMod.Text & " " & MForm.lstSelMod.Text & " "
            If (MForm.lstSelSmod.Text <> String.Empty) Then
                Mdet = Mdet & MForm.lstSelSmod.Text & " "
            End If
            If (MForm.lstSelEng.Text <> String.Empty) Then
                Mdet = Mdet & MForm.lstSelEng.Text & " "
            End If
            If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL") Then

                ' For the EPS codes, once MForm.Label1 holds a vehicle other than xref, items may
                ' only be added for that vehicle, compared with the text before the first dash of
                ' cmbVrm.
                If (Trim(MForm.Label1.Text) <> String.Empty) Then
                    If (MForm.Label1.Text <> "xref") Then
                        If (Trim(field(MForm.cmbVrm.Text, "-", 1)) <> MForm.Label1.Text) Then
                            MsgBox("Original Vehicle has changed, you must Post/Cancel current items before changing the vehicle    ", MsgBoxStyle.Information, "Vehicle Change")
                            cmdInclude.Enabled = True
                            Exit Sub
                        End If
                    End If
                End If
                ' Column 1 holds the quantity until the row is included; Sold or 0 means there is
                ' nothing more to add.
                If (ApartGrd(tdbAPartInfo.GetRow, 1) = "Sold") Then
                    cmdInclude.Enabled = True
                    Exit Sub
                End If

                If (ApartGrd(tdbAPartInfo.GetRow, 1) = "0") Then
                    cmdInclude.Enabled = True
                    Exit Sub
                End If

            Else
                ' Other codes log the part as sold before the check and keep the Sold marker in
                ' column 2.
                WriteAClog(ApartGrd(tdbAPartInfo.GetRow, 0) & "=Sold")
                If (ApartGrd(tdbAPartInfo.GetRow, 2) = "Sold") Then
                    cmdInclude.Enabled = True
                    Exit Sub
                End If

            End If
            Qty = ApartGrd(tdbAPartInfo.GetRow, 1)
            ' When the part number is already in column 0 of EstParts, its quantity is increased
            ' by this row's quantity instead of adding a second line, e.g. 2 already estimated
            ' plus 1 gives 3.
            If (EstParts.UpperBound(1) >= 0) Then
                ArrayIdx = -1
                If EstParts IsNot Nothing Then
                    ArrayIdx = EstParts.Find(0, 0, Part, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                End If
                If (ArrayIdx >= 0) Then
                    EstParts(ArrayIdx, 1) = Val(EstParts(ArrayIdx, 1)) + Val(Qty)
                    If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL") Then
                        ApartGrd(tdbAPartInfo.GetRow, 1) = "Sold"
                        tdbAPartInfo(tdbAPartInfo.Row, 1) = "Sold"
                    Else
                        ApartGrd(tdbAPartInfo.GetRow, 2) = "Sold"
                        tdbAPartInfo(tdbAPartInfo.Row, 2) = "Sold"
                    End If
                    cmdInclude.Enabled = True
                    Exit Sub
                End If
            End If

            ' A new estimate line reorders the array columns: estimate column 4 takes B/Stock from
            ' column 11, columns 5 to 8 take columns 4 to 7, and column 11 takes Sur RRP from
            ' column 8.
            EstParts.AppendRows(1)
            ArrayIdx = EstParts.UpperBound(1)
            EstParts(ArrayIdx, 0) = ApartGrd(tdbAPartInfo.GetRow, 0)
            EstParts(ArrayIdx, 1) = ApartGrd(tdbAPartInfo.GetRow, 1)
            EstParts(ArrayIdx, 2) = ApartGrd(tdbAPartInfo.GetRow, 2)
            EstParts(ArrayIdx, 3) = ApartGrd(tdbAPartInfo.GetRow, 3)
            EstParts(ArrayIdx, 4) = ApartGrd(tdbAPartInfo.GetRow, 11)
            EstParts(ArrayIdx, 5) = ApartGrd(tdbAPartInfo.GetRow, 4)
            EstParts(ArrayIdx, 6) = ApartGrd(tdbAPartInfo.GetRow, 5)
            EstParts(ArrayIdx, 7) = ApartGrd(tdbAPartInfo.GetRow, 6)
            EstParts(ArrayIdx, 8) = ApartGrd(tdbAPartInfo.GetRow, 7)
            EstParts(ArrayIdx, 9) = ApartGrd(tdbAPartInfo.GetRow, 9)
            EstParts(ArrayIdx, 10) = ApartGrd(tdbAPartInfo.GetRow, 10)
            EstParts(ArrayIdx, 11) = ApartGrd(tdbAPartInfo.GetRow, 8)
            EstParts(ArrayIdx, 12) = ApartGrd(tdbAPartInfo.GetRow, 12)
            If Trim(Sec) = String.Empty Then Sec = "N0VRM"
            ' When UseRes is False, FiltArray is passed to CleanArray after each new line.
            If UseRes = False Then CleanArray(FiltArray)
            ' Marking Sold in both the array and the visible cell makes a repeat click return
            ' early at the checks above.
            ApartGrd(tdbAPartInfo.GetRow, 1) = "Sold"
            tdbAPartInfo(tdbAPartInfo.Row, 1) = "Sold"

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Paints rows from the colour name stored in column 13, subtracting the fixed header row to
    ''' reach the array index; each colour gets one named grid style, created on first use with
    ''' Color.FromName and reused afterwards.
    ''' </summary>
    Private Sub tdbAPartInfo_OwnerDrawCell(ByVal sender As Object, ByVal e As OwnerDrawCellEventArgs) Handles tdbAPartInfo.OwnerDrawCell
        Try
            ' Header cells give a negative index and keep their default style.
            Dim idx As Integer = e.Row - Me.tdbAPartInfo.Rows.Fixed
            If idx >= 0 Then
                If (ApartGrd(idx, 13) <> String.Empty) Then
                    Dim bc As String = ApartGrd(idx, 13)
                    If tdbAPartInfo.Styles(bc) Is Nothing Then
                        tdbAPartInfo.Styles.Add(bc).BackColor = Color.FromName(bc)
                    End If
                    e.Style = tdbAPartInfo.Styles(bc)
                Else : e.Style = tdbAPartInfo.Styles.Normal 'reset to normal otherwise
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub tdbAPartInfo_RowColChange(ByVal sender As Object, ByVal e As EventArgs) Handles tdbAPartInfo.RowColChange
        Try
            ' Landing on a coloured row switches the grid to cell selection; nothing in this form
            ' switches it back, so the mode stays Cell afterwards.
            If (ApartGrd(tdbAPartInfo.GetRow, 13) <> String.Empty) Then
                tdbAPartInfo.SelectionMode = SelectionModeEnum.Cell
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub WebBrowser1_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles WebBrowser1.PreviewKeyDown
        Try
            ' Keys pressed inside the browser go to the form's shortcuts; IsInputKey marks them as
            ' input keys for the browser control.
            ProcessKeys(e.KeyCode)
            e.IsInputKey = True
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the toolstrip item directly after each of these buttons to the button's own visibility,
    ''' so the two show and hide together; each button needs a following item in ToolStrip1.
    ''' </summary>
    Private Sub ToolStripButtons_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.VisibleChanged, cmdEmail.VisibleChanged, cmdPrint.VisibleChanged, cmdInclude.VisibleChanged
        Try
            Dim current As Integer = Me.ToolStrip1.Items.IndexOf(DirectCast(sender, System.Windows.Forms.ToolStripItem))
            Me.ToolStrip1.Items(current + 1).Visible = Me.ToolStrip1.Items(current).Visible
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Maps F2 to email, F3 to print, F4 and F5 to previous and next when those buttons are
    ''' visible, and Escape to closing the form; it returns True only for F2 to F5 and False
    ''' otherwise.
    ''' </summary>
    Private Function ProcessKeys(ByVal KeyCode As Keys) As Boolean
        Try
            Select Case CType(KeyCode, Keys)
                Case Keys.F2
                    ProcessKeys = True
                    cmdEmail.PerformClick()
                Case Keys.F3
                    ProcessKeys = True
                    cmdPrint.PerformClick()
                Case Keys.F4
                    ProcessKeys = True
                    If cmdPrev.Visible = True Then cmdPrev.PerformClick()
                Case Keys.F5
                    ProcessKeys = True
                    If cmdNext.Visible = True Then cmdNext.PerformClick()
                Case Keys.Escape
                    Me.Dispose()
                Case Keys.F1
            End Select
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Function

    ''' <summary>
    ''' Moves to the ImgList entry after the one containing CurImg, rewrites vl.html with it and
    ''' navigates there; Next is disabled on reaching the last entry and Prev is enabled again.
    ''' </summary>
    Private Sub cmdNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdNext.Click
        Dim FileOut As StreamWriter = Nothing
        Try
            Dim pic As String
            cmdPrev.Enabled = True
            pic = String.Empty
            Dim i As Integer

            ' If CurImg is not found, FindString returns -1, so i becomes 0 and the first image is
            ' shown.
            i = FindString(CurImg, ImgList)
            i = i + 1
            If (i = ImgList.Count - 1) Then
                cmdNext.Enabled = False
            End If

            pic = ImgList(i)
            CurImg = pic
            pic = "large/" & pic
            FileOut = OpenWriter(Path & Pcn & "vl.html", False)
            If (ImageProp = 0) Then
                FileOut.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
            End If
            FileOut.WriteLine("<center>")
            FileOut.WriteLine("    <img src=" & Chr(34) & PicUrl & pic & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
            FileOut.WriteLine("</center>")
            If (ImageProp = 0) Then
                FileOut.WriteLine("</body>")
            End If
            CloseWriter(FileOut, True)
            ' ImageUsing keeps the large/ path, used by printing and by Load when frmCons is open,
            ' while CurImg keeps the bare name for FindString.
            ImageUsing = pic
            DoingEvents = True
            System.Windows.Forms.Application.DoEvents()
            DoingEvents = False
            WebBrowser1.Navigate(Path & Pcn & "vl.html")
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
            'Write with what is there, so close it
            CloseWriter(FileOut, False)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the index of the first entry that contains SearchString as a substring, not
    ''' necessarily an exact match, or -1 when none does; an empty list also gives -1.
    ''' </summary>
    Private Function FindString(ByVal SearchString As String, ByVal List As List(Of String)) As Integer
        Dim idx As Integer
        For idx = 0 To List.Count - 1
            If (List(idx).Contains(SearchString)) Then
                Exit For
            End If
        Next
        If (idx >= List.Count) Then
            Return -1
        End If
        Return idx
    End Function
    Private Sub cmdPrev_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrev.Click
        Dim FileOut As StreamWriter = Nothing
        Try
            Dim pic As String
            cmdNext.Enabled = True
            pic = String.Empty
            Dim i As Integer

            i = FindString(CurImg, ImgList)

            i = i - 1
            ' Reaching index 0 disables Prev, mirroring the last-index check in cmdNext_Click.
            If (i = 0) Then
                cmdPrev.Enabled = False
            End If
            pic = ImgList(i)
            CurImg = pic
            pic = "large/" & pic
            FileOut = OpenWriter(Path & Pcn & "vl.html", False)

            If (ImageProp = 0) Then
                FileOut.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
            End If
            FileOut.WriteLine("<center>")
            FileOut.WriteLine("    <img src=" & Chr(34) & PicUrl & pic & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
            FileOut.WriteLine("</center>")
            If (ImageProp = 0) Then
                FileOut.WriteLine("</body>")
            End If
            CloseWriter(FileOut, True)
            ImageUsing = pic
            DoingEvents = True
            System.Windows.Forms.Application.DoEvents()
            DoingEvents = False
            WebBrowser1.Navigate(Path & Pcn & "vl.html")
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
            'Write with what is there, so close it
            CloseWriter(FileOut, False)
        End Try
    End Sub
    ''' <summary>
    ''' Disposes the form on close, so a closed instance cannot be shown again.
    ''' </summary>
    Private Sub frmImage_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Sizes the browser to the image's recorded size, then fits the first image into that area
    ''' less 10 pixels each way through CalculateDisplaySize, turning off scrolling and setting
    ''' 5-pixel margins; any exception, such as a page with no image, is ignored.
    ''' </summary>
    Private Sub ResizePartImg()
        WebBrowser1.Width = orginalWidth
        WebBrowser1.Height = orginalHeight

        'Ensures no scrollbars are used
        Dim browserWidth As Integer = WebBrowser1.Width - 10
        Dim browserHeight As Integer = WebBrowser1.Height - 10
        Try

            ' Ensure the document is not blank
            If InStr(WebBrowser1.DocumentTitle, "404", CompareMethod.Text) <> 0 Then
                WebBrowser1.Navigate("about:blank")
            End If

            ' about:blank has the absolute path blank, so a blank page is left unsized.
            If WebBrowser1.Url.AbsolutePath = "blank" Then
                Return
            End If

            ' Get the current image via the documnets images property
            Dim img As HtmlElement = WebBrowser1.Document.Images(0)

            ' Get the original width and height
            Dim w As Integer = orginalWidth
            Dim h As Integer = orginalHeight

            ' Obtain the width and height of the browser
            ' and calculate the new image size.
            Dim newDimensions As Integer() = CalculateDisplaySize(browserWidth, browserHeight, w, h)

            Dim newWidth As Integer = newDimensions(0)
            Dim newHeight As Integer = newDimensions(1)

            ' Remove scrollbars
            WebBrowser1.Document.Body.SetAttribute("SCROLL", "NO")
            WebBrowser1.Document.Body.SetAttribute("LEFTMARGIN", "5")
            WebBrowser1.Document.Body.SetAttribute("RIGHTMARGIN", "5")
            WebBrowser1.Document.Body.SetAttribute("TOPMARGIN", "5")
            WebBrowser1.Document.Body.SetAttribute("BOTTOMMARGIN", "5")
            ' Set new size of image 
            img.SetAttribute("WIDTH", newWidth)
            img.SetAttribute("HEIGHT", newHeight)
            ' The ALT text records both sizes, e.g. Original size 800 x 600, resized to 786 x 590.
            img.SetAttribute("ALT", String.Format("Original size {0} x {1}, resized to {2} x {3}", _
                                                w, h, newWidth, newHeight))

        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Fits a w by h image inside the browser area while keeping its aspect ratio, and returns
    ''' width then height. The longer side fills its dimension and the other is scaled and floored;
    ''' if that overflows, the other side is pinned and the first rescaled. Example: 800 x 600 into
    ''' 790 x 590 gives height floor(790 * 0.75) = 592, over 590, so height is 590 and width
    ''' floor(590 * 800 / 600) = 786. A 400 x 800 image gives 295 x 590. If the arithmetic throws, w
    ''' and h come back unchanged.
    ''' </summary>
    Public Function CalculateDisplaySize(ByVal browserWidth As Integer, ByVal browserHeight As Integer, ByVal w As Integer, ByVal h As Integer) As Integer()

        Dim uselessArray As Integer() = {w, h}

        Dim tzh, tzw As Integer
        tzh = h
        tzw = w
        Dim dh As Double = 0

        Try


            If w >= h Then
                tzw = browserWidth
                dh = h / w
                dh = browserWidth * dh
                tzh = Math.Floor(dh)
                If tzh > browserHeight Then
                    tzh = browserHeight
                    tzw = Math.Floor(browserHeight * (w / h))
                End If
            Else
                tzh = browserHeight
                dh = w / h
                dh = browserHeight * dh
                tzw = Math.Floor(dh)
                If tzw > browserWidth Then
                    tzw = browserWidth
                    tzh = Math.Floor(browserWidth * (h / w))
                End If
            End If

            uselessArray(0) = tzw
            uselessArray(1) = tzh

        Catch
        End Try

        Return uselessArray

    End Function

    ''' <summary>
    ''' Each finished page load records the first image's WIDTH and HEIGHT attributes as the
    ''' original size before resizing; a page without an image throws, and the message goes to
    ''' WriteAClog instead of E7000.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Try
            ' Get the original size of the given image via the DOM in HTML
            Dim myImage As System.Windows.Forms.HtmlElement
            myImage = Me.WebBrowser1.Document.Images(0)
            ' Now set the width and height in pixels and make it fit.
            orginalWidth = myImage.GetAttribute("WIDTH")
            orginalHeight = myImage.GetAttribute("HEIGHT")
            ResizePartImg()
        Catch ex As Exception
            WriteAClog(ex.Message)
        End Try

    End Sub

    Private Sub frmImage_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
    End Sub
End Class
End Namespace
