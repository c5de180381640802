' Decodes the VIN held in VRMVinNo for the make in CurMake and shows the result as soon as the
' form loads. The caller hands over its vehicle DataSet through VRMPassThrough. DecodeVIN reads
' table VRM from that DataSet and picks a branch for the make. Each branch slices fixed character
' positions out of the VIN and maps each slice through a Select Case table, writing the raw slices
' to the top label row and the decoded text beside the captions. One branch first calls GetFordDt
' to rebuild the shared FordDates table, whose two-character keys give a month and a year that
' flow back into the year in row 13 of the DataSet and into CurYear. Option Compare Text makes
' every string comparison and Select Case match in this file ignore case.
Option Compare Text
Namespace Dalnoren
Public Class frmVin
#Region " Property"
    Private VRMPass As DataSet

    ''' <summary>
    ''' Must be assigned before the form is shown. Load decodes at once, and if this is still
    ''' Nothing the Select on VRMPass throws inside DecodeVIN's Try, so the decode ends in the Catch
    ''' before any label is cleared.
    ''' </summary>
    Public Property VRMPassThrough() As DataSet
        Get
            Return VRMPass
        End Get
        Set(ByVal Value As DataSet)
            VRMPass = Value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Decoding runs on every load, and the returned string is discarded here, so on this path only
    ''' the labels, CurYear and the DataSet changes matter.
    ''' </summary>
    Private Sub frmVin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call DecodeVIN()
    End Sub
    ''' <summary>
    ''' Fills the form from VRMVinNo for the current make. The top row of Label140 to Label148 shows
    ''' raw VIN characters, each coloured like the caption on its matching row. Label150 to Label157
    ''' show the decoded text beside captions Label6 to Label93. Returns the first VIN character and
    ''' Label157 joined by ^. Any exception is reported through E7000: the function then returns
    ''' Nothing and the labels stay as far as they got. Years are written into row 13 of VRMPass,
    ''' so the caller's DataSet changes.
    ''' </summary>
    Public Function DecodeVIN() As String
        Try
            ' tmpNw1 holds each decoded text and is reset before each lookup, so a character with
            ' no matching Case leaves its value label blank. tmpNw2 is the VIN that every slice
            ' below reads.
            Dim tmpNw1 As String = String.Empty
            Dim tmpNw2 As String = String.Empty
            ' Select with no filter returns every row of the VRM table. Row 13, column 0 is read
            ' and written as the year, and row 0, column 0 is the text read for Audi. A table with
            ' fewer than 14 rows throws on first use and ends the decode in the Catch.
            Dim rowsVRM() As DataRow = VRMPass.Tables("VRM").Select
            ' Every value label is blanked before decoding, so text from another make or an
            ' earlier call cannot stay behind. The captions are not cleared; they are only
            ' overwritten by the branches that set them.
            Label140.Text = String.Empty
            Label141.Text = String.Empty
            Label142.Text = String.Empty
            Label143.Text = String.Empty
            Label144.Text = String.Empty
            Label145.Text = String.Empty
            Label146.Text = String.Empty
            Label147.Text = String.Empty
            Label150.Text = String.Empty
            Label151.Text = String.Empty
            Label152.Text = String.Empty
            Label153.Text = String.Empty
            Label154.Text = String.Empty
            Label155.Text = String.Empty
            Label156.Text = String.Empty
            Label157.Text = String.Empty
            Label148.Text = String.Empty
            ' VectraType is reset to empty here, and nothing in this method sets it again.
            VectraType = String.Empty
            tmpNw2 = VRMVinNo
            ' A make with no branch falls to Case Else, so the value labels stay blank and the
            ' function returns just ^.
            Select Case UCase(CurMake)
                Case "FORD"
                    Label6.Text = "Nation of Origin"   '2'
                    Label7.Text = "Manufacturer"      '3
                    Label8.Text = "Body"              '4
                    Label9.Text = "Product Source"    '5
                    Label10.Text = "Assembly Plant"     '6
                    Label91.Text = "Model"              '7
                    Label12.Text = "Year of Build"      '8/9
                    Label93.Text = "Month of Build"      '8/9

                    tmpNw1 = String.Empty

                    ' Strings.Left and Mid return a shorter or empty string rather than throwing
                    ' when the VIN is short, so a truncated VIN only leaves the later lookups
                    ' blank.
                    Select Case UCase(Strings.Left(tmpNw2, 1))
                        Case "9" : tmpNw1 = "Brazil"
                        Case "A" : tmpNw1 = "South Africa"
                        Case "S" : tmpNw1 = "United Kingdom"
                        Case "T" : tmpNw1 = "Portugal"
                        Case "U" : tmpNw1 = "Ireland"
                        Case "V" : tmpNw1 = "Spain"
                        Case "W" : tmpNw1 = "Germany"
                        Case "X" : tmpNw1 = "Netherlands"
                    End Select
                    Label150.Text = tmpNw1
                    ' The top row shows the upper-cased raw characters a value was decoded from,
                    ' even when the lookup found no match.
                    Label140.Text = UCase(Strings.Left(tmpNw2, 1))

                    tmpNw1 = String.Empty


                    ' Characters 2 and 3 are matched together as one two-character code.
                    Select Case UCase(Mid(tmpNw2, 2, 2))
                        Case "BF" : tmpNw1 = "Ford Brazil"
                        Case "FA" : tmpNw1 = "Ford UK"
                        Case "F1" : tmpNw1 = "Federal Vehicles"
                        Case "F0" : tmpNw1 = "European Vehicles"
                        Case "LC" : tmpNw1 = "Ford Netherlands"
                        Case "NI" : tmpNw1 = "Ford Ireland"
                        Case "S6" : tmpNw1 = "Ford Spain"
                        Case "W2" : tmpNw1 = "Ford Portugal"
                    End Select
                    Label151.Text = tmpNw1
                    Label141.Text = UCase(Mid(tmpNw2, 2, 2))

                    tmpNw1 = String.Empty
                    ' The record year is read from its last four characters, so both 2004 and the
                    ' 03/2004 form written further down work, and that string is compared with
                    ' 2001 as a number. For the one model named in the test with a year after
                    ' 2001, the body lookup is skipped and Label152 stays blank, while Label142
                    ' still shows character 4.
                    If Not (Strings.Right(rowsVRM(13).Item(0), 4) > 2001 And UCase(CurModel) = "MONDEO") Then
                        Select Case UCase(Mid(tmpNw2, 4, 1))
                            Case "3" : tmpNw1 = "Van High Roof"
                            Case "5" : tmpNw1 = "Combi High Roof"
                            Case "A" : tmpNw1 = "5 Door"
                            Case "B" : tmpNw1 = "3 Door"
                            Case "C" : tmpNw1 = "2 Door Coupe"
                            Case "E" : tmpNw1 = "3 Door Hatchback"
                            Case "F" : tmpNw1 = "4 Door Saloon"
                            Case "G" : tmpNw1 = "5 Door Multi Purpose Vehicle"
                            Case "L" : tmpNw1 = "2 Door Cabriolet"
                            Case "N" : tmpNw1 = "5 Door Estate/Wagon/Clipper"
                            Case "P" : tmpNw1 = "Single Cab Pick-up"
                            Case "T" : tmpNw1 = "2 Door Saloon"
                            Case "V" : tmpNw1 = "2 Door Van"
                            Case "W" : tmpNw1 = "3 Door Van"
                        End Select
                    End If
                    Label152.Text = tmpNw1
                    Label142.Text = UCase(Mid(tmpNw2, 4, 1))

                    tmpNw1 = String.Empty

                    ' Character 7 gives the product source and character 8, below, the assembly
                    ' plant. Positions 5 and 6 are not decoded in this branch.
                    Select Case UCase(Mid(tmpNw2, 7, 1))
                        Case "B" : tmpNw1 = "Ford Great Britain"
                        Case "C" : tmpNw1 = "Amsterdam, Azambuja, Cork"
                        Case "E" : tmpNw1 = "Ford Germany"
                        Case "G" : tmpNw1 = "Ford Germany"
                        Case "L" : tmpNw1 = "Ford Brazil"
                        Case "P" : tmpNw1 = "Ford Spain"
                        Case "S" : tmpNw1 = "Japan"
                        Case "W" : tmpNw1 = "Ford Spain"
                        Case "Z" : tmpNw1 = "United States"
                    End Select
                    Label153.Text = tmpNw1
                    Label143.Text = UCase(Mid(tmpNw2, 7, 1))

                    tmpNw1 = String.Empty

                    Select Case UCase(Mid(tmpNw2, 8, 1))
                        Case "A" : tmpNw1 = "Dagenham,Cologne,Ipiranga"
                        Case "B" : tmpNw1 = "Halewood,Genk,Sao Bernardo"
                        Case "C" : tmpNw1 = "Langley,Saarlouis"
                        Case "E" : tmpNw1 = "Cork (Ireland)"
                        Case "F" : tmpNw1 = "La Villa (Mexico)"
                        Case "G" : tmpNw1 = "Barcelona (Spain)"
                        Case "H" : tmpNw1 = "Hiroshima (Japan)"
                        Case "J" : tmpNw1 = "Caracus (Venezuela)"
                        Case "K" : tmpNw1 = "Rheine (Germany)"
                        Case "M" : tmpNw1 = "Rheine (Germany)"
                        Case "N" : tmpNw1 = "Amsterdam (Netherlands)"
                        Case "P" : tmpNw1 = "Valencia (Spain), Azambuja (Portugal)"
                        Case "S" : tmpNw1 = "Setubal (Portugal)"
                    End Select
                    Label154.Text = tmpNw1
                    Label144.Text = UCase(Mid(tmpNw2, 8, 1))

                    tmpNw1 = String.Empty

                    ' Character 9 picks the model text. From here on the top-row labels show
                    ' characters 10, 11 and 12 and then the last five characters.
                    Select Case UCase(Mid(tmpNw2, 9, 1))
                        Case "A" : tmpNw1 = "Escort/Orion"
                        Case "B" : tmpNw1 = "Mondeo/Cougar/Cortina/Sierra/Taurus"
                        Case "D" : tmpNw1 = "Focus"
                        Case "E" : tmpNw1 = "Puma/Capri"
                        Case "F" : tmpNw1 = "Transit"
                        Case "G" : tmpNw1 = "Scorpio/Granada"
                        Case "J" : tmpNw1 = "Fiesta"
                        Case "O" : tmpNw1 = "Mustang"
                        Case "R" : tmpNw1 = "Ka"
                        Case "S" : tmpNw1 = "Galaxy"
                        Case "U" : tmpNw1 = "Maverick"
                        Case "V" : tmpNw1 = "Transit"
                        Case "W" : tmpNw1 = "Galaxy"
                    End Select
                    Label155.Text = tmpNw1
                    ' Characters 11 and 12, shown in Label146 and Label147, form the key that the
                    ' FordDates search reads back from these labels, so these assignments must
                    ' come before that search.
                    Label145.Text = UCase(Mid(tmpNw2, 10, 1))
                    Label146.Text = UCase(Mid(tmpNw2, 11, 1))
                    Label147.Text = UCase(Mid(tmpNw2, 12, 1))
                    ' Strings.Right returns the whole string when the VIN is shorter than five
                    ' characters.
                    Label148.Text = Strings.Right(tmpNw2, 5)

                    ' FordDates is rebuilt on every decode before it is searched. If GetFordDt
                    ' fails, the failure is reported there and the search runs on whatever the
                    ' table then holds.
                    Call GetFordDt()

                    Dim Fnd As Integer = -1
                    ' Searches column 0 for an exact string match of the key. Fnd starts at -1 and
                    ' only a value of 0 or more is used, so a key not in the table leaves Label156
                    ' and Label157 blank and the year steps below do nothing.
                    Fnd = FordDates.Find(0, 0, Label146.Text & Label147.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ,
                                                     XArrayDBObject.XTYPE.XTYPE_STRING)
                    If Fnd >= 0 Then
                        ' Column 1 holds month^year as GetFordDt builds it. Piece 2 goes to
                        ' Label156 under the year caption and piece 1 to Label157 under the month
                        ' caption; for key NB the row holds month 1 and year 1992.
                        Label156.Text = field(FordDates(Fnd, 1), "^", 2)
                        Label157.Text = field(FordDates(Fnd, 1), "^", 1)
                    End If
                    ' A length of four means the table gave a year; otherwise the record year is
                    ' left alone.
                    If Len(Label156.Text) = 4 Then
                        ' The record year is compared as a number with 2010, taking the part after
                        ' the / when it is in MM/YYYY form. From 2010 on the record wins: for a
                        ' record of 03/2012, CurYear and the label both become 2012, whatever the
                        ' VIN gave.
                        If Val(If(rowsVRM(13).Item(0).ToString.Contains("/"), field(CStr(rowsVRM(13).Item(0)), "/", 2), rowsVRM(13).Item(0))) >= "2010" Then
                            CurYear = If(rowsVRM(13).Item(0).ToString.Contains("/"), field(CStr(rowsVRM(13).Item(0)), "/", 2), rowsVRM(13).Item(0))
                            Label156.Text = CurYear
                        Else
                            ' Below 2010 the decoded year replaces the record year only when
                            ' frmMain.lstSelYear has an item beginning with that text. A year the
                            ' list does not offer is shown but not stored.
                            If frmMain.lstSelYear.FindString(Label156.Text) >= 0 Then
                                rowsVRM(13).Item(0) = Label156.Text
                                CurYear = CStr(rowsVRM(13).Item(0))
                            End If
                        End If
                    End If

                    ' Prefixes the found month to the year, so 2004 with month 03 becomes 03/2004.
                    ' The Contains test stops a second decode from adding another month, and the
                    ' year checks above read around the /.
                    If Trim(Label157.Text) <> String.Empty And Not rowsVRM(13).Item(0).ToString.Contains("/") Then
                        rowsVRM(13).Item(0) = Label157.Text & "/" & rowsVRM(13).Item(0)
                    End If

                ' This branch hides the Label8 caption and Label142 and never fills Label152, so
                ' position 4 is not shown.
                Case "VAUXHALL"
                    Label6.Text = "Nation of Origin"   '2'
                    Label7.Text = "Manufacturer"      '3
                    Label8.Text = "Constant"              '4
                    Label9.Text = "Model"    '5
                    Label10.Text = "Series"     '6
                    Label91.Text = "Body Type"              '7
                    Label12.Text = "Year Code"      '8/9
                    Label93.Text = "Assembly Plant"      '8/9
                    Label8.Visible = False

                    tmpNw1 = String.Empty
                    Select Case UCase(Strings.Left(tmpNw2, 1))
                        Case "S" : tmpNw1 = "United Kingdom"
                        Case "V" : tmpNw1 = "Spain"
                        Case "W" : tmpNw1 = "West Germany"
                    End Select
                    Label150.Text = tmpNw1
                    Label140.Text = UCase(Strings.Left(tmpNw2, 1))

                    ' The manufacturer text is fixed, whatever characters 2 and 3 hold, yet
                    ' Label141 still shows those two characters.
                    tmpNw1 = "Vauxhall Cars"

                    Label151.Text = tmpNw1
                    Label141.Text = UCase(Mid(tmpNw2, 2, 2))


                    tmpNw1 = String.Empty
                    ' Character 5 gives the model text, character 6 the series, characters 7 to 9
                    ' a three-character body code, and character 10 the year.
                    Select Case UCase(Mid(tmpNw2, 5, 1))
                        Case "J" : tmpNw1 = "Calibra/Vectra"
                        Case "S" : tmpNw1 = "Combo/Tigra/Corsa"
                        Case "T" : tmpNw1 = "Astra"
                        Case "V" : tmpNw1 = "Omega"
                    End Select
                    Label142.Visible = False
                    Label153.Text = tmpNw1
                    Label143.Text = UCase(Mid(tmpNw2, 5, 1))

                    tmpNw1 = String.Empty

                    Select Case UCase(Mid(tmpNw2, 6, 1))
                        Case "A" : tmpNw1 = "Tigra 1993, Calibra 1989"
                        Case "B" : tmpNw1 = "Combo Corsa 1993, Omega 1994, Vectra 1996"
                        Case "F" : tmpNw1 = "Astra 1992"
                        Case "G" : tmpNw1 = "Astra 1998"
                    End Select
                    Label154.Text = tmpNw1
                    Label144.Text = UCase(Mid(tmpNw2, 6, 1))

                    tmpNw1 = String.Empty
                    ' This general lookup gives candidate model names per body code. The model
                    ' rules further down can replace this text with a body name.
                    Select Case UCase(Mid(tmpNw2, 7, 3))
                        Case "F07" : tmpNw1 = "Tigra"
                        Case "F08" : tmpNw1 = "Astra, Corsa"
                        Case "F19" : tmpNw1 = "Astra, Vectra"
                        Case "F25" : tmpNw1 = "Combo"
                        Case "F35" : tmpNw1 = "Astra, Omega, Vectra"
                        Case "F68" : tmpNw1 = "Astra, Corsa, Vectra"
                        Case "F69" : tmpNw1 = "Omega"
                        Case "F70" : tmpNw1 = "Astra"
                        Case "M07" : tmpNw1 = "Calibra"
                        Case "M35" : tmpNw1 = "Omega"
                        Case "M69" : tmpNw1 = "Omega"
                        Case "P35" : tmpNw1 = "Omega"
                        Case "P69" : tmpNw1 = "Omega"
                    End Select
                    Label155.Text = tmpNw1
                    Label145.Text = UCase(Mid(tmpNw2, 7, 3))

                    tmpNw1 = String.Empty

                    Select Case UCase(Mid(tmpNw2, 10, 1))
                        Case "V" : tmpNw1 = "1997"
                        Case "W" : tmpNw1 = "1998"
                        Case "X" : tmpNw1 = "1999"
                        Case "Y" : tmpNw1 = "2000"
                        ' Any other character that sorts at or above 1 falls here. Val returns 0
                        ' for a non-digit, so only the digits 1 to 9 give a year (4 gives 2004),
                        ' and any other character leaves the year blank.
                        Case Is >= "1" : If Val(Mid(tmpNw2, 10, 1)) > 0 Then tmpNw1 = "200" & UCase(Mid(tmpNw2, 10, 1))
                    End Select
                    Label156.Text = tmpNw1
                    ' The year goes into the record as a number, and an unmatched character leaves
                    ' the record's year as it was. The model rules below read this value, so
                    ' this line must stay before them.
                    If Label156.Text <> String.Empty Then rowsVRM(13).Item(0) = Val(Label156.Text)

                    Label146.Text = UCase(Mid(tmpNw2, 10, 1))

                    tmpNw1 = String.Empty

                    ' Character 9 gives the assembly plant in Label157, which also makes it the
                    ' second part of the returned string.
                    Select Case UCase(Mid(tmpNw2, 9, 1))
                        Case "1" : tmpNw1 = "Russelsheim"
                        Case "4" : tmpNw1 = "Zaragozza"
                        Case "5" : tmpNw1 = "Antwerp"
                        Case "6" : tmpNw1 = "Antwerp,Eisenach"
                        Case "E" : tmpNw1 = "Ellesmere Port"
                        Case "X" : tmpNw1 = "Ellesmere Port"
                        Case "V" : tmpNw1 = "Luton"
                        Case "Y" : tmpNw1 = "Luton"
                        Case "7" : tmpNw1 = "Luton"
                    End Select
                    Label157.Text = tmpNw1

                    Label147.Text = UCase(Mid(tmpNw2, 9, 1))
                    ' The last six characters are shown here, one more than in the first branch.
                    Label148.Text = Strings.Right(tmpNw2, 6)
                    Label148.Visible = True

                    ' The Vectra, Corsa and Astra rules run only for SYBEMEXCode APLL or APLLT,
                    ' matched without case under Option Compare Text. They overwrite Label154 and
                    ' Label155 set above. They branch on the year just written to the record,
                    ' where 0 counts as before 1998.
                    If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLLT" Then
                        ' For years below 1998, the three-character codes at positions 7 to 9 set
                        ' the series or the body. For 1998 on, character 6 gives the series and
                        ' the lettered codes give the body. A code not listed keeps the text set
                        ' by the general lookups above.
                        If UCase(CurModel) = "VECTRA" Then
                            '11 10/95 7-digit VIN
                            If Val(rowsVRM(13).Item(0)) < 1998 Then
                                tmpNw1 = String.Empty
                                Select Case UCase(Mid(tmpNw2, 7, 3))
                                    Case "J96" : Label154.Text = "Vectra B 10/95-06/02"
                                    Case "038" : Label155.Text = "Hatchback"
                                    Case "031" : Label155.Text = "Estate"
                                    Case "036" : Label155.Text = "Saloon"
                                End Select
                            Else
                                '1998  2 - digit year code
                                Select Case UCase(Mid(tmpNw2, 6, 1))
                                    Case "B" : Label154.Text = "Vectra B 10/95-06/02"
                                    Case "C" : Label154.Text = "Vectra C 06/02"
                                End Select
                                Select Case UCase(Mid(tmpNw2, 7, 3))
                                    Case "F19" : Label155.Text = "Saloon"
                                    Case "F68" : Label155.Text = "Hatchback"
                                    Case "F35" : Label155.Text = "Estate"
                                End Select
                            End If
                        End If
                        ' This block uses the same year split. Below 1998 only two body codes are
                        ' recognised, and Label154 keeps its general text.
                        If UCase(CurModel) = "CORSA" Then
                            '10 05/93 - 09/00  8-digit VIN 
                            '2000 9   08/00 - 07/06   9-digit VIN
                            If Val(rowsVRM(13).Item(0)) < 1998 Then
                                tmpNw1 = String.Empty
                                Select Case UCase(Mid(tmpNw2, 7, 3))
                                    Case "079" : Label155.Text = "5 Door Hatchback"
                                    ' The text doubles the ampersand because a Label with
                                    ' UseMnemonic on, the default, shows && as a single & instead
                                    ' of treating it as a shortcut marker.
                                    Case "073" : Label155.Text = "3 Door Hatchback && 3 Door Van"
                                End Select
                            Else
                                ' For 1998 on, character 6 gives the generation; letters other
                                ' than B, C and D keep the general series text.
                                Select Case UCase(Mid(tmpNw2, 6, 1))
                                    Case "B" : Label154.Text = "Corsa B 05/93-09/00"
                                    Case "C" : Label154.Text = "Corsa C 09/00-07/06"
                                    Case "D" : Label154.Text = "Corsa D 07/06-"
                                End Select
                                Select Case UCase(Mid(tmpNw2, 7, 3))
                                    Case "F08" : Label155.Text = "3 Door Hatchback"
                                    Case "F68" : Label155.Text = "5 Door Hatchback"
                                    Case "L08" : Label155.Text = "3 Door Hatchback"
                                    Case "L68" : Label155.Text = "5 Door Hatchback"
                                End Select
                            End If
                        End If
                        ' Unlike the two blocks above, this one has no year test: the listed
                        ' L-prefixed codes replace Label155 in any year.
                        If UCase(CurModel) = "ASTRA" Then
                            '09 03/91 - 09/98 8-digit VIN
                            '2000 9   10/98 - 09/04 8 - digit VIN
                            'A 2004 10 10/04 - 05/05 8 - digit VIN
                            'B 2005 11 06/05 - 05/09 9 - digit VIN
                            'C 2009 12 06/09 - 05/15 8 - digit VIN
                            Select Case UCase(Mid(tmpNw2, 7, 3))
                                Case "L08" : Label155.Text = "3 Door Hatchback"
                                Case "L35" : Label155.Text = "Estate"
                                Case "L48" : Label155.Text = "5 Door Hatchback"
                                Case "L67" : Label155.Text = "Convertible"
                                Case "L69" : Label155.Text = "4 Door Saloon"
                                Case "L70" : Label155.Text = "Van"
                            End Select
                        End If

                    End If
                ' Here the Label8 to Label10 captions are blanked, and Label152 to Label154 stay
                ' empty. The year is decoded first and written to row 13 before the other
                ' positions are read.
                Case "VOLKSWAGEN"
                    Label6.Text = "Nation of Origin"   '2'
                    Label7.Text = "Manufacturer"      '3
                    Label8.Text = ""              '4
                    Label9.Text = ""    '5
                    Label10.Text = ""     '6
                    Label91.Text = "Model"              '7
                    Label12.Text = "Year of Build"      '8/9
                    Label93.Text = "Assembly Plant"      '8/9

                    ' Letters J to Y stand for 1988 to 2000, skipping O, Q and U. Any other
                    ' character that sorts at or above 1 becomes 200 followed by that character,
                    ' so 3 gives 2003.
                    Select Case UCase(Mid(tmpNw2, 10, 1))
                        Case "J" : tmpNw1 = "1988"
                        Case "K" : tmpNw1 = "1989"
                        Case "L" : tmpNw1 = "1990"
                        Case "M" : tmpNw1 = "1991"
                        Case "N" : tmpNw1 = "1992"
                        Case "P" : tmpNw1 = "1993"
                        Case "R" : tmpNw1 = "1994"
                        Case "S" : tmpNw1 = "1995"
                        Case "T" : tmpNw1 = "1996"
                        Case "V" : tmpNw1 = "1997"
                        Case "W" : tmpNw1 = "1998"
                        Case "X" : tmpNw1 = "1999"
                        Case "Y" : tmpNw1 = "2000"
                        Case Is >= "1" : tmpNw1 = "200" & UCase(Mid(tmpNw2, 10, 1))
                    End Select
                    ' A record year of 2010 or later overrides the VIN year, and the next line
                    ' writes the result back to row 13 either way, so the record ends up holding
                    ' the year that is shown.
                    If rowsVRM(13).Item(0) >= "2010" Then tmpNw1 = rowsVRM(13).Item(0)
                    Label156.Text = tmpNw1
                    rowsVRM(13).Item(0) = Label156.Text

                    Label146.Text = UCase(Mid(tmpNw2, 10, 1))
                    If Label156.Text <> rowsVRM(13).Item(0) Then rowsVRM(13).Item(0) = Label156.Text

                    tmpNw1 = String.Empty
                    ' Only W gives a country; any other first character leaves Label150 blank.
                    If UCase(Strings.Left(tmpNw2, 1)) = "W" Then tmpNw1 = "Germany"
                    Label150.Text = tmpNw1
                    Label140.Text = UCase(Strings.Left(tmpNw2, 1))

                    tmpNw1 = "Volkswagen"
                    Label151.Text = tmpNw1
                    Label141.Text = UCase(Mid(tmpNw2, 2, 2))

                    tmpNw1 = String.Empty
                    ' Characters 7 and 8 form the model code. Character 11, below, is the assembly
                    ' plant and also the second part of the returned string.
                    Select Case UCase(Mid(tmpNw2, 7, 2))
                        Case "1H" : tmpNw1 = "Golf GTI"
                        Case "1J" : tmpNw1 = "Bora, New Golf"
                        Case "3A" : tmpNw1 = "Passat"
                        Case "3B" : tmpNw1 = "PNew Passat"
                        Case "6K" : tmpNw1 = "Polo Saloon"
                        Case "6N" : tmpNw1 = "New Polo"
                        Case "6X" : tmpNw1 = "Lupo"
                        Case "7M" : tmpNw1 = "Sharan"
                        Case "T4" : tmpNw1 = "New Transporter"
                        Case "1Y" : tmpNw1 = "New Beetle"
                        Case "1F" : tmpNw1 = "EOS"
                        Case "3D" : tmpNw1 = "Phaeton"
                        Case "5N" : tmpNw1 = "Tiguan"
                        Case "1T" : tmpNw1 = "Touran"
                    End Select
                    Label155.Text = tmpNw1
                    Label145.Text = UCase(Mid(tmpNw2, 7, 2))

                    tmpNw1 = String.Empty
                    Select Case UCase(Mid(tmpNw2, 11, 1))
                        Case "A" : tmpNw1 = "Inglostadt"
                        Case "B" : tmpNw1 = "Brussels"
                        Case "M" : tmpNw1 = "Puebla, Mexico"
                        Case "V" : tmpNw1 = "Palmela, Portugal"
                        Case "W" : tmpNw1 = "Wolfsburg, Germany"
                    End Select
                    Label157.Text = tmpNw1

                    Label147.Text = UCase(Mid(tmpNw2, 11, 1))
                    Label148.Text = Strings.Right(tmpNw2, 6)
                    Label148.Visible = True
                Case "FIAT"
                    ' This branch sets no captions and fills only Label154, from characters 4 to
                    ' 6, for one model. Label140 and Label157 stay blank, so the function returns
                    ' ^.
                    If UCase(CurModel) = "PUNTO" Then
                        'Model    VIN PunctionYears
                        'Code
                        '176 Punto I 09/93 - 03/00
                        '188 Punto II 11/99 - 04/12
                        '199 Grande Punto 09/05 - Current
                        Select Case UCase(Mid(tmpNw2, 4, 3))
                            Case "176" : Label154.Text = "Punto I (176)"
                            Case "188" : Label154.Text = "Punto II (188)"
                            Case "199" : Label154.Text = "Grande Punto (199)"
                        End Select
                    End If
                Case "AUDI"
                    ' Takes the text after the first ( in row 0 of the record. Its first three
                    ' characters, a tag closed by ), must match before a code sets anything; for a
                    ' row 0 text of Name (B6) Extra, tmpNw1 starts with B6).
                    tmpNw1 = field(rowsVRM(0).Item(0), "(", 2)
                    If UCase(CurModel) = "A3" Then
                        Select Case UCase(Mid(tmpNw2, 7, 2))
                            ' Each rule needs both VIN characters 7 and 8 and the matching tag. A
                            ' code whose tag differs leaves Label156 blank.
                            Case "8L" : If Strings.Left(tmpNw1, 3) = "A4)" Then Label156.Text = "09/96-05/03"
                            Case "8P" : If Strings.Left(tmpNw1, 3) = "A5)" Then Label156.Text = "05/03-"
                        End Select
                    End If
                    If UCase(CurModel) = "A4" Then
                        Select Case UCase(Mid(tmpNw2, 7, 2))
                            ' In a single-line If, every statement after Then that is joined by :
                            ' belongs to the If, so Label155 is set only when the tag also
                            ' matches.
                            Case "8D" : If Strings.Left(tmpNw1, 3) = "B5)" Then Label156.Text = "11/94-10/01" : Label155.Text = "SAL/EST"
                            ' The lines under this Case belong to it up to the next Case. tmpNw1
                            ' is read again from row 0 and gets the same value it had above.
                            Case "8E" : tmpNw1 = field(rowsVRM(0).Item(0), "(", 2)
                                If Strings.Left(tmpNw1, 3) = "B6)" Then Label156.Text = "10/00-12/04" : Label155.Text = "SAL/EST"
                                If Strings.Left(tmpNw1, 3) = "B7)" Then Label156.Text = "11/04-11/07" : Label155.Text = "SAL/EST"
                            Case "8H" : tmpNw1 = field(rowsVRM(0).Item(0), "(", 2)
                                If Strings.Left(tmpNw1, 3) = "B6)" Then Label156.Text = "04/02-02/06" : Label155.Text = "Convertible"
                                If Strings.Left(tmpNw1, 3) = "B7)" Then Label156.Text = "02/06-" : Label155.Text = "Convertible"
                            Case "8K" : If Strings.Left(tmpNw1, 3) = "B8)" Then Label156.Text = "11/07-" : Label155.Text = "SAL/EST"
                        End Select
                    End If

                    If Trim(Label156.Text) <> String.Empty Then
                    End If
                Case "BMWxxxxxx"
                    Label13.Text = "Assembly Plant"
                    Label8.Text = String.Empty
                    Label9.Text = String.Empty
                    Label10.Text = String.Empty

                    ' The year comes from character 11 here, and letters D to Y map to 1983 to
                    ' 2000, skipping I, O, Q and U.
                    Select Case UCase(Mid(tmpNw2, 11, 1))
                        Case "D" : tmpNw1 = "1983"
                        Case "E" : tmpNw1 = "1984"
                        Case "F" : tmpNw1 = "1985"
                        Case "G" : tmpNw1 = "1986"
                        Case "H" : tmpNw1 = "1987"
                        Case "J" : tmpNw1 = "1988"
                        Case "K" : tmpNw1 = "1989"
                        Case "L" : tmpNw1 = "1990"
                        Case "M" : tmpNw1 = "1991"
                        Case "N" : tmpNw1 = "1992"
                        Case "P" : tmpNw1 = "1993"
                        Case "R" : tmpNw1 = "1994"
                        Case "S" : tmpNw1 = "1995"
                        Case "T" : tmpNw1 = "1996"
                        Case "V" : tmpNw1 = "1997"
                        Case "W" : tmpNw1 = "1998"
                        Case "X" : tmpNw1 = "1999"
                        Case "Y" : tmpNw1 = "2000"
                        Case Is >= "1" : tmpNw1 = "200" & UCase(Mid(tmpNw2, 10, 1))
                    End Select
                    Label156.Text = tmpNw1
                    rowsVRM(13).Item(0) = Label156.Text

                    Label146.Text = UCase(Mid(tmpNw2, 10, 1))
                    If Label156.Text <> rowsVRM(13).Item(0) Then rowsVRM(0).Item(0) = Label156.Text

                    tmpNw1 = String.Empty
                    Select Case UCase(Strings.Left(tmpNw2, 1))
                        Case "W" : tmpNw1 = "Germany"
                        Case "4" : tmpNw1 = "USA"
                        Case "5" : tmpNw1 = "USA"
                    End Select
                    Label150.Text = tmpNw1
                    Label140.Text = UCase(Strings.Left(tmpNw2, 1))

                    tmpNw1 = "BMW"
                    Label151.Text = tmpNw1
                    Label141.Text = UCase(Mid(tmpNw2, 2, 2))

                    tmpNw1 = String.Empty

                    Select Case UCase(Mid(tmpNw2, 7, 2))
                        Case "1H" : tmpNw1 = "Golf GTI"
                        Case "1J" : tmpNw1 = "Bora, New Golf"
                        Case "3A" : tmpNw1 = "Passat"
                        Case "3B" : tmpNw1 = "PNew Passat"
                        Case "6K" : tmpNw1 = "Polo Saloon"
                        Case "6N" : tmpNw1 = "New Polo"
                        Case "6X" : tmpNw1 = "Lupo"
                        Case "7M" : tmpNw1 = "Sharan"
                        Case "T4" : tmpNw1 = "New Transporter"
                        Case "1Y" : tmpNw1 = "New Beetle"
                        Case "1F" : tmpNw1 = "EOS"
                        Case "3D" : tmpNw1 = "Phaeton"
                        Case "5N" : tmpNw1 = "Tiguan"
                        Case "1T" : tmpNw1 = "Touran"
                    End Select
                    Label155.Text = tmpNw1
                    Label145.Text = UCase(Mid(tmpNw2, 7, 2))

                    tmpNw1 = String.Empty

                    Select Case UCase(Mid(tmpNw2, 11, 1))
                        ' A comma list in a Case matches any of its values, so several plant
                        ' letters share one text.
                        Case "A", "F", "K" : tmpNw1 = "Munich, Germany"
                        Case "B", "C", "D", "G" : tmpNw1 = "Dingolfing, Germany"
                        Case "E", "J", "P" : tmpNw1 = "Rogensburg, Germany"
                        Case "L" : tmpNw1 = "Greer, South Carolina, USA"
                        Case "N" : tmpNw1 = "South Africa"
                    End Select
                    Label157.Text = tmpNw1

                    Label147.Text = UCase(Strings.Left(tmpNw2, 1))
                    Label148.Text = Strings.Right(tmpNw2, 6)
                    Label148.Visible = True

                ' Any other make leaves every value label blank and returns ^ from the line below.
                Case Else


            End Select
            ' The result joins the first VIN character with Label157. That is the month in the
            ' first branch and the plant in the second and third, so a first-branch VIN starting
            ' with W with month 03 returns W^03.
            DecodeVIN = Label140.Text & "^" & Label157.Text
        Catch ex As Exception
            ' The method name comes from reflection, so the report names the method it was raised
            ' in. The exception is not rethrown, and the function ends after reporting.
            E7000(CStr(Nothing) & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)

        End Try
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Switching to any other window closes the form, so the decode stays visible only while the
    ''' form keeps focus.
    ''' </summary>
    Private Sub frmVin_Deactivate(sender As Object, e As EventArgs) Handles MyBase.Deactivate
        Me.Close()
    End Sub
    ''' <summary>
    ''' Fills FordDates with one row per two-character code, holding the code in column 0 and
    ''' month^year in column 1. Months are given out in list order from the first month of 1990. The
    ''' 276 codes form 23 blocks of twelve, one block per year, so the table runs to the last month
    ''' of 2012.
    ''' </summary>
    Private Sub GetFordDt()
        Try
            Dim i As Integer
            Dim Mnth As String
            Dim Yr As Integer
            Dim Model As List(Of String) = New List(Of String)
            ' The table is cleared and re-dimensioned on each call, so rows from an earlier build
            ' do not remain.
            FordDates.Clear()
            FordDates.ReDim(0, 1, 0, 1)
            If FordDates.UpperBound(1) > 1 Then Exit Sub
            Model.Clear()

            ' Order matters: the position in this list alone decides the month and year a code
            ' gets. Inserting or removing a code shifts every code after it by one month.
            Model.Add("LL")
            Model.Add("LY")
            Model.Add("LS")
            Model.Add("LT")
            Model.Add("LJ")
            Model.Add("LU")
            Model.Add("LM")
            Model.Add("LP")
            Model.Add("LB")
            Model.Add("LR")
            Model.Add("LA")
            Model.Add("LG")
            Model.Add("MC")
            Model.Add("MK")
            Model.Add("MD")
            Model.Add("ME")
            Model.Add("ML")
            Model.Add("MY")
            Model.Add("MS")
            Model.Add("MT")
            Model.Add("MJ")
            Model.Add("MU")
            Model.Add("MM")
            Model.Add("MP")
            Model.Add("NB")
            Model.Add("NR")
            Model.Add("NA")
            Model.Add("NG")
            Model.Add("NC")
            Model.Add("NK")
            Model.Add("ND")
            Model.Add("NE")
            Model.Add("NL")
            Model.Add("NY")
            Model.Add("NS")
            Model.Add("NT")
            Model.Add("PJ")
            Model.Add("PU")
            Model.Add("PM")
            Model.Add("PP")
            Model.Add("PB")
            Model.Add("PR")
            Model.Add("PA")
            Model.Add("PG")
            Model.Add("PC")
            Model.Add("PK")
            Model.Add("PD")
            Model.Add("PE")
            Model.Add("RL")
            Model.Add("RY")
            Model.Add("RS")
            Model.Add("RT")
            Model.Add("RJ")
            Model.Add("RU")
            Model.Add("RM")
            Model.Add("RP")
            Model.Add("RB")
            Model.Add("RR")
            Model.Add("RA")
            Model.Add("RG")
            Model.Add("SC")
            Model.Add("SK")
            Model.Add("SD")
            Model.Add("SE")
            Model.Add("SL")
            Model.Add("SY")
            Model.Add("SS")
            Model.Add("ST")
            Model.Add("SJ")
            Model.Add("SU")
            Model.Add("SM")
            Model.Add("SP")
            Model.Add("TB")
            Model.Add("TR")
            Model.Add("TA")
            Model.Add("TG")
            Model.Add("TC")
            Model.Add("TK")
            Model.Add("TD")
            Model.Add("TE")
            Model.Add("TL")
            Model.Add("TY")
            Model.Add("TS")
            Model.Add("TT")
            Model.Add("VJ")
            Model.Add("VU")
            Model.Add("VM")
            Model.Add("VP")
            Model.Add("VB")
            Model.Add("VR")
            Model.Add("VA")
            Model.Add("VG")
            Model.Add("VC")
            Model.Add("VK")
            Model.Add("VD")
            Model.Add("VE")
            Model.Add("WL")
            Model.Add("WY")
            Model.Add("WS")
            Model.Add("WT")
            Model.Add("WJ")
            Model.Add("WU")
            Model.Add("WM")
            Model.Add("WP")
            Model.Add("WB")
            Model.Add("WR")
            Model.Add("WA")
            Model.Add("WG")
            Model.Add("XC")
            Model.Add("XK")
            Model.Add("XD")
            Model.Add("XE")
            Model.Add("XL")
            Model.Add("XY")
            Model.Add("XS")
            Model.Add("XT")
            Model.Add("XJ")
            Model.Add("XU")
            Model.Add("XM")
            Model.Add("XP")
            Model.Add("YB")
            Model.Add("YR")
            Model.Add("YA")
            Model.Add("YG")
            Model.Add("YC")
            Model.Add("YK")
            Model.Add("YD")
            Model.Add("YE")
            Model.Add("YL")
            Model.Add("YY")
            Model.Add("YS")
            Model.Add("YT")
            Model.Add("1J")
            Model.Add("1U")
            Model.Add("1M")
            Model.Add("1P")
            Model.Add("1B")
            Model.Add("1R")
            Model.Add("1A")
            Model.Add("1G")
            Model.Add("1C")
            Model.Add("1K")
            Model.Add("1D")
            Model.Add("1E")
            Model.Add("2L")
            Model.Add("2Y")
            Model.Add("2S")
            Model.Add("2T")
            Model.Add("2J")
            Model.Add("2U")
            Model.Add("2M")
            Model.Add("2P")
            Model.Add("2B")
            Model.Add("2R")
            Model.Add("2A")
            Model.Add("2G")
            Model.Add("3C")
            Model.Add("3K")
            Model.Add("3D")
            Model.Add("3E")
            Model.Add("3L")
            Model.Add("3Y")
            Model.Add("3S")
            Model.Add("3T")
            Model.Add("3J")
            Model.Add("3U")
            Model.Add("3M")
            Model.Add("3P")
            Model.Add("4B")
            Model.Add("4R")
            Model.Add("4A")
            Model.Add("4G")
            Model.Add("4C")
            Model.Add("4K")
            Model.Add("4D")
            Model.Add("4E")
            Model.Add("4L")
            Model.Add("4Y")
            Model.Add("4S")
            Model.Add("4T")
            Model.Add("5J")
            Model.Add("5U")
            Model.Add("5M")
            Model.Add("5P")
            Model.Add("5B")
            Model.Add("5R")
            Model.Add("5A")
            Model.Add("5G")
            Model.Add("5C")
            Model.Add("5K")
            Model.Add("5D")
            Model.Add("5E")
            Model.Add("6L")
            Model.Add("6Y")
            Model.Add("6S")
            Model.Add("6T")
            Model.Add("6J")
            Model.Add("6U")
            Model.Add("6M")
            Model.Add("6P")
            Model.Add("6B")
            Model.Add("6R")
            Model.Add("6A")
            Model.Add("6G")
            Model.Add("7C")
            Model.Add("7K")
            Model.Add("7D")
            Model.Add("7E")
            Model.Add("7L")
            Model.Add("7Y")
            Model.Add("7S")
            Model.Add("7T")
            Model.Add("7J")
            Model.Add("7U")
            Model.Add("7M")
            Model.Add("7P")
            Model.Add("8B")
            Model.Add("8R")
            Model.Add("8A")
            Model.Add("8G")
            Model.Add("8C")
            Model.Add("8K")
            Model.Add("8D")
            Model.Add("8E")
            Model.Add("8L")
            Model.Add("8Y")
            Model.Add("8S")
            Model.Add("8T")
            Model.Add("9J")
            Model.Add("9U")
            Model.Add("9M")
            Model.Add("9P")
            Model.Add("9B")
            Model.Add("9R")
            Model.Add("9A")
            Model.Add("9G")
            Model.Add("9C")
            Model.Add("9K")
            Model.Add("9D")
            Model.Add("9E")
            Model.Add("AL")
            Model.Add("AY")
            Model.Add("AS")
            Model.Add("AT")
            Model.Add("AJ")
            Model.Add("AU")
            Model.Add("AM")
            Model.Add("AP")
            Model.Add("AB")
            Model.Add("AR")
            Model.Add("AA")
            Model.Add("AG")
            Model.Add("BC")
            Model.Add("BK")
            Model.Add("BD")
            Model.Add("BE")
            Model.Add("BL")
            Model.Add("BY")
            Model.Add("BS")
            Model.Add("BT")
            Model.Add("BJ")
            Model.Add("BU")
            Model.Add("BM")
            Model.Add("BP")
            Model.Add("CB")
            Model.Add("CR")
            Model.Add("CA")
            Model.Add("CG")
            Model.Add("CC")
            Model.Add("CK")
            Model.Add("CD")
            Model.Add("CE")
            Model.Add("CL")
            Model.Add("CY")
            Model.Add("CS")
            Model.Add("CT")


            ' One row per code and two columns, sized from the list.
            FordDates.ReDim(0, Model.Count - 1, 0, 1)
            Mnth = "00"
            Yr = 90
            For i = 0 To Model.Count - 1
                ' Mnth is a string that is incremented as a number and formatted with the pattern
                ' 00.
                Mnth = Format(Mnth + 1, "00", False)
                Dim ch = "01" & "/" & Mnth & "/" & Yr
                ' On reaching 13 the month resets to 1 and the year advances, so index 12 (MC) is
                ' the first month of 1991 and index 24 (NB) the first month of 1992. Yr wraps from
                ' 100 to 0 at index 120 (YB), the first month of 2000.
                If Mnth = 13 Then
                    Mnth = 1
                    Yr += 1
                    If Yr = 100 Then Yr = 0
                End If

                ' Years 78 to 99 take the 19 prefix and all others take 20, with Yr formatted as
                ' two digits, so Yr 5 gives 2005.
                If (Yr >= 78 And Yr <= 99) Then
                    FordDates(i, 0) = Model(i)
                    FordDates(i, 1) = Mnth & "^" & "19" & Yr
                Else
                    FordDates(i, 0) = Model(i)
                    FordDates(i, 1) = Mnth & "^" & "20" & Format(Yr, "00", False)
                End If
            Next
            Model.Clear()
        Catch ex As Exception
            ' A failure is reported under this method's name and not rethrown, so DecodeVIN
            ' carries on with whatever rows were filled.
            E7000(CStr(Nothing) & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
