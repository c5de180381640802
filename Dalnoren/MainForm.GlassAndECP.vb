' Drives the glass repair-time grid and loads reference tables from text files under Path.
' GrdGlass_PostEvent works in two stages keyed on lblGlass's caption. While it asks for a model
' derivative, the selected row's group code is sent to the XGGetGRP service, the returned
' '^'-delimited components fill GlCmpArr and lstGComp, and the grid is reshaped for components. In
' component mode, each call toggles the chosen row's Use flag and recomputes the total time in the
' last row. loadECPdata and LoadUserGroup read tab-, comma- and '^'-delimited files into XArrayDB
' tables and list boxes, and loadECPdata may call GetAPRDdl to refresh aprd.dl. Option Compare
' Text makes the string = and <> comparisons here case-insensitive.
Option Compare Text
Imports XArrayDBObject.XArrayDB
Imports System.IO
Imports System.Xml
Imports C1.Win.C1FlexGrid
Imports System.ComponentModel
Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region "Main Form events"
    ''' <summary>
    ''' MsgId is not read. GlassArr rows follow grid rows through GetRow: column 0 holds the
    ''' description, column 1 the model group code in model mode or the Use flag later, column 2 the
    ''' time and column 3 the labour value.
    ''' </summary>
    Private Sub GrdGlass_PostEvent(ByVal MsgId As Integer)
        Dim rtnXMLdoc As XmlDocument
        Dim rtnNodelist As XmlNodeList
        Dim J As Int32
        Try
            Dim Cptr As Integer = -1
            Dim TotTime As Decimal, i As Integer, ErrStr As String
            If lblGlass.Text = "Please select a model derivative" Then
                Cptr = -1
                ' An empty GlassC2 means no derivative is chosen yet, so the selected row must
                ' carry a group code in column 1. Otherwise the earlier choice is copied into
                ' GlassC1, and the selected row still supplies the group code below.
                If (Trim(GlassC2) = String.Empty) Then
                    If (GlassArr(GetRow(GrdGlass), 1) = String.Empty) Then
                        MsgBox("Please select a valid model derivative", MsgBoxStyle.Information, "Select model")
                        cmdGcancel_Click(Me.cmdGcancel, New System.EventArgs())
                        Exit Sub
                    End If
                    GlassC2 = GlassArr(GetRow(GrdGlass), 1)
                    frmGlass.Text = "Repair Times  -  Vehicle  :  " & GlassArr(GetRow(GrdGlass), 0)
                Else
                    GlassC1 = GlassC2
                End If
                lblMdlGrp.Text = GlassArr(GetRow(GrdGlass), 1) : GrdGlass.Visible = False
                Application.DoEvents()
                ' User name and group code are URL-escaped, while the password is passed through
                ' Enc.Encr instead.
                XmlUrl = MainUrl & "XGGetGRP?UserName=" & Uri.EscapeDataString(UserName) & "&Password=" & Enc.Encr(Password, False) & "&MGC=" & Uri.EscapeDataString(lblMdlGrp.Text)
                rtnXMLdoc = New XmlDocument
                ErrStr = String.Empty
                If GetRemoteXML(XmlUrl, rtnXMLdoc, ErrStr, 0) Then
                    ' ChildNodes(1) skips the document's first child node. J keeps its default of
                    ' 0, so the first element under it supplies the component nodes.
                    If (rtnXMLdoc.ChildNodes(1).ChildNodes.Count > 0) Then
                        rtnNodelist = rtnXMLdoc.ChildNodes(1).ChildNodes.Item(J).ChildNodes()
                        ' Gives one GlCmpArr row per node, with four columns taken from the first
                        ' four '^' fields, each passed through Capitalise. For example, "a^b^c^d"
                        ' fills columns 0 to 3.
                        GlCmpArr.ReDim(0, rtnNodelist.Count - 1, 0, 3)
                        For i = 0 To rtnNodelist.Count - 1
                            GlCmpArr(i, 0) = Capitalise(
                                                        field(rtnNodelist.Item(i).InnerText, "^", 1))
                            GlCmpArr(i, 1) = Capitalise(
                                                        field(rtnNodelist.Item(i).InnerText, "^", 2))
                            GlCmpArr(i, 2) = Capitalise(
                                                            field(rtnNodelist.Item(i).InnerText, "^", 3))
                            GlCmpArr(i, 3) = Capitalise(
                                                            field(rtnNodelist.Item(i).InnerText, "^", 4))
                            ' Each list entry pads the name with 100 spaces before "^" and the
                            ' code, so the code trails far behind the name and can be read back
                            ' after the "^". InList keeps duplicates out.
                            If Not InList(lstGComp, GlCmpArr(i, 0) & Space(100) & "^" & GlCmpArr(i, 1), False) Then _
                                lstGComp.Items.Add(GlCmpArr(i, 0) & Space(100) & "^" & GlCmpArr(i, 1))
                        Next
                    End If
                Else
                    ' On failure lstGComp is left as it was, but the grid is still switched to
                    ' component mode below.
                    VRMErr = "Parse error = " & ErrStr
                End If

                rtnNodelist = Nothing : rtnXMLdoc = Nothing : lblMdlGrp.Text = GlassArr(GetRow(GrdGlass), 1)
                lstGComp.Visible = True : Me.lstGCompS.Visible = True : lblGlass.Top = TwipIt(350)
                ' Changing this caption is what stops the model block from running on later calls.
                lblGlass.Text = "Please select valid components" : cmdRepNext.Visible = True
                With GrdGlass
                    .Top = TwipIt(5000) : .Left = TwipIt(100) : .Width = TwipIt(10000) : .Height = TwipIt(2500)
                    .Cols(0).Caption = "Model details" : .Cols(1).Caption = "Use"
                    .Cols(2).Caption = "Time" : .Cols(3).Caption = "Labour"
                    .Cols(4).Caption = "Add info 1"
                    .Cols(5).Caption = "Add info 2"
                    .Cols(0).Visible = True : .Cols(1).Visible = True : .Cols(2).Visible = True : .Cols(3).Visible = True
                    .Cols(4).Visible = True : .Cols(5).Visible = True
                    .Cols(0).Width = TwipIt(3500) : .Cols(1).Width = TwipIt(400)
                    .Cols(2).Width = TwipIt(800) : .Cols(3).Width = TwipIt(800)
                    .Cols(4).Width = TwipIt(1800) : .Cols(5).Width = TwipIt(1800)
                End With
                ' GlassArr is emptied and resized before the grid is redrawn, so no model rows
                ' remain on screen in component mode.
                GlassArr.Clear() : GlassArr.ReDim(0, GlassArr.UpperBound(1) + 2, 0, 8)
                UpdateTdbGrid(Me.GrdGlass, GlassArr) : GrdGlass.Refresh() : Me.GrdGlass.Visible = True
                Me.lstGComp.Focus()
            End If
            ' Nothing is toggled on a grid with only fixed rows, on a row with no time, or on the
            ' Total row.
            If (GrdGlass.Rows.Count = GrdGlass.Rows.Fixed) Then Exit Sub
            If GlassArr(GetRow(GrdGlass), 2) = String.Empty Then Exit Sub
            If (GlassArr(GetRow(GrdGlass), 0) = "Total") Then Exit Sub
            If Trim(GlassArr(GetRow(GrdGlass), 1)) = String.Empty Then
                ' A blank flag becomes "1", with labour taken from the text after "- " in cmbGLab.
                ' A set flag clears both columns.
                GlassArr(GetRow(GrdGlass), 1) = "1" : GlassArr(GetRow(GrdGlass), 3) = Trim(field(cmbGLab.Text, "- ", 2))
            Else
                GlassArr(GetRow(GrdGlass), 1) = String.Empty
                GlassArr(GetRow(GrdGlass), 3) = String.Empty
            End If
            ' Sums column 2 through Val for flagged rows and writes the result to the last row.
            ' For example, flagged times 1.5 and 0.75 give "2.25".
            TotTime = 0
            For Cptr = 0 To GlassArr.UpperBound(1)
                If (GlassArr(Cptr, 1) = "1") Then TotTime += Val(GlassArr(Cptr, 2))
            Next
            GlassArr(GlassArr.UpperBound(1), 2) = Format(TotTime, "0.00", False) : UpdateTdbGrid(Me.GrdGlass, GlassArr)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region
    Private Sub loadECPdata()
        Dim ecpstrm As StreamReader = Nothing
        Try
            Dim Cptr As Integer
            Dim strRw As String
            ' Reads the file in two passes: the first only counts lines so ECPArray can be sized
            ' once. The table gets lstCount+1 rows and 12 columns, and only columns 0 to 7 are
            ' filled, from the first eight tab fields. With 3 lines, rows 0 to 2 hold data and row
            ' 3 stays empty.
            If File.Exists(Path & "cep.txt") Then
                ECPArray = xArrayCOM.newXArrayDB()
                ECPArray.Clear()
                Dim lstCount As Integer = 0
                ecpstrm = OpenReader(Path & "cep.txt")
                While (ecpstrm.EndOfStream = False)
                    strRw = ecpstrm.ReadLine()
                    lstCount += 1
                End While
                CloseReader(ecpstrm, True)
                RemoveOther = 0
                ' The window title shows a wait notice during the second pass and is replaced by a
                ' fixed caption afterwards.
                Me.Text += Space(50) & "PLEASE WAIT...LOADING" : Application.DoEvents()
                ECPArray.ReDim(0, lstCount, 0, 11)
                Cptr = -1
                ecpstrm = OpenReader(Path & "cep.txt")
                Dim Cd As String, Dsc As String, F1 As String, F2 As String, F3 As String, F4 As String, F5 As String, F6 As String
                While (ecpstrm.EndOfStream = False)
                    strRw = ecpstrm.ReadLine()
                    Cptr += 1
                    Cd = field(strRw, vbTab, 1) : Dsc = field(strRw, vbTab, 2)
                    F1 = field(strRw, vbTab, 3) : F2 = field(strRw, vbTab, 4)
                    F3 = field(strRw, vbTab, 5) : F4 = field(strRw, vbTab, 6)
                    F5 = field(strRw, vbTab, 7) : F6 = field(strRw, vbTab, 8)
                    ECPArray(Cptr, 0) = Cd : ECPArray(Cptr, 1) = Dsc
                    ECPArray(Cptr, 2) = F1 : ECPArray(Cptr, 3) = F2
                    ECPArray(Cptr, 4) = F3 : ECPArray(Cptr, 5) = F4
                    ECPArray(Cptr, 6) = F5 : ECPArray(Cptr, 7) = F6
                End While
                CloseReader(ecpstrm, True) : Me.Text = "EPS - Ver 7.0"
            End If
            If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL" Or SYBEMEXCode = "ECPLPL") Then
                If File.Exists(Path & "ecpc.csv") Then
                    ECPSC = xArrayCOM.newXArrayDB()
                    ECPSC.Clear()
                    ' Starts with 801 rows. A longer file grows the table one row per extra line,
                    ' and a shorter one leaves the remaining rows unfilled.
                    ECPSC.ReDim(0, 800, 0, 1)
                    Cptr = -1 : ecpstrm = OpenReader(Path & "ecpc.csv")
                    While (ecpstrm.EndOfStream = False)
                        strRw = ecpstrm.ReadLine() : Cptr += 1
                        If (Cptr > ECPSC.UpperBound(1)) Then ECPSC.ReDim(0, Cptr, 0, 1)
                        ECPSC(Cptr, 0) = field(strRw, ",", 1) : ECPSC(Cptr, 1) = field(strRw, ",", 2)
                    End While : CloseReader(ecpstrm, True)
                End If
            End If
            If (SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPL") Then
                If (Not File.Exists(Path & "aprd.dl")) Then
                    GetAPRDdl()
                Else
                    ' Only the day part of the file's modified time is compared with today, so
                    ' aprd.dl is fetched again when it is missing or was written on another day.
                    If (Format(FileDateTime(Path & "aprd.dl"), "dd/MM/yyyy", False) <> Format(Now, "dd/MM/yyyy", False)) Then
                        GetAPRDdl()
                    End If
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            ' If a read throws, ecpstrm may still be open, so CloseReader runs here whatever the
            ' outcome.
            CloseReader(ecpstrm, False)
        End Try
    End Sub
    Private Sub LoadUserGroup()
        Dim GrpStream As StreamReader = Nothing
        Try
            Dim strRw As String
            NewGrp = xArrayCOM.newXArrayDB()
            ' Row 0 starts blank and each kept line is appended after it, so a fully read file
            ' with n non-blank lines yields n+1 rows.
            NewGrp.Clear() : NewGrp.ReDim(0, 0, 0, 1)
            If (File.Exists(Path & "psgrp.txt")) Then
                Dim Cptr As Integer
                GrpStream = OpenReader(Path & "psgrp.txt")
                While (GrpStream.EndOfStream = False)
                    strRw = GrpStream.ReadLine()
                    If (Trim(strRw) <> System.String.Empty) Then
                        ' A line such as "Body^x" adds "Body" to lstPrgGrp once and stores the row
                        ' ("Body^x", "Body").
                        If (Not InList(lstPrgGrp, field(strRw, "^", 1), False)) Then _
                        lstPrgGrp.Items.Add(field(strRw, "^", 1))
                        Cptr = NewGrp.UpperBound(1) + 1 : NewGrp.ReDim(0, Cptr, 0, 1)
                        NewGrp(Cptr, 0) = strRw : NewGrp(Cptr, 1) = field(strRw, "^", 1)
                    End If
                End While
                ' Sorts all rows, including the blank row 0, ascending as strings on column 0,
                ' which holds the whole line.
                CloseReader(GrpStream, True) : NewGrp.QuickSort(NewGrp.LowerBound(1),
                    NewGrp.UpperBound(1), 0, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseReader(GrpStream, False)
        End Try
    End Sub
End Class
End Namespace
