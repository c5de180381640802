' Builds a remote notes request, parses the XML reply into XArrayDB tables, and also sets up the
' parts grid's column widths, shows the current vehicle details in a label and opens the
' connection link. ShowNote puts notes of type AC and then AC1 into PrnArray when Prn is True, and
' into Tg otherwise. It sets PrintThisNote from whichever note is flagged "1". It reads shared
' members such as SharedNotes, SharedNotesINV and SYBEMEXCode, so these must be set before it is
' called. Every method catches its own exceptions and passes them to E7000 with the module and
' method name, so no error reaches the caller.
Option Compare Text

Imports System.Net.Mail
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports C1.C1Excel
Imports C1.Win
Imports System.Xml
Imports System.Math
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Web
Imports XArrayDBObject

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates a new clsConnect and stores its ACatLink in ACLink; if ACatLink throws, ACConnect is
    ''' already replaced but ACLink keeps its old value.
    ''' </summary>
    Private Sub RunLink()
        Try
            ACConnect = New bellaRix.clsConnect
            ACLink = ACConnect.ACatLink
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Sets fixed pixel widths on the tdbParts columns, with a layout chosen by RunLarge.
    ''' </summary>
    Private Sub SetGridUp()
        Try
            If RunLarge = True Then
                tdbParts.Cols(0).Width = 193
                tdbParts.Cols(1).Width = 80
                tdbParts.Cols(2).Width = 90
                tdbParts.Cols(3).Width = 84
                tdbParts.Cols(4).Width = 20
                tdbParts.Cols(5).Width = 20
                tdbParts.Cols(6).Width = 93
                tdbParts.Cols(7).Width = 43
                tdbParts.Cols(8).Width = 26
                tdbParts.Cols(9).Width = 49
                tdbParts.Cols(10).Width = 40
                tdbParts.Cols(11).Width = 22
                tdbParts.Cols(12).Width = 41
                tdbParts.Cols(13).Width = 35
                tdbParts.Cols(14).Width = 35
                ' Columns 47 and 48 are sized and made visible only when XX is at least 1152;
                ' otherwise their width and visibility are left as they were.
                If XX >= 1152 Then
                    tdbParts.Cols(47).Width = 64
                    tdbParts.Cols(48).Width = 63
                    tdbParts.Cols(47).Visible = True
                    tdbParts.Cols(48).Visible = True
                End If
            Else
                ' The non-large layout sets only columns 0 to 7 and widens column 0 from 193 to
                ' 230.
                tdbParts.Cols(0).Width = 230
                tdbParts.Cols(1).Width = 80
                tdbParts.Cols(2).Width = 90
                tdbParts.Cols(3).Width = 82
                tdbParts.Cols(4).Width = 20
                tdbParts.Cols(5).Width = 20
                tdbParts.Cols(6).Width = 93
                tdbParts.Cols(7).Width = 36
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            Exit Sub
        End Try
    End Sub

    Private Sub ShowCarDets()
        Try
            ' Each value is followed by two spaces, so make "A", model "B" and empty other values
            ' give "A  B" followed by eight more spaces.
            Label3.Text = CurMake & "  " & CurModel & "  " & CurSMod & "  " & CurEng & "  " & CurYear & "  "
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            Exit Sub
        End Try
    End Sub


    ''' <summary>
    ''' Nsc to Nyr become the query parameters of the request; Prn chooses PrnArray over Tg as the
    ''' target table.
    ''' </summary>
    Public Sub ShowNote(ByVal Nsc As String, ByVal Npr As String, ByVal Nma As String, ByVal Nmo As String, ByVal Nsm As String, ByVal Nes As String, ByVal Nyr As String, Optional ByVal Prn As Boolean = False)
        Dim xmlDoc As XmlDocument
        Dim NList As XmlNodeList
        Dim MyStr As String = String.Empty
        Dim AA As Integer, BB As Integer, B1 As Integer

        Try
            ' Both tables are created on first use, then cleared and redimensioned to rows 0 to -1
            ' (zero rows) and columns 0 to 8, so no earlier call's notes survive.
            If Tg Is Nothing Then Tg = xArrayCOM.newXArrayDB()
            Tg.Clear()
            Tg.ReDim(0, -1, 0, 8)

            If PrnArray Is Nothing Then PrnArray = xArrayCOM.newXArrayDB()
            PrnArray.Clear()
            PrnArray.ReDim(0, -1, 0, 8)

            ' B1 is the index of the last filled Tg row, and -1 means Tg is empty.
            B1 = -1
            PrintThisNote = String.Empty
            ' A blank engine size or year is sent as "0" so that the query never carries an empty
            ' Es or Yr value.
            If Trim(Nes) = String.Empty Then Nes = "0"
            If Trim(Nyr) = String.Empty Then Nyr = "0"
            ' When NetDown is True no request is made, and both tables and PrintThisNote stay
            ' empty.
            If NetDown = False Then
                If Trim(SharedNotes) = String.Empty Then
                    XmlUrl = MainUrl & "GetActNote?Mc=" & SYBEMEXCode & "&Sc=" & Nsc & "&Pr=" & Npr & "&Man=" & Nma & "&Model=" & Nmo & "&Smod=" & Nsm & "&Es=" & Nes & "&Yr=" & Nyr
                Else
                    ' With shared notes the Mc value gets "^1" appended, for example "Mc=" &
                    ' SYBEMEXCode & "^1&Sc=...".
                    XmlUrl = MainUrl & "GetActNote?Mc=" & SYBEMEXCode & "^1" & "&Sc=" & Nsc & "&Pr=" & Npr & "&Man=" & Nma & "&Model=" & Nmo & "&Smod=" & Nsm & "&Es=" & Nes & "&Yr=" & Nyr
                End If
                XmlUrl = FormatUrl(XmlUrl)
                xmlDoc = New XmlDocument
                ' GetRemoteXML fills xmlDoc and returns any parse error text in MyStr, which is
                ' kept in VRMErr and shown in a message box if AC or AC1 elements exist.
                GetRemoteXML(XmlUrl, xmlDoc, MyStr, 0)
                XmlUrl = String.Empty
                If MyStr <> String.Empty Then VRMErr = "Parse error = " & MyStr

                If xmlDoc.GetElementsByTagName("AC").Count <> 0 Then
                    If MyStr <> String.Empty Then MsgBox(MyStr, MsgBoxStyle.Exclamation)
                    NList = xmlDoc.GetElementsByTagName("AC")
                    If NList.Count > 0 Then
                        If Prn = True Then
                            ' In print mode PrnArray holds one row per AC item at index AA, so a
                            ' note found in SharedNotesINV leaves its row blank instead of
                            ' shifting later rows up.
                            PrnArray.ReDim(0, NList.Count - 1, 0, 8)
                            For AA = 0 To NList.Count - 1
                                ' Find returning -1 means that child 3 of the note was not found
                                ' in SharedNotesINV, and only such notes are copied.
                                If SharedNotesINV.Find(0, 0, NList.Item(AA).ChildNodes.Item(3).InnerXml) = -1 Then
                                    ' Fields 1 to 3 of the caret-delimited child 0 go to columns 0
                                    ' to 2. Field 4, with Chr(194) removed, goes to column 5.
                                    ' Child 1 goes to column 4 and child 2, formatted as "0.0",
                                    ' goes to column 3.
                                    PrnArray(AA, 0) = field(NList.Item(AA).ChildNodes.Item(0).InnerXml, "^", 1)
                                    PrnArray(AA, 1) = field(NList.Item(AA).ChildNodes.Item(0).InnerXml, "^", 2)
                                    PrnArray(AA, 2) = field(NList.Item(AA).ChildNodes.Item(0).InnerXml, "^", 3)
                                    PrnArray(AA, 5) = Replace(field(NList.Item(AA).ChildNodes.Item(0).InnerXml, "^", 4), Chr(194), String.Empty)
                                    PrnArray(AA, 4) = NList.Item(AA).ChildNodes.Item(1).InnerXml
                                    PrnArray(AA, 3) = Format(NList.Item(AA).ChildNodes.Item(2).InnerXml, "0.0", False)
                                End If
                            Next
                        Else
                            For AA = 0 To NList.Count - 1
                                If SharedNotesINV.Find(0, 0, NList.Item(AA).ChildNodes.Item(3).InnerXml) = -1 Then
                                    B1 += 1
                                    ' Tg grows by one row for each kept note, so rows are packed:
                                    ' three AC items with the second excluded give rows 0 and 1.
                                    Tg.ReDim(0, B1, 0, 8)
                                    Tg(B1, 0) = field(NList.Item(AA).ChildNodes.Item(0).InnerXml, "^", 1)
                                    Tg(B1, 1) = field(NList.Item(AA).ChildNodes.Item(0).InnerXml, "^", 2)
                                    Tg(B1, 2) = field(NList.Item(AA).ChildNodes.Item(0).InnerXml, "^", 3)
                                    Tg(B1, 5) = Replace(field(NList.Item(AA).ChildNodes.Item(0).InnerXml, "^", 4), Chr(194), String.Empty)
                                    Tg(B1, 4) = NList.Item(AA).ChildNodes.Item(1).InnerXml
                                    Tg(B1, 3) = Format(NList.Item(AA).ChildNodes.Item(2).InnerXml, "0.0", False)
                                    ' Column 6 is "A" when the note's owner (child 4) equals
                                    ' SYBEMEXCode, otherwise "X^" plus that owner; the sort at
                                    ' the end depends on this.
                                    Tg(B1, 6) = "A"
                                    If NList.Item(AA).ChildNodes.Item(4).InnerXml <> SYBEMEXCode Then
                                        Tg(B1, 6) = "X^" & NList.Item(AA).ChildNodes.Item(4).InnerXml
                                    End If
                                    Tg(B1, 7) = NList.Item(AA).ChildNodes.Item(3).InnerXml
                                    Tg(B1, 8) = field(NList.Item(AA).ChildNodes.Item(0).InnerXml, "^", 6)
                                    ' Because each note flagged "1" overwrites PrintThisNote, the
                                    ' last flagged note in list order wins.
                                    If Tg(B1, 8) = "1" Then PrintThisNote = Tg(B1, 5)
                                End If
                            Next
                        End If
                    End If
                End If

                If xmlDoc.GetElementsByTagName("AC1").Count <> 0 Then
                    If MyStr <> String.Empty Then MsgBox(MyStr, MsgBoxStyle.Exclamation)
                    NList = xmlDoc.GetElementsByTagName("AC1")
                    If NList.Count > 0 Then
                        If Prn = True Then
                            ' BB is the first free row after the AC rows. For example, with AC
                            ' rows 0 to 3, BB is 4 and two AC1 items fill rows 4 and 5.
                            BB = PrnArray.UpperBound(1) + 1
                            Tg.ReDim(0, NList.Count - 1, 0, 8)
                            PrnArray.ReDim(0, BB + NList.Count - 1, 0, 8)
                            For AA = 0 To NList.Count - 1
                                ' AC1 items in print mode are copied without checking
                                ' SharedNotesINV.
                                PrnArray(BB + AA, 0) = field(NList.Item(AA).ChildNodes.Item(0).InnerXml, "^", 1)
                                PrnArray(BB + AA, 1) = field(NList.Item(AA).ChildNodes.Item(0).InnerXml, "^", 2)
                                PrnArray(BB + AA, 2) = field(NList.Item(AA).ChildNodes.Item(0).InnerXml, "^", 3)
                                PrnArray(BB + AA, 5) = Replace(field(NList.Item(AA).ChildNodes.Item(0).InnerXml, "^", 4), Chr(194), String.Empty)
                                PrnArray(BB + AA, 4) = NList.Item(AA).ChildNodes.Item(1).InnerXml
                                PrnArray(BB + AA, 3) = Format(NList.Item(AA).ChildNodes.Item(2).InnerXml, "0.0", False)
                            Next

                        Else
                            If AA > 0 Then BB += 1
                            ' Tg is resized to rows 0 to B1 so that the AC rows are kept before
                            ' the AC1 rows are appended after them.
                            Tg.ReDim(0, B1, 0, 8)
                            For AA = 0 To NList.Count - 1
                                If SharedNotesINV.Find(0, 0, NList.Item(AA).ChildNodes.Item(3).InnerXml) = -1 Then
                                    B1 += 1
                                    Tg.ReDim(0, B1, 0, 8)
                                    ' AC1 rows carry only the text in column 5 and the flag in
                                    ' column 8, and the other columns are blank.
                                    Tg(B1, 0) = String.Empty
                                    Tg(B1, 1) = String.Empty
                                    Tg(B1, 2) = String.Empty
                                    Tg(B1, 5) = Replace(field(NList.Item(AA).ChildNodes.Item(0).InnerXml, "^", 4), Chr(194), String.Empty)
                                    Tg(B1, 4) = String.Empty
                                    Tg(B1, 3) = String.Empty
                                    ' For AC1 the flag comes from the second Chr(165)-delimited
                                    ' field, not from the sixth caret field used for AC.
                                    Tg(B1, 8) = field(NList.Item(AA).ChildNodes.Item(0).InnerXml, Chr(165), 2)
                                    If Tg(B1, 8) = "1" Then PrintThisNote = Tg(B1, 5)
                                End If
                            Next
                        End If
                    End If
                End If
                NList = Nothing
                xmlDoc = Nothing
            End If
            ' An ascending string sort on column 6 puts the "A" rows ahead of the "X^" owner rows
            ' and groups those by owner; it also runs when Tg is empty.
            Tg.QuickSort(Tg.LowerBound(1), Tg.UpperBound(1), 6, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            Exit Sub
        End Try
    End Sub

End Class
End Namespace
