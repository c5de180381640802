' Binds the part-info grid to its backing array, routes click helpers to the grid post-events and
' the display button, and builds HTML image pages for the selected accessory row. When that row
' has no image name yet, one service request fills image names for every row of ApartGrd, and the
' pages are then written and shown in a browser. ApartGrd, Path, PicUrl and the
' GettingVALLEROImage flag are shared between the post-event and the fetch. The buyers-guide
' button locks the vehicle and group selectors before showing the guide form.
Option Compare Text

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Declaration XArray„Éì„É•„Éº"

#End Region

#Region "√É√Ö√É√∫√É√à√É¬™√É√ü√É¬∂√É√Ü√É√ç√É¬∂√É√ß√Ç¬©√É√é√Ç¬µ√Ñ¬∂√á¬´adds"
    ''' <summary>
    ''' Setting this replaces the backing array and refreshes the grid. An upper bound of -1 means
    ''' no rows, so the grid keeps only its fixed header rows. Otherwise the grid is refilled and
    ''' data row 0 is selected.
    ''' </summary>
    Public Property _ApartGrd As XArrayDBObject.XArrayDB
        Get
            Return ApartGrd
        End Get
        Set(ByVal Value As XArrayDBObject.XArrayDB)
            ApartGrd = Value

            If ApartGrd.UpperBound(1) = -1 Then
                tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed
            Else
                UpdateTdbGrid(CType(tdbAPartInfo, SYBEMEXFlexGrid), ApartGrd)

                tdbAPartInfo.Row = 0
                SetRow(CType(tdbAPartInfo, SYBEMEXFlexGrid), 0)

            End If

        End Set

    End Property

    ''' <summary>
    ''' Plain pass-throughs to the backing arrays; unlike _ApartGrd, setting these refreshes no
    ''' grid.
    ''' </summary>
    Public Property _BuyG() As XArrayDBObject.XArrayDB
        Get
            Return BuyG
        End Get
        Set(ByVal value As XArrayDBObject.XArrayDB)
            BuyG = value
        End Set
    End Property

    Public Property _ProdInfo2() As XArrayDBObject.XArrayDB
        Get
            Return ProdInfo2
        End Get
        Set(ByVal value As XArrayDBObject.XArrayDB)
            ProdInfo2 = value
        End Set
    End Property


#End Region

#Region "Clicking"
    ''' <summary>
    ''' When GETPriceRET is 1, PressENT is set before the parts post-event runs with message 1.
    ''' TestTraceLINE gets the seconds since midnight from DateAndTime.Timer.
    ''' </summary>
    Public Sub Click_tdbParts()
        Try
            If GETPriceRET = 1 Then PressENT = True
            TestTraceLINE = DateAndTime.Timer
            tdbParts_PostEvent(1)
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, excep)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the image post-event for the current row, then gives focus back to the grid.
    ''' </summary>
    Public Sub Click_tdbAPartInfo()
        Try
            tdbAPartInfo_PostEvent(1)
            tdbAPartInfo.Focus()
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, excep)
        End Try
    End Sub
    ''' <summary>
    ''' Calls the display button's handler directly, passing cmdDisplay as sender.
    ''' </summary>
    Public Sub Click_Display()
        Try
            CmdDisplay_Click(cmdDisplay, New System.EventArgs)
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, excep)
        End Try
    End Sub
#End Region

#Region "Displaying"

#Region "DisplayShowDistinctScreen"
    ''' <summary>
    ''' Does nothing when no parts row is selected (GetRow below 0) or a frmShowDistinct is already
    ''' open; in that case the requested ScreenMode is ignored.
    ''' </summary>
    Private Sub DisplayShowDistinctScreen(ByVal ScreenMode As frmShowDistinct.ScreenMode)
        Dim selectedRow As Integer
        Dim FrmDistinct As frmShowDistinct
        Try
            selectedRow = GetRow(tdbParts)
            If selectedRow < 0 Then Exit Sub
            If FindFormByName("frmShowDistinct") Is Nothing Then

                FrmDistinct = New frmShowDistinct
                FrmDistinct._MainForm = Me
                FrmDistinct.xWhichScreen = ScreenMode
                FrmDistinct.Owner = Me

                FrmDistinct.Show()
            End If

        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, excep)
        End Try

    End Sub

#End Region

#End Region

#Region "Procedure"

    Private Sub tdbAPartInfo_PostEvent(ByVal MsgId As Integer)
        Dim W As System.IO.StreamWriter = Nothing
        Try
            ' Cleared first so it stays empty unless the large-image page is written below.
            ImageUsing = String.Empty
            ' Only these three codes get image pages; for any other code the method does nothing.
            ' With Option Compare Text the test ignores case.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or SYBEMEXCode = "ECPL" Then
                If tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed Then Exit Sub
                ' Leaves when the selected grid row lies past the end of the array.
                If ApartGrd.UpperBound(1) < GetRow(CType(tdbAPartInfo, SYBEMEXFlexGrid)) Then Exit Sub
                ' Image key from column 14 of the selected row, with all spaces removed.
                Dim KeyNue As String = Replace(CStr(ApartGrd(GetRow(CType(tdbAPartInfo, SYBEMEXFlexGrid)), GetAPartGridCol(14))), " ", String.Empty, 1, -1, CompareMethod.Text)
                If Trim(KeyNue) = String.Empty Then
                    ' GetValleroImage fills column 14 for every row, so the key is read again
                    ' afterwards. The row count is checked again because the fetch pumps messages
                    ' with DoEvents.
                    GetValleroImage()
                    If tdbAPartInfo.Rows.Count = tdbAPartInfo.Rows.Fixed Then Exit Sub
                    KeyNue = ApartGrd(GetRow(CType(tdbAPartInfo, SYBEMEXFlexGrid)), GetAPartGridCol(14))
                    ' After a fetch, one array is checked for the same row: ResGrd when UseRes is
                    ' set, else TmpGrd when FiltArray is set, else PrtGrd. This check runs only
                    ' when that array's upper bound is above 0. A value of 1 in its column 5
                    ' enables printing and ends the method, so no page is written.
                    If UseRes Then
                        If ResGrd.UpperBound(1) > 0 Then
                            If ResGrd(GetRow(CType(tdbAPartInfo, SYBEMEXFlexGrid)), 5) = 1 Then
                                cmdPrint.Enabled = True
                                Exit Sub
                            End If
                        End If
                    Else
                        If FiltArray Then
                            If TmpGrd.UpperBound(1) > 0 Then
                                If TmpGrd(GetRow(CType(tdbAPartInfo, SYBEMEXFlexGrid)), 5) = 1 Then
                                    cmdPrint.Enabled = True
                                    Exit Sub
                                End If
                            End If
                        Else
                            If PrtGrd.UpperBound(1) > 0 Then
                                If PrtGrd(GetRow(CType(tdbAPartInfo, SYBEMEXFlexGrid)), 5) = 1 Then
                                    cmdPrint.Enabled = True
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                End If
                cmdFull.Enabled = True
                ' The placeholder key writes only the small page, pointing at the local file under
                ' Path. The full-size button stays disabled, ImageUsing stays empty and
                ' ecpvlg.html is left as it was.
                If KeyNue = "awaiting_image.jpg" Then
                    cmdFull.Enabled = False
                    W = OpenWriter(Path & "ecpv.html", False)
                    ' With ImageProp 0 the image is wrapped in a body that blocks the context
                    ' menu.
                    If ImageProp = 0 Then W.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                    W.WriteLine("    <img src=" & Chr(34) & Path & KeyNue & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
                    If ImageProp = 0 Then W.WriteLine("</body>")
                    CloseWriter(W, True)
                Else
                    'Accessory - EPS Grd
                    W = OpenWriter(Path & "ecpv.html", False)
                    If ImageProp = 0 Then W.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & " leftmargin=0 topmargin=0 bottommargin=0 rightmargon=0>")
                    ' A key of the form "SYBEMEX^name" points to PicUrl plus large/name, so
                    ' "SYBEMEX^abc.jpg" gives PicUrl & "large/abc.jpg". Any other key is taken as
                    ' a file name under vallero/.
                    If field(KeyNue, "^", 1) = "SYBEMEX" Then
                        W.WriteLine("    <img src=" & Chr(34) & HtmlAttr(PicUrl & "large/" & field(KeyNue, "^", 2)) & Chr(34) & " alt=" & Chr(34) & HtmlAttr(ApartGrd(GetRow(CType(tdbAPartInfo, SYBEMEXFlexGrid)), GetAPartGridCol(0))) & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
                    Else
                        W.WriteLine("    <img src=" & Chr(34) & HtmlAttr(PicUrl & "vallero/" & KeyNue) & Chr(34) & " alt=" & Chr(34) & HtmlAttr(ApartGrd(GetRow(CType(tdbAPartInfo, SYBEMEXFlexGrid)), GetAPartGridCol(0))) & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
                    End If
                    If ImageProp = 0 Then W.WriteLine("</body>")
                    CloseWriter(W, True)
                    'Accessory - EPS Lrg
                    W = OpenWriter(Path & "ecpvlg.html", False)
                    If ImageProp = 0 Then W.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & "  " & ">")
                    W.WriteLine("<center>")
                    If field(KeyNue, "^", 1) = "SYBEMEX" Then
                        W.WriteLine("    <img src=" & Chr(34) & HtmlAttr(PicUrl & "large/" & field(KeyNue, "^", 2)) & Chr(34) & " alt=" & Chr(34) & HtmlAttr(ApartGrd(GetRow(CType(tdbAPartInfo, SYBEMEXFlexGrid)), GetAPartGridCol(0))) & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & Chr(34) & "></font></tr></td>")
                    Else
                        W.WriteLine("    <img src=" & Chr(34) & HtmlAttr(PicUrl & "vallero/large/" & KeyNue) & Chr(34) & " alt=" & Chr(34) & HtmlAttr(ApartGrd(GetRow(CType(tdbAPartInfo, SYBEMEXFlexGrid)), GetAPartGridCol(0))) & Chr(34) & " align=" & Chr(34) & "middle" & Chr(34) & Chr(34) & "></font></tr></td>")
                    End If
                    W.WriteLine("</center>")
                    If ImageProp = 0 Then W.WriteLine("</body>")
                    CloseWriter(W, True)
                    ' Set from KeyNue whatever its prefix, with backslash separators.
                    ImageUsing = "vallero\large\" & KeyNue
                End If
                ' Lets pending window messages run after the files are closed and before a browser
                ' is pointed at them.
                System.Windows.Forms.Application.DoEvents()
                ' If an image-compare form is open, its second browser shows the small page
                ' instead of WebBrowser1.
                Dim FrmImageCmp = CType(FindFormByName("FRMIMAGECOMPARE"), frmImageCompare)

                If FrmImageCmp IsNot Nothing Then
                    FrmImageCmp.WebBrowser2.Navigate(Path & "ecpv.html")

                Else
                    WebBrowser1.Navigate(Path & "ecpv.html")

                End If

            End If
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, excep)
        Finally
            ' Closes the writer if an exception left one open.
            CloseWriter(W)
        End Try
    End Sub

    ''' <summary>
    ''' Convert.ToString turns Nothing into an empty string before encoding, so "a&amp;b" becomes
    ''' "a&amp;amp;b".
    ''' </summary>
    Private Shared Function HtmlAttr(ByVal Value As Object) As String
        Return System.Net.WebUtility.HtmlEncode(Convert.ToString(Value))
    End Function

    Private Sub cmdBuyGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuyGuide.Click
        Dim frm As frmBuyersGuide
        Try

            ' Only EPS and ECPL disable this box; ECPLPL does not.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Then
                txtECPSC0.Enabled = False

            End If
            ' Focus leaves cmbVrmLast before it is disabled, since a disabled control can't keep
            ' focus.
            If Me.ActiveControl Is cmbVrmLast Then
                ToolStrip1.Focus()

            End If
            cmbVrmLast.Enabled = False

            cmbMake.Enabled = False
            cmbMod.Enabled = False
            cmbSubMod.Enabled = False
            cmbEng.Enabled = False
            cmbYear.Enabled = False
            cmbPrgGrp.Enabled = False
            cmbSubGrp.Enabled = False
            lstSupplier.Enabled = False
            cmbVrmLast.Enabled = False
            cmdCancel.Enabled = False
            cmdNotes.Visible = False
            ' Moves the total label off the visible area instead of hiding it.
            lblTotRec.Top = TwipIt(-100)
            If RunLarge = False Then tdbParts.Height = 193
            ' Reuses an open guide form if one exists, otherwise creates one; either way it is
            ' re-linked to this form and shown with screen 1.
            frm = CType(FindFormByName("frmBuyersGuide"), frmBuyersGuide)
            If frm Is Nothing Then
                frm = New frmBuyersGuide
            End If
            frm._MainForm = Me
            frm.Owner = Me
            frm._WhichScreen = 1
            frm.Show()

        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, excep)
        End Try
    End Sub

    ''' <summary>
    ''' Fetches image names for all rows in one service request. The GettingVALLEROImage flag stops a
    ''' second call from starting while one is running, since DoEvents can let clicks through.
    ''' </summary>
    Private Sub GetValleroImage()
        If GettingVALLEROImage = True Then Exit Sub
        Try


            ' The flag is set inside Try so Finally clears it on every exit, including the early
            ' Exit Sub paths.
            GettingVALLEROImage = True
            Dim WebRef As System.Xml.XmlDocument
            Dim VehNode As System.Xml.XmlNodeList
            Dim tmpstr As String = String.Empty

            If ApartGrd.UpperBound(1) = -1 Then Exit Sub
            ' Builds a comma list of column-0 values and marks every row with the placeholder
            ' first. Rows with no match in the reply keep the placeholder. For example, rows "A1"
            ' and "B2" give "A1,B2," here, and the trailing comma is cut to "A1,B2" below.
            For I = ApartGrd.LowerBound(1) To ApartGrd.UpperBound(1)
                tmpstr &= ApartGrd(I, GetAPartGridCol(0)) & ","
                ApartGrd(I, GetAPartGridCol(14)) = "awaiting_image.jpg"
            Next
            System.Windows.Forms.Application.DoEvents()

            ' Non-empty whenever at least one row was added, since each row adds a comma.
            If Trim(tmpstr) <> String.Empty Then
                tmpstr = Microsoft.VisualBasic.Left(tmpstr, Len(tmpstr) - 1)
                ' User name, encoded password and the code list are URL-escaped; the list travels
                ' in the Supp parameter.
                XmlUrl = MainUrl & "CWREP?UserName=" & System.Uri.EscapeDataString(Convert.ToString(UserName)) & "&Password=" & System.Uri.EscapeDataString(Convert.ToString(Encr(Password))) & "&Mamc=" & SYBEMEXCode & "&Sg=0&Mfg=0&modl=0&Supp=" & System.Uri.EscapeDataString(tmpstr) & "&V=7&Lim=0"
                WebRef = New System.Xml.XmlDocument
                Dim ErrorMessage = String.Empty
                If GetRemoteXML(XmlUrl, WebRef, ErrorMessage) Then
                    tmpstr = ""
                    ' Matches are read only when the document's second child node has children.
                    If WebRef.ChildNodes(1).ChildNodes.Count > 0 Then
                        VehNode = WebRef.GetElementsByTagName("AC")
                        ' Each AC element holds "code^image". The code is looked up in column 0
                        ' and the image part is written to column 14 of the matching row. For
                        ' example, "A1^a1.jpg" sets the A1 row to "a1.jpg".
                        For L = 0 To VehNode.Count - 1
                            Dim Rw = -1
                            If ApartGrd.UpperBound(1) = -1 Then Exit Sub
                            Rw = ApartGrd.Find(ApartGrd.LowerBound(1), GetAPartGridCol(0), field(VehNode.Item(L).InnerText, "^", 1), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
                            If Rw >= 0 Then
                                ApartGrd(Rw, GetAPartGridCol(14)) = field(VehNode.Item(L).InnerText, "^", 2)
                            End If
                        Next L

                    End If
                Else
                    ' On failure the error text goes to VRMErr. Every row keeps the placeholder,
                    ' so the caller then writes the placeholder page.
                    VRMErr = "Parse error = " & ErrorMessage
                End If
                VehNode = Nothing
                WebRef = Nothing

            End If
        Catch excep As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, excep)
        Finally
            GettingVALLEROImage = False
        End Try
    End Sub

#End Region

#Region "Attributes"

#End Region

End Class
End Namespace
