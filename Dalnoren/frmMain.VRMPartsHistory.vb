' Keeps a history of looked-up VRMs and of the parts recorded against each, held in the VRMHistory
' and VRMPartsHistory tables of ACDATASET and in two encrypted files. ClearLastVRMNEW drops
' history rows that are 24 hours or more old, or whose timestamp is blank or unparseable, together
' with their parts rows; it then rewrites lvhV8.dl and lvV8.dl from the matching AllHist and VrmAr
' entries and rebinds the grid. GetVRMPartsHistory rebuilds the parts table from AllHist, keeping
' only VRMs that VRMHistory still holds. BindVRMHistoryGrid relates the two tables on VRM for
' flxLookHistory, whose SetupColumns event orders and hides columns. LoadParams reads command-line
' switches.
Option Compare Text

Imports System.Drawing.Printing
Imports System.IO
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Chart
Imports C1.Win.C1Input
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography


Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Private Sub ClearLastVRMNEW()
        Dim lnErrorDesc As Object, ErrLine As Integer
        Dim swclear As Object, clr As String
        Try
            ' InStr returns the position of the uppercased code inside the list, so any code found
            ' anywhere in that list, even as part of an entry, leaves the history untouched.
            If InStr("WAREH,OPRA,OPRB,OPRC,OPRD,OPRE,OPRF,OPRG", UCase(SYBEMEXCode)) <> 0 Then Exit Sub
            Dim clearvrm As String = String.Empty
            Dim ClearDT As DataTable, MatchArr As New List(Of String), RemoveArr As New List(Of String)
            Dim u As Integer = 0
            Dim AClearHist As New List(Of String), AClearVRM As New List(Of String)
            ' Works on a detached copy; the dataset's own table is swapped for it only after all
            ' rows are decided.
            ClearDT = New DataView(ACDATASET.Tables("VRMHistory")).ToTable
            For ErrLine = 0 To ClearDT.Rows.Count - 1
                If ClearDT.Rows(ErrLine).Item("DateTime") <> "" Then
                    Dim dtcheck As Date
                    If DateTime.TryParse(ClearDT.Rows(ErrLine).Item("DateTime"), dtcheck) Then
                        ' DateDiff counts hour boundaries crossed, so a lookup 10 hours old gives
                        ' 10 and is kept in MatchArr, while one 30 hours old has its parts deleted
                        ' and is marked for removal.
                        If CInt(DateDiff(DateInterval.Hour, dtcheck, Date.Now)) < 24 Then
                            MatchArr.Add(ClearDT.Rows(ErrLine).Item("VRM"))
                        Else
                            For Each dr As DataRow In ACDATASET.Tables("VRMPartsHistory").Select("VRM = '" & ClearDT.Rows(ErrLine).Item("VRM") & "'")
                                dr.Delete()
                            Next
                            ' Rows are only marked here and deleted after the loop, so removing
                            ' rows cannot shift the indexes this loop walks by ErrLine.
                            ClearDT.Rows(ErrLine).Item("Operator") = "V8REMOVE"
                            RemoveArr.Add(ClearDT.Rows(ErrLine).Item("VRM"))
                        End If
                    Else
                        ' A timestamp that cannot be parsed is treated like an expired one.
                        For Each dr As DataRow In ACDATASET.Tables("VRMPartsHistory").Select("VRM = '" & ClearDT.Rows(ErrLine).Item("VRM") & "'")
                            dr.Delete()
                        Next
                        ClearDT.Rows(ErrLine).Item("Operator") = "V8REMOVE"
                    End If
                Else
                    For Each dr As DataRow In ACDATASET.Tables("VRMPartsHistory").Select("VRM = '" & ClearDT.Rows(ErrLine).Item("VRM") & "'")
                        dr.Delete()
                    Next
                    ClearDT.Rows(ErrLine).Item("Operator") = "V8REMOVE"
                End If
            Next
            ' Deletes every row marked in the loop above from the working copy.
            For Each dr As DataRow In ClearDT.Select("Operator = 'V8REMOVE'")
                dr.Delete()
            Next
            ' For each kept VRM only the first AllHist entry whose first ¦ field equals it, and
            ' the first VrmAr entry whose first ^ field equals it, are carried into the rewritten
            ' files.
            For Each m As String In MatchArr
                If AllHist.Count > 0 Then
                    For Each str As String In AllHist
                        ' Under Option Compare Text this equality ignores case.
                        If field(str, "¦", 1) = m Then AClearHist.Add(str) : Exit For
                        u += 1
                    Next
                End If
                For Each str As String In VrmAr
                    If field(str, "^", 1) = m Then AClearVRM.Add(str) : Exit For
                    u += 1
                Next
            Next
            ' The copy keeps the name VRMHistory, which the later lookups by name in
            ' GetVRMPartsHistory and BindVRMHistoryGrid rely on.
            ACDATASET.Tables.Remove("VRMHistory")
            ACDATASET.Tables.Add(ClearDT.Copy)
            ' This test holds for any count, so both files are rewritten on every run, and end up
            ' empty when no VRM was kept.
            If MatchArr.Count >= 0 Then
                ' Each file is recreated empty, then every non-blank kept entry is encrypted with
                ' Enc.Encr and written as one line.
                If File.Exists(VRMPath & "lvhV8.dl") Then File.Delete(VRMPath & "lvhV8.dl")
                File.Create(VRMPath & "lvhV8.dl").Dispose()
                swclear = OpenWriter(VRMPath & "lvhV8.dl", False)
                For u = 0 To AClearHist.Count - 1
                    If Not Trim(AClearHist.Item(u)) = String.Empty Then
                        clr = AClearHist.Item(u)
                        clr = Enc.Encr(clr, False)
                        swclear.WriteLine(clr)
                    End If
                Next
                CloseWriter(swclear, True)
                If File.Exists(VRMPath & "lvV8.dl") Then File.Delete(VRMPath & "lvV8.dl")
                File.Create(VRMPath & "lvV8.dl").Dispose()
                swclear = OpenWriter(VRMPath & "lvV8.dl", False)
                For u = 0 To AClearVRM.Count - 1
                    If Not Trim(AClearVRM.Item(u)) = String.Empty Then
                        clr = AClearVRM.Item(u)
                        clr = Enc.Encr(clr, False)
                        swclear.WriteLine(clr)
                    End If
                Next
                CloseWriter(swclear, True)
            End If
            ' Rebinds because the table the grid was bound to has just been replaced.
            BindVRMHistoryGrid()
        Catch OBJEX As Exception
            E7000(lnErrorDesc & System.Reflection.MethodInfo.GetCurrentMethod.Name & " line = " & ErrLine, OBJEX, "", False)
        End Try
    End Sub

    Private Sub GetVRMPartsHistory()
        WriteAClog("GetVRMPartsHistory - Start new")
        Dim i As Integer = 0
        ' Clearing first keeps repeated calls from adding the same parts rows twice.
        ACDATASET.Tables("VRMPartsHistory").Rows.Clear()
        For i = 0 To UBound(AllHist)
            Dim v As String = Trim(field(AllHist(i), "¦", 1))
            ' AllHist entries whose VRM no longer has a history row are skipped, so parts never
            ' exist without a parent VRM.
            Dim vrmrow As DataRow = ACDATASET.Tables("VRMHistory").Select("VRM = '" & v & "'").FirstOrDefault
            If vrmrow Is Nothing Then
                Continue For
            End If
            ' Fields from 2 onward each hold one parts record as ~-separated values: ProdGrp,
            ' SubGrp, PC Name, Operator, Time, Date, then optional product codes and description.
            For p As Integer = 2 To field_max(AllHist(i), "¦") + 1
                If Not Trim(field(AllHist(i), "¦", p)) = String.Empty Then
                    Dim varnewhist As DataRow = ACDATASET.Tables("VRMPartsHistory").NewRow
                    varnewhist("VRM") = vrmrow("VRM")
                    varnewhist("ProdGrp") = field(field(AllHist(i), "¦", p), "~", 1)
                    varnewhist("SubGrp") = field(field(AllHist(i), "¦", p), "~", 2)
                    varnewhist("PC Name") = field(field(AllHist(i), "¦", p), "~", 3)
                    varnewhist("Operator") = field(field(AllHist(i), "¦", p), "~", 4)
                    varnewhist("Time") = field(field(AllHist(i), "¦", p), "~", 5)
                    varnewhist("Date") = field(field(AllHist(i), "¦", p), "~", 6)
                    ' For example, a record ending "~12:00~01/01~ABC~" has codes ABC but no
                    ' description, giving Product Items Y, ProdCodes ABC and ProdDesc N/A.
                    If field(field(AllHist(i), "¦", p), "~", 7) <> String.Empty Then
                        varnewhist("Product Items") = "Y"
                        varnewhist("ProdCodes") = field(field(AllHist(i), "¦", p), "~", 7)
                        If field(field(AllHist(i), "¦", p), "~", 8) <> String.Empty Then
                            varnewhist("ProdDesc") = field(field(AllHist(i), "¦", p), "~", 8)
                        Else
                            varnewhist("ProdDesc") = "N/A"
                        End If
                    Else
                        varnewhist("Product Items") = "N"
                        varnewhist("ProdCodes") = "N/A"
                        varnewhist("ProdDesc") = "N/A"
                    End If
                    ACDATASET.Tables("VRMPartsHistory").Rows.Add(varnewhist)
                End If
            Next
        Next
        WriteAClog("GetVRMPartsHistory - End new")
    End Sub

    Private Sub BindVRMHistoryGrid()
        Try
            WriteAClog("BindVRMHistoryGrid - Start")
            Dim relatedDs As New DataSet
            ' The grid is unbound first; when VRMHistory is empty it stays unbound.
            flxLookHistory.DataSource = Nothing
            If ACDATASET.Tables("VRMHistory").Rows.Count > 0 Then
                relatedDs.Tables.Add(ACDATASET.Tables("VRMHistory").Copy)
                relatedDs.Tables.Add(ACDATASET.Tables("VRMPartsHistory").Copy)
                ' The relation lets the data tree show each VRM's parts rows as children beneath
                ' its history row.
                relatedDs.Relations.Add("VRM_Parts", relatedDs.Tables("VRMHistory").Columns("VRM"), relatedDs.Tables("VRMPartsHistory").Columns("VRM"))
                ' Each ShowColumns entry is "column[, caption[, format]]", parsed by SetupColumns
                ' when the child grid raises SetupColumns.
                relatedDs.Tables("VRMPartsHistory").ExtendedProperties.Add("ShowColumns", New String() {"VRM", "ProdGrp, Product Group", "SubGrp, Sub Group", "PC Name", "Operator", "Time", "Date"})
                flxLookHistory.SetDataBinding(relatedDs, "VRMHistory")
                flxLookHistory.Cols("DateTime").Visible = False
            End If
            WriteAClog("BindVRMHistoryGrid - End")
        Catch ex As Exception
            ' Failures are only logged, leaving the grid unbound.
            WriteAClog("BindVRMHistoryGrid - " & ex.Message)
        End Try
    End Sub


    Private Sub flxLookHistory_SetupColumns(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles flxLookHistory.SetupColumns
        WriteAClog("flxLookHistory_SetupColumns start")
        ' Check sender is of type C1FlexDataTree
        Dim grid As C1FlexDataTree = TryCast(sender, C1FlexDataTree)
        ' No DataSource? Exit
        If grid Is Nothing OrElse grid.DataSource Is Nothing Then Exit Sub
        ' Get DataTable on Grid
        Dim dt As DataTable = CType(CType(Me.BindingContext(grid.DataSource, grid.DataMember), CurrencyManager).List, DataView).Table
        ' Only a table that carries ShowColumns, which here is the parts table, gets its columns
        ' reordered.
        Dim cols As String() = TryCast(dt.ExtendedProperties("ShowColumns"), String())
        If cols IsNot Nothing Then
            SetupColumns(grid, cols)
        End If
        ' Assign DataMap to the DropDown Columns and set TextAlign
        For Each col As Column In grid.Cols
            Dim dc As DataColumn = dt.Columns(col.Name)
            If dc IsNot Nothing Then
                col.DataMap = TryCast(dc.ExtendedProperties("DataMap"), System.Collections.IDictionary)
                If col.Name = "ProdGrp" Then
                    ' This hides whatever column sits at index 1 after the reordering above, not
                    ' necessarily ProdGrp itself.
                    grid.Cols(1).Visible = False
                End If
                If col.DataMap IsNot Nothing Then
                    col.TextAlign = TextAlignEnum.LeftCenter
                End If
            End If
        Next
        WriteAClog("flxLookHistory_SetupColumns finish")
    End Sub

    Private Sub SetupColumns(ByVal grid As C1FlexDataTree, ByVal columns As String())
        WriteAClog("setupcolumns start")
        ' Push shown columns to the front
        ' and set Header and Format properties
        Dim vCol As Integer = grid.Cols.Fixed
        ' For example, "ProdGrp, Product Group" moves ProdGrp to the next free position after the
        ' fixed columns and captions it Product Group; names with no matching column are ignored.
        For Each s As String In columns
            Dim arr As String() = s.Split(New Char() {","c})
            Dim col As Column = grid.Cols(arr(0).Trim())
            If col IsNot Nothing Then
                col.Move(vCol)
                vCol += 1
                If arr.Length > 1 Then col.Caption = arr(1).Trim()
                If arr.Length > 2 Then col.Format = arr(2).Trim()
            End If
        Next
        ' Hide all other columns
        For c As Integer = vCol To grid.Cols.Count - 1
            ' Every column not listed in ShowColumns ends up past vCol and is hidden.
            grid.Cols(c).Visible = False
        Next
        WriteAClog("setupcolumns finish")
    End Sub

    Private Sub LoadParams()
        ' Switch prefixes are matched case-insensitively, and Mid is 1-based, so for "/BRANCH=12"
        ' Mid(s, 9) skips the 8-character prefix and leaves "12"; "/HDR=" is accepted but sets
        ' nothing.
        For Each s As String In My.Application.CommandLineArgs
            If s.ToUpper.StartsWith("/CUST1=") Then
                Cust1 = Mid(s, 8).Trim()
            ElseIf s.ToUpper.StartsWith("/CUST2=") Then
                Cust2 = Mid(s, 8).Trim()
            ElseIf s.ToUpper.StartsWith("/BRANCH=") Then
                Branch = Mid(s, 9).Trim()
            ElseIf s.ToUpper.StartsWith("/OPER=") Then
                Oper = Mid(s, 7).Trim()
            ElseIf s.ToUpper.StartsWith("/HDR=") Then
            End If
        Next
    End Sub

End Class
End Namespace
