' Handles two main-form buttons: one opens a website picked from a list, the other opens an
' image-compare window for the selected part. The website handler builds lstWSItems from the
' WebSadd table and shows frmWebSites as a modal picker. It then reads the choice from lstWSItem
' and opens it in Internet Explorer or in a frmWhatsNew browser form. The compare handler uses the
' cmdComp caption as an open/close toggle, writes a small HTML page through CreateImageFile and
' points the compare form's browser at that file. Option Compare Text makes every string "=" here
' case-insensitive, so SYBEMEXCode "eps" matches "EPS".
Option Compare Text

Imports System.Reflection
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command
Imports System.IO
Imports System.Drawing.Printing

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub cmdWS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWS.Click, cmdWsT.Click
        Try
            ' For these three codes the handler skips the list and shows a fixed news page. It
            ' also leaves an empty marker file "iecp" in Globals.Path; a failure to create that
            ' file is ignored.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                Dim frmInternet As frmWhatsNew
                frmInternet = New frmWhatsNew
                frmInternet.xWhichScreen = 6
                frmInternet.xNoteUrl = "http://intranet.example/news/popup.html"
                frmInternet.Show()
                Try
                    File.Create(Globals.Path & "iecp").Close()
                Catch _err As Exception

                End Try
                Exit Sub
            End If
            ' An already open frmWebSites is reused; a new one is created only when FindFormByName
            ' finds none.
            Dim frmWS As frmWebSites = CType(FindFormByName("frmWebSites"), frmWebSites)
            If frmWS Is Nothing Then
                frmWS = New frmWebSites
            End If
            ' A blank lblInfo discards the cached list, so the branch below rebuilds it from
            ' WebSadd.
            If (Trim(lblInfo.Text) = String.Empty) Then
                If lstWSItems IsNot Nothing Then
                    lstWSItems.Clear()
                End If
            End If
            ' An empty list means build, size and show the picker. List height follows XX: 1024
            ' gives 200, 1152 or more gives 253, and 800 gives 180. Any other value keeps the
            ' designer height.
            If lstWSItems.Count = 0 Then
                frmWS.Height = tdbParts.Height
                frmWS.Width = 400
                frmWS.lstWS.Width = 386
                If XX = 1024 Then
                    frmWS.lstWS.Height = 200
                ElseIf XX >= 1152 Then
                    frmWS.lstWS.Height = 253
                ElseIf XX = 800 Then
                    frmWS.lstWS.Height = 180
                End If
                'Add websites to list
                For I As Integer = 0 To WebSadd.UpperBound(1) Step 1
                    ' Rows with a blank column 0 are skipped. Each kept row becomes "column1
                    ' (column0)".
                    If Trim(WebSadd(I, 0)) <> String.Empty Then
                        lstWSItems.Add(WebSadd(I, 1) & "    (" & WebSadd(I, 0) & ")")
                    End If
                Next
                cmdDisplay.Enabled = False
                frmWS._MainForm = Me
                ' ShowDialog blocks until the picker closes; the selection is then read from
                ' lstWSItem.
                frmWS.ShowDialog()
                ' The address is the part of the chosen entry that Field returns when splitting on
                ' "(". An empty result opens nothing.
                txtWebS.Text = Trim(Field(Trim(lstWSItem), "(", 1))
                If Trim(txtWebS.Text) <> String.Empty Then
                    If UseIE Then
                        ShellEx("iexplore", ProcessWindowStyle.Maximized, txtWebS.Text, "", "open", 0)
                    Else
                        Dim frmInternet As frmWhatsNew
                        frmInternet = New frmWhatsNew
                        frmInternet.xWhichScreen = 4
                        frmInternet.xNoteUrl = txtWebS.Text
                        frmInternet.ShowDialog()
                    End If
                    ' Cleared after opening, so the next click starts with an empty address box.
                    txtWebS.Text = String.Empty
                End If
                cmdDisplay.Enabled = True
            Else
                ' With several cached entries the picker is shown again at a fixed height. A
                ' single entry is opened directly without a dialog.
                If lstWSItems.Count > 1 Then
                    frmWS.Height = tdbParts.Height
                    frmWS.Width = 400
                    frmWS.lstWS.Width = 386
                    frmWS.lstWS.Height = 253
                    frmWS._MainForm = Me
                    frmWS.ShowDialog()
                    txtWebS.Text = Trim(lstWSItem)
                    ' Only entries containing "(" are split; otherwise the whole trimmed entry is
                    ' used as the address.
                    If InStr(lstWSItem, "(") > 0 Then
                        txtWebS.Text = Trim(Field(Trim(lstWSItem), "(", 1))
                    End If

                    ' Closing the picker without a choice ends here, before the button is moved or
                    ' anything is opened.
                    If Trim(txtWebS.Text) = String.Empty Then
                        Exit Sub
                    End If
                Else
                    txtWebS.Text = Trim(lstWSItems(0))
                End If
                ' When UseAPGrid is off, cmdWS is moved. At 1024 it is aligned with cmdInclude at
                ' top 76; otherwise it sits 52 pixels to its right.
                If UseAPGrid = False Then
                    If XX = "1024" Then
                        cmdWS.Left = cmdInclude.Left
                        cmdWS.Top = 76
                    Else
                        cmdWS.Left = cmdInclude.Left + 52
                    End If
                End If

                If UseIE Then
                    ShellEx("iexplore", ProcessWindowStyle.Maximized, txtWebS.Text, "", "open", 0)
                Else
                    Dim frmInternet As frmWhatsNew
                    frmInternet = New frmWhatsNew
                    frmInternet.xWhichScreen = 4
                    frmInternet.xNoteUrl = txtWebS.Text
                    frmInternet.ShowDialog()
                End If
            End If
        Catch ex As Exception
            Call E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdComp.Click
        Try
            ' With ApartLink on, a Hide click with no selected row (Row < 0) clears CurImg and
            ' closes the compare view. For codes other than EPS and ECPLPL, any click with no
            ' selected row does nothing.
            If ApartLink Then

                If tdbAPartInfo.Row < 0 And cmdComp.Text = "&Hide" Then
                    CurImg = String.Empty
                    Call Close_ImageCompare()
                    Exit Sub
                End If
                If SYBEMEXCode <> "EPS" And SYBEMEXCode <> "ECPLPL" Then
                    If tdbAPartInfo.Row < 0 Then
                        Exit Sub
                    End If
                End If
            End If


            ' The caption holds the toggle state: "&Comp" opens the compare view, and any other
            ' caption closes it.
            If cmdComp.Text = "&Comp" Then
                ' If the main browser is still blank, GetValleroImage runs first so CurImg is
                ' available.
                If WebBrowser1.Url.ToString = "about:blank" AndAlso ApartLink = True Then
                    GetValleroImage()
                End If
                ' These controls are disabled while the compare view is open.
                ImgComp = String.Empty
                Frame1.Visible = False
                cmdDisplay.Enabled = False
                cmdCancel.Enabled = False
                WebBrowser1.Visible = False
                cmdFull.Enabled = False
                cmdPrint.Enabled = False
                cmdComp.Enabled = False
                Dim compFrmInst As frmImageCompare = CType(FindFormByName("frmImageCompare"), frmImageCompare)
                If compFrmInst Is Nothing Then
                    compFrmInst = New frmImageCompare
                End If
                compFrmInst.lblPartNum.Text = lblPartNum
                ' Both compare browsers are reset to blank so an earlier image is not shown while
                ' the new page loads.
                compFrmInst.WebBrowser2.Navigate("about:blank")
                compFrmInst.WebBrowser1.Navigate("about:blank")
                'hide Images band grid
                compFrmInst.grdCompInfo.Visible = False
                compFrmInst._MainForm = Me
                ' Find returns -1 when Sec is absent from column 0 of PrefAr2. The bound check
                ' keeps GetRow within ApartGrd before column 14 of that row is used for the image
                ' path.
                If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL") AndAlso Globals.PrefAr2.Find(0, 0, Globals.Sec, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT) <> -1 Then
                    If ApartGrd.UpperBound(1) >= GetRow(tdbAPartInfo) Then
                        CurImg = "VALLERO\" & ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(14))
                        ' Passing False makes CreateImageFile add the alt text from the grid row.
                        CreateImageFile(Globals.Path & Pcn & "v.html", False)
                        ' DoEvents lets pending messages run before the browser loads the new
                        ' file.
                        System.Windows.Forms.Application.DoEvents()
                        compFrmInst.WebBrowser1.Navigate(Globals.Path & Pcn & "v.html")
                        compFrmInst._ImgCompLine = CurImg
                    End If
                Else
                    If Trim(CurImg) <> String.Empty Then
                        ' For Sec "BOS" the file is not rewritten, so the browser loads whatever
                        ' v.html already holds.
                        If Sec <> "BOS" Then
                            CreateImageFile(Globals.Path & Pcn & "v.html", True)
                        End If
                        System.Windows.Forms.Application.DoEvents()
                        compFrmInst.WebBrowser1.Navigate(Globals.Path & Pcn & "v.html")
                        compFrmInst._ImgCompLine = CurImg
                    End If
                End If
                ' Moves the total-records label off the visible area while comparing.
                lblTotRec.Top = -100

                cmdComp.Text = "&Hide"
                ' As an owned form, the compare window stays above MainForm and minimizes and
                ' closes with it.
                compFrmInst.Owner = Me
                compFrmInst.Show()
            Else
                Call Close_ImageCompare()
            End If
        Catch ex As Exception
            Call E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a one-image HTML fragment whose src is PicUrl followed by CurImg. When ImageProp is
    ''' 0, the image is wrapped in a body that disables the right-click menu. When normalImage is
    ''' False, the tag also carries an alt taken from column 0 of the selected ApartGrd row, escaped
    ''' by HtmlAttr.
    ''' </summary>
    Private Sub CreateImageFile(ByVal filePath As String, ByVal normalImage As Boolean)
        Dim sw As StreamWriter = Nothing
        Try
            sw = OpenWriter(filePath, False)

            If normalImage Then
                If ImageProp = 0 Then
                    sw.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                End If
                sw.WriteLine("    <img src=" & Chr(34) & PicUrl & CurImg & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & "></font></tr></td>")
                If ImageProp = 0 Then
                    sw.WriteLine("</body>")
                End If

            Else
                If ImageProp = 0 Then
                    sw.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
                End If
                sw.WriteLine("    <img src=" & Chr(34) & PicUrl & CurImg & Chr(34) & " alt=" & Chr(34) & HtmlAttr(ApartGrd(GetRow(tdbAPartInfo), GetAPartGridCol(0))) & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & "></font></tr></td>")
                If ImageProp = 0 Then
                    sw.WriteLine("</body>")
                End If
            End If
        Catch ex As Exception
            Call E7000(ModuleName & MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            ' Runs on success and on failure, so the writer is closed even when a write throws.
            CloseWriter(sw, False)
        End Try
    End Sub

End Class
End Namespace
