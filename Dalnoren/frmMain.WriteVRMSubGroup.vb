' Keeps a history of selections for each vehicle registration, and answers a few yes/no checks for
' the main form. The main routine loads the encrypted history file into the shared AllHist array.
' Each record there has the form "registration¦entry¦entry¦". The routine merges the current
' selection into that registration's record and writes the file back. When asked to write, it
' guards the file with a lock file next to it, and removes that lock only if it made it. Option
' Compare Text makes "=" string comparisons here ignore case.
Option Compare Text

Imports System.IO
Imports System.Runtime.InteropServices
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region " Windows Form Designer generated code "


#End Region

#Region " Module level declarations "
#End Region

#Region " Ord Functions "


    ''' <summary>
    ''' Starts as True, so it returns False only when SYBEMEXCode begins with UPART, Details is
    ''' non-empty without BLANK in it, and details2 is Z; an exception is reported and leaves the
    ''' True result.
    ''' </summary>
    Private Function aBodyLineOK(ByVal Details As String, ByVal details2 As String) As Boolean
        Dim Thismethod As Object
        aBodyLineOK = True
        Try
            If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                If Details <> String.Empty Then
                    If InStr(UCase(Details), "BLANK") = 0 Then
                        If details2 = "Z" Then
                            Return False
                        End If
                    End If
                End If
            End If

        Catch Ex As Exception
            E7000(Thismethod & Reflection.MethodBase.GetCurrentMethod.Name, Ex, "", False)
        End Try
    End Function

    ''' <summary>
    ''' Builds the history in memory even when WriteFile is False, but takes the lock and saves only
    ''' when it is True; a non-empty MultiListItem replaces the selected sub group. The routine does
    ''' nothing while RecHist is set.
    ''' </summary>
    Private Sub WriteVRMSubGroup(ByVal WriteFile As Boolean, Optional ByVal MultiListItem As String = "")
        Dim Thismethod As Object
        Dim Y As Integer
        Dim s As String
        Dim sHistLine, temp As String
        Dim z As Integer
        Dim okay As Boolean
        If RecHist Then Exit Sub
        Dim sr As StreamReader = Nothing
        Dim sr1 As StreamWriter = Nothing
        Dim sGp As String = ""
        Dim sLib As New List(Of String)
        Dim fileString As String = String.Empty
        Dim lockHeld As Boolean = False
        Try
            ' AllHist is rebuilt on every call, so index 0 exists even when there is no history
            ' file.
            AllHist = Nothing
            ReDim AllHist(0)
            AllHist(0) = String.Empty
            If File.Exists(VRMPath & "lvhV8.dl") Then
                Y = -1
                sr = New StreamReader(VRMPath & "lvhV8.dl", System.Text.Encoding.Default)
                Do While Not sr.EndOfStream
                    s = sr.ReadLine
                    Y = Y + 1
                    ReDim Preserve AllHist(Y)
                    ' Each file line is decrypted on its own, so one record cannot span lines.
                    AllHist(Y) = Enc.Decr(s, False)
                Loop
                CloseReader(sr, True)
                okay = True
                ' After this loop Y is one past the last index, and that is where a record for an
                ' unseen registration is appended.
                For Y = 0 To UBound(AllHist)
                    If Trim([field](cmbVrm.Text, "-", 1)) = Trim([field](AllHist(Y), "¦", 1)) Then
                        okay = False
                    End If
                Next
                If okay Then
                    ReDim Preserve AllHist(Y)
                    AllHist(Y) = Trim([field](cmbVrm.Text, "-", 1)) & "¦"
                End If

            End If
            If WriteFile Then

                If File.Exists(VRMPath & "lvhV8.lck") Then
                    Dim statusDate As String = FileDateTime(VRMPath & "lvhV8.lck")
                    ' Waits until the lock is gone; a lock whose timestamp is more than 10 seconds
                    ' old is treated as abandoned and deleted.
                    Do While File.Exists(VRMPath & "lvhV8.lck")
                        If DateDiff("s", statusDate, Now) > 10 Then
                            File.Delete(VRMPath & "lvhV8.lck")

                        End If
                    Loop
                End If

                ' Making the empty lock file marks this call as its owner, which the Finally block
                ' relies on.
                sr1 = OpenWriter(VRMPath & "lvhV8.lck", False)
                CloseWriter(sr1, True)
                lockHeld = True
            End If
            If MultiListItem <> "" Then
                sGp = MultiListItem
            Else
                sGp = lstSubGrp.Text
            End If
            Dim lmatch As Boolean = False
            ' Y is left on the matching record, and the merge below edits AllHist(Y) directly.
            For Y = 0 To UBound(AllHist)
                If [field](AllHist(Y), "¦", 1) = Trim([field](cmbVrm.Text, "-", 1)) Then
                    lmatch = True
                    Exit For
                End If
            Next
            If lmatch Then
                If AllHist(Y) <> String.Empty Then
                    Dim hist As String()
                    hist = AllHist(Y).Split("¦")
                    ' Collects the registration's existing entries, skipping the registration
                    ' itself and the empty piece after the trailing separator.
                    For Each grp In hist
                        If grp <> Trim([field](cmbVrm.Text, "-", 1)) _
                        AndAlso grp <> String.Empty Then
                            sLib.Add(grp)
                        End If
                    Next
                End If
            End If
            'Create  new or amend existing entries
            If IsTreeView AndAlso Not ShortCutLookup Then
                If ACDATASET.Tables("ProductTreeSelection").Rows.Count > 0 Then
                    For Each dr As DataRow In ACDATASET.Tables("ProductTreeSelection").Rows
                        ' The first four "~" fields (main group, sub group, Pcn, Oper) are the
                        ' key; an entry with the same key is dropped and added again with the
                        ' current time and date, so a repeated choice moves to the end and is not
                        ' duplicated.
                        For Lo = 0 To sLib.Count - 1
                            If sLib.Item(Lo).Contains(dr("PodMainGrp") & "~" & dr("SubGrp") & "~" & Pcn & "~" & Oper) Then
                                sLib.RemoveAt(Lo)
                                Exit For
                            End If
                        Next
                        sLib.Add(dr("PodMainGrp") & "~" & dr("SubGrp") & "~" & Pcn & "~" & Oper & "~" & DateTime.Now.ToShortTimeString & "~" & DateTime.Now.ToShortDateString & "~" & dr("ProdCode") & "~" & dr("ProdDesc"))
                    Next
                End If
            ElseIf ShortCutLookup Then
                ' Shortcut entries are appended without removing an earlier one with the same key.
                sLib.Add("Shortcut" & "~" & _ShortcutText & "~" & Pcn & "~" & Oper & "~" & DateTime.Now.ToShortTimeString & "~" & DateTime.Now.ToShortDateString)
            Else
                For Lo = 0 To sLib.Count - 1
                    If sLib.Item(Lo).Contains(lstPrgGrp.Text & "~" & sGp & "~" & Pcn & "~" & Oper) Then
                        sLib.RemoveAt(Lo)
                        Exit For
                    End If
                Next
                sLib.Add(lstPrgGrp.Text & "~" & sGp & "~" & Pcn & "~" & Oper & "~" & DateTime.Now.ToShortTimeString & "~" & DateTime.Now.ToShortDateString)
            End If

            For Each ln In sLib
                s = ln
                ' Every entry needs at least four "~" fields; a shorter one makes the Split
                ' indexing fail, and the Catch block reports it.
                fileString = ln.Split("~")(0) & "~" & ln.Split("~")(1) & "~" & ln.Split("~")(2) & "~" & ln.Split("~")(3)

                If Trim(s) <> "~" Then
                    ' okay is reset for each entry, so whether the file is written depends on the
                    ' last entry processed.
                    okay = False

                    ' Without a matching record, index 0 holds a new record
                    ' "registration¦entry¦entry¦". When no history file existed, that is the only slot.
                    If Not lmatch Then

                        'no topic match found write to global only
                        If [field](AllHist(0), "¦", 1) <> Trim([field](cmbVrm.Text, "-", 1)) Then
                            AllHist(0) = Trim([field](cmbVrm.Text, "-", 1)) & "¦"
                        End If
                        AllHist(0) = AllHist(0) & s & "¦"
                        okay = True
                    Else
                        If [field](AllHist(Y), "¦", 1) = Trim([field](cmbVrm.Text, "-", 1)) Then 'group match
                            'adjust global to make current topic the latest selected
                            'wipe out key and lib to pt of insertion
                            If AllHist(Y).Contains(fileString) Then
                                ' Cuts out the old entry with the same key, up to and including
                                ' its "¦". Example: record "R¦G~S~P~O~t1~d1¦" with entry
                                ' "G~S~P~O~t2~d2" leaves "R¦", and the append below gives
                                ' "R¦G~S~P~O~t2~d2¦".
                                Dim loc As Integer = AllHist(Y).IndexOf(fileString)
                                Dim str As String = AllHist(Y).Substring(loc)
                                str = str.Substring(0, str.IndexOf("¦") + 1)
                                AllHist(Y) = AllHist(Y).Remove(loc, str.Length)
                            End If

                            ' Compares the remaining entries ignoring case; z is set to -1 as a
                            ' found flag so the entry is not appended twice.
                            For z = 2 To field_max(AllHist(Y), "¦") + 1
                                temp = [field](AllHist(Y), "¦", z)
                                If Trim(UCase(s)) = Trim(UCase(temp)) Then
                                    z = -1
                                    'topic found    Global remains unchanged
                                    Exit For
                                End If
                            Next
                            If z <> -1 Then

                                If Trim(s) <> String.Empty Then
                                    AllHist(Y) = AllHist(Y) & s & "¦"
                                    okay = True
                                End If
                            End If
                        End If
                    End If
                End If
            Next
            If WriteFile Then
                If okay Then
                    sr1 = OpenWriter(VRMPath & "lvhV8.dl", False)
                    ' Blank slots are skipped, so the written file holds one encrypted line per
                    ' non-empty record.
                    For Y = 0 To UBound(AllHist)
                        If Trim(AllHist(Y)) <> String.Empty Then
                            sHistLine = AllHist(Y)
                            sr1.WriteLine(Enc.Encr(sHistLine, False))
                        End If
                    Next
                    CloseWriter(sr1, True)
                End If
            End If
        Catch Ex As Exception
            ' The user sees a message first, then the error is reported.
            MsgBox("Problem writing VRM history - " & Err.Description, 0 + 64, "Write VRM History")
            E7000(Thismethod & Reflection.MethodBase.GetCurrentMethod.Name, Ex, "", True)
        Finally
            ' Closing the handles here too means an exception cannot leave the history file open.
            CloseReader(sr, False)
            CloseWriter(sr1, False)
            ' Only the lock created by this call is removed.
            If lockHeld Then
                File.Delete(VRMPath & "lvhV8.lck")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Scans the 19 grid columns from Coln-28 to Coln-10; for example, Coln 40 checks columns 12 to
    ''' 30. Bmatch is only ever set to True, so the caller must clear it first, and it is set only
    ''' when Wmatch is BODY and the upper-cased cell contains Stxt.
    ''' </summary>
    Private Sub SearchSuppInfo(ByVal Stxt As String, ByVal Wmatch As String, ByVal Coln As Integer, ByRef Bmatch As Boolean)
        Dim X As Integer
        Dim cntLne As Object
        Dim Thismethod As Object
        Try
            For X = Coln - 28 To Coln - 10 'only search comment lines
                If Trim(PrtGrd(cntLne, X)) <> String.Empty Then
                    If Trim(Stxt) <> String.Empty Then
                        If InStr(UCase(PrtGrd(cntLne, X)), Stxt) > 0 Then
                            If Wmatch = "BODY" Then
                                Bmatch = True
                                Exit For
                            End If
                        End If
                    End If
                End If
            Next X


        Catch Ex As Exception
            E7000(Thismethod & Reflection.MethodBase.GetCurrentMethod.Name, Ex, "", False)
        End Try

    End Sub

    ''' <summary>
    ''' True when lblInfo.Text is one of the five listed codes, matched without regard to case under
    ''' Option Compare Text; an exception leaves False.
    ''' </summary>
    Private Function OeTypes() As Boolean
        Dim Thismethod As Object
        OeTypes = False
        Try
            If lblInfo.Text = "DISC-BR" Or lblInfo.Text = "PADS-BR" Or lblInfo.Text = "SHOE-BR" Or lblInfo.Text = "KITS-BR" Or lblInfo.Text = "DRUM-BR" Then
                OeTypes = True
            End If
        Catch Ex As Exception
            E7000(Thismethod & Reflection.MethodBase.GetCurrentMethod.Name, Ex, "", False)
        End Try

    End Function

#End Region

End Class

End Namespace
