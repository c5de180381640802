Option Compare Text

Namespace Dalnoren
Partial Public Class frmmain_old
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    '**************************************************************
    'Routine to see if the body part line is OK for processing.
    'Currently only used by PARTS UPART and originally put in for
    'VAT to encapsulate the exclusions applicable (when a user adds
    'a part number to their uncatalogued parts database).
    'The route MUST have been selected before this call.
    '**************************************************************
    Private Function aBodyLineOK(ByVal Details As String, ByVal details2 As String) As Boolean
        ' True is the default. False is returned only for a UPART route with a non-empty
        ' description not containing "BLANK" and details2 of "Z".
        aBodyLineOK = True
        Dim OKName As Object
        Try
            'For UPART there is a need to exclude blank UPART descriptions
            If Microsoft.VisualBasic.Left(Globals.SYBEMEXCode, 5) = "UPART" Then
                If Details <> String.Empty Then
                    If InStr(UCase(Details), "BLANK") = 0 Then
                        'Scenario when fixed to concur classification to Z order; e.g. KIT
                        'only applies under almost cirumstances where UPART is being used.
                        If details2 = "Z" Then Return False
                    End If
                End If
            End If
        Catch ex As Exception
            E7000(OKName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Function
    '**************************************************************
    'Routine to determine if the SYBEMEX keyword is OK for
    'processing (line or body).  This routine is re-entrant to cope with
    'possible changes to preceeding characteristics asked
    'for VPS parts in 2014 (to cater for specs to replace all systems, and
    'to add a character in front of the VPS to cater for specific attributes).
    'The route MUST have been selected before this call.
    '**************************************************************
    Private Function aMAMKEYOK(ByVal Details As String) As Boolean
        aMAMKEYOK = False
        Dim OKName As Object
        Try
            ' Under Option Compare Text this match ignores case.
            If VrmC.MAMKEY = Details Then Return True
            ' A 16-character key passes when its last 15 characters equal MAMKEY, so one leading
            ' extra character is accepted.
            If Len(Details) = 16 Then
                'Determine if the MAMKEY with a preceeding character is OK
                If Microsoft.VisualBasic.Right(Details, 15) = VrmC.MAMKEY Then Return True
            End If
        Catch ex As Exception
            E7000(OKName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Function
    '***************************************************************
    'Routine to save the VRM and form program group by subgroup by
    'appending to a history file and writing it back.
    '***************************************************************
    Private Sub WriteVRMSubGroup(ByVal WriteFile As Boolean)
        Dim OKName As Object
        Dim x As Integer
        Dim y As Integer
        Dim VRMSG As String
        Dim ColVal As String
        Dim VRMNew As Boolean
        Dim FileLine As String
        Dim LockDate As String
        Dim LockHeld As Boolean = False
        If RecHist Then Exit Sub
        Dim SrdbR As IO.StreamReader = Nothing
        Dim SrdbW As IO.StreamWriter = Nothing
        Try
            AllHist = Nothing : ReDim AllHist(0) : AllHist(0) = String.Empty
            'First create a list of all histories by reading in a text file
            If IO.File.Exists(VRMPath & "lvh.dl") Then
                ' Starting at -1 puts the first line read into slot 0. An empty file leaves the
                ' single empty slot from the reset.
                y = 0 - 1
                SrdbR = OpenReader(VRMPath & "lvh.dl")
                While Not SrdbR.EndOfStream
                    FileLine = SrdbR.ReadLine()
                    y = y + 1
                    ReDim Preserve AllHist(y)
                    AllHist(y) = Enc.Decr(FileLine, False)
                End While
                CloseReader(SrdbR, True)
                VRMNew = True
                For y = 0 To UBound(AllHist)
                    If Trim(field(txtVRM.Text, "-", 1)) = Trim(field(AllHist(y), "¦", 1)) Then VRMNew = False
                Next y
                If VRMNew Then
                    ' After the loop y is one past the last index, so this grows the array by two;
                    ' the slot between stays empty and is dropped on writing.
                    ReDim Preserve AllHist(y + 1)
                    AllHist(y + 1) = Trim(field(txtVRM.Text, "-", 1)) & "¦"
                End If
            End If
            'Then put out the lock file to say the history file is in use.
            If WriteFile Then
                'Wait for an existing lock file to clear, removing it once it is stale.
                If IO.File.Exists(VRMPath & "lvh.lck") Then
                    'This is an unusual circumstance as the most recent file may be wrong.
                    LockDate = FileDateTime(VRMPath & "lvh.lck")
                    ' Spins until the other holder removes the lock, or deletes it once the clock
                    ' is more than 10 seconds past the lock file's timestamp, which is read only
                    ' once.
                    While IO.File.Exists(VRMPath & "lvh.lck")
                        If DateDiff("s", LockDate, Now) > 10 Then
                            IO.File.Delete(VRMPath & "lvh.lck")
                        End If
                    End While
                End If
                'Now can confidently go and write the flat file
                SrdbW = OpenWriter(VRMPath & "lvh.lck", False)
                CloseWriter(SrdbW, True)
                LockHeld = True
            End If
            'Now add the program group and subgroup to the VRM's entry in the history,
            'or start a new entry if the VRM is not yet there.
            VRMSG = lstPrgGrp.Items(lstPrgGrp.SelectedIndex) & "~" & _
                    lstSubGrp.Items(lstSubGrp.SelectedIndex)
            ' Jumping here skips the reset of VRMNew below, so a VRM added to the history above
            ' with no group is still written out when WriteFile is True.
            If Trim(VRMSG) = "~" Then GoTo NoVRMSave
            'Initialise flag etc.
            VRMNew = False : Dim VRMFound As Boolean = False
            For y = 0 To UBound(AllHist)
                If field(AllHist(y), "¦", 1) = Trim(field(txtVRM.Text, "-", 1)) Then
                    VRMFound = True : Exit For
                End If
            Next y
            If Not VRMFound Then
                ' When no history file was read, slot 0 is the empty one left by the reset, so it
                ' becomes the new entry.
                AllHist(0) = Trim(field(txtVRM.Text, "-", 1)) & "¦" & VRMSG & "¦"
                VRMNew = True
            Else
                If field(AllHist(y), "¦", 1) = Trim(field(txtVRM.Text, "-", 1)) Then
                    For x = 2 To field_max(AllHist(y), "¦") + 1
                        ColVal = field(AllHist(y), "¦", x)
                        ' The match is trimmed and case-insensitive. For example, the entry
                        ' "AB12CDE¦GRP~SUB¦" with "grp~sub" selected is left unchanged.
                        If Trim(UCase(VRMSG)) = Trim(UCase(ColVal)) Then
                            ' Setting x to -1 marks a duplicate. Without a match, x ends past the
                            ' last field and is never -1.
                            x = -1 : Exit For
                        End If
                    Next x
                    If x <> -1 Then
                        If Trim(VRMSG) <> String.Empty Then
                            AllHist(y) = AllHist(y) & VRMSG & "¦"
                            VRMNew = True
                        End If
                    End If
                End If
            End If
NoVRMSave:
            'Finally update history file if a VRM has been added, otherwise leave unchanged.
            If WriteFile Then
                ' The file is rewritten only when an entry was added or extended.
                If VRMNew Then
                    SrdbW = OpenWriter(VRMPath & "lvh.dl", False)
                    For y = 0 To UBound(AllHist)
                        ' Empty slots are skipped, so gaps left by the array growing never reach
                        ' the file.
                        If Trim(AllHist(y)) <> String.Empty Then
                            FileLine = AllHist(y) : SrdbW.WriteLine(Enc.Encr(FileLine, False))
                        End If
                    Next y
                    CloseWriter(SrdbW, True)
                End If
            End If
        Catch ex As Exception
            MsgBox("Problem writing VRM history - " & Err.Description, MsgBoxStyle.Information, "Write VRM History")
            E7000(OKName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", True)
        Finally
            CloseReader(SrdbR, False) : CloseWriter(SrdbW, False)
            'Delete related lock file to allow other users to update the history file.
            If LockHeld Then IO.File.Delete(VRMPath & "lvh.lck")
        End Try
    End Sub
    '*************************************************************
    'Search the part grid cells for supplementary information text
    'and indicate the match status for the body addon.
    'Called by: BodyAddon
    '*************************************************************
    Private Sub SearchSuppInfo(ByVal Stxt As String, ByVal Wmatch As String, ByVal Coln As Integer, _
                               ByRef Bmatch As Boolean)

        Dim OKName As Object
        Dim Indx As Object
        Try
            OKName = "SearchSuppInfo - "
            Dim x As Integer
            'Normal processing field looks at from just after the main description to
            'just before the complex code, so pick up complex code on cell itself.
            For x = Coln - 28 To Coln - 10
                If Trim(PrtGrd(Indx, x)) <> String.Empty Then
                    If Trim(Stxt) <> String.Empty Then
                        'Determine if the text is found
                        If InStr(UCase(PrtGrd(Indx, x)), Stxt) > 0 Then
                            ' Only "BODY" sets Bmatch. Bmatch is never cleared here, so the caller
                            ' sets its starting value.
                            If Wmatch = "BODY" Then
                                Bmatch = True : Exit For
                            End If
                        End If
                    End If
                End If
            Next x
        Catch ex As Exception
            E7000(OKName & New System.Diagnostics.StackFrame().GetMethod().Name(), ex, , True)
        End Try
    End Sub
    '***************************************************************
    'Routine to determine if a VPS part is an OE type.
    '***************************************************************
    Private Function OeTypes() As Boolean
        OeTypes = False
        Dim OKName As Object
        Try
            'DISC -> DISCS, BR -> BRAKES/LININGS, PADS -> PADS/LININGS,
            'SHOE -> SHOES/LININGS, KIT -> KITS and DRUM -> DRUMS
            If lblInfo.Text = "DISC-BR" Or lblInfo.Text = "PADS-BR" Or _
               lblInfo.Text = "SHOE-BR" Or lblInfo.Text = "KITS-BR" Or lblInfo.Text = "DRUM-BR" Then
                Return True
            End If
        Catch ex As Exception
            E7000(OKName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Function

End Class
End Namespace
