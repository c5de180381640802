' Provides a cascading drop-down picker that narrows a vehicle choice from make to model,
' sub-model, engine size and year. Each list's selection handler refills the next list from the
' XML nodes held in Mf, Md and Sm, and clears the lists further down. Every list is mirrored into
' a matching list on the open frmMain. The chosen values are written back to the owning C1TextBox
' as one '^'-joined string, which closes the drop-down. Because of Option Compare Text, every =
' and <> on strings in this file ignores case.
Option Compare Text

Imports C1.Win.C1Input
Imports System.Globalization

Namespace Dalnoren
Public Class CarList
    'Form to allow selection of vehicle details in a normalised fashion
    Dim MForm As frmMain
    Private Sub CarList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Fman = New SYBEMEXFocusManager
        Fman.AddForm(Me, "", "", "")
        ' MForm is found by the form name "frmMain" among the open forms, and every Get* method
        ' writes to its lists. If that form is not open, MForm is Nothing and those writes throw.
        MForm = CType(Application.OpenForms("frmMain"), frmMain)
        lstMake.Items.AddRange(ManufList.ToArray())
    End Sub

    Private Sub lstMake_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMake.SelectedIndexChanged
        GetModel()
    End Sub

    Private Sub lstModal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstModal.SelectedIndexChanged
        GetSubModel()
    End Sub

    Private Sub lstSubMod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstSubMod.SelectedIndexChanged
        GetEng()
    End Sub

    Private Sub lstEng_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstEng.SelectedIndexChanged
        ' When "(Unknown)" is chosen, no year data is looked up. The year list instead counts down
        ' from the current year to 1980: with a current year Y, it adds Y, Y-1, and so on down to
        ' 1980, which is Y-1979 entries.
        If lstEng.Text = "(Unknown)" Then
            lstYear.Items.Clear()
            MForm.lstSelYear.Items.Clear()
            Dim [cdate] As String = Format(Now(), "yyyy", False)
            Dim ydate As String = "1980"
            For x As Integer = 0 To CInt(Val([cdate]) - Val(ydate))
                ' [cdate] is a String, so [cdate] - x relies on implicit numeric conversion to
                ' produce each year.
                lstYear.Items.Add([cdate] - x)
                MForm.lstSelYear.Items.Add([cdate] - x)
            Next x
        ElseIf lstEng.Text <> "" Then
            GetYears()
        End If
    End Sub

    Private Sub lstYear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstYear.Click
        If lstYear.Text <> "" Then
            ' Builds Make^Model^SubModel^Engine^Year. Any list with no selection contributes an
            ' empty segment, so the field count stays at five.
            CType(Me.OwnerControl, C1TextBox).Value = lstMake.Text & "^" & lstModal.Text & "^" & lstSubMod.Text & "^" & lstEng.Text & "^" & lstYear.Text
            OwnerControl.CloseDropDown()
        End If
    End Sub

    Private Sub lstYear_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lstYear.KeyDown
        If e.KeyCode = Keys.Enter And lstYear.Text <> "" Then
            CType(Me.OwnerControl, C1TextBox).Value = lstMake.Text & "^" & lstModal.Text & "^" & lstSubMod.Text & "^" & lstEng.Text & "^" & lstYear.Text
            OwnerControl.CloseDropDown()
        End If
    End Sub

    ''' <summary>
    ''' Finds the make's node by comparing the first attribute of each Mf entry with lstMake.Text.
    ''' It then loads the child nodes of that entry into Md and lists the first attribute of each
    ''' child as a model. Every list below the make is emptied first, so an unknown make leaves them
    ''' all blank.
    ''' </summary>
    Public Sub GetModel()
        Dim ProcName
        Try
            Dim x As Integer
            Dim Fnd As Boolean = False
            MForm.lstSelMod.Items.Clear()
            lstModal.Items.Clear()
            lstSubMod.Items.Clear()
            lstEng.Items.Clear()
            lstYear.Items.Clear()
            For x = 0 To Mf.Count - 1
                If UCase(Mf(x).Attributes.Item(0).InnerText) = UCase(lstMake.Text) Then
                    Fnd = True
                    Exit For
                End If
            Next
            If Fnd Then
                ' x still holds the index where the search loop exited, so Md is taken from the
                ' matching make.
                Md = Mf.Item(x).ChildNodes
                For x = 0 To Md.Count - 1
                    lstModal.Items.Add(Trim(Md.Item(x).Attributes.Item(0).InnerText))
                    MForm.lstSelMod.Items.Add(Trim(Md.Item(x).Attributes.Item(0).InnerText))
                Next
            Else
                MsgBox("This vehicle has insufficient details to determine the Make/Model details.  This information has been sent directly to SYBEMEX and the VRM provider for further investigation       ", 64, "Vehicle")
            End If

        Catch ex As Exception
            ' ProcName is never assigned, so it concatenates as Nothing and the error is tagged
            ' with just the method name.
            Call E7000(ProcName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Fills sub-models, and in some cases engine sizes, for the selected model. y picks which
    ''' attribute of the model node holds the '^'-separated sub-model segments: attribute 2
    ''' normally, or attribute 1 when the node has only two attributes.
    ''' </summary>
    Public Sub GetSubModel()
        Dim ProcName
        Try
            Dim z, y As Integer
            Dim msm As String
            y = 2
            MForm.lstSelSmod.Items.Clear()
            ' Nothing is selected while the model list is being cleared and refilled by GetModel,
            ' so the method stops after clearing only the frmMain sub-model list.
            If lstModal.SelectedIndex < 0 Then Exit Sub
            If Md.Item(lstModal.SelectedIndex).Attributes.Count = 2 Then y = 1
            lstSubMod.Items.Clear()
            lstEng.Items.Clear()
            MForm.lstSelEng.Items.Clear()
            lstYear.Items.Clear()
            If Trim(Md.Item(lstModal.SelectedIndex).Attributes.Item(y).InnerText) <> String.Empty Then
                For z = 1 To field_max(Md.Item(lstModal.SelectedIndex).Attributes.Item(y).InnerText, "~") + 1
                    msm = field(Md.Item(lstModal.SelectedIndex).Attributes.Item(y).InnerText, "^", z)
                    ' Only segments containing '~' name a sub-model, and the name is their second
                    ' '~' part. InList keeps duplicates out.
                    If InStr(msm, "~") > 0 Then
                        If field(msm, "~", 2) <> String.Empty Then
                            If Not InList(lstSubMod, Trim(field(msm, "~", 2)), False) Then
                                lstSubMod.Items.Add(field(msm, "~", 2))
                                MForm.lstSelSmod.Items.Add(field(msm, "~", 2))
                            End If
                        End If
                    End If
                Next
                ' The engine sizes come from the comma list in attribute 1, and only for nodes
                ' with a separate sub-model attribute (y = 2). Val(...) used as a condition skips
                ' entries that evaluate to zero, such as empty or non-numeric text.
                For z = 1 To field_max(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",") + 1
                    If y <> 1 Then
                        If Val(field(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", z)) Then
                            If Not InList(lstEng, field(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", z), False) Then
                                If RunEurope Then
                                    lstEng.Items.Add(field(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", z))
                                    MForm.lstSelEng.Items.Add(field(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", z))
                                Else
                                    lstEng.Items.Add(Format(field(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", z), "0.0", False))
                                    MForm.lstSelEng.Items.Add(Format(field(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", z), "0.0", False))
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            ' If the model has no sub-models, the engine list is rebuilt directly from attribute
            ' 1, with "(Unknown)" first. In that case GetEng is never reached with data, because
            ' it exits when lstSubMod is empty.
            If lstSubMod.Items.Count = 0 Then
                lstEng.Items.Clear()
                lstEng.Items.Add("(Unknown)")
                MForm.lstSelEng.Items.Clear()
                MForm.lstSelEng.Items.Add("(Unknown)")
                For z = 1 To field_max(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",") + 1
                    If Not InList(lstEng, Format(field(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", z), "0.0", False), False) Then
                        Dim Eng As String = field(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", z)
                        ' The decimal point is swapped for a comma before Val, so "1.6" becomes
                        ' "1,6" and Val gives 1. Only negative sizes fail the test below; an empty
                        ' entry gives Val = 0 and is still added.
                        If RunEurope Then Eng = Eng.Replace(".", ",")
                        If Val(Eng) >= 0 Then
                            ' Originally it used to skip any empty value for engine size
                            If RunEurope Then
                                lstEng.Items.Add(field(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", z))
                                MForm.lstSelEng.Items.Add(field(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", z))
                            Else
                                lstEng.Items.Add(Format(field(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", z), "0.0", False))
                                MForm.lstSelEng.Items.Add(Format(field(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", z), "0.0", False))
                            End If
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            Call E7000(ProcName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Lists engine sizes for the selected sub-model from two sources. The first is the model's
    ''' child nodes (Sm), whose text is "sub-model,engine". The second is the sub-model segments in
    ''' the model's attribute y. "(Unknown)" is always the first entry.
    ''' </summary>
    Public Sub GetEng()
        Dim ProcName
        Try

            Dim z, y As Integer
            Dim msm As String
            y = 2
            If lstSubMod.Items.Count <= 0 Then Exit Sub
            If lstModal.SelectedIndex = -1 Then Exit Sub
            If Md.Item(lstModal.SelectedIndex).Attributes.Count = 2 Then y = 1
            lstEng.Items.Clear()
            lstYear.Items.Clear()
            MForm.lstSelEng.Items.Clear()
            lstEng.Items.Add("(Unknown)")
            MForm.lstSelEng.Items.Add("(Unknown)")
            z = 0
            ' Sm is replaced on every call with the selected model's child nodes. It is only read
            ' within this method here.
            Sm = Md.Item(lstModal.SelectedIndex).ChildNodes
            For i As Integer = 0 To Sm.Count - 1
                If Trim(field(Sm.Item(i).InnerText, ",", 1)) = lstSubMod.Text Then
                    If Not InList(lstEng, field(Sm.Item(i).InnerText, ",", 2), False) Then
                        lstEng.Items.Add(Format(field(Sm.Item(i).InnerText, ",", 2), "0.0", False))
                        MForm.lstSelEng.Items.Add(Format(field(Sm.Item(i).InnerText, ",", 2), "0.0", False))
                    End If
                End If
            Next

            ' Only attribute text that contains at least one '~' holds sub-model segments. A
            ' segment is "engines~sub-model~..." with the engines listed comma-separated in its
            ' first '~' part.
            If field_max(Md.Item(lstModal.SelectedIndex).Attributes.Item(y).InnerText, "~") > 0 Then
                For x As Integer = 1 To field_max(Md.Item(lstModal.SelectedIndex).Attributes.Item(y).InnerText, "~") + 1
                    msm = field(Md.Item(lstModal.SelectedIndex).Attributes.Item(y).InnerText, "^", x)
                    If InStr(msm, "~") > 0 Then
                        If field(msm, "~", 2) = lstSubMod.Text Then
                            msm = field(msm, "~", 1)
                            For z = 1 To field_max(msm, ",") + 1
                                Dim Eng As String = field(msm, ",", z)
                                If Not InList(lstEng, Format(Eng, "0.0", False), False) Then
                                    lstEng.Items.Add(Format(Eng, "0.0", False))
                                    MForm.lstSelEng.Items.Add(Format(Eng, "0.0", False))
                                End If
                            Next
                            ' Only the first segment whose sub-model matches is used.
                            Exit For
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            Call E7000(ProcName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the year list for the selected engine, counting down from the end year to the start
    ''' year. The range comes from the model node's attributes.
    ''' </summary>
    Public Sub GetYears()
        Dim ProcName
        Try
            Dim st, fy, ty As Integer
            Dim res, msm As String
            msm = String.Empty
            Dim engSize As Decimal
            ' The local query runs only when NetDown is set and the engine text parses as an
            ' invariant decimal. engSql then always uses '.' as its separator, whatever the
            ' regional settings are.
            If NetDown AndAlso Decimal.TryParse(Trim(lstEng.Text), NumberStyles.AllowDecimalPoint Or NumberStyles.AllowLeadingWhite Or NumberStyles.AllowTrailingWhite, CultureInfo.InvariantCulture, engSize) Then
                Dim engSql As String = engSize.ToString(CultureInfo.InvariantCulture)
                ' Text criteria are passed through Enc.Encr and have single quotes doubled before
                ' being placed in the SQL string.
                res = GetLocalData("SELECT TOP 1 startyr AS a FROM modelindex WITH (NOLOCK) WHERE manuf = '" & Replace(Enc.Encr(lstMake.Text, True), "'", "''") & "' and model = '" & Replace(Enc.Encr(lstModal.Text, True), "'", "''") & "' and submodel = '" & Replace(Enc.Encr(lstSubMod.Text, True), "'", "''") & "' and enginesize = " & engSql & " ORDER BY startyr")
                If Trim(res) <> String.Empty Then
                    res = Replace(res, "~", String.Empty)
                    res = Replace(res, "#", String.Empty)
                    fy = CInt(res)
                End If
                res = GetLocalData("SELECT top 1 endyr as a from modelindex with (nolock) where manuf = '" & Replace(Enc.Encr(lstMake.Text, True), "'", "''") & "' and model = '" & Replace(Enc.Encr(lstModal.Text, True), "'", "''") & "' and submodel = '" & Replace(Enc.Encr(lstSubMod.Text, True), "'", "''") & "' and enginesize = " & engSql & " order by endyr desc")
                If Trim(res) <> String.Empty Then
                    res = Replace(res, "~", String.Empty)
                    res = Replace(res, "#", String.Empty)
                    ty = CInt(res)
                End If
            End If

            ' The year range listed below is taken only from the node attributes parsed next.
            st = 0
            fy = 0
            ty = 0

            ' With no sub-model, attribute 1's comma list of engines lines up by position with
            ' attribute 2's list of "start-end" ranges. For example, with attribute 1 "1.4,1.6"
            ' and attribute 2 "1998-2003,2001-3000", choosing 1.6 gives st = 2001 and ty = 3000.
            If lstSubMod.Text = String.Empty Then
                For y As Integer = 1 To field_max(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",") + 1
                    If field(Md.Item(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", y) = lstEng.Text Then
                        st = CInt(field(field(Md.Item(lstModal.SelectedIndex).Attributes.Item(2).InnerText, ",", y), "-", 1))
                        ty = CInt(field(field(field(Md.Item(lstModal.SelectedIndex).Attributes.Item(2).InnerText, ",", y), "-", 2), "^", 1))
                        Exit For
                    End If
                Next
            Else
                Dim cySm As Integer = 2
                If Md.Item(lstModal.SelectedIndex).Attributes.Count = 2 Then cySm = 1
                For y As Integer = 1 To field_max(Md.Item(lstModal.SelectedIndex).Attributes.Item(cySm).InnerText, "^") + 1
                    ' The segment is chosen by its second '~' part. For example, with segment
                    ' "1.4,1.6~GL~1998-2003,2001-2005" and engine "1.6", z = 2 matches, and the
                    ' 2nd comma field of "1998-2003,2001-2005" gives st = 2001 and ty = 2005.
                    If field(field(Md.Item(lstModal.SelectedIndex).Attributes.Item(cySm).InnerText, "^", y), "~", 2) = lstSubMod.Text Then
                        msm = field(Md.Item(lstModal.SelectedIndex).Attributes.Item(cySm).InnerText, "^", y)
                        For z As Integer = 1 To field_max(msm, ",") + 1
                            ' Commas in the displayed engine text are turned back into dots so
                            ' that they match the stored engine sizes.
                            If field(field(msm, ",", Val(z)), "~", 1) = Replace(lstEng.Text, ",", ".") Then
                                msm = field(field(msm, "~", 3), ",", Val(z))
                                Exit For
                            End If
                        Next
                        st = CInt(field(msm, "-", 1))
                        ty = CInt(field(msm, "-", 2))
                        Exit For
                    End If
                Next
            End If

            lstYear.Items.Clear()
            MForm.lstSelYear.Items.Clear()
            ' An end year of 3000 stands for "still in production" and is replaced with the
            ' current year.
            If ty = 3000 Then ty = CInt(Format(Now(), "yyyy", False))
            ' Adds ty down to st, so st = 2001 and ty = 2005 gives 2005, 2004, 2003, 2002 and
            ' 2001. If st is greater than ty, the list stays empty.
            For x As Integer = 0 To CInt(Val(ty) - Val(st))
                lstYear.Items.Add(ty - x)
                MForm.lstSelYear.Items.Add(ty - x)
            Next
        Catch ex As Exception
            Call E7000(ProcName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking an engine commits the selection straight away, so the Year segment may still
    ''' be empty.
    ''' </summary>
    Private Sub lstEng_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstEng.DoubleClick
        If lstEng.Text <> "" Then
            CType(Me.OwnerControl, C1TextBox).Value = lstMake.Text & "^" & lstModal.Text & "^" & lstSubMod.Text & "^" & lstEng.Text & "^" & lstYear.Text
            OwnerControl.CloseDropDown()
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a model commits the selection at model level. Sub-model, engine and year are
    ''' whatever is currently selected, which is often empty segments.
    ''' </summary>
    Private Sub lstModal_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstModal.DoubleClick
        If lstModal.Text <> "" Then
            CType(Me.OwnerControl, C1TextBox).Value = lstMake.Text & "^" & lstModal.Text & "^" & lstSubMod.Text & "^" & lstEng.Text & "^" & lstYear.Text
            OwnerControl.CloseDropDown()
        End If
    End Sub
End Class
End Namespace
