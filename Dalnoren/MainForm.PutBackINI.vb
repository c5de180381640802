' Rewrites vrmpath.ini files in the base Path folder and in each of its immediate subfolders,
' changing the host names in VRMURL and MAINURL lines. An "inidone" marker file makes the rewrite
' run at most once. PutBackIni_ModifyFile uses lstPrgGrp as a line buffer, so it clears that list
' before use. Test is a long load loop that drives the vehicle selection combos and the display
' button. aValveLineOK decides whether a product line passes a filter for UPART codes.
Option Compare Text
Option Explicit On
Imports System.IO

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub PutBackINI()
        Dim xsd(), Xarr() As String
        Dim I As Integer
        Dim mySR As StreamWriter = Nothing
        Try
            ' These two codes never get their INI files rewritten.
            If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLLT" Then Exit Sub

            ' The marker exists only after a previous full pass finished without an exception, so
            ' a failed pass is retried on the next call.
            If File.Exists(Path & "inidone") Then Exit Sub

            ' The base folder is handled first, apart from the subfolder scan below.
            If File.Exists(Path & "\vrmpath.ini") Then
                Call PutBackINI_ModifyFile(Path)
            End If

            lstPrgGrp.Items.Clear()
            ' Only one level of subfolders is searched; deeper folders are not visited.
            xsd = Directory.GetDirectories(Path)
            For Each s As String In xsd
                'looking in directory X
                Xarr = Directory.GetFiles(s)
                For Each Fl As String In Xarr
                    ' The name match ignores case. Exit For stops after the first vrmpath.ini in
                    ' each folder.
                    If System.IO.Path.GetFileName(Fl).ToUpper = "VRMPATH.INI" Then
                        ' The form caption shows which file is being processed, and DoEvents lets
                        ' it repaint during the scan.
                        Me.Text = Fl
                        Application.DoEvents()
                        Call PutBackINI_ModifyFile(s)
                        Exit For
                    End If
                Next
            Next

            ' The marker is written only when every folder was processed without throwing.
            mySR = OpenWriter(Path & "inidone", False)
            CloseWriter(mySR, True)
        Catch ex As Exception
            MsgBox("Redo INI - Err " & Err.Description & "   -  " & CStr(Err.Number))
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", True)
        Finally
            CloseWriter(mySR, False)
        End Try
    End Sub

    Private Sub PutBackIni_ModifyFile(filePath As String)
        Dim xSTR, Xsql As String
        Dim I As Integer
        Dim mySR As StreamReader = Nothing
        Dim myWR As StreamWriter = Nothing
        Try
            ' The list is emptied so that lines from a previous file are not written into this
            ' one.
            lstPrgGrp.Items.Clear()

            If Strings.Right(filePath, 1) <> "\" Then filePath = filePath & "\"

            mySR = OpenReader(filePath & "\vrmpath.ini")
            Do While Not mySR.EndOfStream
                xSTR = mySR.ReadLine()
                Xsql = xSTR
                ' Option Compare Text makes this key test case-insensitive.
                If field(xSTR, "=", 1) = "VRMURL" Then
                    Xsql = Replace(Xsql, "lookup2.catalogue-host.example", "lookup.vendor-host.example")
                    ' Xsql is cleared so the generic add below does not add the same line a second
                    ' time.
                    lstPrgGrp.Items.Add(Xsql) : Xsql = String.Empty
                End If
                If field(xSTR, "=", 1) = "MAINURL" Then
                    Xsql = Replace(Xsql, "web2.catalogue-host.example", "www.catalogue-host.example")
                    lstPrgGrp.Items.Add(Xsql) : Xsql = String.Empty
                End If
                ' Lines that are empty or hold only spaces are dropped, so the rewritten file
                ' loses its blank lines.
                If Trim(Xsql) <> String.Empty Then lstPrgGrp.Items.Add(Xsql)
            Loop
            CloseReader(mySR, True)

            ' Reading has finished and the reader is closed, so the same file can now be rewritten
            ' from the buffered lines.
            myWR = OpenWriter(filePath & "\vrmpath.ini", False)
            For I = 0 To lstPrgGrp.Items.Count - 1
                myWR.WriteLine(lstPrgGrp.Items(I))
            Next
            CloseWriter(myWR, True)
        Catch ex As Exception
            E7000("Redo INI - Err " & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        Finally
            CloseReader(mySR, False)
            CloseWriter(myWR, False)
        End Try
    End Sub

    Public Sub Test()
        Try
            Dim X As String = String.Empty
            Dim loop1, loop2, GoUp, goUp2, goUp3 As Integer
            Dim myMake As String = String.Empty
            Dim myModel As String = String.Empty
            Dim mySubMod As String = String.Empty
            Dim myEng As String = String.Empty
            Dim myYears As String = String.Empty
            Dim LodTime As String = String.Empty

            Me.Text = "LOAD TESTING"
            Application.DoEvents()

            ' The outer loop repeats the whole make, model and group sweep 25000 times. An
            ' exception ends the entire test.
            For GoUp = 1 To 25000
                ' Makes are taken from index 1 upward, so row 0 of VehMdAr is never tested.
                For loop1 = 1 To VehMdAr.UpperBound(1)
                    CurMake = CStr(VehMdAr(loop1, 0))
                    SetCombo(cmbMake, CurMake, False, False)
                    GetModel()
                    Application.DoEvents()

                    ' These four makes are skipped entirely.
                    If (cmbMake.Text = "Asia Motors" Or cmbMake.Text = "Iveco" _
                    Or cmbMake.Text = "MCW" Or cmbMake.Text = "Mercedes Benz") Then

                    Else
                        For goUp3 = 0 To cmbMod.Items.Count - 1
                            cmbMod.SelectedIndex = goUp3
                            Application.DoEvents()

                            GetSubModel()
                            Application.DoEvents()
                            ' Only the first sub-model, engine and year are tested for each model,
                            ' and only when the list is not empty.
                            If cmbSubMod.Items.Count > 0 Then cmbSubMod.SelectedIndex = 0
                            Application.DoEvents()

                            GetEng()
                            If cmbEng.Items.Count > 0 Then cmbEng.SelectedIndex = 0
                            Application.DoEvents()

                            GetYears()
                            Application.DoEvents()
                            If cmbYear.Items.Count > 0 Then cmbYear.SelectedIndex = 0

                            CurModel = cmbMod.Text
                            mySubMod = cmbSubMod.Text
                            myEng = cmbEng.Text
                            CurEng = myEng
                            myYears = cmbYear.Text

                            For loop2 = 0 To lstPrgGrp.Items.Count - 1
                                lstPrgGrp.SelectedIndex = loop2
                                Application.DoEvents()
                                lblInfo.Text = String.Empty
                                ' Math.Min limits this to the first subgroup only. The loop runs
                                ' once when the list has items and not at all when it is empty.
                                For goUp2 = 0 To Math.Min(lstSubGrp.Items.Count, 1) - 1

                                    lstSubGrp.SelectedIndex = goUp2
                                    cmdDisplay_Click(cmdDisplay, New EventArgs)
                                    Me.Refresh()

                                    ' X and LodTime are never assigned, so those parts of each
                                    ' line stay empty.
                                    lstProdCodeLevel.Items.Add(X & " - " & LodTime & " - " & Format(Now, "HH:mm:ss", False) _
                                                           & " - " & CurMake & ", " & CurModel & ", " & myEng & ", " & lblInfo.Text)

                                    ' The log list is cleared once it passes 10 entries, which
                                    ' keeps it short.
                                    If lstProdCodeLevel.Items.Count > 10 Then lstProdCodeLevel.Items.Clear()

                                Next
                            Next 'main
                        Next 'goup3
                    End If 'egngroup
                Next
            Next

        Catch ex As Exception
            WriteAClog("** TRACE TEST ERROR " & Err.Description & " - " & CStr(Err.Number))
        End Try

    End Sub ' Test 

    Private Function aValveLineOK(Details As String, details2 As String) As Boolean
        ' True is the default, so an early exit or a caught exception lets the line through.
        aValveLineOK = True
        Try

            ' With no vehicle details loaded, the function returns without filtering.
            If VrmDets(1, 0) = String.Empty Then Exit Function
            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                If Details <> String.Empty Then
                    'PREVENT BLANK LINES BEING DISPLAYED ON THE PRODUCT GRID (HENCE THE blank check 30-3-2011)
                    If InStr(UCase(Details), "BLANK") = 0 Then
                        ' Worked example: Details "Valve kit" with details2 "ZZ" returns False.
                        ' Details "Blank row" with details2 "Z" returns True, because lines
                        ' containing BLANK skip this test.
                        If (details2 = "Z" Or details2 = "ZZ" Or details2 = String.Empty) Then aValveLineOK = False
                    End If
                End If
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Function ' aValveLineOK

End Class
End Namespace
