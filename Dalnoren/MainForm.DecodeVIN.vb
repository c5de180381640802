' Decodes the vehicle identification number in VrmC.VIN into readable fields on the main form,
' choosing a table by the make in cmbMake. Each make's branch sets the row headings, then reads
' fixed character positions with Left, Mid and Right. Raw codes go to Label140 to Label148 and
' decoded text to Label150 to Label157. Some branches write the decoded year back into VrmC.YOM,
' cmbYear and CurYear, so a decode can change the vehicle's year. cmdVIND starts disabled and is
' re-enabled by the Ford, Vauxhall, Volkswagen and BMWxxxxxx branches, by the Fiat branch for
' Punto only, and by the Audi branch only when a date range is found. Option Compare Text makes
' every string comparison and Select Case match in the file case-insensitive.
Option Compare Text

Imports System.Math
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Security.Permissions
Imports System.Drawing.Drawing2D
Imports C1.Win.C1TrueDBGrid
Imports C1.Win
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1SuperTooltip
Imports C1.Win.C1Ribbon
Imports C1.Win.C1Command
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label150 to Label157 and most of Label140 to Label147 are not cleared at the start. Each
    ''' branch writes only the labels it decodes, so the others keep the text from the previous
    ''' call.
    ''' </summary>
    Private Sub DecodeVIN(ByVal Rw As Integer)
        ' Any exception stops the decode partway, so
        ' labels filled before it keep their new text. The error goes to E7000 with the module and
        ' method name.
        Try
            Dim s As String = String.Empty
            Dim vmodel As String = String.Empty
            Dim r As Integer
            ' Disabled first, so the button stays off for a make with no branch below and for a
            ' branch that finds nothing to decode.
            cmdVIND.Enabled = False
            ' Clears entries 0 to 7 of both the Label14 and Label15_ label arrays.
            For r = 0 To 7
                Label14(r).Text = String.Empty
                Label15_(r).Text = String.Empty
            Next r
            Label148.Text = String.Empty
            ' VectraType is reset on every call, and nothing later in this method assigns it
            ' again.
            VectraType = String.Empty
            ' Mid returns an empty string when its start is past the end, and Left and Right
            ' return the whole string when it is shorter. A short or empty VIN therefore gives
            ' empty codes, and every Select below falls through to empty decoded text without
            ' raising an error.
            vmodel = VrmC.VIN

            ' The make must match a Case exactly, apart from letter case. An unlisted make runs no
            ' branch and leaves only the cleared labels and the disabled button.
            Select Case UCase(cmbMake.Text)
                Case "FORD"
                    cmdVIND.Enabled = True
                    '*** Nation of Origin ***
                    Label6.Text = "Nation of Origin"
                    ' The headings Label6, Label7, Label8, Label9, Label10, Label91, Label12 and
                    ' Label93 pair in order with the decoded labels Label150 to Label157. Label7
                    ' sits beside Label151, Label8 beside Label152, and so on.
                    Label7.Text = "Manufacturer"
                    Label8.Text = "Body"
                    Label9.Text = "Product Source"
                    Label10.Text = "Assembly Plant"
                    Label91.Text = "Model"
                    Label12.Text = "Year of Build"
                    Label93.Text = "Month of Build"
                    '*** Nation of Origin ***
                    s = String.Empty
                    ' Position 1 gives the nation. An unlisted character leaves Label150 empty,
                    ' but Label140 still shows the raw character.
                    Select Case UCase(Strings.Left(vmodel, 1))
                        Case "9" : s = "Brazil"
                        Case "A" : s = "South Africa"
                        Case "S" : s = "United Kingdom"
                        Case "T" : s = "Portugal"
                        Case "U" : s = "Ireland"
                        Case "V" : s = "Spain"
                        Case "W" : s = "Germany"
                        Case "X" : s = "Netherlands"
                    End Select
                    Label150.Text = s
                    Label140.Text = UCase(Strings.Left(vmodel, 1))
                    '*** Manufacturer ***
                    s = String.Empty
                    ' Positions 2 and 3 are read as a pair. For example "FA" gives "Ford UK", and
                    ' an unlisted pair leaves Label151 empty.
                    Select Case UCase(Mid(vmodel, 2, 2))
                        Case "BF" : s = "Ford Brazil"
                        Case "FA" : s = "Ford UK"
                        Case "F1" : s = "Federal Vehicles"
                        Case "F0" : s = "European Vehicles"
                        Case "LC" : s = "Ford Netherlands"
                        Case "NI" : s = "Ford Ireland"
                        Case "S6" : s = "Ford Spain"
                        Case "W2" : s = "Ford Portugal"
                    End Select
                    Label151.Text = s
                    Label141.Text = UCase(Mid(vmodel, 2, 2))
                    '*** Manufacturer ***

                    '*** Body ***
                    s = String.Empty

                    ' Right(..., 4) reads the year whether YOM is "2005" or has already been
                    ' prefixed with a month, as in "04/2005" after an earlier Ford decode. And
                    ' does not short-circuit, so Val always runs and reads 0 if those four
                    ' characters are empty or not numeric. For Mondeo built after 2001 the body description
                    ' is left empty, but the raw code is still shown.
                    If Not (Val(Strings.Right(VrmC.YOM, 4)) > 2001 And UCase(VrmC.SYBEMEXModel) = "MONDEO") Then
                        Select Case UCase(Mid(vmodel, 4, 1))
                            Case "3" : s = "Van High Roof"
                            Case "5" : s = "Combi High Roof"
                            Case "A" : s = "5 Door"
                            Case "B" : s = "3 Door"
                            Case "C" : s = "2 Door Coupe"
                            Case "E" : s = "3 Door Hatchback"
                            Case "F" : s = "4 Door Saloon"
                            Case "G" : s = "5 Door Multi Purpose Vehicle"
                            Case "L" : s = "2 Door Cabriolet"
                            Case "N" : s = "5 Door Estate/Wagon/Clipper"
                            Case "P" : s = "Single Cab Pick-up"
                            Case "T" : s = "2 Door Saloon"
                            Case "V" : s = "2 Door Van"
                            Case "W" : s = "3 Door Van"
                        End Select
                    End If

                    Label152.Text = s
                    Label142.Text = UCase(Mid(vmodel, 4, 1))
                    '*** Body ***

                    '*** Product Source ***
                    s = String.Empty
                    ' Position 7 gives the product source and position 8 the assembly plant.
                    ' Several codes share one text, such as E and G both giving Ford Germany, or K
                    ' and M both giving Rheine.
                    Select Case UCase(Mid(vmodel, 7, 1))
                        Case "B" : s = "Ford Great Britain"
                        Case "C" : s = "Amsterdam, Azambuja, Cork"
                        Case "E" : s = "Ford Germany"
                        Case "G" : s = "Ford Germany"
                        Case "L" : s = "Ford Brazil"
                        Case "P" : s = "Ford Spain"
                        Case "S" : s = "Japan"
                        Case "W" : s = "Ford Spain"
                        Case "Z" : s = "United States"
                    End Select
                    Label153.Text = s
                    Label143.Text = UCase(Mid(vmodel, 7, 1))
                    '*** Product Source ***

                    '*** Assembly Plant ***
                    s = String.Empty
                    Select Case UCase(Mid(vmodel, 8, 1))
                        Case "A" : s = "Dagenham,Cologne,Ipiranga"
                        Case "B" : s = "Halewood,Genk,Sao Bernardo"
                        Case "C" : s = "Langley,Saarlouis"
                        Case "E" : s = "Cork (Ireland)"
                        Case "F" : s = "La Villa (Mexico)"
                        Case "G" : s = "Barcelona (Spain)"
                        Case "H" : s = "Hiroshima (Japan)"
                        Case "J" : s = "Caracus (Venezuela)"
                        Case "K" : s = "Rheine (Germany)"
                        Case "M" : s = "Rheine (Germany)"
                        Case "N" : s = "Amsterdam (Netherlands)"
                        Case "P" : s = "Valencia (Spain), Azambuja (Portugal)"
                        Case "S" : s = "Setubal (Portugal)"
                    End Select
                    Label154.Text = s
                    Label144.Text = UCase(Mid(vmodel, 8, 1))
                    '*** Assembly Plant ***

                    '*** Model ***
                    s = String.Empty
                    ' The model text comes from position 9, but Label145 is given the character at
                    ' position 10. The shown code and the decoded text therefore come from
                    ' different characters.
                    Select Case UCase(Mid(vmodel, 9, 1))
                        Case "A" : s = "Escort/Orion"
                        Case "B" : s = "Mondeo/Cougar/Cortina/Sierra/Taurus"
                        Case "D" : s = "Focus"
                        Case "E" : s = "Puma/Capri"
                        Case "F" : s = "Transit"
                        Case "G" : s = "Scorpio/Granada"
                        Case "J" : s = "Fiesta"
                        Case "O" : s = "Mustang"
                        Case "R" : s = "Ka"
                        Case "S" : s = "Galaxy"
                        Case "U" : s = "Maverick"
                        Case "V" : s = "Transit"
                        Case "W" : s = "Galaxy"
                    End Select
                    Label155.Text = s
                    Label145.Text = UCase(Mid(vmodel, 10, 1))
                    '*** Model ***

                    Label146.Text = UCase(Mid(vmodel, 11, 1))  '*** Year of build ***
                    ' Position 11 holds the year code and position 12 the month code. Together
                    ' they form the two-character key searched in FordDates. The last five
                    ' characters of the VIN go to Label148.
                    Label147.Text = UCase(Mid(vmodel, 12, 1)) '*** Month of Build ***
                    Label148.Text = Strings.Right(vmodel, 5)
                    ' GetFordDt is called on each Ford decode before FordDates is searched. The
                    ' lookup below uses whatever FordDates holds after that call.
                    GetFordDt()
                    ' r is reset to -1 before the search, and only a result of 0 or more is
                    ' treated as a match.
                    r = -1
                    ' Find searches column 0 of FordDates, starting at row 0, for a string equal
                    ' to the year code followed by the month code. For example, year code "5" and
                    ' month code "C" give the key "5C".
                    r = FordDates.Find(0, 0, Label146.Text & Label147.Text, XArrayDBObject.XORDER.XORDER_ASCEND, XArrayDBObject.XCOMP.XCOMP_EQ, XArrayDBObject.XTYPE.XTYPE_STRING) 'v150222
                    ' Label156 and Label157 are not cleared at the start of this method, so when
                    ' no row matches they are cleared here.
                    If r >= 0 Then
                        ' From column 1 of the matched row, part 2 by the "^" separator becomes
                        ' the year and part 1 becomes the month. The year is only used further
                        ' down when it is exactly four characters long.
                        Label156.Text = [Field](FordDates(r, 1), "^", 2)
                        Label157.Text = [Field](FordDates(r, 1), "^", 1)
                    Else
                        Label156.Text = String.Empty
                        Label157.Text = String.Empty
                    End If
                    '*** Year of Build ***
                    If Len(Label156.Text) = 4 Then
                        ' When YOM already ends in a year of 2010 or later, that year overrides
                        ' the lookup, and cmbYear, CurYear and Label156 all take it. The string
                        ' "2010" is converted, so this is a numeric comparison with the Val
                        ' result. An empty or non-numeric YOM gives 0 and takes the lookup path.
                        If Val(Strings.Right(VrmC.YOM, 4)) >= "2010" Then
                            cmbYear.Text = Strings.Right(VrmC.YOM, 4)
                            CurYear = cmbYear.Text
                            Label156.Text = CurYear
                        Else
                            ' The looked-up year is copied to YOM, cmbYear and CurYear only when
                            ' cmbYear's list contains it. Otherwise those are left alone, although
                            ' Label156 still shows the year.
                            If InList(cmbYear, Label156.Text, False) Then
                                VrmC.YOM = Label156.Text
                                cmbYear.Text = Label156.Text
                                CurYear = cmbYear.Text
                            End If
                        End If
                    End If
                    '*** Year of Build ***
                    '*** Month of Build /YOM month***

                    If Trim(Label157.Text) <> String.Empty Then VrmC.YOM = Label157.Text & "/" & Strings.Right(VrmC.YOM, 4) '*** 23 Apr 2012 ***

                Case "VAUXHALL"
                    cmdVIND.Enabled = True
                    '*** Nation of Origin ***
                    Label6.Text = "Nation of Origin"
                    Label7.Text = "Manufacturer"
                    Label8.Text = "Constant"
                    Label9.Text = "Model"
                    Label10.Text = "Series"
                    Label91.Text = "Body Type"
                    Label12.Text = "Year Code"
                    Label93.Text = "Assembly Plant"
                    ' Label8, and Label142 further down, are hidden because this branch writes
                    ' nothing to the fourth slot. Label152 keeps its earlier text. Nothing in this
                    ' method makes either label visible again, so both stay hidden through later
                    ' decodes for other makes.
                    Label8.Visible = False
                    '*** Nation of Origin ***
                    s = String.Empty
                    Select Case UCase(Strings.Left(vmodel, 1))
                        Case "S" : s = "United Kingdom"
                        Case "V" : s = "Spain"
                        Case "W" : s = "West Germany"
                    End Select
                    Label150.Text = s
                    Label140.Text = UCase(Strings.Left(vmodel, 1))
                    '*** Manufacturer ***
                    s = "Vauxhall Cars"
                    Label151.Text = s
                    Label141.Text = UCase(Mid(vmodel, 2, 2))
                    '*** Manufacturer ***

                    '*** Assembly Plant ***
                    s = String.Empty
                    ' Position 5 decodes the model family into Label153, under the "Model"
                    ' heading. Position 6 decodes the series into Label154.
                    Select Case UCase(Mid(vmodel, 5, 1))
                        Case "J" : s = "Calibra/Vectra"
                        Case "S" : s = "Combo/Tigra/Corsa"
                        Case "T" : s = "Astra"
                        Case "V" : s = "Omega"
                    End Select
                    Label142.Visible = False
                    Label153.Text = s
                    Label143.Text = UCase(Mid(vmodel, 5, 1))
                    '*** Assembly Plant ***

                    '*** Model ***
                    s = String.Empty
                    Select Case UCase(Mid(vmodel, 6, 1))
                        Case "A" : s = "Tigra 1993, Calibra 1989"
                        Case "B" : s = "Combo Corsa 1993, Omega 1994, Vectra 1996"
                        Case "F" : s = "Astra 1992"
                        Case "G" : s = "Astra 1998"
                    End Select
                    Label154.Text = s
                    Label144.Text = UCase(Mid(vmodel, 6, 1))
                    '*** Model ***

                    '*** Body Type ***
                    s = String.Empty
                    ' Positions 7 to 9 are read as one three-character body code. Position 9 is
                    ' read again below as the assembly plant code.
                    Select Case UCase(Mid(vmodel, 7, 3))
                        Case "F07" : s = "Tigra"
                        Case "F08" : s = "Astra, Corsa"
                        Case "F19" : s = "Astra, Vectra"
                        Case "F25" : s = "Combo"
                        Case "F35" : s = "Astra, Omega, Vectra"
                        Case "F68" : s = "Astra, Corsa, Vectra"
                        Case "F69" : s = "Omega"
                        Case "F70" : s = "Astra"
                        Case "M07" : s = "Calibra"
                        Case "M35" : s = "Omega"
                        Case "M69" : s = "Omega"
                        Case "P35" : s = "Omega"
                        Case "P69" : s = "Omega"
                    End Select
                    Label155.Text = s
                    Label145.Text = UCase(Mid(vmodel, 7, 3))
                    '*** Body Type ***

                    '*** Year Code ***
                    s = String.Empty
                    ' The letters V to Y give 1997 to 2000. Any other character that sorts at or
                    ' after "1" reaches the Val test, which keeps only the digits 1 to 9, so "5"
                    ' gives "2005". A "0", an empty string or an unlisted letter leaves s empty.
                    Select Case UCase(Mid(vmodel, 10, 1))
                        Case "V" : s = "1997"
                        Case "W" : s = "1998"
                        Case "X" : s = "1999"
                        Case "Y" : s = "2000"
                        Case Is >= "1"
                            If Val(Mid(vmodel, 10, 1)) > 0 Then s = "200" & UCase(Mid(vmodel, 10, 1))
                    End Select
                    Label156.Text = s
                    ' YOM takes the numeric value of the decoded year. An undecoded year gives
                    ' Val("") = 0, which sends the Vectra and Corsa overrides below down their
                    ' pre-1998 paths.
                    VrmC.YOM = Val(Label156.Text)
                    Label146.Text = UCase(Mid(vmodel, 10, 1))
                    '*** Year Code ***

                    '*** Assembly Plant ***
                    s = String.Empty
                    Select Case UCase(Mid(vmodel, 9, 1))
                        Case "1" : s = "Russelsheim"
                        Case "4" : s = "Zaragozza"
                        Case "5" : s = "Antwerp"
                        Case "6" : s = "Antwerp,Eisenach"
                        Case "E" : s = "Ellesmere Port"
                        Case "X" : s = "Ellesmere Port"
                        Case "V" : s = "Luton"
                        Case "Y" : s = "Luton"
                        Case "7" : s = "Luton"
                    End Select
                    Label157.Text = s
                    Label147.Text = UCase(Mid(vmodel, 9, 1))
                    ' Vauxhall shows the last six characters as the serial, where Ford shows five.
                    Label148.Text = Strings.Right(vmodel, 6)
                    Label148.Visible = True
                    '*** Assembly Plant ***

                    If SYBEMEXCode = "APLL" Or SYBEMEXCode = "APLLT" Then

                        ' These overrides run only when SYBEMEXCode is APLL or APLLT. They replace the
                        ' Label154 and Label155 text set above.
                        If UCase(cmbMod.Text) = "VECTRA" Then
                            ' YOM here is the value just taken from the VIN year code, so the
                            ' split follows the VIN rather than the form's earlier year. Before
                            ' 1998, older three-character codes set the body and J96 sets the
                            ' series. From 1998, position 6 gives the B or C series and positions
                            ' 7 to 9 give the body. Codes not listed keep the generic text set
                            ' above.
                            If Val(VrmC.YOM) < 1998 Then '*** Up to 2 reg date 10/1995 to 06/2002 ***
                                s = String.Empty
                                Select Case UCase(Mid(vmodel, 7, 3))
                                    Case "J96" : Label154.Text = "Vectra B 10/95-06/02" '*** 01 Dec 2013 ***
                                    Case "038" : Label155.Text = "Hatchback"
                                    Case "031" : Label155.Text = "Estate"
                                    Case "036" : Label155.Text = "Saloon"
                                End Select
                            Else ' *** 29 Jun 2012 ***
                                Select Case UCase(Mid(vmodel, 6, 1))
                                    Case "B" : Label154.Text = "Vectra B 10/95-06/02" '*** 21 Apr 2013 ***
                                    Case "C" : Label154.Text = "Vectra C 06/02" '*** 21 Apr 2013 ***
                                End Select
                                Select Case UCase(Mid(vmodel, 7, 3))
                                    Case "F19" : Label155.Text = "Saloon" ' *** 21 Apr 2013 ***
                                    Case "F68" : Label155.Text = "Hatchback"
                                    Case "F35" : Label155.Text = "Estate"
                                End Select
                            End If
                        End If

                        ' The Corsa split matches Vectra. Before 1998 only the body text changes.
                        ' From 1998, position 6 picks the B, C or D generation and positions 7 to
                        ' 9 the door count.
                        If UCase(cmbMod.Text) = "CORSA" Then
                            If Val(VrmC.YOM) < 1998 Then '*** Up to 1 reg date 05/1993 to 09/2000 ***
                                s = String.Empty
                                Select Case UCase(Mid(vmodel, 7, 3))
                                    Case "079" : Label155.Text = "5 Door Hatchback"
                                    ' With the Label's default UseMnemonic setting, "&&" displays
                                    ' as a single ampersand.
                                    Case "073" : Label155.Text = "3 Door Hatchback && 3 Door Van"
                                End Select
                            Else '*** 1 reg date 09/2000 to 07/2006 Corsa C, 07/2006 to xx Corsa D ***  *** 29 Jun 2012 ***
                                Select Case UCase(Mid(vmodel, 6, 1))
                                    Case "B" : Label154.Text = "Corsa B 05/93-09/00"
                                    Case "C" : Label154.Text = "Corsa C 09/00-07/06"
                                    Case "D" : Label154.Text = "Corsa D 07/06-"
                                End Select
                                Select Case UCase(Mid(vmodel, 7, 3))
                                    Case "F08" : Label155.Text = "3 Door Hatchback"
                                    Case "F68" : Label155.Text = "5 Door Hatchback"
                                    Case "L08" : Label155.Text = "3 Door Hatchback" ' *** 21 Apr 2012 *** ' *** 05 Nov 2012 ***
                                    Case "L68" : Label155.Text = "5 Door Hatchback" ' *** 21 Apr 2012 *** ' *** 05 Nov 2012 ***
                                End Select
                            End If
                        End If

                        ' Astra has no year split. Only the body text is replaced, and codes not
                        ' listed keep the generic body type decoded above.
                        If UCase(cmbMod.Text) = "ASTRA" Then '*** 01 Sep 2013 ***
                            Select Case UCase(Mid(vmodel, 7, 3))
                                Case "L08" : Label155.Text = "3 Door Hatchback" ' *** 21 Apr 2012 ***
                                Case "L35" : Label155.Text = "Estate" ' *** 21 Apr 2012 ***
                                Case "L48" : Label155.Text = "5 Door Hatchback" ' *** 21 Apr 2012 ***
                                Case "L67" : Label155.Text = "Convertible"
                                Case "L69" : Label155.Text = "4 Door Saloon"
                                Case "L70" : Label155.Text = "Van"
                            End Select
                        End If

                    End If

                Case "VOLKSWAGEN"
                    ' Only these four headings are set for Volkswagen. Label6, Label7, Label91 and
                    ' Label12 keep whatever heading text they had before this call.
                    Label93.Text = "Assembly Plant"
                    Label8.Text = String.Empty
                    Label9.Text = String.Empty
                    Label10.Text = String.Empty

                    '*** Year Code ***
                    cmdVIND.Enabled = True
                    ' s is still empty here because nothing earlier in this branch has assigned
                    ' it, so an unmatched year code leaves it empty. The letters J to Y map to
                    ' 1988 to 2000, skipping O, Q and U.
                    Select Case UCase(Mid(vmodel, 10, 1))
                        Case "J" : s = "1988"
                        Case "K" : s = "1989"
                        Case "L" : s = "1990"
                        Case "M" : s = "1991"
                        Case "N" : s = "1992"
                        Case "P" : s = "1993"
                        Case "R" : s = "1994"
                        Case "S" : s = "1995"
                        Case "T" : s = "1996"
                        Case "V" : s = "1997"
                        Case "W" : s = "1998"
                        Case "X" : s = "1999"
                        Case "Y" : s = "2000"
                        ' As in the Vauxhall branch, an unlisted digit from "1" upward gives
                        ' "200" plus that character, for example "5" gives "2005". Any other
                        ' letter leaves s empty.
                        Case Is >= "1"
                            If Val(Mid(vmodel, 10, 1)) > 0 Then s = "200" & UCase(Mid(vmodel, 10, 1))
                    End Select
                    ' YOM holds strings such as "04/2005", so this is a text comparison. "2012"
                    ' passes and replaces the VIN year, while "04/2005" fails because "0" sorts
                    ' before "2". YOM is then set to the result, so an undecoded year combined
                    ' with an older YOM leaves YOM empty.
                    If VrmC.YOM >= "2010" Then s = VrmC.YOM '*** 24 Aug 2010 ***
                    Label156.Text = s
                    VrmC.YOM = Label156.Text
                    Label146.Text = UCase(Mid(vmodel, 10, 1))
                    ' cmbYear changes only when the decode produced a year and that year differs
                    ' from its current text.
                    If Label156.Text <> String.Empty And Label156.Text <> cmbYear.Text Then VrmC.YOM = Label156.Text : cmbYear.Text = Label156.Text
                    '*** Year Code ***

                    '*** Nation of Origin ***
                    s = String.Empty
                    ' Only "W" at position 1 is recognised. Any other character leaves Label150
                    ' empty.
                    If UCase(Strings.Left(vmodel, 1)) = "W" Then s = "Germany"
                    Label150.Text = s
                    Label140.Text = UCase(Strings.Left(vmodel, 1))
                    '*** Nation of Origin ***

                    '*** Manufacturer ***
                    s = "Volkswagen"
                    Label151.Text = s
                    Label141.Text = UCase(Mid(vmodel, 2, 2))
                    '*** Manufacturer ***

                    '*** Model & Engine ***
                    s = String.Empty
                    ' Positions 7 and 8 give the model. Position 11, read below, gives the
                    ' assembly plant. Position 10 was already used above for the year.
                    Select Case UCase(Mid(vmodel, 7, 2))
                        Case "1H" : s = "Golf GTI"
                        Case "1J" : s = "Bora, New Golf"
                        Case "3A" : s = "Passat"
                        Case "3B" : s = "PNew Passat"
                        Case "6K" : s = "Polo Saloon"
                        Case "6N" : s = "New Polo"
                        Case "6X" : s = "Lupo"
                        Case "7M" : s = "Sharan"
                        Case "T4" : s = "New Transporter"
                        Case "1Y" : s = "New Beetle"
                        Case "1F" : s = "EOS"
                        Case "3D" : s = "Phaeton"
                        Case "5N" : s = "Tiguan"
                        Case "1T" : s = "Touran" ' *** 21 Apr 2012 *** ' *** 05 Nov 2012 ***
                    End Select
                    Label155.Text = s
                    Label145.Text = UCase(Mid(vmodel, 7, 2))
                    '*** Model & Engine ***

                    '*** Assembly Plant ***
                    s = String.Empty
                    Select Case UCase(Mid(vmodel, 11, 1))
                        Case "A" : s = "Inglostadt"
                        Case "B" : s = "Brussels"
                        Case "M" : s = "Puebla, Mexico"
                        Case "V" : s = "Palmela, Portugal"
                        Case "W" : s = "Wolfsburg, Germany"
                    End Select
                    Label157.Text = s
                    Label147.Text = UCase(Mid(vmodel, 11, 1))
                    ' The last six characters go to Label148 as the serial, and the label is made
                    ' visible.
                    Label148.Text = Strings.Right(vmodel, 6)
                    Label148.Visible = True
                    '*** Assembly Plant ***

                Case "FIAT"
                    ' Only a Punto is decoded, from positions 4 to 6 into Label154. For any other
                    ' Fiat model nothing is written, cmdVIND stays disabled, and the labels not
                    ' cleared at the start keep their earlier text.
                    If UCase(cmbMod.Text) = "PUNTO" Then '*** 21 Apr 2012 ***
                        cmdVIND.Enabled = True 'Punto
                        Select Case UCase(Mid(vmodel, 4, 3))
                            Case "176" : Label154.Text = "Punto I (176)"
                            Case "188" : Label154.Text = "Punto II (188)" '*** 21 Apr 2012 ***
                            Case "199" : Label154.Text = "Grande Punto (199)" '*** 21 Apr 2012 ***
                        End Select
                    End If

                Case "AUDI"

                    ' s holds part 2 of VrmC.Model split on "(", as returned by Field. The checks
                    ' below compare its first three characters, such as "B6)", with a fixed code.
                    s = [Field](VrmC.Model, "(", 2)
                    Label156.Text = String.Empty

                    If UCase(cmbMod.Text) = "A3" Then '*** 21 Jun 2012 *** ' *** 31 May 2013 *** ' *** 31 Oct 2018 ***
                        ' For A3, the VIN code at positions 7 and 8 and the bracketed code in the
                        ' model name must agree: 8L needs A4) and 8P needs A5). A mismatch leaves
                        ' Label156 empty and the button disabled.
                        Select Case UCase(Mid(vmodel, 7, 2))
                            Case "8L"
                                If Strings.Left(s, 3) = "A4)" Then Label156.Text = "09/96-05/03" '*** 24 May 2013 *** ' *** 31 Oct 2018 ***
                            Case "8P"
                                If Strings.Left(s, 3) = "A5)" Then Label156.Text = "05/03-" '*** 24 May 2013 *** ' *** 31 Oct 2018 ***
                        End Select
                    End If

                    If UCase(cmbMod.Text) = "A4" Then '*** 21 Jun 2012 ***
                        ' The A4 checks follow the same pattern and also set Label155 to the body
                        ' style. 8H is the convertible line, with its own date ranges for B6 and
                        ' B7, while 8D, 8E and 8K give saloon or estate.
                        Select Case UCase(Mid(vmodel, 7, 2))
                            Case "8D"
                                If Strings.Left(s, 3) = "B5)" Then Label156.Text = "11/94-10/01" : Label155.Text = "SAL/EST" ' *** 05 Nov 2012 *** '*** 24 May 2013 ***
                            Case "8E"
                                s = [Field](VrmC.Model, "(", 2) ' *** 29 Sep 2011 ***
                                If Strings.Left(s, 3) = "B6)" Then Label156.Text = "10/00-12/04" : Label155.Text = "SAL/EST" ' *** 05 Nov 2012 ***
                                If Strings.Left(s, 3) = "B7)" Then Label156.Text = "11/04-11/07" : Label155.Text = "SAL/EST" ' *** 05 Nov 2012 ***
                            Case "8H"
                                s = [Field](VrmC.Model, "(", 2) ' *** 23 May 2013 ***
                                If Strings.Left(s, 3) = "B6)" Then Label156.Text = "04/02-02/06" : Label155.Text = "Convertible" ' *** 23 May 2013 ***
                                If Strings.Left(s, 3) = "B7)" Then Label156.Text = "02/06-" : Label155.Text = "Convertible" ' *** 23 May 2013 ***
                            Case "8K"
                                If Strings.Left(s, 3) = "B8)" Then Label156.Text = "11/07-" : Label155.Text = "SAL/EST" ' *** 05 Nov 2012 ***
                        End Select
                    End If

                    ' The button is enabled only when a date range was set. Label156 is
                    ' cleared at the start of this branch, so text left from an earlier decode does not count.
                    If Trim(Label156.Text) <> String.Empty Then cmdVIND.Enabled = True

                Case "BMWxxxxxx"
                    ' This branch sets the heading Label13 rather than Label93.
                    Label13.Text = "Assembly Plant"
                    Label8.Text = String.Empty
                    Label9.Text = String.Empty
                    Label10.Text = String.Empty
                    ' The year is read from position 11, with the letters D to Y mapping to 1983
                    ' to 2000. Any other character from "1" upward gives "200" plus the character
                    ' at position 10, with no Val check. Label146 shows position 10.
                    cmdVIND.Enabled = True
                    '*** Year Code ***
                    Select Case UCase(Mid(vmodel, 11, 1))
                        Case "D" : s = "1983"
                        Case "E" : s = "1984"
                        Case "F" : s = "1985"
                        Case "G" : s = "1986"
                        Case "H" : s = "1987"
                        Case "J" : s = "1988"
                        Case "K" : s = "1989"
                        Case "L" : s = "1990"
                        Case "M" : s = "1991"
                        Case "N" : s = "1992"
                        Case "P" : s = "1993"
                        Case "R" : s = "1994"
                        Case "S" : s = "1995"
                        Case "T" : s = "1996"
                        Case "V" : s = "1997"
                        Case "W" : s = "1998"
                        Case "X" : s = "1999"
                        Case "Y" : s = "2000"
                        Case Is >= "1" : s = "200" & UCase(Mid(vmodel, 10, 1))
                    End Select
                    Label156.Text = s
                    VrmC.YOM = Label156.Text
                    Label146.Text = UCase(Mid(vmodel, 10, 1))
                    If Label156.Text <> VrmC.YOM Then VrmC.YOM = Label156.Text : cmbYear.Text = Label156.Text
                    '*** Year Code ***

                    '*** Nation of Origin ***
                    s = String.Empty
                    ' Position 1 gives W for Germany and 4 or 5 for USA. Any other character
                    ' leaves Label150 empty.
                    Select Case UCase(Strings.Left(vmodel, 1))
                        Case "W" : s = "Germany"
                        Case "4" : s = "USA"
                        Case "5" : s = "USA"
                    End Select
                    Label150.Text = s
                    Label140.Text = UCase(Strings.Left(vmodel, 1))
                    '*** Nation of Origin ***

                    '*** Manufacturer ***
                    s = "BMW"
                    Label151.Text = s
                    Label141.Text = UCase(Mid(vmodel, 2, 2))
                    '*** Manufacturer ***

                    '*** Model & Engine ***
                    s = String.Empty
                    ' The two-character codes at positions 7 and 8 are decoded with the same table
                    ' as the Volkswagen branch.
                    Select Case UCase(Mid(vmodel, 7, 2))
                        Case "1H" : s = "Golf GTI"
                        Case "1J" : s = "Bora, New Golf"
                        Case "3A" : s = "Passat"
                        Case "3B" : s = "PNew Passat"
                        Case "6K" : s = "Polo Saloon"
                        Case "6N" : s = "New Polo"
                        Case "6X" : s = "Lupo"
                        Case "7M" : s = "Sharan"
                        Case "T4" : s = "New Transporter"
                        Case "1Y" : s = "New Beetle"
                        Case "1F" : s = "EOS"
                        Case "3D" : s = "Phaeton"
                        Case "5N" : s = "Tiguan"
                        Case "1T" : s = "Touran" ' *** 21 Apr 2012 *** ' *** 05 Nov 2012 ***
                    End Select
                    Label155.Text = s
                    Label145.Text = UCase(Mid(vmodel, 7, 2))
                    '*** Model & Engine ***


                    '*** Assembly Plant ***
                    s = String.Empty
                    ' Position 11 is read again here, this time as the plant, with several letters
                    ' sharing one plant. Label147 is given the character at position 1.
                    Select Case UCase(Mid(vmodel, 11, 1))
                        Case "A", "F", "K" : s = "Munich, Germany"
                        Case "B", "C", "D", "G" : s = "Dingolfing, Germany"
                        Case "E", "J", "P" : s = "Rogensburg, Germany"
                        Case "L" : s = "Greer, South Carolina, USA"
                        Case "N" : s = "South Africa"
                    End Select
                    Label157.Text = s
                    Label147.Text = UCase(Strings.Left(vmodel, 1))
                    ' The last six characters go to Label148 as the serial, as in the Vauxhall and
                    ' Volkswagen branches.
                    Label148.Text = Strings.Right(vmodel, 6)
                    Label148.Visible = True
                    '*** Assembly Plant ***


            End Select
        Catch ex As Exception : E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

End Class

End Namespace
