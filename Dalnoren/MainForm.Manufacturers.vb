' Supports MainForm's manufacturer and parts screens: stepping through lstMulti, laying filter
' combos over the tdbParts header, and filling the make lists from a vehicle index XML.
' MultiListShowItem moves the list selection, looks up the info text for the sub-group, clears the
' filters, then calls DisplayDets and RefreshGrid in that order. PopMFGNew keeps vni.dl (a version
' line and an encrypted exclusion list) in step with VehVer, loads the chosen index file and adds
' each new make unless the exclusion list contains it. Option Compare Text makes every "=" and
' "<>" string test here case-insensitive. Exceptions go to E7000 with the module and method name
' and are not rethrown.
Option Compare Text
Option Explicit On

Imports Microsoft.Win32
Imports System.IO
Imports System.Data.Odbc
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Data.SqlClient
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Schema
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the trimmed lengths are compared, never the characters: " AB12 " and "XY34" both trim
    ''' to length 4 and give True, while "AB1" and "AB12" give False. Trim of Nothing yields an
    ''' empty string, so two Nothing values also match. On an exception the result stays False.
    ''' </summary>
    Private Function CheckExactEngcodeMatch(ByVal SuppData As String, ByVal EngData As String) As Boolean
        '
        Dim bRes As Boolean = False
        '
        Try
            '
            If Len(Trim(SuppData)) = Len(Trim(EngData)) Then
                '
                bRes = True
                '
            End If
            '
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
        '
        Return (bRes)
        '
    End Function

    Private Sub MultiListShowItem(ByVal Nxt As Boolean)
        '
        Try
            '
            If lstMulti.Items.Count = 0 Then
                '
                If tdbParts.Enabled = False Then
                    tdbParts.Enabled = True
                End If
                ' The grid is enabled first because a disabled control cannot take focus. Every
                ' early exit below likewise hands focus back to tdbParts without changing the
                ' selection.
                tdbParts.Focus()
                Exit Sub
                '
            End If
            '
            If Nxt Then
                '
                If (lstMulti.SelectedIndex + 1) < lstMulti.Items.Count Then
                    ' Forward step: with 3 items and index 2, 2+1 is not below 3, so the selection
                    ' stays on the last item and focus returns to the grid.
                    lstMulti.SelectedIndex = lstMulti.SelectedIndex + 1
                Else
                    If tdbParts.Enabled = False Then
                        tdbParts.Enabled = True
                    End If
                    tdbParts.Focus()
                    Exit Sub
                End If
            Else
                '
                If (lstMulti.SelectedIndex - 1) < lstMulti.Items.Count Then
                    '
                    If lstMulti.SelectedIndex > 0 Then
                        ' Backward step only moves while the index is above 0. At index 0, or with
                        ' no selection (-1), focus returns to the grid instead.
                        lstMulti.SelectedIndex = lstMulti.SelectedIndex - 1
                    Else
                        If tdbParts.Enabled = False Then
                            tdbParts.Enabled = True
                        End If
                        tdbParts.Focus()
                        Exit Sub
                    End If
                    '
                Else
                    If tdbParts.Enabled = False Then
                        tdbParts.Enabled = True
                    End If
                    tdbParts.Focus()
                    Exit Sub
                End If

                '
            End If
            '
            If lstMulti.SelectedIndex = -1 Then
                ' A forward step from no selection (-1) already lands on 0. This keeps the index
                ' valid before the details are built.
                lstMulti.SelectedIndex = 0
            End If
            '
            cmdDisplay.Enabled = False
            '
            Dim I As Integer
            Dim sTerm As String = String.Empty
            I = PrsGAr.Find(0, 2, Trim(field(cmbSubGrp.Text, "^", 1)), XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_DEFAULT)
            If I >= 0 Then sTerm = CStr(PrsGAr(I, 3))
            lblInfo.Text = sTerm
            '
            For I = 0 To 5
                ' Each filter combo is reset to the single "(All)" entry, so no values from the
                ' previously shown item remain.
                cmbFilter(I).Items.Clear()
                cmbFilter(I).Items.Add("(All)")
            Next I
            '
            If RunLarge Then
                '
                For I = 6 To 12
                    cmbFilter(I).Items.Clear()
                    cmbFilter(I).Items.Add("(All)")
                Next I
                '
            End If
            '
            'display parts in a transcribed format
            DisplayDets()
            ' RefreshGrid runs after DisplayDets because it reads tdbParts' current header height
            ' and column widths to place the combos.
            RefreshGrid()
            '
            cmdDisplay.Enabled = True
            ' Row 1 is the first row below the header row 0 that RefreshGrid measures.
            If tdbParts.Rows.Count >= 1 Then SetRow(tdbParts, 1, False, False)
            If tdbParts.Enabled = False Then
                tdbParts.Enabled = True
            End If
            tdbParts.Focus()
            '
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
        '
    End Sub

    '
    Private Sub RefreshGrid()
        '
        Try
            '
            If Strings.Left(SYBEMEXCode, 5) = "DORRADEX" And RunPrileriaOwnData Then
                '
                Exit Sub
                '
            End If
            '
            If cmbFilter0.Visible Then
                '
                Exit Sub
                '
            End If
            '
            If ApartLink Then
                ' Each combo's top is the grid top plus the header row height plus 1, so the
                ' combos line up just under the header row.
                For I As Integer = 0 To 5
                    '
                    cmbFilter(I).Top = tdbParts.Top + tdbParts.Rows(0).HeightDisplay + 1
                Next I
            Else
                For I As Integer = 0 To 7
                    '
                    cmbFilter(I).Top = tdbParts.Top + tdbParts.Rows(0).HeightDisplay + 1
                Next I
            End If
            ' Each combo is one pixel wider than its column and starts one pixel left of the
            ' previous combo's right edge. Neighbouring combos therefore overlap by a pixel and
            ' keep the grid's column boundaries.
            cmbFilter0.Left = tdbParts.Left + 1
            cmbFilter0.Width = tdbParts.Cols(0).Width + 1
            '
            cmbFilter1.Width = tdbParts.Cols(1).Width + 1
            cmbFilter1.Left = cmbFilter0.Left + cmbFilter0.Width - 1
            '
            cmbFilter2.Width = tdbParts.Cols(2).Width + 1
            cmbFilter2.Left = cmbFilter1.Left + cmbFilter1.Width - 1
            '
            cmbFilter3.Width = tdbParts.Cols(3).Width + 1
            cmbFilter3.Left = cmbFilter2.Left + cmbFilter2.Width - 1
            '
            cmbFilter4.Width = tdbParts.Cols(6).Width + 1
            ' cmbFilter4 follows column 6, not 4, and is pushed 39 pixels past cmbFilter3.
            ' cmdRefresh and cmdDummy are placed in that gap further down.
            cmbFilter4.Left = cmbFilter3.Left + cmbFilter3.Width + 39
            '
            cmbFilter5.Width = tdbParts.Cols(7).Width + 1
            cmbFilter5.Left = cmbFilter4.Left + cmbFilter4.Width - 1
            '
            If RunLarge Then
                '
                For I As Integer = 6 To 12
                    cmbFilter(I).Top = tdbParts.Top + tdbParts.Rows(0).HeightDisplay + 1
                    ' Combos 6 to 12 map to grid columns 8 to 14 (I + 2). For example, cmbFilter6
                    ' takes column 8's width and starts at cmbFilter5's right edge.
                    cmbFilter(I).Width = tdbParts.Cols(I + 2).Width + 1
                    cmbFilter(I).Left = cmbFilter(I - 1).Left + cmbFilter(I - 1).Width - 1
                Next I
                '
                If XX >= 1152 Then
                    '
                    cmbFilter14.Visible = True
                    cmbFilter14.BringToFront()
                    ' When XX is at least 1152, two more combos cover columns 47 and 48 and are
                    ' chained after cmbFilter12, skipping the columns between.
                    cmbFilter14.Width = tdbParts.Cols(0 + 2 + 45).Width + 1
                    cmbFilter14.Left = cmbFilter12.Left + cmbFilter12.Width - 1
                    cmbFilter14.Top = tdbParts.Top + tdbParts.Rows(0).HeightDisplay + 1
                    '
                    cmbFilter15.Visible = True
                    cmbFilter15.BringToFront()
                    cmbFilter15.Width = tdbParts.Cols(0 + 2 + 46).Width + 1
                    cmbFilter15.Left = cmbFilter14.Left + cmbFilter14.Width - 1
                    cmbFilter15.Top = tdbParts.Top + tdbParts.Rows(0).HeightDisplay + 1
                    '
                End If
                '
            End If
            '
            Filterrun = True
            ' Filterrun is True only while the combos are being made visible and is set back to
            ' False right after.
            For I As Integer = 0 To 5
                '
                cmbFilter(I).Visible = True
            Next
            If RunLarge Then
                '
                cmbFilter6.Visible = True
                cmbFilter7.Visible = True
                cmbFilter8.Visible = True
                cmbFilter9.Visible = True
                cmbFilter10.Visible = True
                cmbFilter11.Visible = True
                cmbFilter12.Visible = True
                '
                tdbParts.Cols(8).Visible = True
                tdbParts.Cols(9).Visible = True
                tdbParts.Cols(10).Visible = True
                tdbParts.Cols(11).Visible = True
                tdbParts.Cols(12).Visible = True
                tdbParts.Cols(13).Visible = True
                tdbParts.Cols(14).Visible = True
                '
            End If
            Filterrun = False
            cmdRefresh.Visible = True
            ' cmdRefresh starts at cmbFilter3's right edge and cmdDummy sits just after it with
            ' the same width, so both fall in the gap before cmbFilter4.
            cmdRefresh.Top = tdbParts.Top + 3
            '
            cmdRefresh.Left = cmbFilter3.Left + cmbFilter3.Width - 1
            '
            cmdDummy.Visible = True
            cmdDummy.Width = cmdRefresh.Width
            cmdDummy.Top = cmdRefresh.Top
            cmdDummy.Left = cmdRefresh.Left + cmdRefresh.Width - 1
            '
            cmdSearch.Visible = True
            cmdSearch.Top = cmdRefresh.Top - 1
            cmdSearch.Left = 235
            ' Each BringToFront puts a control above all earlier ones. The final order, front to
            ' back, is cmbFilter4, cmbFilter3, cmdRefresh, cmdDummy, cmdSearch, so the combos win
            ' wherever they overlap the buttons.
            cmdSearch.BringToFront()
            cmdDummy.BringToFront()
            cmdRefresh.BringToFront()
            cmbFilter3.BringToFront()
            cmbFilter4.BringToFront()
            '
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
        '
    End Sub

    '
    Private Sub PopMFGNew()
        '
        Dim RdText As StreamReader = Nothing
        Dim wr As StreamWriter = Nothing

        ' The Finally block below closes both the reader and the writer on every exit path,
        ' including exceptions.
        Try
            '
            Dim ACVer As String = String.Empty
            Dim ACBase As String = String.Empty
            '
            lstSelMake.Items.Clear()
            ACBase = String.Empty
            '
            'check current version number
            If File.Exists(Path & "vni.dl") Then
                ' vni.dl holds two lines: the stored index version, then the encrypted exclusion
                ' list, which Decr turns into plain text in ACBase.
                RdText = OpenReader(Path & "vni.dl")
                ACVer = RdText.ReadLine
                ACBase = RdText.ReadLine
                CloseReader(RdText, True)
                '

                ACBase = Decr(ACBase, True)



            End If
            '
            If NetDown = False Then
                ' A download happens only when the network is up and the stored version differs
                ' from VehVer. A missing vni.dl leaves ACVer empty, which also triggers one.
                If ACVer <> VehVer Then
                    'we require a new download
                    '
                    Dim Errmess As String = String.Empty
                    '
                    XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=8"
                    '
                    VObjXml = New XmlDocument
                    If GetRemoteXML(XmlUrl, VObjXml, Errmess, 0) Then
                        '
                        If VObjXml.ChildNodes(1).ChildNodes.Count > 0 Then
                            ' The version and exclusion list come from the first "vnv" and "vni"
                            ' elements, read only when the response's second child node has
                            ' children. Otherwise ACVer and ACBase keep their earlier values.
                            ACVer = VObjXml.GetElementsByTagName("vnv").Item(0).InnerText
                            ACBase = VObjXml.GetElementsByTagName("vni").Item(0).InnerText
                        End If
                        '
                    Else
                        VRMErr = "Parse error = " & Errmess
                    End If
                    '
                    VObjXml = Nothing
                    '
                    ACBase = Encr(ACBase, True)
                    ' The list is encrypted, written back with the version, and decrypted again,
                    ' so ACBase is plain text for the make checks below.
                    wr = OpenWriter(Path & "vni.dl", False)
                    wr.WriteLine(ACVer)
                    wr.WriteLine(ACBase)
                    CloseWriter(wr, True)
                    ACBase = Decr(ACBase, True)
                    'now dont ask for makes that are already marked in vni.dl
                End If

            End If
            '
            Dim Tmpc As String = String.Empty
            Dim Ind As Integer = -1
            Dim MdFound As Boolean = False
            '
            cmbMake.Items.Clear()
            '
            If Not File.Exists(Path & "actmpvn.xml") Then
                'downloads latest modelcomb
                DownlMMI(True)
                '
            End If
            If Strings.Left(SYBEMEXCode, 5) = "DORRADEX" And RunPrileriaOwnData Then
                If Not File.Exists(Path & "actmpvnua.xml") Then
                    DownlMMI(True)
                End If
            End If
            Try
                VObjXml = New XmlDocument
                ' The index file is chosen by USECVDATA first, then by SYBEMEXCode and
                ' RunPrileriaOwnData.
                If USECVDATA Then
                    VObjXml.Load(Path & "actmpvncv.xml")
                Else
                    If Strings.Left(SYBEMEXCode, 5) = "DORRADEX" Then
                        If RunPrileriaOwnData Then
                            VObjXml.Load(Path & "actmpvnUA.xml")
                        Else
                            VObjXml.Load(Path & "actmpvn.xml")
                        End If
                    Else
                        VObjXml.Load(Path & "actmpvn.xml")
                    End If
                End If
            Catch ex As Exception
                'encounters a parsing error
                VRMErr = "Parse error = " & ex.Message
                ' On a parse error, DecrXml runs if the encrypted file exists, and the index is
                ' then loaded from "ACm". An error in that load is caught by the outer handler.
                VObjXml = Nothing
                'now is that due to bad decryption ?
                If USECVDATA Then
                    If File.Exists(Path & "ACtmpvncv.xml") Then
                        DecrXml()
                    End If
                Else
                    If File.Exists(Path & "ACtmpvn.xml") Then
                        DecrXml()
                    End If
                End If
                '
                VObjXml = New XmlDocument
                VObjXml.Load(Path & "ACm")
            End Try
            '
            If VObjXml.GetElementsByTagName("ACData").Count > 0 Then
                ' Makes come from the first attribute of each "b" element, and entries for one
                ' make must be consecutive to count once. For "FORD","FORD","VOLVO" with ACBase
                ' containing "VOLVO", cmbMake and lstSelMake get only FORD, while VehMdAr gets
                ' FORD at row 0 and VOLVO at row 1.
                Mf = VObjXml.GetElementsByTagName("b")
                '
                For I As Integer = 0 To Mf.Count - 1
                    MdFound = True
                    If Trim(Tmpc) = String.Empty Then
                        Tmpc = Mf(I).Attributes(0).InnerText
                        '
                        If InStr(UCase(ACBase), UCase(Mf(I).Attributes(0).InnerText)) = 0 Then
                            cmbMake.Items.Add(Mf(I).Attributes(0).InnerText)
                            lstSelMake.Items.Add(Mf(I).Attributes(0).InnerText)
                        End If
                        Ind += 1
                        '
                        VehMdAr.ReDim(0, Ind, 0, 1)
                        VehMdAr(Ind, 0) = Mf(I).Attributes(0).InnerText
                    End If
                    If Mf(I).Attributes(0).InnerText <> Trim(Tmpc) Then
                        Tmpc = Mf(I).Attributes(0).InnerText
                        '
                        If InStr(UCase(ACBase), UCase(Mf(I).Attributes(0).InnerText)) = 0 Then
                            cmbMake.Items.Add(Mf(I).Attributes(0).InnerText)
                            lstSelMake.Items.Add(Mf(I).Attributes(0).InnerText)
                        End If
                        Ind += 1
                        '
                        VehMdAr.ReDim(0, Ind, 0, 1)
                        VehMdAr(Ind, 0) = Mf(I).Attributes(0).InnerText
                    End If
                Next
            End If
            '
            If Not NetDown Then
                ' MdFound stays False when there is no ACData element or no "b" element. Then
                ' dlmmi is deleted, the index is downloaded again, and the user is asked to
                ' restart.
                If Not MdFound Then
                    'vehicle file is corrupted - delete it and download latest
                    Try
                        File.Delete(Path & "dlmmi")
                    Catch ex As Exception
                    End Try
                    DownlMMI(True)
                    '
                    'append this message again
                    If SYBEMEXCode = "EPS" Then
                        ' The message names the product by SYBEMEXCode, and the End statement that
                        ' follows stops the whole application.
                        MsgBox("Vehicle Index now downloaded.  Please re-start EPS.   ", MsgBoxStyle.Information, "Vehicle Index")
                    Else
                        MsgBox("Vehicle Index now downloaded.  Please re-start Autocat Plus.   ", MsgBoxStyle.Information, "Vehicle Index")
                    End If
                    End
                End If
            End If
            '
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            ' These calls pass False, whereas the normal path closes with True.
            CloseReader(RdText, False)
            CloseWriter(wr, False)
        End Try
        '
    End Sub

End Class
End Namespace
