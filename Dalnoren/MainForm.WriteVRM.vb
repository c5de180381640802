Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Xml
Imports System.Data.SqlClient
Imports System.Math
Imports System.IO
Imports XArrayDBObject
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Misc Functions"
    Private Sub cmdCompress_CheckSecOut(ByRef WhGrd As XArrayDB, ByRef fd As Boolean, ByRef EngCodeCol As Int32, ByVal ThisSec As String, ByVal PrtNum As String) 'BR197
        Dim SecRow As Integer
        Dim ScanCol As Integer
        Dim PrtRow As Integer

        Try
            EngCodeCol = -1

            'get engine codes column
            If Trim(ThisSec) <> String.Empty Then
                SecRow = -1
                SecRow = SuppInfo.Find(0, 0, ThisSec, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                If SecRow >= 0 Then
                    For ScanCol = 1 To SuppInfo.UpperBound(2)
                        If Trim(SuppInfo(SecRow, ScanCol)) <> String.Empty Then
                            If InStr(UCase(SuppInfo(SecRow, ScanCol)), "ENG CODE/SERIES") > 0 Then 'BR134 - al
                                'engine codes col found
                                EngCodeCol = ScanCol + 15
                                Exit For
                            ElseIf InStr(UCase(SuppInfo(SecRow, ScanCol)), "ENG CODE") > 0 Then 'BR134 - al
                                'engine codes col found
                                EngCodeCol = ScanCol + 15
                                Exit For
                            ElseIf InStr(UCase(SuppInfo(SecRow, ScanCol)), "ENGINE CODE") > 0 Then 'BR134 - al
                                'engine codes col found
                                EngCodeCol = ScanCol + 15
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
            If EngCodeCol <> -1 Then
                'BR134 see if engine codes are available for grid components, if so send for E to add to LGA_DATA
                PrtRow = -1
                PrtRow = WhGrd.Find(0, WhCol.PrtNum, PrtNum, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                While PrtRow >= 0
                    'BR177 Find line on grid with engine code, copy and paste to other parts on the same line
                    If WhGrd(PrtRow, EngCodeCol) <> String.Empty Then 'BR153 - al
                        fd = True
                    End If
                    'end BR177
                    If PrtRow + 1 <= WhGrd.UpperBound(1) Then
                        PrtRow = WhGrd.Find(PrtRow + 1, WhCol.PrtNum, PrtNum, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                        'BR177 End Loop once Engine codes are found
                        If fd Then
                            PrtRow = -1
                        End If
                        'end BR177
                    Else
                        PrtRow = -1
                    End If
                End While
            End If
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
#End Region

#Region "OE Types WhNo"
    Private Function OeTypes() As Boolean
        Dim ThisOE As Boolean = False

        Try
            'OE types
            If lblInfo.Text = "DISC-BR" _
            Or lblInfo.Text = "PADS-BR" _
            Or lblInfo.Text = "SHOE-BR" _
            Or lblInfo.Text = "KITS-BR" _
            Or lblInfo.Text = "DRUM-BR" Then 'BR184
                ThisOE = True
            End If
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
        OeTypes = ThisOE
    End Function
#End Region

#Region " Misc Functions"
    Private Sub WriteVRMSubGroup(ByVal WriteFile As Boolean)
        Dim CurRow As Integer
        Dim VrmSubGrp As String
        Dim VrmHist As String
        Dim HistCol As Integer
        Dim HistArr As Integer
        Dim ThisSb As String
        Dim CanWr As Boolean
        Dim Rewr As StreamWriter = Nothing
        Dim Rerd As StreamReader = Nothing
        Dim str As String
        Dim LockHeld As Boolean = False

        If RecHist Then Exit Sub
        Try
            AllHist = Nothing
            ReDim AllHist(0)
            AllHist(0) = String.Empty

            'read history file
            If File.Exists(VRMPath & "lvh.dl") Then
                CurRow = -1
                Rerd = OpenReader(VRMPath & "lvh.dl")
                While Not Rerd.EndOfStream
                    VrmHist = Rerd.ReadLine
                    CurRow = CurRow + 1
                    ReDim Preserve AllHist(CurRow)
                    AllHist(CurRow) = Enc.Decr(VrmHist, False)
                End While
                Call CloseReader(Rerd, True)

                'check if current line already in history
                CanWr = True
                For HistArr = 0 To UBound(AllHist)
                    If Trim(field(cmbVrmLast.Text, "-", 1)) = Trim(field(AllHist(HistArr), "¦", 1)) Then
                        'trailing data already in history
                        CanWr = False
                    End If
                Next
                'not there so write it in
                If CanWr Then
                    ReDim Preserve AllHist(HistArr + 1)
                    AllHist(HistArr + 1) = Trim(field(cmbVrmLast.Text, "-", 1)) & "¦"
                End If
            End If

            'create an update lock on history
            If WriteFile Then
                If File.Exists(VRMPath & "lvh.lck") Then
                    str = FileDateTime(VRMPath & "lvh.lck")
                    'loop while locked
                    Do While File.Exists(VRMPath & "lvh.lck")
                        If DateDiff("s", str, Now) > 10 Then
                            'more than 10 seconds so remove lock
                            File.Delete(VRMPath & "lvh.lck")
                        End If
                    Loop
                End If

                Rewr = OpenWriter(VRMPath & "lvh.lck", False)
                LockHeld = True
                Call CloseWriter(Rewr, True)
            End If

            'get the subgroup level on the vrm
            VrmSubGrp = lstPrgGrp.Items(lstPrgGrp.SelectedIndex) & "~" & lstSubGrp.Items(lstSubGrp.SelectedIndex)
            'don't save if its empty
            If Trim(VrmSubGrp) <> "~" Then
                'check if already in history file
                CanWr = False
                Dim AlreadyInList As Boolean = False
                'look for line
                For HistArr = 0 To UBound(AllHist)
                    If field(AllHist(HistArr), "¦", 1) = Trim(field(cmbVrmLast.Text, "-", 1)) Then
                        AlreadyInList = True
                        Exit For
                    End If
                Next

                If Not AlreadyInList Then
                    'not got a history line so write it in
                    AllHist(0) = Trim(field(cmbVrmLast.Text, "-", 1)) & "¦" & VrmSubGrp & "¦"
                    CanWr = True
                ElseIf field(AllHist(HistArr), "¦", 1) = Trim(field(cmbVrmLast.Text, "-", 1)) Then
                    'got a history line, so check if current item not in subgroup history
                    For HistCol = 2 To field_max(AllHist(HistArr), "¦") + 1
                        ThisSb = field(AllHist(HistArr), "¦", HistCol)
                        If Trim(UCase(VrmSubGrp)) = Trim(UCase(ThisSb)) Then
                            'set to no further action
                            HistCol = -1
                            Exit For
                        End If
                    Next
                    'add the new current level?
                    If HistCol <> -1 Then
                        If Trim(VrmSubGrp) <> String.Empty Then
                            AllHist(HistArr) = AllHist(HistArr) & VrmSubGrp & "¦"
                            CanWr = True
                        End If
                    End If
                End If
            End If

            If WriteFile Then
                If CanWr Then
                    'write the netire hist array back to the file
                    Rewr = OpenWriter(VRMPath & "lvh.dl", False)
                    For CurRow = 0 To UBound(AllHist)
                        If Trim(AllHist(CurRow)) <> String.Empty Then
                            VrmHist = CStr(AllHist(CurRow))
                            Rewr.WriteLine(Enc.Encr(VrmHist, False))
                        End If
                    Next
                    Call CloseWriter(Rewr, True)
                End If
            End If
        Catch ex As Exception
            MsgBox("Problem writing VRM history - " & Err.Description, MsgBoxStyle.Information, "Write VRM History")
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", True)
        Finally
            Call CloseReader(Rerd, False)
            Call CloseWriter(Rewr, False)
            'remove lock
            If LockHeld Then File.Delete(VRMPath & "lvh.lck")
        End Try
    End Sub

    Private Sub ReWriteVRM()
        Dim ThisVrm As String
        Dim ThisVrm1 As String
        Dim VrmArr() As String

        Dim CurRow As Integer
        Dim NewVrmRow As Integer
        Dim VrmCnt As Integer

        Dim Rewr As StreamWriter = Nothing
        Dim Rerd As StreamReader = Nothing
        Dim str As String
        Dim LockHeld As Boolean = False
        Try
            If ShowLastVRM = 0 Then Exit Sub
            'BR157 remove the lock on history if a previous one has crashed out
            If File.Exists(VRMPath & "lv.lck") Then
                str = FileDateTime(VRMPath & "lv.lck")
                'loop while locked
                Do While File.Exists(VRMPath & "lv.lck")
                    If DateDiff("s", str, Now) > 10 Then
                        'more than 10 seconds so remove lock
                        File.Delete(VRMPath & "lv.lck")
                    End If
                    Application.DoEvents()
                Loop
            End If
            'end BR157
            File.Create(VRMPath & "lv.lck").Close()
            LockHeld = True
            'find new entry
            ThisVrm = String.Empty
            For CurRow = 0 To UBound(VrmAr)
                If Trim(field(VrmAr(CurRow), "^", 1)) = Trim(field(cmbVrmLast.Text, "-", 1)) Then
                    ThisVrm = VrmAr(CurRow)
                    Exit For
                End If
            Next

            CurRow = 0
            VrmAr = Nothing
            VrmArr = Nothing
            ReDim VrmArr(0)
            VrmArr(0) = String.Empty
            ReDim VrmAr(CurRow)
            VrmAr(CurRow) = ThisVrm

            ThisVrm1 = Trim(field(ThisVrm, "^", 1))

            'read existing lvrms
            'BR157 removes duplicate, also reads last 1000 vrms
            NewVrmRow = -1
            If File.Exists(VRMPath & "lv.dl") Then
                Rerd = OpenReader(VRMPath & "lv.dl")
                While Not Rerd.EndOfStream
                    ThisVrm = Rerd.ReadLine
                    ThisVrm = Enc.Decr(ThisVrm, False)
                    If Trim(ThisVrm) <> String.Empty Then
                        NewVrmRow = NewVrmRow + 1
                        If NewVrmRow > 1000 Then
                            'greater than 1000 exit and just write the first 1000
                            Exit While
                        End If
                        If field(ThisVrm, "^", 1) <> ThisVrm1 Then
                            ReDim Preserve VrmArr(NewVrmRow)
                            VrmArr(NewVrmRow) = ThisVrm
                        End If
                    End If
                End While
                Call CloseReader(Rerd, True)

                File.Delete(VRMPath & "lv.dl")

                Rewr = OpenWriter(VRMPath & "lv.dl", False)
                'write the latest vrm first
                ThisVrm = VrmAr(0)
                ThisVrm = Enc.Encr(ThisVrm, False)
                Rewr.WriteLine(ThisVrm)
                For CurRow = 0 To UBound(VrmArr)
                    If Trim(VrmArr(CurRow)) <> String.Empty Then
                        ThisVrm = VrmArr(CurRow)
                        ThisVrm = Enc.Encr(ThisVrm, False)
                        Rewr.WriteLine(ThisVrm)
                        If CurRow <= 19 Then
                            cmbVrmLast.Items.Add(field(VrmArr(CurRow), "^", 1) & " - " & field(VrmArr(CurRow), "^", 3))
                        End If
                    End If
                Next
                Call CloseWriter(Rewr, True)
            Else
                Rewr = OpenWriter(VRMPath & "lv.dl", False)
                'write the latest vrm first
                ThisVrm = VrmAr(0)
                ThisVrm = Enc.Encr(ThisVrm, False)
                Rewr.WriteLine(ThisVrm)
                Call CloseWriter(Rewr, True)
                cmbVrmLast.Items.Add(field(VrmAr(0), "^", 1) & " - " & field(VrmAr(0), "^", 3))

            End If

            File.Delete(VRMPath & "lv.lck")
            LockHeld = False

            'rewrite the array excluding the removed ones
            VrmCnt = 0
            For CurRow = 0 To UBound(VrmArr)
                If Trim(VrmArr(CurRow)) <> String.Empty Then
                    VrmCnt = VrmCnt + 1
                    ReDim Preserve VrmAr(VrmCnt)
                    VrmAr(VrmCnt) = VrmArr(CurRow)
                End If
            Next
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        Finally
            Call CloseReader(Rerd, False)
            Call CloseWriter(Rewr, False)
            If LockHeld Then File.Delete(VRMPath & "lv.lck")
        End Try
    End Sub
#End Region

#Region " Internet Tests"
    Private Sub TestNet(ByVal ShwMsg As Boolean)
        Dim oResult As XmlDocument = New System.Xml.XmlDocument()
        Dim EToken As String

        Try
            XmlUrl = MainUrl & "GetLoginDEC?UName=" & UserName & "&pword=" & Enc.Encr(Password, False)
            EToken = String.Empty
            If GetRemoteXML(XmlUrl, oResult, EToken, 0) Then
                MsgBox("           Internet Connection now restored " & vbCr & vbCr & "Please restart Autocat Plus to resume normal service.          ", MsgBoxStyle.Information, "Connection Test")
            Else
                LoginERR = EToken
                If ShwMsg Then
                    MsgBox("Unable to locate Server, please try again later.     ", MsgBoxStyle.Information, "Connection Test")
                End If
                'BR0 update ERR pending Server change
                VRMErr = "Parse error = " & EToken
            End If
            oResult = Nothing
        Catch ex As Exception
            MsgBox("Internet Connection Test - " & Err.Description & " - " & Err.Number, MsgBoxStyle.Information, "Internet Connection")
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", True)
        End Try
    End Sub

    Private Sub TestSoap()
    End Sub
#End Region

    'BR185 get the SYBEMEX Make/Model based on the DTP code
    Private Sub GetDTP(ByVal DtpC As String)
        Dim EToken As String
        Dim oResult As XmlDocument

        Try
            If Trim(DtpC) = String.Empty Then
                MsgBox("Unable to populate DTP Codes     ", MsgBoxStyle.Information, "DTP Code")
                Exit Sub
            End If
            XmlUrl = "https://vrm.example/vrmlookup/vrmlookup.asmx/" & "GetAcpDTP?Username=" & UserName & "&Password=" & Enc.Encr(Password, False) & "&DTPCode=" & DtpC
            oResult = New System.Xml.XmlDocument()
            EToken = String.Empty
            If GetRemoteXML(XmlUrl, oResult, EToken, 0) Then
                If Trim(oResult.InnerText) <> String.Empty Then
                    VrmC.SYBEMEXMake = field(oResult.InnerText, "^", 1)
                    VrmC.SYBEMEXModel = field(oResult.InnerText, "^", 2)
                    VrmC.MaMSModel = field(oResult.InnerText, "^", 3)
                End If
            Else
                VRMErr = "Parse error = " & EToken
            End If
            oResult = Nothing
        Catch ex As Exception
            Call E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
