' Looks up supplier prices for the cross reference selected in flxGrid and lets the user copy
' results into VELDATIXIncluded. GetVELDATIXPrices sends an XML enquiry through ADP, then rebuilds
' the shared frmMain.ACDATASET table "AutoPartParts" from the reply in ADPResp and binds it to
' flxAutoPartDets. AlterAPGridCols then relabels that table's generic columns, so it must run
' after each binding. VELDATIXIncude reads those generic columns by their original names, so all
' three methods share one field mapping. The rest handles column-width saving, closing the form
' and a password panel that sets Pwok.
Option Compare Text
Imports System.Xml
Imports C1.Win.C1FlexGrid
Namespace Dalnoren
Partial Public Class frmBuyersXref
    Inherits C1.Win.C1Ribbon.C1RibbonForm


    ''' <summary>
    ''' Does nothing unless flxGrid has a data row, since row 0 is its header. Each call replaces
    ''' the old results, so there is always one fresh result set. Every outcome the code handles is
    ''' shown as a message row in the results grid rather than a dialog.
    ''' </summary>
    Private Sub GetVELDATIXPrices()
        WriteAClog("GetVELDATIXPrices - Start")
        If flxGrid.Rows.Count > 1 Then
            Dim xref As String = flxGrid.Rows(flxGrid.Row)("Cross Reference")
            Dim prefix As String = flxGrid.Rows(flxGrid.Row)("Prefix")
            Dim acc As Object
            Dim cust As Object
            ' Clearing first keeps earlier results, and any "SOLD" marks on them, from mixing with
            ' the new lookup. The label is hidden until a reply names an account.
            frmMain.ACDATASET.Tables("AutoPartParts").Rows.Clear()
            lblCustAccount.Visible = False

            Try
                WriteAClog("GetVELDATIXPrices - 1")
                ' The part is sent as "xref (prefix)", for example "ABC123 (XY)", and escaped so
                ' that characters such as "&" or "<" keep the XML valid. rc is the status code and
                ' ADPResp holds the reply text.
                rc = ADP("<ENQUIRY><SYSID>" & FPSunameV8 & "</SYSID>" & _
                                    "<PWD>" & FPSpwdV8 & "</PWD>" & _
                                    "<PCID>" & Pcn & "</PCID>" & _
                                    "<PART>" & System.Security.SecurityElement.Escape(xref & " (" & prefix & ")") & "</PART>" & _
                                    "</ENQUIRY>", 1)
                WriteFPSlog("ADP Partlookup Finished - " & xref)
                If rc = 0 Then
                    WriteAClog("GetVELDATIXPrices - 2")
                    Dim NewRow As DataRow
                    KObjXml = New XmlDocument
                    ' A reply that is not well-formed XML throws XmlException, which the Catch
                    ' block below shows as "Nothing returned".
                    KObjXml.LoadXml(ADPResp)
                    WriteAClog("GetVELDATIXPrices - 3")
                    If KObjXml.GetElementsByTagName("ENQRESP").Count > 0 Then
                        ' Only the first ACC and CUST elements are read. The label text "ACC -
                        ' CUST" is later split at "-" by VELDATIXIncude to recover the account.
                        acc = KObjXml.GetElementsByTagName("ACC").Item(0).InnerText
                        cust = KObjXml.GetElementsByTagName("CUST").Item(0).InnerText
                        WriteAClog("GetVELDATIXPrices - 4")
                        lblCustAccount.Text = acc & " - " & cust
                        lblCustAccount.Visible = True

                        Dim PartsList As XmlNodeList = KObjXml.GetElementsByTagName("PART")
                        For i As Integer = 0 To PartsList.Count - 1
                            NewRow = frmMain.ACDATASET.Tables("AutoPartParts").NewRow()
                            WriteAClog("GetVELDATIXPrices - 5")
                            ' The part number is taken from piece 1 of the "|"-separated PART
                            ' text, cut again at "(" and trimmed. This removes a bracketed suffix
                            ' like the one in the request.
                            NewRow.Item("Part Number") = Trim(field(field(PartsList.Item(i).InnerText, "|", 1), "(", 1))
                            ' The brand comes from the selected cross-reference row, not from the
                            ' reply, so every result row shows the same supplier name.
                            NewRow.Item("Description") = flxGrid.Rows(flxGrid.Row)("Cross Reference Supplier Name")
                            WriteAClog("GetVELDATIXPrices - 6")
                            ' Qty starts at "1". VELDATIXIncude later sets it to "SOLD".
                            NewRow.Item("Qty") = "1"
                            ' These generic columns are renamed by AlterAPGridCols and copied by
                            ' name in VELDATIXIncude. A change to the field mapping must be made in
                            ' all three places.
                            NewRow.Item("Free") = field(PartsList.Item(i).InnerText, "|", 18)
                            NewRow.Item("Cust1") = field(PartsList.Item(i).InnerText, "|", 12)
                            NewRow.Item("Cust2") = field(PartsList.Item(i).InnerText, "|", 20)
                            NewRow.Item("Order Qty") = field(PartsList.Item(i).InnerText, "|", 11)
                            NewRow.Item("Min") = field(PartsList.Item(i).InnerText, "|", 14)
                            NewRow.Item("Max") = field(PartsList.Item(i).InnerText, "|", 16)
                            NewRow.Item("Product Information") = field(PartsList.Item(i).InnerText, "|", 15)
                            NewRow.Item("SaleStatus") = field(PartsList.Item(i).InnerText, "|", 13)
                            WriteAClog("GetVELDATIXPrices - 7")
                            frmMain.ACDATASET.Tables("AutoPartParts").Rows.Add(NewRow)
                            WriteAClog("GetVELDATIXPrices - 8")
                        Next

                        ' A reply with ENQRESP but no PART elements still gets one row, so the
                        ' grid is never empty after a successful call.
                        If PartsList.Count = 0 Then
                            WriteAClog("GetVELDATIXPrices - 9")
                            NewRow = frmMain.ACDATASET.Tables("AutoPartParts").NewRow()
                            NewRow.Item("Part Number") = "No Parts Found"
                            frmMain.ACDATASET.Tables("AutoPartParts").Rows.Add(NewRow)
                        End If
                    ElseIf rc = 112 Then
                        WriteAClog("GetVELDATIXPrices - 10")
                        NewRow = frmMain.ACDATASET.Tables("AutoPartParts").NewRow()
                        NewRow.Item("Part Number") = "No ADP session found - 112"
                        frmMain.ACDATASET.Tables("AutoPartParts").Rows.Add(NewRow)
                    Else
                        ' Reached when rc is 0 but the reply has no ENQRESP element.
                        WriteAClog("GetVELDATIXPrices - 11")
                        NewRow = frmMain.ACDATASET.Tables("AutoPartParts").NewRow()
                        NewRow.Item("Part Number") = "Nothing returned"
                        frmMain.ACDATASET.Tables("AutoPartParts").Rows.Add(NewRow)

                    End If
                    ' The parsed document is released here. The next call creates a new one.
                    KObjXml = Nothing

                Else
                    ' For a non-zero rc, only 112 and 107 produce a message row. Any other code
                    ' leaves the table empty.
                    Dim NewRow As DataRow
                    If rc = 112 Then
                        WriteAClog("GetVELDATIXPrices - 12")
                        NewRow = frmMain.ACDATASET.Tables("AutoPartParts").NewRow()
                        NewRow.Item("Part Number") = "No ADP session found - 112"
                        frmMain.ACDATASET.Tables("AutoPartParts").Rows.Add(NewRow)
                    End If
                    If rc = 107 Then
                        WriteAClog("GetVELDATIXPrices - 13")
                        NewRow = frmMain.ACDATASET.Tables("AutoPartParts").NewRow()
                        NewRow.Item("Part Number") = "Product not found"
                        frmMain.ACDATASET.Tables("AutoPartParts").Rows.Add(NewRow)
                    End If
                End If
                WriteAClog("GetVELDATIXPrices - 14")
                ' Rebinding replaces the grid's columns with the table's original names. This is
                ' why AlterAPGridCols must run after every bind.
                flxAutoPartDets.DataSource = frmMain.ACDATASET.Tables("AutoPartParts")
                AlterAPGridCols()
                If flxAutoPartDets.Rows.Count > 1 Then
                    ' Selects the first data row, so VELDATIXIncude has a target straight away.
                    flxAutoPartDets.Row = 1
                End If
                WriteAClog("GetVELDATIXPrices - 14")
                WriteAClog("GetVELDATIXPrices - End")
                Exit Sub
            Catch m As XmlException
                Dim NewRow As DataRow
                NewRow = frmMain.ACDATASET.Tables("AutoPartParts").NewRow()
                NewRow.Item("Part Number") = "Nothing returned"
                frmMain.ACDATASET.Tables("AutoPartParts").Rows.Add(NewRow)
                flxAutoPartDets.DataSource = frmMain.ACDATASET.Tables("AutoPartParts")
                AlterAPGridCols()
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Applies the display layout only when the first four characters of SYBEMEXCode are "FPST".
    ''' Otherwise the grid keeps the table's column names.
    ''' </summary>
    Private Sub AlterAPGridCols()
        Dim SybemexCodeStart As String = Strings.Left(SYBEMEXCode, 4)
        flxAutoPartDets.AutoResize = True
        ' If SYBEMEXCode is VELDATIX
        If SybemexCodeStart.ToUpper = "FPST" Then

            flxAutoPartDets.Cols("Part Number").Caption = "Part Nr"
            flxAutoPartDets.Cols("Description").Caption = "Brand"
            flxAutoPartDets.Cols("Free").Caption = "Description"
            flxAutoPartDets.Cols("Free").Width = 150
            flxAutoPartDets.Cols("Cust1").Caption = "Nett"
            flxAutoPartDets.Cols("Cust1").Width = 50
            flxAutoPartDets.Cols("Cust2").Caption = "GM%"
            flxAutoPartDets.Cols("Cust2").Width = 50
            flxAutoPartDets.Cols("Order Qty").Caption = "Surcharge"
            flxAutoPartDets.Cols("Min").Caption = "Brand Stock"
            flxAutoPartDets.Cols("Min").Width = 80
            flxAutoPartDets.Cols("Max").Caption = "Buddy Stock"
            flxAutoPartDets.Cols("Max").Width = 80
            flxAutoPartDets.Cols("Product Information").Caption = "Sheffield Stock"
            flxAutoPartDets.Cols("Qty").Width = 50

            ' Columns hidden by index depend on the column order in AutoPartParts. Adding or
            ' reordering table columns changes which ones are hidden.
            flxAutoPartDets.Cols(0).Visible = False
            flxAutoPartDets.Cols("SaleStatus").Visible = False
            flxAutoPartDets.Cols("Sort").Visible = False
            flxAutoPartDets.Cols(5).Visible = False 'Remove Due To Replacement costings make this field useless
            flxAutoPartDets.Cols(8).Visible = False 'Remove Due To Replacement costings make this field useless
            flxAutoPartDets.Cols(9).Visible = False 'Remove Due To Replacement costings make this field useless
            flxAutoPartDets.Cols(12).Visible = False
            flxAutoPartDets.ScrollBars = ScrollBars.Horizontal
        End If

    End Sub
    ''' <summary>
    ''' Copies the selected result into VELDATIXIncluded once. Row 0 is the header, and the row is
    ''' marked "SOLD" so it cannot be added twice.
    ''' </summary>
    Private Sub VELDATIXIncude()

        Dim r1 As DataRow
        Dim Row As Integer = flxAutoPartDets.Row
        If Row > 0 Then
            Dim selRow As Row = flxAutoPartDets.Rows(Row)
            If Not selRow Is Nothing Then
                ' Option Compare Text makes this comparison case-insensitive. Message rows such as
                ' "No Parts Found" are not given a Qty in GetVELDATIXPrices and fail this test.
                If Not IsDBNull(selRow("Qty")) AndAlso selRow("Qty") <> "SOLD" Then
                    r1 = VELDATIXIncluded.NewRow()
                    r1.Item("Part Nr") = selRow("Part Number")
                    r1.Item("Brand") = selRow("Description")
                    r1.Item("Qty") = selRow("Qty")
                    r1.Item("Description") = selRow("Free")
                    r1.Item("Nett") = selRow("Cust1")
                    r1.Item("GM%") = selRow("Cust2")
                    r1.Item("Surcharge") = (selRow("Order Qty"))
                    r1.Item("Branch Stock") = selRow("Min")
                    r1.Item("Buddy Stock") = selRow("Max")
                    r1.Item("Sheffield Stock") = selRow("Product Information")
                    r1.Item("Status") = selRow("SaleStatus")
                    ' OtherInfo joins the current vehicle fields with commas, then adds "~" and
                    ' the account. For a label of "ACC1 - CUST", the account is the trimmed first
                    ' piece, "ACC1".
                    r1.Item("OtherInfo") = CurVRM & "," & CurMake & "," & CurModel & "," & CurSMod & "," & CurEng & "," & CurYear & "~" & Trim(field(lblCustAccount.Text, "-", 1))
                    VELDATIXIncluded.Rows.Add(r1)
                    ' The mark is written through the bound grid row, so it lasts only until
                    ' GetVELDATIXPrices clears the table for the next lookup.
                    selRow.Item("Qty") = "SOLD"
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Widths are saved under a separate key for each radio-button view. If neither view is
    ''' checked, nothing is saved.
    ''' </summary>
    Private Sub flxGrid_AfterResizeColumn(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles flxGrid.AfterResizeColumn
        If rbBuyers.Checked = True Then
            SaveGridColumnWidth("Buyers", e.Col, flxGrid.Cols(e.Col).Width)
        ElseIf rbXRef.Checked = True Then
            SaveGridColumnWidth("Xref", e.Col, flxGrid.Cols(e.Col).Width)
        End If
    End Sub

    ''' <summary>
    ''' User settings are saved before Dispose releases the form.
    ''' </summary>
    Private Sub frmBuyersXref_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        SaveUserSettings()
        Dispose()
    End Sub

    ''' <summary>
    ''' Cancelling hides the panel and leaves Pwok False, so the protected action stays blocked.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPWCancel.Click
        Pwok = False
        pnlPword.Visible = False
    End Sub

    ''' <summary>
    ''' The input is trimmed and upper-cased before it is compared with ClientPW. On a mismatch the
    ''' panel stays open for another try.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPWOK.Click
        If Trim(txtPword.Text).ToUpper = ClientPW Then
            Pwok = True
            pnlPword.Visible = False
        Else
            MsgBox("Invalid password", MsgBoxStyle.Information, "Invalid")
        End If

    End Sub

    Private Sub txtPword_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPword.TextChanged

    End Sub

    ''' <summary>
    ''' Pressing Enter in the password box acts like clicking OK.
    ''' </summary>
    Private Sub txtPword_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPword.KeyDown
        If e.KeyCode = Keys.Return Then
            btnPWOK.PerformClick()
        End If
    End Sub
End Class
End Namespace
