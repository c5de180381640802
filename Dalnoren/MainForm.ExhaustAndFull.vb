' Two main-form button handlers that open a detail dialog for the row selected in tdbParts. Each
' reads the row from ResGrd when UseRes is set, else from TmpGrd when FiltArray is set, else from
' PrtGrd. The exhaust handler builds a caret-separated string from row columns and the current
' vehicle, filters it by make code and account code, then gives it to an exhaust form. The
' full-view handler takes part and image details from the same source, or the part text from an
' open buyers guide form, and shows them in an image dialog. Option Compare Text makes every
' string comparison here case-insensitive.
Option Compare Text

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.CompilerServices
Imports System
Imports System.Windows.Forms
Imports XArrayDBObject
Imports ADODB
Imports Microsoft.Office
Imports Microsoft.Office.Interop
Imports System.Reflection

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the exhaust string in two parts: a header, then "\/", then 19 trimmed columns, each
    ''' followed by "^". An Exit Sub inside the Using block still disposes Frm.
    ''' </summary>
    Private Sub cmdExhaust_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExhaust.Click

        Try

            Using Frm As New frmExhaust
            Dim ExSystem As String
            Dim ExField As Integer
            ' Starts as the column of the second header field (32, or 37 for RunLarge). It is then
            ' reused as the first column of the 19-column block (11, or 16 for RunLarge).
            Dim ExNum As Integer = 32

            ' With fewer than three grid rows, no dialog is shown.
            If tdbParts.Rows.Count < 3 Then Exit Sub

            If RunLarge = True Then
                ExNum = 37
            End If

            Dim MakeCode As String

            If UseRes = True Then
                ' Returns if the selected row is past the upper bound of the array's first
                ' dimension.
                If ResGrd.UpperBound(1) < GetRow(tdbParts) Then Exit Sub
                If Trim(CurSMod) = String.Empty Then
                    ' Produces "col4^colExNum^col7^Make,  Model,  Eng,  Year". The Else branch
                    ' adds the trimmed sub-model after the model.
                    ExSystem = ResGrd(GetRow(tdbParts), 4) & "^" & ResGrd(GetRow(tdbParts), ExNum) & "^" & ResGrd(GetRow(tdbParts), 7) & "^" & CurMake & ",  " & CurModel & ",  " & Trim(CurEng) & ",  " & Trim(CurYear)
                Else
                    ExSystem = ResGrd(GetRow(tdbParts), 4) & "^" & ResGrd(GetRow(tdbParts), ExNum) & "^" & ResGrd(GetRow(tdbParts), 7) & "^" & CurMake & ",  " & CurModel & ",  " & Trim(CurSMod) & ",  " & Trim(CurEng) & ",  " & Trim(CurYear)
                End If

                ' The result starts with "^^^," only when columns 4, ExNum and 7 and CurMake are
                ' all empty. In that case the make check and the column block are skipped, and the
                ' dialog below gets the header alone.
                If VB.Left(ExSystem, 4) <> "^^^," Then
                    ExSystem = ExSystem & "\/"
                    ExNum = 11
                    If RunLarge = True Then
                        ExNum = 16
                    End If
                    ' For UPART accounts running own data, a row whose column 40 is "EXHT-EX"
                    ' opens frmExhaust with only the header and "\/". This skips the make filter
                    ' and the APLL choice.
                    If VB.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True Then
                        If ResGrd(GetRow(tdbParts), 40) = "EXHT-EX" Then
                            Frm.xExSystem = ExSystem
                            Frm.ShowDialog()
                            Exit Sub
                        End If
                    End If

                    ' ExNum + 21 lands on the same column as the second header field: 11 + 21 =
                    ' 32, or 16 + 21 = 37.
                    MakeCode = ResGrd(GetRow(tdbParts), ExNum + 21)
                    ' Make codes outside this list go on only for EPS or ECPLPL accounts or when
                    ' FoneVALLEROAllowed is set. Otherwise nothing is shown.
                    If MakeCode <> "BOS" And MakeCode <> "TIO" And MakeCode <> "WAL" And MakeCode <> "MTS" And MakeCode <> "GXE" And MakeCode <> "UXX" And MakeCode <> "OGF" And MakeCode <> "EFZ" Then
                        ' An unlisted make is shown only for EPS or ECPLPL accounts or when
                        ' FoneVALLEROAllowed is set. Otherwise the handler returns without a
                        ' dialog.
                        If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or FoneVALLEROAllowed = True Then
                            If ResGrd(GetRow(tdbParts), ExNum + 21) = "EJM" Then MakeCode = "BOS"
                        Else
                            Exit Sub
                        End If
                    End If

                    ' Appends columns ExNum to ExNum + 18, that is 11 to 29, or 16 to 34 for
                    ' RunLarge.
                    For ExField = ExNum To ExNum + 18
                        ExSystem = ExSystem & Trim(ResGrd(GetRow(tdbParts), ExField)) & "^"
                    Next
                End If
            Else
                ' Same steps as the ResGrd branch, reading TmpGrd instead.
                If FiltArray = True Then
                    If TmpGrd.UpperBound(1) < GetRow(tdbParts) Then Exit Sub
                    If Trim(CurSMod) = String.Empty Then
                        ExSystem = TmpGrd(GetRow(tdbParts), 4) & "^" & TmpGrd(GetRow(tdbParts), ExNum) & "^" & TmpGrd(GetRow(tdbParts), 7) & "^" & CurMake & ",  " & CurModel & ",  " & Trim(CurEng) & ",  " & Trim(CurYear)
                    Else
                        ExSystem = TmpGrd(GetRow(tdbParts), 4) & "^" & TmpGrd(GetRow(tdbParts), ExNum) & "^" & TmpGrd(GetRow(tdbParts), 7) & "^" & CurMake & ",  " & CurModel & ",  " & Trim(CurSMod) & ",  " & Trim(CurEng) & ",  " & Trim(CurYear)
                    End If

                    If VB.Left(ExSystem, 4) <> "^^^," Then
                        ExSystem = ExSystem & "\/"
                        ExNum = 11
                        If RunLarge = True Then
                            ExNum = 16
                        End If
                        If VB.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True Then
                            If TmpGrd(GetRow(tdbParts), 40) = "EXHT-EX" Then
                                Frm.xExSystem = ExSystem
                                Frm.ShowDialog()
                                Exit Sub
                            End If
                        End If

                        MakeCode = TmpGrd(GetRow(tdbParts), ExNum + 21)
                        If MakeCode <> "BOS" And MakeCode <> "TIO" And MakeCode <> "WAL" And MakeCode <> "MTS" And MakeCode <> "GXE" And MakeCode <> "UXX" And MakeCode <> "OGF" And MakeCode <> "EFZ" Then
                            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Or FoneVALLEROAllowed = True Then
                                If TmpGrd(GetRow(tdbParts), ExNum + 21) = "EJM" Then MakeCode = "BOS"
                            Else
                                Exit Sub
                            End If
                        End If

                        For ExField = ExNum To ExNum + 18
                            ExSystem = ExSystem & Trim(TmpGrd(GetRow(tdbParts), ExField)) & "^"
                        Next
                    End If
                Else
                    ' Same steps again over PrtGrd, with the differences noted below.
                    If PrtGrd.UpperBound(1) < GetRow(tdbParts) Then Exit Sub
                    If Trim(CurSMod) = String.Empty Then
                        ExSystem = PrtGrd(GetRow(tdbParts), 4) & "^" & PrtGrd(GetRow(tdbParts), ExNum) & "^" & PrtGrd(GetRow(tdbParts), 7) & "^" & CurMake & ",  " & CurModel & ",  " & Trim(CurEng) & ",  " & Trim(CurYear)
                    Else
                        ExSystem = PrtGrd(GetRow(tdbParts), 4) & "^" & PrtGrd(GetRow(tdbParts), ExNum) & "^" & PrtGrd(GetRow(tdbParts), 7) & "^" & CurMake & ",  " & CurModel & ",  " & Trim(CurSMod) & ",  " & Trim(CurEng) & ",  " & Trim(CurYear)
                    End If

                    If VB.Left(ExSystem, 4) <> "^^^," Then
                        ExSystem = ExSystem & "\/"
                        ExNum = 11
                        If RunLarge = True Then
                            ExNum = 16
                        End If
                        If VB.Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True Then
                            If PrtGrd(GetRow(tdbParts), 40) = "EXHT-EX" Then
                                ' Here the header is rebuilt from VrmC with the fixed fields "UXX"
                                ' and "Prileria". It uses single ", " separators instead of the
                                ' double-spaced ones.
                                ExSystem = PrtGrd(GetRow(tdbParts), 4) & "^UXX^Prileria^" & VrmC.Make & ", " & VrmC.Model & ", " & VrmC.EngineSize & ", " & VrmC.YOM & "\/"
                                Frm.xExSystem = ExSystem
                                Frm.ShowDialog()
                                Exit Sub
                            End If
                        End If

                        MakeCode = PrtGrd(GetRow(tdbParts), ExNum + 21)
                        ' The PrtGrd list has no GXE and no account override. Any make outside it
                        ' returns without a dialog.
                        If MakeCode <> "BOS" And MakeCode <> "TIO" And MakeCode <> "WAL" And MakeCode <> "MTS" And MakeCode <> "UXX" And MakeCode <> "OGF" And MakeCode <> "EFZ" Then
                            Exit Sub
                        End If

                        For ExField = ExNum To ExNum + 18
                            ExSystem = ExSystem & Trim(PrtGrd(GetRow(tdbParts), ExField)) & "^"
                        Next
                    End If
                End If
            End If

            ' Accounts whose code starts with APLL get frmNewExhaust; every other account gets
            ' frmExhaust.
            If VB.Left(SYBEMEXCode, 4) = "APLL" Then
                Using Frm2 As New frmNewExhaust
                Frm2.xExSystem = ExSystem
                Frm2.ShowDialog()
                End Using
            Else
                Frm.xExSystem = ExSystem
                Frm.ShowDialog()
            End If
            End Using

        Catch ex As Exception

            ' Reports the error with the module and method name; no dialog follows.
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)

        End Try

    End Sub

    ''' <summary>
    ''' Shows the selected part in frmImage with its part text, detail string and image-browse
    ''' state.
    ''' </summary>
    Sub cmdFull_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFull.Click

        Dim PrtLcl As String
        Dim ImgDetStr As String

        Try

            ' An open buyers guide form takes priority: its part text is used and no row is read.
            ' ImgDetStr stays unassigned on that path.
            Dim m As frmBuyersGuide = FindFormByName("frmBuyersGuide")

            If Not m Is Nothing Then
                PrtLcl = m.txtBuyPrt.Text
            Else
                ' A negative row means nothing is selected, so no dialog is shown.
                If GetRow(tdbParts) < 0 Then Exit Sub
                If UseRes = True Then
                    PrtLcl = ResGrd(GetRow(tdbParts), 4)
                    ' Joins columns 1, 2, 3, 4, 7 and 8 with "^"; column 4 also supplies PrtLcl.
                    ImgDetStr = ResGrd(GetRow(tdbParts), 1) & "^" & ResGrd(GetRow(tdbParts), 2) & "^" & ResGrd(GetRow(tdbParts), 3) & "^" & ResGrd(GetRow(tdbParts), 4) & "^" & ResGrd(GetRow(tdbParts), 7) & "^" & ResGrd(GetRow(tdbParts), 8)
                Else
                    If FiltArray = True Then
                        PrtLcl = TmpGrd(GetRow(tdbParts), 4)
                        ImgDetStr = TmpGrd(GetRow(tdbParts), 1) & "^" & TmpGrd(GetRow(tdbParts), 2) & "^" & TmpGrd(GetRow(tdbParts), 3) & "^" & TmpGrd(GetRow(tdbParts), 4) & "^" & TmpGrd(GetRow(tdbParts), 7) & "^" & TmpGrd(GetRow(tdbParts), 8)
                    Else
                        PrtLcl = PrtGrd(GetRow(tdbParts), 4)
                        ImgDetStr = PrtGrd(GetRow(tdbParts), 1) & "^" & PrtGrd(GetRow(tdbParts), 2) & "^" & PrtGrd(GetRow(tdbParts), 3) & "^" & PrtGrd(GetRow(tdbParts), 4) & "^" & PrtGrd(GetRow(tdbParts), 7) & "^" & PrtGrd(GetRow(tdbParts), 8)
                    End If
                End If
            End If

            Using frmImg As New frmImage

            '349 start
            If SYBEMEXCode = "EPS" Or SYBEMEXCode = "ECPLPL" Then
                ' EPS and ECPLPL accounts see the image form without its labels, the large image
                ' load or the grid reset. Exit Sub still disposes frmImg.
                frmImg.ShowDialog()
                Exit Sub
            End If
            '349 end

            'Simply load image into area, as it should be bigger

            LoadLargeImg(False, "", False)

            frmImg.Label1.Text = PrtLcl 'in picturebox
            frmImg.Label2.Text = ImgDetStr

            ' Copies the loaded-image text to the dialog and turns on its picture button only when
            ' that button is visible on the main form.
            If cmdPicF.Visible = True Then
                frmImg.lblimages.Text = CurImgLoaded
                frmImg.cmdPicF.Visible = True
                frmImg.cmdPicF.Enabled = True
            End If

            frmImg.ShowDialog()

            ' Runs only after the dialog closes on the non-EPS path.
            Click_tdbParts() 'reset link to this grid if changed.
            End Using

        Catch ex As Exception

            ' Same error reporting as the exhaust handler.
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)

        End Try

    End Sub

End Class
End Namespace
