' Keeps a recent-lookups history of vehicle registrations in an encrypted text file, lvV8.dl, one
' caret-delimited record per line. WriteVRM adds the current lookup as the first line and rewrites
' the file under a lock file. LoadLastVrm reads it back into the shared VrmAr array and the cmbVrm
' list, and loads lvhV8.dl into AllHist. LoadVRMHistory turns VrmAr into distinct rows of the
' VRMHistory table, so it needs LoadLastVrm or WriteVRM to have filled VrmAr first. Option Compare
' Text makes string comparisons here case-insensitive, including the registration match and the
' "UPART" prefix test.
Option Compare Text

Imports System
Imports System.Security
Imports System.Security.Cryptography
Imports System.IO

Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports System.Net.Mail
Imports System.Threading

Imports C1.Win.C1Command
Namespace Dalnoren
Partial Public Class frmMain
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Builds a record from the first row of the VRMc table, stamps it with the current time and
    ''' operator, and merges it into lvV8.dl with the new record first. VrmAr is left holding the
    ''' merged list.
    ''' </summary>
    Private Sub WriteVRM(ByVal VrmC As String, ByVal ActReg As String)
        Dim n As Object
        Dim Valeur As Long
        Try
            WriteAClog("WriteVRM - Start")
            ' Spaces and tabs are removed so that the same plate typed with different spacing
            ' matches stored field 1.
            ActReg = Replace(Replace(ActReg, " ", ""), vbTab, "")
            Dim z As String
            Dim i2 As Integer
            Dim VRMDT As String
            If File.Exists(VRMPath & "lvV8.lck") Then
                VRMDT = FileDateTime(VRMPath & "lvV8.lck")
                Do While File.Exists(VRMPath & "lvV8.lck")
                    ' The 10 seconds run from the lock file's timestamp, read once before the
                    ' loop. A lock older than that is treated as abandoned and deleted rather than
                    ' waited on forever.
                    If DateDiff("s", VRMDT, Now) > 10 Then
                        File.Delete(VRMPath & "lvV8.lck")
                    End If
                    ' DoingEvents is raised only while messages are pumped, so other handlers can
                    ' tell they run inside this wait.
                    DoingEvents = True
                    Application.DoEvents()
                    DoingEvents = False
                Loop
            End If
            ' create lock 
            File.Create(VRMPath & "lvV8.lck").Dispose()
            i2 = 0
            VrmAr = Nothing
            ' Only row 0 of VRMc is used, so the table must hold at least one row.
            Dim vOUTR As DataRow = ACDATASET.Tables("VRMc").Rows(0)
            ' This yields 45 fields, counted from 1 as Field uses them here: 1 is the
            ' registration, 3 the model, 22 the year, 41 the timestamp (field 40 is left empty by
            ' the doubled caret) and 44 the operator. LoadLastVrm and LoadVRMHistory rely on these
            ' positions.
            z = ActReg & "^" & vOUTR("SYBEMEXMake") & "^" & vOUTR("SYBEMEXModel") & "^" & vOUTR("Fuel") & "^" & vOUTR("SybemexEngSize") & "^" & vOUTR("Transmission") & "^" & vOUTR("VIN") & "^" & vOUTR("EngineNo") & "^" & vOUTR("DateRegistered") & "^" & vOUTR("DateRegistered") & "^" & vOUTR("Imported") & "^" & "" & "^" & "" & "^" & "" & "^" & vOUTR("Colour") & "^" & "" & "^" & "" & "^" & vOUTR("Scrapped") & "^" & vOUTR("Exported") & "^" & vOUTR("Weight") & "^" & vOUTR("Wheelplan") & "^" & vOUTR("YearOfManufacture") & "^" & vOUTR("BodyPlan") & "^" & vOUTR("Model") & "^" & vOUTR("EngineSize") & "^" & vOUTR("MaMSModel") & "^" & "" & "^" & "" & "^" & vOUTR("EngineModel") & "^" & vOUTR("Gear") & "^" & vOUTR("BHP") & "^" & vOUTR("KW") & "^" & vOUTR("IndVal") & "^" & vOUTR("Co2Em") & "^" & vOUTR("Ident1") & "^" & vOUTR("Valves") & "^" & vOUTR("MSCode") & "^" & "" & "^" & "" & "^" & "^" & DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "^" & vOUTR("V8Keys") & "^" & vOUTR("CarwebKey") & "^" & Oper & "^" & vOUTR("VRMType")

            ReDim VrmAr(i2)
            VrmAr(i2) = z
            If File.Exists(VRMPath & "lvV8.dl") Then
                Valeur = FreeFile()
                FileOpen(Valeur, VRMPath & "lvV8.dl", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                Do While Not EOF(Valeur)
                    z = LineInput(Valeur)
                    z = Enc.Decr(z)
                    If Trim(z) <> String.Empty Then
                        i2 = i2 + 1
                        ' The counter also rises for lines that are then skipped, so at most 1000
                        ' lines are read from the old file.
                        If i2 > 1000 Then Exit Do
                        ' With a SYBEMEXCode starting "UPART", every old line is kept, including
                        ' earlier lookups of the same plate.
                        If Strings.Left(SYBEMEXCode, 5) = "UPART" Then
                            ReDim Preserve VrmAr(i2)
                            VrmAr(i2) = z
                        ElseIf Field(z, "^", 1) <> ActReg Then
                            ' Skipped lines leave Nothing slots in VrmAr, because i2 has already
                            ' advanced.
                            ReDim Preserve VrmAr(i2)
                            VrmAr(i2) = z
                        End If
                    End If
                Loop
                FileClose(Valeur)
                File.Delete(VRMPath & "lvV8.dl")
                Valeur = FreeFile()
                FileOpen(Valeur, VRMPath & "lvV8.dl", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                For i2 = 0 To UBound(VrmAr)
                    ' Trim of a Nothing slot gives an empty string, so the gaps and blank lines
                    ' are not written.
                    If Trim(VrmAr(i2)) <> String.Empty Then
                        z = VrmAr(i2)
                        z = Enc.Encr(z)
                        PrintLine(Valeur, z)
                    End If
                Next
                FileClose(Valeur)
            Else
                ' With no existing file, the history holds just the new record.
                Valeur = FreeFile()
                FileOpen(Valeur, VRMPath & "lvV8.dl", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                z = VrmAr(0)
                z = Enc.Encr(z)
                PrintLine(Valeur, z)
                FileClose(Valeur)
            End If
            File.Delete(VRMPath & "lvV8.lck")
            WriteAClog("WriteVRM - End")
        Catch ex As Exception
            E7000(n & System.Reflection.MethodBase.GetCurrentMethod.Name, ex)
        Finally

            FileClose(Valeur)
        End Try

    End Sub

    ''' <summary>
    ''' Fills cmbVrm and VrmAr from lvV8.dl and AllHist from lvhV8.dl. When neither file exists,
    ''' each array holds one element: an empty VrmAr slot and an empty AllHist string.
    ''' </summary>
    Private Sub LoadLastVrm(Optional ByVal Lg As Boolean = False)
        Dim n As Object
        Dim Valeur As Long
        Dim Buff As String = String.Empty
        Dim i2 As Integer

        Try
            WriteAClog("LoadLastVrm - Start")
            VrmAr = Nothing
            ReDim VrmAr(0)
            i2 = -1
            cmbVrm.Items.Clear()
            Application.DoEvents()
            If Dir(VRMPath & "lvV8.dl") <> "" Then
                Valeur = FreeFile()
                FileOpen(Valeur, VRMPath & "lvV8.dl", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                Do While Not EOF(Valeur)
                    Buff = LineInput(Valeur)
                    Buff = Enc.Decr(Buff)
                    ' Lines that split into more than 45 fields are ignored. The 45-field layout
                    ' written by WriteVRM passes this test.
                    If Buff.Split("^").Count <= 45 Then
                        If Trim(Field(Buff, "^", 1)) <> "" Then
                            ' The combo gets at most LVRM entries, shown as registration and field
                            ' 3, for example "AB12CDE - FOCUS".
                            If Not i2 > LVRM Then
                                If cmbVrm.Items.Count < LVRM Then cmbVrm.Items.Add(Field(Buff, "^", 1) & " - " & Field(Buff, "^", 3))

                            End If
                            ' In UPART mode VrmAr stays at its single empty slot, so
                            ' LoadVRMHistory then adds no rows.
                            If Strings.Left(SYBEMEXCode, 5) <> "UPART" Then
                                i2 = i2 + 1
                                ReDim Preserve VrmAr(i2)
                                VrmAr(i2) = Buff
                            End If
                        End If
                    End If
                Loop
                FileClose(Valeur)

            End If
            Application.DoEvents()

            ' Every line of lvhV8.dl is decrypted into AllHist as it stands, blank lines included,
            ' starting at index 0.
            AllHist = Nothing
            ReDim AllHist(0)
            AllHist(0) = ""
            If Dir(VRMPath & "lvhV8.dl") <> "" Then
                i2 = -1
                Valeur = FreeFile()
                FileOpen(Valeur, VRMPath & "lvhV8.dl", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                Do While Not EOF(Valeur)
                    Buff = LineInput(Valeur)
                    i2 = i2 + 1
                    ReDim Preserve AllHist(i2)
                    AllHist(i2) = Enc.Decr(Buff)
                Loop
                FileClose(Valeur)
            End If

            WriteAClog("LoadLastVrm - End")

        Catch ex As Exception
            Dim Elrr As ErrObject = Err()
            E7000(n & "LoadLastVRM", Elrr)
        Finally
            FileClose(Valeur)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the VRMHistory table from VrmAr, one row per distinct combination of 13 vehicle
    ''' fields. It returns at once while DoingVrm is set.
    ''' </summary>
    Private Sub LoadVRMHistory(Optional ClearVRM As Boolean = False)
        If DoingVrm Then Exit Sub
        WriteAClog("LoadVRMHistory - start")
        ACDATASET.Tables("VRMHistory").Rows.Clear()
        Dim i As Object
        ' Doubles single quotes so values stay valid literals in the Select filter, for example
        ' O'Neil becomes 'O''Neil'.
        Dim Q As Func(Of String, String) = Function(s) Replace(s, "'", "''")

        For i = 0 To UBound(VrmAr)
            If Not VrmAr(i) Is Nothing Then
                ' Records without a date in field 41 are skipped. This includes Nothing gaps and
                ' lines written in another layout.
                If IsDate(Field(VrmAr(i), "^", 41)) Then
                    Dim Findexp As String
                    Findexp = "VRM = '" & Q(Field(VrmAr(i), "^", 1)) & "' and Make = '" & Q(Field(VrmAr(i), "^", 2)) & "' and Model = '" & Q(Field(VrmAr(i), "^", 3)) & "' and [Sub Model] = '" & Q(Field(VrmAr(i), "^", 26)) & "' and [Engine Size] = '" & Q(Field(VrmAr(i), "^", 5)) & "' and Year = '" & Q(Field(VrmAr(i), "^", 22)) & "' and Fuel = '" & Q(Capitalise(Field(VrmAr(i), "^", 4))) & "' and Transmission = '" & Q(Field(VrmAr(i), "^", 6)) & "' and Colour = '" & Q(Field(VrmAr(i), "^", 15)) & "' and BHP = '" & Q(Field(VrmAr(i), "^", 31)) & "' and KW = '" & Q(Field(VrmAr(i), "^", 32)) & "' and Valves = '" & Q(Field(VrmAr(i), "^", 36)) & "' and [Exact CC] = '" & Q(Field(VrmAr(i), "^", 25)) & "'"

                    Dim V As System.Data.DataRow = ACDATASET.Tables("VRMHistory").Select(Findexp).FirstOrDefault
                    ' A row is added only when no row matches all 13 fields. Because the newest
                    ' record comes first in VrmAr, the kept row carries the most recent DateTime
                    ' and Operator. Fuel is capitalised both in the filter and in the stored
                    ' value, so the two stay comparable.
                    If V Is Nothing Then
                        Dim Row As System.Data.DataRow = ACDATASET.Tables("VRMHistory").NewRow
                        With Row
                            .Item("VRM") = Field(VrmAr(i), "^", 1)
                            .Item("Make") = Field(VrmAr(i), "^", 2)
                            .Item("Model") = Field(VrmAr(i), "^", 3)
                            .Item("Sub Model") = Field(VrmAr(i), "^", 26)
                            .Item("Engine Size") = Field(VrmAr(i), "^", 5)
                            .Item("Year") = Field(VrmAr(i), "^", 22)
                            .Item("Fuel") = Capitalise(Field(VrmAr(i), "^", 4))
                            .Item("Transmission") = Field(VrmAr(i), "^", 6)
                            .Item("Colour") = Field(VrmAr(i), "^", 15)
                            .Item("BHP") = Field(VrmAr(i), "^", 31)
                            .Item("KW") = Field(VrmAr(i), "^", 32)
                            .Item("Valves") = Field(VrmAr(i), "^", 36)
                            .Item("Exact CC") = Field(VrmAr(i), "^", 25)
                            .Item("DateTime") = Field(VrmAr(i), "^", 41)
                            .Item("Operator") = Field(VrmAr(i), "^", 44)
                        End With
                        ACDATASET.Tables("VRMHistory").Rows.Add(Row)
                    End If
                End If
            End If
        Next

        Console.WriteLine("LoadVRMHistory - end")
        WriteAClog("LoadVRMHistory - end")
    End Sub

End Class
End Namespace
