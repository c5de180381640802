' Collapses the rows of the current parts grid into one row per distinct part key and shows the
' result in tdbParts. A first pass sorts the source grid (ResGrd, TmpGrd or PrtGrd, chosen by
' UseRes and FiltArray) on column 1 and collects each distinct caret-delimited key into
' FoundArray. A second pass takes each key, finds every grid row whose column 59 matches its
' leading part, and merges those rows column by column into MyArray. Differing values are joined
' into separated lists, and one usage value is chosen from column 2. MyArray is then sorted, loses
' a blank second row, is stored back into the source global unless OtherSec is set, and is
' displayed; Option Compare Text makes the =, < and > string comparisons below ignore case.
Option Compare Text

Imports Autocat.Globals
Imports XArrayDBObject

Namespace Dalnoren
    Partial Public Class MainForm
        Inherits System.Windows.Forms.Form

#Region " Select an Part from the List and Search "

#Region " Compress Array "
        ''' <summary>
        ''' Runs only after the early-exit checks pass; after the On Error line, a runtime error
        ''' skips the failing statement instead of stopping the merge, so partial results can still
        ''' reach the display.
        ''' </summary>
        Private Sub cmdCompress_Click()

            ' This section will compress the part list into the final result to be presented on the form.
            Dim obsolete As Boolean
            ' Column index reported by cmdCompress_CheckSecOut; it extends substitute keys and,
            ' per key, marks the column in 16–35 that keeps repeated values.
            Dim SEC As Integer
            ' Output grid: row j holds the merged result for FoundArray row j, with the same
            ' column numbering as the source grid.
            Dim MyArray As XArrayDB = Globals.xArrayCOM.newXArrayDB
            Dim x As Integer
            Dim Itself As Boolean
            ' Refers to the same grid object as whichever global source is chosen, so the in-place
            ' writes to columns 3 and 59 also change that global.
            Dim CurrentGrid As XArrayDB = Globals.xArrayCOM.newXArrayDB
            Dim Key As String                           ' Key to the found array
            ' Column 0 holds each distinct key, column 1 the column 4 part text of the first row
            ' that produced it.
            Dim FoundArray As XArrayDB = Globals.xArrayCOM.newXArrayDB
            Dim i As Integer
            Dim k As Integer
            Dim FirstRow As Integer                     ' Has the first row of a set matching the key
            Dim Descrip As String                       ' Has the Part Description
            Dim FindVen As Integer
            Dim tpme As String                          ' Will hold Usage PM
            Dim tfrcl As String                         ' Will hold Usage FRCL
            ' Odr3 to Odr6 hold the four pieces of a column 2 value shaped like "A/B-C/D"; Odr4
            ' and Odr6 are not cleared between keys.
            Dim Odr3 As String
            Dim Odr4 As String = String.Empty
            Dim Odr5 As String
            Dim Odr6 As String = String.Empty
            Dim tCt As String
            Dim tFR As String                           ' Will hold From date
            Dim VenOrder As String                      ' Has the list of vendors
            Dim ix As Integer
            Dim WarnPosition As Integer
            Dim FCode As String                         ' Has the list of function codes
            Dim TempArray As XArrayDB = Globals.xArrayCOM.newXArrayDB    ' Holds the grouped values of columns 16-35
            Dim TypeField As String                     ' Holds the type field
            Dim vName As String                         ' Has a list of matching vendor names
            Dim NoFrcl As Boolean
            Dim holdDis_ As String                      ' Holds displays
            Dim AutReord As String                      ' Has a list of matching autoreorder levels
            Dim ParaRefs As String                      ' Holds paragraph references
            Dim vnumber As String                       ' Has a list of matching vendor numbers
            Dim locCode As String                       ' Has a list of matching location codes
            Dim hold_ As String                         ' Holds the separator
            Dim locQty As String                        ' Has a list of matching quantity at each location
            Dim holdVeh_ As String                      ' Holds Vehicles
            Dim DisVehNo As String
            Dim OrderSec As String = String.Empty
            Dim TDDD As String
            Dim sec_out As String
            ' Column in 16–35 whose values are appended for every row even when already present;
            ' -1 means none.
            Dim No_Length As Integer
            Dim Temp As String

            ' Nothing is compressed until an engine or a year has been chosen.
            If cmbEng.Text = String.Empty And cmbYear.Text = String.Empty Then
                Exit Sub
            End If

            ' With several list items and no single click, compression runs only once the
            ' selection reaches the last item: with 3 items, SelectedIndex 2 continues and
            ' SelectedIndex 1 exits.
            If lstMulti.Items.Count > 1 Then
                If SingleItemClick = False Then    ' If single click event is not fired (multi-select)
                    If lstMulti.Items.Count = lstMulti.SelectedIndex + 1 Then  ' and Count is equal to the last 'selected' item
                    Else    ' Count is not equal to the last selected item
                        Exit Sub    ' exit the compress array section.

                    End If

                End If

            End If

            ' Each filter combo is emptied and left with only "(All)" when the list has more than
            ' one item.
            If lstMulti.Items.Count > 1 Then
                For i = 0 To cmbFilter.Count - 1
                    cmbFilter(i).Items.Clear()
                    cmbFilter(i).Items.Add("(All)")
                Next
            End If

            ' These codes, models and info labels are left uncompressed; UCase and Option Compare
            ' Text both make the matches case-insensitive.
            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                Exit Sub
            ElseIf UCase(cmbMod.Text) = "FOCUS" Then
                Exit Sub
            ElseIf UCase(cmbMod.Text) = "PUNTO" Then
                Exit Sub
            ElseIf UCase(cmbMod.Text) = "KA" Then
                Exit Sub
            ElseIf lblInfo.Text = "BULB-LI" Then
                Exit Sub
            ElseIf lblInfo.Text = "LUBO-LU" Then
                Exit Sub
            ElseIf lblInfo.Text = "EMFI-FU" Then
                Exit Sub
            End If

            ' In the vendor-word loop, a word contained in this text is appended even when
            ' VenOrder already holds it.
            TDDD = "TURBO"

            ' Every runtime error below resumes at the statement after the one that failed.
            On Error GoTo Problems

            ' Holds the separator
            hold_ = "+"

            ' hold_ separates the values collected into the vendor list and the lists for columns
            ' 8–15 and 41; columns 16–35, 45 and 47 use commas instead.
            If Strings.Left(SYBEMEXCode, 4) = "APLL" Then
                hold_ = ","
            End If

            ' A non-empty OtherSec forces PrtGrd as the source and, at the end, leaves the source
            ' grids unchanged.
            If Trim(OtherSec) <> String.Empty Then
                UseRes = False
                FiltArray = False
            End If

            No_Length = -1   ' Default value

            ' Lets the form repaint and handle pending input before the sort.
            Application.DoEvents()
            MyArray.Clear()

            ' UseRes takes priority over FiltArray; with neither set, PrtGrd is used.
            If UseRes = True Then
                CurrentGrid = ResGrd
            Else
                If FiltArray = True Then
                    CurrentGrid = TmpGrd
                Else
                    CurrentGrid = PrtGrd
                End If
            End If

            Application.DoEvents()

            ' Sorts every row on column 1 as ascending text, so FoundArray keys are created in
            ' that order.
            CurrentGrid.QuickSort(CurrentGrid.LowerBound(1), CurrentGrid.UpperBound(1), 1, Globals.SortOrder.XORDER_ASCEND, Globals.DataType.XTYPE_STRING)

            FoundArray.Clear()
            ' FoundArray starts as one empty row, and i = -1 makes the first new key land in row
            ' 0.
            FoundArray.[ReDim](0, 0, 0, 2)
            i = -1
            WarnPosition = 0

            'This routine will compress the list into an array.
            '1. Match same part and nomenclature
            '2. Find all matching part numbers
            '3. Store location as a combination and modify fields.

            For x = 0 To CurrentGrid.UpperBound(1)
                Itself = False
                ' Rows with an empty column 1 give no key.
                If CurrentGrid(x, 1) = String.Empty Then      ' Just a precaution.  Would always be a problem if 1 was empty
                    Continue For
                End If

                ' Descrip and sec_out start from columns 4 and 37; obsolete is cleared for every
                ' row because the key steps below read it after cmdCompress_CheckSecOut.
                sec_out = CurrentGrid(x, 37)
                Descrip = CurrentGrid(x, 4) & "~" & sec_out
                obsolete = False
                Call cmdCompress_CheckSecOut(CurrentGrid, obsolete, SEC, sec_out, Descrip)

                ' The second key part is column 37 when RunLarge, else column 32.
                If RunLarge Then
                    Key = CurrentGrid(x, 4) & "~" & CurrentGrid(x, 37)
                Else
                    Key = CurrentGrid(x, 4) & "~" & CurrentGrid(x, 32)
                End If
                'checks for substitute parts
                If Trim(CurrentGrid(x, 56)) <> String.Empty Then
                    ' Substitute rows add column 56 and, when obsolete, the value in column SEC;
                    ' the full key is written back to column 59 so the second pass can find these
                    ' rows by it.
                    Key = Key & "~" & CurrentGrid(x, 56)
                    'if replacement part number was cross-checked store replacement key by the order it was found under
                    If obsolete Then
                        Key = Key & "~" & CurrentGrid(x, SEC)
                    End If
                    CurrentGrid(x, 59) = Key
                End If
                ' Key layout: base, caret, column 7, then ten more carets, so "P1~S2" with column
                ' 7 "EA" becomes "P1~S2^EA" plus ten carets, giving field 1 the base, field 2
                ' column 7 and fields 3–12 empty. An OrderSec value appended next becomes field
                ' 13, later used as the location. With no such value, the obsolete suffix "^^"
                ' plus column 2 puts column 2 in field 14, which the second pass uses to keep only
                ' rows with that column 2.
                Key += "^"
                Key = Key & CurrentGrid(x, 7) & "^"
                Key += "^"
                Key += "^"
                Key += "^"
                Key += "^"
                Key += "^"
                Key += "^"
                Key += "^"
                Key += "^"
                Key += "^"

                For k = 1 To field_max(OrderSec, ",")
                    ' Each comma-separated OrderSec entry is "name^column"; when its name equals
                    ' field 6 of column 40's caret list, the value in the named column is
                    ' appended.
                    If field(field(OrderSec, ",", k), "^", 1) = field(CurrentGrid(x, 40), "^", 6) Then
                        Key = Key & "^" & CurrentGrid(x, field(field(OrderSec, ",", k), "^", 2))
                    End If
                Next k

                ' Will need to know which parts went to the warning message in order to
                ' separate them from the rest of the part at a later time
                If obsolete Then
                    Key = Key & "^^" & CurrentGrid(x, 2)
                End If

                FirstRow = -1
                ' Exact text match in column 0; a key already present adds nothing, so FoundArray
                ' ends with one row per distinct key.
                FirstRow = FoundArray.Find(0, 0, Key, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)

                If FirstRow = -1 Then    'It has not been found yet.  Resize the array.
                    WarnPosition += 1   'Increase the counter for the warning messages
                    ' The i-th distinct key goes to row i, with column 4 as its part text.
                    i += 1
                    FoundArray.[ReDim](0, i, 0, 2)
                    FoundArray(i, 0) = Key
                    FoundArray(i, 1) = CurrentGrid(x, 4)

                End If
            Next x

            i = -1
            MyArray.Clear()
            ' MyArray and TempArray get one row more than FoundArray; with a single key, the
            ' blank-row check after sorting deletes that extra row if it stayed empty.
            MyArray.[ReDim](0, FoundArray.UpperBound(1) + 1, 1, CurrentGrid.UpperBound(2))
            TempArray.Clear()
            ' TempArray column n collects grid column n + 16, so grid columns 16–35 map to 0–19.
            TempArray.[ReDim](0, FoundArray.UpperBound(1) + 1, 0, 20)

            For j As Integer = 0 To FoundArray.UpperBound(1)

                ' Descrip is the key up to its first caret, e.g. "P1~S2" from "P1~S2^EA^…";
                ' sec_out is the text after the first tilde up to the next tilde or caret, here
                ' "S2".
                Descrip = field(FoundArray(j, 0), "^", 1)
                Itself = False
                sec_out = field(field(FoundArray(j, 0), "~", 2), "^", 1)

                'Reset Sec and No_Length cross-check values for each description iterated
                SEC = -1
                ' No_Length takes SEC as returned for this key, so each key can mark a different
                ' repeat-keeping column.
                No_Length = -1

                'Find section that the found code is under
                Call cmdCompress_CheckSecOut(CurrentGrid, obsolete, SEC, sec_out, Descrip)

                No_Length = SEC

                Temp = field(FoundArray(j, 0), "^", 2)

                ' Every accumulator starts empty for each key, and NoFrcl starts False.
                tpme = String.Empty
                tfrcl = String.Empty
                tCt = String.Empty
                tFR = String.Empty
                Odr3 = String.Empty
                Odr5 = String.Empty
                VenOrder = String.Empty
                FCode = String.Empty
                TypeField = String.Empty
                vName = String.Empty
                holdDis_ = String.Empty
                AutReord = String.Empty
                ParaRefs = String.Empty
                vnumber = String.Empty
                NoFrcl = False
                locCode = String.Empty
                locQty = String.Empty
                holdVeh_ = String.Empty
                DisVehNo = String.Empty
                i += 1

                x = -1
                ' Finds the first row whose column 59 equals Descrip; the loop then advances with
                ' Find from x + 1 until it returns -1 or the last grid row is reached.
                x = CurrentGrid.Find(0, 59, Descrip, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                Do While x >= 0
                    ' Walks every column of the matched row and sends each column number to its
                    ' own merge rule.
                    For FindVen = 1 To CurrentGrid.UpperBound(2)
                        ' For a key carrying a column 2 value in field 14, rows with another
                        ' column 2 are skipped whole.
                        If Trim(field(FoundArray(j, 0), "^", 14)) <> String.Empty Then
                            If CurrentGrid(x, 2) <> field(FoundArray(j, 0), "^", 14) Then
                                Exit For
                            End If
                        End If
                        If FindVen = 1 Then
                            'loops through each word of the vendor string
                            For ix = 1 To field_max(CurrentGrid(x, FindVen), " ") + 1
                                If InStr(UCase(VenOrder), UCase(field(CurrentGrid(x, FindVen), " ", ix))) = 0 Or InStr(TDDD, UCase(field(CurrentGrid(x, FindVen), " ", ix))) Then
                                    'creates string of vendors separated by spaces
                                    VenOrder = VenOrder & field(CurrentGrid(x, FindVen), " ", ix) & " "
                                End If
                            Next ix
                            ' A caret closes each row's words and is turned into hold_ at
                            ' finalization.
                            If Strings.Right(VenOrder, 1) <> "^" Then
                                VenOrder &= "^"
                            End If
                            'this set of code updates Prime Alt. Nomen. Items
                            If CurrentGrid(x, 56) <> String.Empty Then
                                ' A row with a substitute in column 56 replaces the whole
                                ' collected vendor list with its own column 1.
                                VenOrder = CurrentGrid(x, FindVen)
                            End If
                        ElseIf FindVen = 2 Then
                            ' Only values containing "-" are parsed; otherwise Odr3–Odr6 keep the
                            ' previous row's pieces.
                            If InStr(CurrentGrid(x, FindVen), "-") Then

                                ' Two-slash branch: "12/60-03/45" gives Odr3 12, Odr4 60, Odr5 03
                                ' and Odr6 45.
                                If field_max(CurrentGrid(x, FindVen), "/") = 2 Then
                                    Odr3 = field(field(CurrentGrid(x, FindVen), "-", 1), "/", 1)
                                    Odr4 = field(field(CurrentGrid(x, FindVen), "-", 1), "/", 2)
                                    Odr5 = field(field(CurrentGrid(x, FindVen), "-", 2), "/", 1)
                                    Odr6 = field(field(CurrentGrid(x, FindVen), "-", 2), "/", 2)
                                Else
                                    If InStr(field(CurrentGrid(x, FindVen), "-", 1), "/") = 0 Then

                                        ' "-1" marks a missing piece, and the output formats drop
                                        ' the matching "x/" part when they see it. "60-45" gives
                                        ' Odr3 "-1", Odr4 "60", Odr5 "-1" and Odr6 "45", and ends
                                        ' as "60-45".
                                        Odr3 = -1
                                        Odr4 = field(CurrentGrid(x, FindVen), "-", 1)
                                        If InStr(field(CurrentGrid(x, FindVen), "-", 2), "/") = 0 Then
                                            Odr5 = -1
                                            Odr6 = field(CurrentGrid(x, 2), "-", 2)
                                        Else
                                            Odr5 = field(field(CurrentGrid(x, FindVen), "-", 2), "/", 1)
                                            Odr6 = field(field(CurrentGrid(x, FindVen), "-", 2), "/", 2)

                                        End If
                                    Else
                                        ' "12/60-45" gives Odr3 "12", Odr4 "60", an empty Odr5 and
                                        ' Odr6 "45".
                                        Odr3 = field(field(CurrentGrid(x, FindVen), "-", 1), "/", 1)
                                        Odr4 = field(field(CurrentGrid(x, FindVen), "-", 1), "/", 2)
                                        Odr5 = String.Empty
                                        Odr6 = field(CurrentGrid(x, FindVen), "-", 2)
                                    End If
                                End If

                            End If

                            ' The first parsed row seeds all four chosen values.
                            If tpme = String.Empty Then
                                tpme = Odr4
                            End If

                            If tCt = String.Empty Then
                                tCt = Odr3
                            End If

                            If tfrcl = String.Empty Then
                                tfrcl = Odr6
                            End If

                            If tFR = String.Empty Then
                                tFR = Odr5
                            End If

                            ' Usage PM prefers values above 50 up to 99, and among those the
                            ' smallest wins; tCt follows it only when its Odr3 is also lower. An
                            ' out-of-range value replaces the current one only when the current is
                            ' also out of range and the new one is lower. Rows "70", then "55",
                            ' then "30" leave tpme at "55". Odr4 <= tpme compares two strings as
                            ' text, so "100" ranks below "60".
                            If Val(Odr4) > 50 And Val(Odr4) <= 99 Then         ' If Usage PM is between 50....99
                                If tpme > 50 And tpme <= 99 Then       '  if Current Usage PM is already a number between 50 and 99
                                    If Odr4 <= tpme Then
                                        tpme = Odr4
                                        If Odr3 < tCt Then
                                            tCt = Odr3
                                        End If
                                    End If
                                Else        ' the highest number so far is not between 50 and 99
                                    tpme = Odr4
                                    tCt = Odr3
                                End If


                            Else ' Usage PM is not between 50 and 99 so
                                If Val(tpme) > 50 And Val(tpme) <= 99 Then        ' If the highest number so far is between 50 and 99
                                    GoTo doneTT
                                Else        ' The highest number so far is not between 50 and 99
                                    If Odr4 < tpme Then
                                        tpme = Odr4
                                        tCt = Odr3
                                    End If
                                End If
                            End If
doneTT:

                            ' Once any row lacks an FRCL value, NoFrcl stays set for the rest of
                            ' the key and clears tFR and tfrcl after every row.
                            If Odr6 = String.Empty Then     ' But there is no FRCL AVG entry
                                NoFrcl = True
                            End If

                            If Odr6 <> String.Empty Then
                                ' When this condition holds, Continue For ends this column and
                                ' leaves tfrcl and tFR unchanged. Otherwise an Odr6 equal or
                                ' higher as text replaces them, and "00" always does.
                                If Odr6 > 50 And tfrcl <= 99 Then
                                    Continue For
                                Else
                                    If Odr6 >= tfrcl Then
                                        tfrcl = Odr6
                                        tFR = Odr5
                                    End If

                                    'This is if a special case shows up
                                    If Odr6 = "00" Then
                                        tfrcl = Odr6
                                        tFR = Odr5
                                    End If

                                End If

                            Else

                                ' A row with no FRCL value clears both stored values.
                                tfrcl = String.Empty
                                tFR = String.Empty
                            End If

                        Else
                            If FindVen = 3 Then    ' Location on Grid
                                ' A location carried in key field 13 overwrites column 3 in the
                                ' source grid itself, and that value then reaches MyArray through
                                ' the plain copy.
                                If Trim(field(FoundArray(j, 0), "^", 13)) <> String.Empty Then
                                    CurrentGrid(x, 3) = Trim(field(FoundArray(j, 0), "^", 13))
                                End If
                            End If

                            If FindVen = 8 Then
                                ' Columns 8–15 drop duplicates by a case-insensitive substring
                                ' test, so "A1" is dropped once "A12" is in the list.
                                If InStr(UCase(locQty), UCase(CurrentGrid(x, FindVen))) = 0 Then
                                    locQty = locQty & CurrentGrid(x, FindVen) & hold_
                                End If
                            ElseIf FindVen = 9 Then
                                If InStr(UCase(locCode), UCase(CurrentGrid(x, FindVen))) = 0 Then
                                    locCode = locCode & CurrentGrid(x, FindVen) & hold_
                                End If
                                ' A blank location code adds "Blank" once, and only after at least
                                ' one code has been collected.
                                If Trim(CurrentGrid(x, FindVen)) = String.Empty And Trim(locCode) <> String.Empty Then
                                    If InStr(UCase(locCode), "BLANK") = 0 Then
                                        locCode = locCode & "Blank" & hold_
                                    End If
                                End If
                            ElseIf FindVen = 10 Then
                                'this stores only three characters of FCode
                                If Trim(UCase(Strings.Left(CurrentGrid(x, FindVen), 3))) <> String.Empty Then
                                    If InStr(UCase(FCode), UCase(Strings.Left(CurrentGrid(x, FindVen), 3))) = 0 Then
                                        FCode = FCode & Strings.Left(CurrentGrid(x, FindVen), 3) & hold_
                                    End If
                                Else
                                    ' Blank function codes are recorded once as "Blank", which
                                    ' finalization removes when it is the whole list.
                                    If InStr(UCase(FCode), "BLANK") = 0 Then
                                        FCode = FCode & "Blank" & hold_
                                    End If
                                End If
                            ElseIf FindVen = 11 Then
                                ' Displays and vehicles check only the first three characters for
                                ' duplicates but store the full value.
                                If InStr(UCase(holdDis_), UCase(Strings.Left(CurrentGrid(x, FindVen), 3))) = 0 Then
                                    holdDis_ = holdDis_ & CurrentGrid(x, FindVen) & hold_
                                End If
                            ElseIf FindVen = 12 Then
                                If InStr(UCase(holdVeh_), UCase(Strings.Left(CurrentGrid(x, FindVen), 3))) = 0 Then
                                    holdVeh_ = holdVeh_ & CurrentGrid(x, FindVen) & hold_
                                End If
                            ElseIf FindVen = 13 Then
                                If InStr(UCase(vnumber), UCase(CurrentGrid(x, FindVen))) = 0 Then
                                    vnumber = vnumber & CurrentGrid(x, FindVen) & hold_
                                End If
                            ElseIf FindVen = 14 Then
                                If InStr(UCase(vName), UCase(CurrentGrid(x, FindVen))) = 0 Then
                                    vName = vName & CurrentGrid(x, FindVen) & hold_
                                End If

                                If Trim(CurrentGrid(x, FindVen)) = String.Empty And Trim(vName) <> String.Empty Then
                                    ' As with locations, "Blank" is added only once something
                                    ' other than the bare separator has been collected.
                                    If Trim(vName) <> hold_ Then
                                        If InStr(UCase(vName), "BLANK") = 0 Then
                                            vName = vName & "Blank" & hold_
                                        End If
                                    End If
                                End If

                            ElseIf FindVen = 15 Then
                                If InStr(UCase(AutReord), UCase(CurrentGrid(x, FindVen))) = 0 Then
                                    AutReord = AutReord & CurrentGrid(x, FindVen) & hold_
                                End If

                            Else

                                ' With RunLarge, non-empty columns 16–35 are comma-joined per key
                                ' in TempArray; the No_Length column keeps repeats, and other
                                ' columns drop substring duplicates.
                                If RunLarge Then
                                    If FindVen >= 16 And FindVen <= 35 Then
                                        If Trim(CurrentGrid(x, FindVen)) <> String.Empty Then

                                            'Column data is grouped and saved in the TempArray columns 0-19 respectively.

                                            If FindVen = No_Length And Not No_Length = -1 Then

                                                TempArray(j, FindVen - 16) = TempArray(j, FindVen - 16) & CurrentGrid(x, FindVen) & ","

                                            Else

                                                'If the text already exists in the collected value then don't add it again
                                                If InStr(UCase(TempArray(j, FindVen - 16)), UCase(CurrentGrid(x, FindVen))) = 0 Then
                                                    TempArray(j, FindVen - 16) = TempArray(j, FindVen - 16) & CurrentGrid(x, FindVen) & ","

                                                End If
                                            End If
                                        End If
                                    End If
                                End If

                                ' Column 41 keeps distinct non-empty values, and its separators
                                ' become ";" at finalization.
                                If FindVen = 41 Then
                                    If InStr(UCase(DisVehNo), UCase(CurrentGrid(x, FindVen))) = 0 Then
                                        If Trim(CurrentGrid(x, FindVen)) <> String.Empty Then
                                            DisVehNo = DisVehNo & CurrentGrid(x, FindVen) & hold_
                                        End If
                                    End If
                                ElseIf RunLarge And FindVen = 45 Then
                                    'to avoid the type field from appearing multiple times in the array
                                    If InStr(UCase(TypeField), UCase(CurrentGrid(x, FindVen))) = 0 Then
                                        ' Type values are comma-joined only when RunLarge;
                                        ' otherwise column 45 falls through to the plain copy.
                                        TypeField = TypeField & CurrentGrid(x, FindVen) & ","
                                    End If

                                Else

                                    ' Every other column is copied as-is, so the last matching row
                                    ' wins. Columns 4 and 7–15 are then rewritten from the key,
                                    ' and columns 8–15 are overwritten by the joined lists at
                                    ' finalization.
                                    MyArray(j, FindVen) = CStr(CurrentGrid(x, FindVen))
                                    MyArray(j, 4) = FoundArray(j, 1)
                                    MyArray(j, 7) = field(FoundArray(j, 0), "^", 2)
                                    MyArray(j, 8) = field(FoundArray(j, 0), "^", 3)
                                    MyArray(j, 9) = field(FoundArray(j, 0), "^", 4)
                                    MyArray(j, 10) = field(FoundArray(j, 0), "^", 5)
                                    MyArray(j, 11) = field(FoundArray(j, 0), "^", 6)
                                    MyArray(j, 12) = field(FoundArray(j, 0), "^", 7)
                                    MyArray(j, 13) = field(FoundArray(j, 0), "^", 8)
                                    MyArray(j, 14) = field(FoundArray(j, 0), "^", 9)
                                    MyArray(j, 15) = field(FoundArray(j, 0), "^", 10)
                                    If FindVen = 47 Then    'Paragraph reference
                                        ' Paragraph references collect distinct non-empty values,
                                        ' joined by commas.
                                        If InStr(UCase(ParaRefs), UCase(CurrentGrid(x, FindVen))) = 0 Then
                                            If Trim(CurrentGrid(x, FindVen)) <> String.Empty Then
                                                ParaRefs = ParaRefs & CurrentGrid(x, FindVen) & ","

                                            End If
                                        End If
                                    End If
                                End If

                            End If
                        End If

                    Next FindVen

                    'Find the next row if there are multiple occurances of the part
                    If x + 1 > CurrentGrid.UpperBound(1) Then
                        ' When the matched row is the grid's last, Find cannot search past it, so
                        ' the lists are finalized here and x = -1 ends the loop. Itself keeps the
                        ' after-loop finalization from running again.
                        Itself = True
                        ' Row-closing carets become hold_, then " ," and doubled commas are
                        ' collapsed; "ACME CO ^BOLT ^" ends as "ACME CO +BOLT" after the trailing
                        ' separator is cut.
                        VenOrder = Replace(VenOrder, "^", hold_)
                        VenOrder = Replace(VenOrder, " ,", ",")
                        VenOrder = Replace(VenOrder, ",,", ",")
                        VenOrder = Replace(VenOrder, ",,,", ",")

                        ' Each list loses one trailing separator and is trimmed before being
                        ' written to its column.
                        If Strings.Right(VenOrder, 1) = hold_ Then
                            VenOrder = Trim(Strings.Left(VenOrder, Len(VenOrder) - 1))
                        End If

                        MyArray(j, 1) = VenOrder

                        If Strings.Right(FCode, 1) = hold_ Then
                            FCode = Trim(Strings.Left(FCode, Len(FCode) - 1))
                        End If

                        ' A function-code list that is only "Blank", or hold_ followed by "Blank",
                        ' is cleared.
                        If Trim(FCode) = "Blank" Then
                            FCode = String.Empty
                        End If

                        If Trim(FCode) = hold_ & "Blank" Then
                            FCode = String.Empty
                        End If

                        MyArray(j, 10) = FCode

                        If Strings.Right(holdDis_, 1) = hold_ Then
                            holdDis_ = Trim(Strings.Left(holdDis_, Len(holdDis_) - 1))
                        End If
                        MyArray(j, 11) = holdDis_

                        If Strings.Right(holdVeh_, 1) = hold_ Then
                            holdVeh_ = Trim(Strings.Left(holdVeh_, Len(holdVeh_) - 1))
                        End If

                        MyArray(j, 12) = holdVeh_

                        If Strings.Right(locQty, 1) = hold_ Then
                            locQty = Trim(Strings.Left(locQty, Len(locQty) - 1))
                        End If
                        MyArray(j, 8) = locQty

                        If Strings.Right(locCode, 1) = hold_ Then
                            locCode = Trim(Strings.Left(locCode, Len(locCode) - 1))
                        End If

                        If Trim(locCode) = "Blank" Then
                            locCode = String.Empty
                        End If

                        MyArray(j, 9) = locCode

                        If Strings.Right(vName, 1) = hold_ Then
                            vName = Trim(Strings.Left(vName, Len(vName) - 1))
                        End If

                        If Trim(vName) = hold_ & "Blank" Then
                            vName = String.Empty
                        End If

                        MyArray(j, 14) = vName

                        If Strings.Right(vnumber, 1) = hold_ Then
                            vnumber = Trim(Strings.Left(vnumber, Len(vnumber) - 1))
                        End If
                        MyArray(j, 13) = vnumber

                        If Strings.Right(AutReord, 1) = hold_ Then
                            AutReord = Trim(Strings.Left(AutReord, Len(AutReord) - 1))
                        End If

                        MyArray(j, 15) = AutReord

                        If Strings.Right(TypeField, 1) = hold_ Then
                            TypeField = Trim(Strings.Left(TypeField, Len(TypeField) - 1))
                        End If

                        If RunLarge Then
                            MyArray(j, 45) = TypeField
                        End If

                        'Move the grouped text of the TempArray into columns 16-35
                        For ix = 0 To 19
                            ' Cuts the trailing comma from each TempArray column and moves it to
                            ' columns 16–35.
                            If Strings.Right(TempArray(j, ix), 1) = "," Then
                                TempArray(j, ix) = Trim(Strings.Left(TempArray(j, ix), Len(TempArray(j, ix)) - 1))
                            End If
                            MyArray(j, ix + 16) = TempArray(j, ix)
                        Next

                        If Strings.Right(DisVehNo, 1) = "," Then
                            DisVehNo = Trim(Strings.Left(DisVehNo, Len(DisVehNo) - 1))
                        End If

                        MyArray(j, 41) = DisVehNo

                        ' Column 41's separators become ";", and a non-empty list sets column 5 to
                        ' 2.
                        MyArray(j, 41) = Replace(MyArray(j, 41), hold_, ";")

                        If Strings.Right(MyArray(j, 41), 1) = ";" Then
                            MyArray(j, 41) = Trim(Strings.Left(MyArray(j, 41), Len(MyArray(j, 41)) - 1))
                        End If

                        If Trim(MyArray(j, 41)) <> String.Empty Then
                            MyArray(j, 5) = 2
                        End If

                        If Strings.Right(ParaRefs, 1) = "," Then
                            ParaRefs = Trim(Strings.Left(ParaRefs, Len(ParaRefs) - 1))
                        End If

                        MyArray(j, 47) = ParaRefs
                        'indicate that the row has been compressed
                        MyArray(j, 61) = "CD"
                        x = -1
                    Else
                        ' Continues the search from the next row, so each matching row is merged
                        ' once.
                        x = CurrentGrid.Find(x + 1, 59, Descrip, XORDER.XORDER_ASCEND, XCOMP.XCOMP_EQ, XTYPE.XTYPE_STRING)
                    End If

                    ' The usage text in column 2 is rebuilt after every row from the values chosen
                    ' so far.
                    If NoFrcl Then
                        tFR = String.Empty
                        tfrcl = String.Empty
                    End If

                    ' Without FRCL values the text is "tCt/tpme-", or "tpme-" when tCt is "-1".
                    ' Otherwise tCt 12, tpme 60, tFR 03 and tfrcl 45 give "12/60-03/45".
                    If Trim(tFR) = String.Empty And Trim(tfrcl) = String.Empty Then
                        If tCt <> "-1" Then
                            MyArray(j, 2) = tCt & "/" & tpme & "-"
                        Else
                            MyArray(j, 2) = tpme & "-"
                        End If
                    Else
                        If Strings.Left(tCt, 2) = "-1" Then
                            MyArray(j, 2) = tpme & "-"
                        Else
                            MyArray(j, 2) = tCt & "/" & tpme
                        End If
                        If Strings.Left(tFR, 2) = "-1" Then
                            MyArray(j, 2) = MyArray(j, 2) & tfrcl
                        Else
                            MyArray(j, 2) = MyArray(j, 2) & "-" & tFR & "/" & tfrcl
                        End If
                    End If

                    ' Both columns are refreshed after each row; on the last-row path they receive
                    ' the lists already finalized.
                    MyArray(j, 1) = VenOrder
                    If Trim(FCode) <> "Blank" Then
                        MyArray(j, 10) = FCode
                    End If
                Loop   'Search all rows for similar part numbers

                ' Reached when Find ran out of matches before the grid's last row. It finalizes
                ' like the inline path, with three differences: locCode also loses a leading
                ' separator, the function list is cleared only when exactly "Blank", and column 2
                ' is rebuilt only when tCt starts with "-1".
                If Itself = False Then

                    VenOrder = Replace(VenOrder, "^", hold_)

                    VenOrder = Replace(VenOrder, " ,", ",")
                    VenOrder = Replace(VenOrder, ",,", ",")
                    VenOrder = Replace(VenOrder, ",,,", ",")

                    If Strings.Right(VenOrder, 1) = hold_ Then
                        VenOrder = Trim(Strings.Left(VenOrder, Len(VenOrder) - 1))
                    End If

                    MyArray(j, 1) = VenOrder

                    If Strings.Right(FCode, 1) = hold_ Then
                        FCode = Trim(Strings.Left(FCode, Len(FCode) - 1))
                    End If

                    If Trim(FCode) = "Blank" Then
                        FCode = String.Empty
                    End If

                    MyArray(j, 10) = FCode

                    If Strings.Right(holdDis_, 1) = hold_ Then
                        holdDis_ = Trim(Strings.Left(holdDis_, Len(holdDis_) - 1))
                    End If
                    MyArray(j, 11) = holdDis_

                    If Strings.Right(holdVeh_, 1) = hold_ Then
                        holdVeh_ = Trim(Strings.Left(holdVeh_, Len(holdVeh_) - 1))
                    End If

                    MyArray(j, 12) = holdVeh_

                    If Strings.Right(locQty, 1) = hold_ Then
                        locQty = Trim(Strings.Left(locQty, Len(locQty) - 1))
                    End If
                    MyArray(j, 8) = locQty

                    If Strings.Right(locCode, 1) = hold_ Then
                        locCode = Trim(Strings.Left(locCode, Len(locCode) - 1))
                    End If

                    If Strings.Left(locCode, 1) = hold_ Then
                        locCode = Trim(Mid(locCode, 2, Len(locCode)))
                    End If

                    If Trim(locCode) = "Blank" Then
                        locCode = String.Empty
                    End If

                    MyArray(j, 9) = locCode

                    ' For a "-1" tCt: tFR "-1" gives "tpme-tfrcl", an empty tfrcl gives "tpme-",
                    ' and otherwise the text is "tpme-tFR/tfrcl".
                    If Strings.Left(tCt, 2) = "-1" Then
                        If tFR = "-1" Then
                            MyArray(j, 2) = tpme & "-" & tfrcl
                        ElseIf tfrcl = String.Empty Then
                            MyArray(j, 2) = tpme & "-"
                        Else
                            MyArray(j, 2) = tpme & "-" & tFR & "/" & tfrcl
                        End If
                    End If

                    If Strings.Right(vName, 1) = hold_ Then
                        vName = Trim(Strings.Left(vName, Len(vName) - 1))
                    End If

                    MyArray(j, 14) = vName

                    If Strings.Right(vnumber, 1) = hold_ Then
                        vnumber = Trim(Strings.Left(vnumber, Len(vnumber) - 1))
                    End If
                    MyArray(j, 13) = vnumber

                    If Strings.Right(AutReord, 1) = hold_ Then
                        AutReord = Trim(Strings.Left(AutReord, Len(AutReord) - 1))
                    End If
                    MyArray(j, 15) = AutReord

                    If Strings.Right(TypeField, 1) = hold_ Then
                        TypeField = Trim(Strings.Left(TypeField, Len(TypeField) - 1))
                    End If

                    If RunLarge Then
                        MyArray(j, 45) = TypeField

                    End If

                    For ix = 0 To 19
                        If Strings.Right(TempArray(j, ix), 1) = "," Then
                            TempArray(j, ix) = Trim(Strings.Left(TempArray(j, ix), Len(TempArray(j, ix)) - 1))
                        End If
                        MyArray(j, ix + 16) = TempArray(j, ix)
                    Next

                    If Strings.Right(DisVehNo, 1) = "," Then
                        DisVehNo = Trim(Strings.Left(DisVehNo, Len(DisVehNo) - 1))
                    End If

                    MyArray(j, 41) = DisVehNo

                    MyArray(j, 41) = Replace(MyArray(j, 41), hold_, ";")

                    If Strings.Right(MyArray(j, 41), 1) = ";" Then
                        MyArray(j, 41) = Trim(Strings.Left(MyArray(j, 41), Len(MyArray(j, 41)) - 1))
                    End If

                    If Trim(MyArray(j, 41)) <> String.Empty Then
                        MyArray(j, 5) = 2
                    End If

                    If Strings.Right(ParaRefs, 1) = "," Then
                        ParaRefs = Trim(Strings.Left(ParaRefs, Len(ParaRefs) - 1))
                    End If

                    MyArray(j, 47) = ParaRefs
                    MyArray(j, 61) = "CD"
                End If

            Next j

            'Sort the array
            If RunLarge Then
                ' Final order is by column 44 when RunLarge, else column 39, as ascending text.
                MyArray.QuickSort(MyArray.LowerBound(1), MyArray.UpperBound(1), 44, Globals.SortOrder.XORDER_ASCEND, Globals.DataType.XTYPE_STRING)
            Else
                MyArray.QuickSort(MyArray.LowerBound(1), MyArray.UpperBound(1), 39, Globals.SortOrder.XORDER_ASCEND, Globals.DataType.XTYPE_STRING)
            End If

            ' With exactly one key, MyArray has rows 0 and 1, and row 1 is deleted only when every
            ' column is blank.
            If MyArray.UpperBound(1) = 1 Then
                Dim isBlankRow As Boolean
                isBlankRow = True
                For j As Integer = MyArray.LowerBound(2) To MyArray.UpperBound(2)
                    ' Prefixing "" turns a Nothing cell into an empty string before Trim.
                    If ("" & MyArray(1, j)).Trim.Length > 0 Then
                        isBlankRow = False
                        Exit For
                    End If
                Next
                If isBlankRow Then
                    'removes the first row of MyArray only if every value is blank
                    MyArray.DeleteRows(1, 1)
                End If
            End If

            ' The merge is kept only without OtherSec: MyArray becomes the current, source and
            ' global grid, and Prw gets its last row index. With OtherSec, MyArray is dropped and
            ' the sorted source rows are shown.
            If OtherSec = String.Empty Then
                ' Clear empties the shared source object before the globals are pointed at
                ' MyArray.
                CurrentGrid.Clear()
                CurrentGrid = MyArray
                If UseRes = True Then      ' If Using the main result then put the information into the ResGrd so it can be displayed.
                    ResGrd = MyArray
                Else
                    If FiltArray = True Then       ' If the results have been filtered then put it into TmpGrd so it can be displayed.
                        TmpGrd = MyArray

                    Else                           ' Everything has been reset so put everything into the PrtGrd so it will be displayed.
                        PrtGrd = MyArray
                    End If
                End If
                Prw = MyArray.UpperBound(1)

            End If

            ' Pushes the chosen grid into tdbParts and selects its first row.
            Call UpdateTdbGrid(tdbParts, CurrentGrid)
            Call SetRow(tdbParts, 0, False, False)
            tdbParts.Refresh()
            Exit Sub
Problems:
            Resume Next
        End Sub
#End Region


#End Region

    End Class
End Namespace
