' Event handlers for the main form's product-group list, the vehicle make and engine selection
' lists and the form closing, plus a placeholder-image download and a fixed SOAP sales-tax
' request. Choosing a product group fills lstSubGrp through FillSubGroups, and double-clicking a
' subgroup or product code level adds it to lstMulti. Choosing a make clears the model, engine and
' year state and calls GetModel; choosing an engine sets up the year lists. SYBEMEXCode picks the
' behaviour and styling throughout, and Tab_On/Tab_Off colour whichever list has focus. Option
' Compare Text makes every = and <> string test here case-insensitive, so "consumables" matches
' "Consumables".
Option Compare Text

Imports System.Data.SqlClient
Imports System.Environment
Imports System.IO
Imports System.Collections.Generic
Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fetches awaiting_image.jpg into the folder in Globals.Path. A failed download goes to E7000
    ''' and is not rethrown, so the caller carries on.
    ''' </summary>
    Private Sub ECPAWimg()
        Try

            Globals.DownloadFile("https://downloads.catalogue-host.example/download/awaiting_image.jpg", Globals.Path & "awaiting_image.jpg", False)

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a fixed SOAP request with a sales total of 100, posts it to a local endpoint through
    ''' Globals.PostWS, and reads the SalesTax element of the reply as a Double.
    ''' </summary>
    Private Sub Main()
        Try
            '***************************************************************************
            '*                                                                         *
            '*                  = S O A P   R E Q U E S T =                            *
            '*                                                                         *
            '***************************************************************************
            Dim cPostRet As String = String.Empty
            Dim oDom As New Xml.XmlDocument
            Dim cPath As String

            '-- need to create post
            Dim cPost As String =
                    "<soap:envelope xmlns:soap=""urn:schemas-xmlsoap-org:soap.v1"">" &
                    "<soap:header></soap:header>" & "<soap:body>" &
                    "<m:getsalestax xmlns:m=""urn:http://soap.dealer-host.example/ECP807PREDEV/SYBEMEXCat?wsdl"">" &
                    "<salestotal>100</salestotal>" &
                    "</m:getsalestax>" &
                    "</soap:body>" &
                    "</soap:envelope>"
            '-- need to pass headers in array form
            Dim cHeaders(3, 1) As String
            ' Each row is one header: column 0 holds the name and column 1 the value, which gives
            ' a four-row by two-column array.
            cHeaders(0, 0) = "Host"
            cHeaders(0, 1) = "localhost"
            cHeaders(1, 0) = "Content-Type"
            cHeaders(1, 1) = "text/xml"
            cHeaders(2, 0) = "Content-Length"
            ' Content-Length is the character count of cPost, stored as text because the array
            ' holds strings.
            cHeaders(2, 1) = Len(cPost)
            cHeaders(3, 0) = "SOAPMethodName"
            cHeaders(3, 1) = "urn:myserver/soap:TaxCalculator#GetSalesTax"
            ' cPostRet is read afterwards as the reply body. LoadXml throws if the reply is not
            ' well-formed XML, and the Catch handles that.
            Globals.PostWS(cPost, cHeaders, "http://localhost/soap.asp", "POST", cPostRet, Nothing, Nothing)
            Dim cXmlReturnString As String = cPostRet
            oDom.LoadXml(cXmlReturnString)

            '--look for salestax properties
            cPath = "*[local-name()='Envelope']/*[local-name()='Body']/*[local-name()='GetSalesTaxResponse']/*[local-name()='SalesTax']"
            ' The path uses local-name(), so elements match whatever namespace prefix the reply
            ' uses. If no SalesTax node exists, SelectSingleNode returns Nothing and reading
            ' InnerText throws into the Catch.
            Dim nSalesTax = CType(oDom.SelectSingleNode(cPath).InnerText, Double)

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' The prompt wording depends on SYBEMEXCode: exactly "EPS", any code starting with "UPART"
    ''' (which covers both UPART and UPARTE), or any other code.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Dim nAns As Integer
            If SYBEMEXCode = "EPS" Then
                nAns = MsgBox("Are you sure you want to quit EPS?    ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Quit")
            Else
                If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                    nAns = MsgBox("Are you sure you want to quit Unicat?    ", MsgBoxStyle.YesNo +
                                      MsgBoxStyle.Question, "Quit")
                Else
                    nAns = MsgBox("Are you sure you want to quit Autocat Plus?    ", MsgBoxStyle.YesNo +
                                      MsgBoxStyle.Question, "Quit")
                End If

            End If

            ' No cancels the close and sets QAns to False. Yes sets QAns to True, empties PrsGAr,
            ' VehMdAr, TmpGrd, ResGrd and PrtGrd, then calls the quit button's handler directly
            ' with a Nothing event argument.
            If nAns = vbNo Then
                e.Cancel = True
                QAns = False
            Else
                QAns = True
                PrsGAr.Clear()
                VehMdAr.Clear()
                TmpGrd.Clear()
                ResGrd.Clear()
                PrtGrd.Clear()
                Call cmdQuit_Click(cmdQuit, Nothing)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Focus moves to the supplier list only while that list is enabled.
    ''' </summary>
    Private Sub Image9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Image9.Click
        Try
            If lstSupplier.Enabled Then
                lstSupplier.Focus()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the unfocused styling, then rebuilds the subgroup list unless the user has already
    ''' picked a subgroup from it.
    ''' </summary>
    Private Sub lstPrgGrp_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles lstPrgGrp.Leave
        Try
            Dim ctlObj As Control

            ' An empty group has nothing to rebuild, so only the colours and the font weight are
            ' reset.
            If lstPrgGrp.Text.Trim = "" Then
                lstPrgGrp.BackColor = Tab_Off

                If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                    lstPrgGrp.ForeColor = Color.FromArgb(0, 51, 102)
                    ctlObj = lstPrgGrp
                    SetFontBold(ctlObj, False)
                End If

                Exit Sub
            End If

            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstPrgGrp.ForeColor = Color.FromArgb(0, 51, 102)
                ctlObj = lstPrgGrp
                SetFontBold(ctlObj, False)
            End If

            ' lstSubGrp.Tag holds the subgroup text saved after the last fill. If the fill left
            ' Tag as "" and the user then picked "Pads", Text differs from Tag, so the list is
            ' kept and, for UPART/UPARTE, the text turns black instead of the blue set above.
            If lstSubGrp.Text <> "" And lstSubGrp.Text <> lstSubGrp.Tag Then
                lstPrgGrp.BackColor = Tab_Off
                If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                    lstPrgGrp.ForeColor = Color.Black
                End If

                Exit Sub
            End If

            Dim cHld As String = ""

            lstSubGrp.Items.Clear()

            ' Same scan as on selection.
            FillSubGroups()

            lstPrgGrp.BackColor = Tab_Off
            ' Saving the current subgroup text as the Tag gives the comparison above its baseline
            ' for the next Leave.
            lstSubGrp.Tag = lstSubGrp.Text()
        Catch ex As Exception
            ' APLL and APLLT pass True as E7000's last argument; every other code passes False.
            If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLLT" Then
                E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", True)
            Else
                E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmCons for consumables groups; for any other group it rebuilds the subgroup list
    ''' while lstMulti is held disabled.
    ''' </summary>
    Private Sub lstPrgGrp_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstPrgGrp.SelectedIndexChanged

        Try
            ' Created is False while the form is still being built, so selection changes raised
            ' during setup are ignored.
            If Not Created Then Exit Sub

            ' Consumables opens frmCons instead of listing subgroups when the code starts with
            ' APLL, when UseArnC is set, or when localcons.txt exists in Path. For GTBL the
            ' trigger text is "Accesories & Consumables", spelled exactly as written here.
            If Strings.Left(SYBEMEXCode, 4) = "APLL" And lstPrgGrp.Text = "Consumables" Then
                Dim rFrm As New frmCons
                rFrm.Show()
                Exit Sub
            End If

            If UseArnC And lstPrgGrp.Text = "Consumables" Then
                Dim rFrm As New frmCons
                rFrm.Show()
                Exit Sub
            End If

            'Group Table
            If SYBEMEXCode = "GTBL" And lstPrgGrp.Text = "Accesories & Consumables" Then
                Dim rFrm As New frmCons
                rFrm.Show()
                Exit Sub
            End If

            ' SelectedIndex is checked first because Items.Item(-1) would throw when nothing is
            ' selected.
            If File.Exists(Path & "localcons.txt") Then
                If lstPrgGrp.SelectedIndex <> -1 AndAlso
                       lstPrgGrp.Items.Item(lstPrgGrp.SelectedIndex) = "Consumables" Then
                    Dim rFrm As New frmCons
                    rFrm.Show()
                    Exit Sub
                End If
            End If


            ' lstMulti stays disabled during the rebuild, and every later exit, including the
            ' Catch, enables it again.
            lstMulti.Enabled = False
            lstPrgGrp.BackColor = Tab_On
            If lstPrgGrp.Text.Trim = "" Then
                lstPrgGrp.BackColor = Tab_Off
                lstMulti.Enabled = True
                Exit Sub
            End If


            Dim cHld As String = ""

            lstSubGrp.Items.Clear()

            ' For EPS, ECPL and ECPLPL the product code level list is emptied along with the
            ' subgroups.
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL" Then
                lstProdCodeLevel.Items.Clear()
            End If

            FillSubGroups()


            ' The Tag is saved before any automatic selection. With a single subgroup, Text then
            ' differs from Tag, so a later Leave keeps the list.
            lstSubGrp.Tag = lstSubGrp.Text()
            lstMulti.Enabled = True

            ' A lone subgroup is selected automatically, which raises lstSubGrp's
            ' SelectedIndexChanged as if the user had picked it.
            If lstSubGrp.Items.Count = 1 Then
                lstSubGrp.SelectedIndex = 0
            End If

        Catch ex As Exception
            lstMulti.Enabled = True
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' Fills lstSubGrp with the subgroups of the group picked in lstPrgGrp.
    ''' </summary>
    Private Sub FillSubGroups()
        ' The group name is searched with every "* " removed, so "* Brakes" looks for "Brakes".
        ' PrsGAr column 0 is searched first. Each hit adds its column 2, and the next search
        ' starts one row past the previous hit until Find returns -1.
        Dim bEnd As Boolean
        Dim I As Integer
        bEnd = False
        I = -1

        I = PrsGAr.Find(0, 0, Replace(lstPrgGrp.Text, "* ", String.Empty), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
        If I >= 0 Then
            lstSubGrp.Items.Add(PrsGAr(I, 2))
            Do Until bEnd = True
                I = I + 1
                If I > PrsGAr.UpperBound(1) Then
                    Exit Do
                Else
                    I = PrsGAr.Find(I, 0, Replace(lstPrgGrp.Text, "* ", String.Empty), XORDER.XORDER_ASCEND,
                                        XCOMP.XCOMP_EQ, XTYPE.XTYPE_DEFAULT)
                End If
                If I = -1 Then
                    bEnd = True
                Else
                    lstSubGrp.Items.Add(PrsGAr(I, 2))
                End If
            Loop
        Else
            I = NewGrp.Find(0, 1, Replace(lstPrgGrp.Text, "* ", ""), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ,
                                XTYPE.XTYPE_STRING)
            Do Until I < 0
                lstSubGrp.Items.Add(Field(NewGrp(I, 0), "^", 3))
                I = I + 1
                If I <= NewGrp.UpperBound(1) Then
                    I = NewGrp.Find(I, 1, Replace(lstPrgGrp.Text, "* ", ""), XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ,
                                        XTYPE.XTYPE_STRING)
                Else
                    I = -1
                End If
            Loop
        End If
    End Sub

    ''' <summary>
    ''' Focused lists take the Tab_On background; for UPART and UPARTE they also get white bold
    ''' text, which the Leave handlers undo.
    ''' </summary>
    Private Sub lstPrgGrp_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles lstPrgGrp.Enter
        Try
            lstPrgGrp.BackColor = Tab_On

            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstPrgGrp.ForeColor = Color.White
                Dim ctlObj As Control
                ctlObj = lstPrgGrp
                SetFontBold(ctlObj, True)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter (character 13) blanks the key and moves focus to the year combo.
    ''' </summary>
    Private Sub lstSel_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles lstSelEng.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = String.Empty
                cmbYear.Focus()
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the double-clicked entry to lstMulti; empty lists and blank selections are ignored.
    ''' </summary>
    Private Sub lstProdCodeLevel_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lstProdCodeLevel.MouseDoubleClick
        Try
            If SYBEMEXCode = "ECPL" Or SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                If lstProdCodeLevel.Items.Count = 0 Then
                    Exit Sub
                End If
                If lstProdCodeLevel.Text.Trim = "" Then
                    Exit Sub
                End If
                ' The InList check keeps lstMulti free of duplicate product code levels.
                If Not InList(lstMulti, lstProdCodeLevel.Text, False) Then
                    lstMulti.Items.Add(lstProdCodeLevel.Text)
                End If

                lstSubGrp.Focus()
            Else
                If lstSubGrp.Items.Count = 0 Then
                    Exit Sub
                End If
                If lstSubGrp.Text.Trim = "" Then
                    Exit Sub
                End If
                ' Each entry is the subgroup, 100 spaces, "^" and then the group, for example
                ' "Pads" followed by 100 spaces and "^Brakes". The same string is passed to
                ' InList, so a repeat pair is skipped.
                If Not InList(lstMulti, lstSubGrp.Text & Space(100) & "^" & lstPrgGrp.Text, False) Then
                    lstMulti.Items.Add(lstSubGrp.Text & Space(100) & "^" & lstPrgGrp.Text)
                End If

                lstSubGrp.Focus()
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstProdCodeLevel_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles lstProdCodeLevel.Enter
        Try
            lstProdCodeLevel.BackColor = Tab_On

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstProdCodeLevel_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles lstProdCodeLevel.Leave
        Try
            lstProdCodeLevel.BackColor = Tab_Off

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSelEng_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstSelEng.SelectedIndexChanged

        If Not Created Then Exit Sub
        Try
            lstSelYear.Items.Clear()

            cmbYear.Items.Clear()
            cmbYear.Text = String.Empty
            ' "(Unknown)" clears CurEng and the engine combo, then fills both year lists from the
            ' current year down to 1980. For a current year Y that gives Y, Y-1, …, 1980, which is
            ' Y-1979 entries.
            If lstSelEng.Text = "(Unknown)" Then
                lstSelYear.Items.Clear()
                CurEng = String.Empty
                cmbEng.SelectedIndex = -1

                Dim y As String
                Dim cFirstYear As String
                Dim Xy As Integer

                y = Format(Now(), "yyyy", False)
                cFirstYear = "1980"

                For Xy = 0 To (CType(Val(y) - Val(cFirstYear), String))
                    cmbYear.Items.Add(y - Xy)
                    lstSelYear.Items.Add(y - Xy)
                Next Xy
            Else
                ' Otherwise the selected engine is mirrored to cmbEng before GetYears runs, and
                ' CurEng is read back from cmbEng afterwards.
                If lstSelEng.SelectedIndex = -1 Then Exit Sub
                SetCombo(cmbEng, lstSelEng.Items(lstSelEng.SelectedIndex), False, False)
                Call GetYears()
                CurEng = cmbEng.Text
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub


    ''' <summary>
    ''' Hides frmSel and sets AskVehChange to False, so the next make change can prompt again.
    ''' </summary>
    Private Sub lstSelEng_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lstSelEng.MouseDoubleClick

        Try
            frmSel.Visible = False
            AskVehChange = False

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub

    Private Sub lstSelEng_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles lstSelEng.Enter
        Try
            lstSelEng.BackColor = Tab_On

            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstSelEng.ForeColor = Color.White
                Dim ctlObj As Control
                ctlObj = lstSelEng
                SetFontBold(ctlObj, True)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSelEng_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles lstSelEng.KeyPress
        Try
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = String.Empty
                cmbYear.Focus()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSelEng_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles lstSelEng.Leave

        Try
            lstSelEng.BackColor = Tab_Off

            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstSelEng.ForeColor = Color.Black
                Dim ctlObj As Control
                ctlObj = lstSelEng
                SetFontBold(ctlObj, False)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstSelMake_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles lstSelMake.Enter
        Try
            lstSelMake.BackColor = Tab_On

            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstSelMake.ForeColor = Color.White
                Dim ctlObj As Control
                ctlObj = lstSelMake
                SetFontBold(ctlObj, True)
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)

        End Try
    End Sub

    ''' <summary>
    ''' Letter keys build a two-character type-ahead in LstS, and Enter closes the selection panel.
    ''' </summary>
    Private Sub lstSelMake_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles lstSelMake.KeyPress

        Try
            ' Letter was pressed
            If Asc(e.KeyChar) >= Asc("A") And Asc(e.KeyChar) <= Asc("z") Then


                ' Increment user string
                If Len(LstS) >= 2 Then LstS = String.Empty

                ' Miss out Double Key press
                If LstS = e.KeyChar Then
                    ' The same letter pressed twice resets the buffer; with Option Compare Text,
                    ' "f" after "F" counts as the same letter.
                    LstS = String.Empty
                Else
                    LstS = LstS & e.KeyChar
                End If

                '' Jump to that point in the list
                If Len(LstS) >= 2 Then
                    ' Once two letters are held, for example "F" then "O" giving "FO", the make
                    ' list jumps by SetCombo and the key is blanked. The buffer is then cleared on
                    ' the next letter.
                    SetCombo(lstSelMake, LstS, True, False)
                    e.KeyChar = String.Empty
                End If

            End If

            ' Enter hides frmSel and sets AskVehChange to False, just as double-clicking an engine
            ' does.
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = String.Empty
                frmSel.Visible = False
                AskVehChange = False
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Resets every vehicle level below the make, then loads models for the newly chosen make.
    ''' </summary>
    Private Sub lstSelMake_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lstSelMake.SelectedIndexChanged
        If Not Created Then Exit Sub

        Dim bAnswer As Integer

        Try
            ' The prompt appears only for APLL-prefixed codes, with a VRM entered, a make
            ' different from cmbMake, and AskVehChange False. Setting AskVehChange to True
            ' suppresses further prompts until the selection panel is closed.
            If Strings.Left(SYBEMEXCode, 4) = "APLL" AndAlso cmbVrmLast.Text.Trim <> "" AndAlso lstSelMake.Text <> cmbMake.Text AndAlso AskVehChange = False Then
                AskVehChange = True
                bAnswer = MsgBox("Vehcile Manufacturer has changed, do you want to clear current VRM details?    ",
                                     MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Vehicle Changed")
            End If

            ' The model, sub-model, engine and year lists and the Cur values are cleared first, so
            ' nothing from the previous make survives.
            lstSelSmod.Items.Clear()
            lstSelEng.Items.Clear()
            lstSelYear.Items.Clear()
            CurModel = String.Empty
            CurSMod = String.Empty
            CurEng = String.Empty
            CurYear = String.Empty
            CurMake = String.Empty

            ' bAnswer stays 0 when no prompt was shown, so the VRM is cleared only on an explicit
            ' Yes.
            If bAnswer = vbYes Then
                cmbVrmLast.Text = String.Empty
            End If

            ' A deselection leaves everything cleared, CurMake included.
            If lstSelMake.SelectedIndex = -1 Then Exit Sub
            SetCombo(cmbMake, lstSelMake.Items(lstSelMake.SelectedIndex), False, False)

            ' CurMake is taken from cmbMake after SetCombo, so GetModel below runs with the new
            ' make already recorded.
            CurMake = cmbMake.Text

            Call GetModel()

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub

End Class
End Namespace
