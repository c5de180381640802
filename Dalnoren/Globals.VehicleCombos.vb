' Fills the vehicle selection combo boxes and builds a large-image page for the selected catalogue
' part. PopulateModel picks the make's entry and stores its child nodes in Md. The sub-model,
' engine and year fillers then parse "^", "~" and "," delimited text from the attributes at the
' model combo's selected index. They expect a model to be chosen first, then a sub-model, then an
' engine. Helpers also map fuel and body codes to text, find a bulletin column for PDF lookups,
' filter history rows and read stock levels.
Option Compare Text

Imports XArrayDBObject
Imports System.Linq
Imports System.IO
Imports C1.Win.C1FlexGrid
Imports System.Xml

Namespace Dalnoren
Partial Module Globals

    ''' <summary>
    ''' When True, engine sizes are added to the combos as stored, without the "0.0" Format call,
    ''' and dot/comma decimals are swapped before numeric tests.
    ''' </summary>
    Public RunEurope As Boolean
  ''' <summary>
  ''' Search key that ReturnPDFXinfoPostion passes to SuppInfo.Find.
  ''' </summary>
  Public Sec As String
  Public USECVDATA As Boolean
  ''' <summary>
  ''' When 0, the generated image page is wrapped in a body that returns false from oncontextmenu,
  ''' which blocks the right-click menu.
  ''' </summary>
  Public ImageProp As Integer
  Public ImageUsing As String
  Public MultiImgs As Boolean
  ''' <summary>
  ''' Rebuilt on every LoadLargeImg call and filled only when the part's ImgPath holds "~"-separated
  ''' variants.
  ''' </summary>
  Public ImgList As List(Of String)
  Public CurImg As String

  ''' <summary>
  ''' Reads ImgPath from the current row of flxCatParts, expands "~" variants into ImgList, and adds
  ''' a "/Large/" prefix unless CImg is set or the name already contains LARGE. Unless CImg is set,
  ''' it then writes an HTML page showing that image. Any error is passed to E7000 with this
  ''' method's name.
  ''' </summary>
  Public Sub LoadLargeImg(Optional CImg As Boolean = False, Optional OtherImg As String = "", Optional FrScr As Boolean = False)
    Try

      Dim newimg As String = String.Empty
      ImgList = New List(Of String)
      newimg = frmMain.flxCatParts.Rows(frmMain.flxCatParts.Row)("ImgPath")
      ' Example: "a.jpg~_2~_3" splits into {"a.jpg","_2","_3"}. The base "a.jpg" becomes CurImg
      ' and the first list entry, and is skipped in the loop. "_2" and "_3" are inserted before
      ' the last dot, giving "a_2.jpg" and "a_3.jpg".
      If newimg.Contains("~") Then
        Dim b() As String = newimg.Split("~")
        newimg = newimg.Remove(newimg.IndexOf("~"))
        CurImg = newimg
        ImgList.Add(newimg)
        For Each s In b
          If Not ImgList.Contains(s) Then
            ImgList.Add(newimg.Insert(newimg.LastIndexOf("."), s))
          End If
        Next
        MultiImgs = True
      Else
        MultiImgs = False
      End If
      If Not CImg Then
        If InStr(UCase(newimg), "LARGE") = 0 Then
          If Left(SYBEMEXCode, 5) = "UPART" Then
            If Not (RunPrileriaOwnData And InStr(newimg, "/") = 0) Then
              newimg = "/Large/" & newimg
            End If
          Else
            newimg = "/Large/" & newimg
          End If
        End If
      End If
      If Not CImg Then
        Dim sWriter As StreamWriter = Nothing
        Try
          ' The page is rewritten (append is False) at Path & Pcn & "vl.html" on each call.
          sWriter = OpenWriter(Path & Pcn & "vl.html", False)
          If ImageProp = 0 Then
            sWriter.WriteLine("<body oncontextmenu=" & Chr(34) & "return false" & Chr(34) & ">")
          End If
          sWriter.WriteLine("<center>")

          If Left(SYBEMEXCode, 5) = "UPART" And RunPrileriaOwnData = True And InStr(newimg, "/") = 0 Then
            sWriter.WriteLine("    <img src=" & Chr(34) & "https://images.example/partimages/large/" & newimg & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & "></font></tr></td>")
          Else
            sWriter.WriteLine("    <img src=" & Chr(34) & PicUrl & newimg & Chr(34) & " hspace = " & Chr(34) & "0" & Chr(34) & "></font></tr></td>")
          End If
          sWriter.WriteLine("</center>")

          If ImageProp = 0 Then
            sWriter.WriteLine("</body>")
          End If

          CloseWriter(sWriter, True)
        Catch ex As Exception
          Throw
        Finally
          CloseWriter(sWriter, False)
        End Try

      End If
      ' This is reached only when the page write succeeded or was skipped, because the inner Catch
      ' rethrows those errors.
      ImageUsing = newimg
    Catch ex As Exception
      E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
    End Try

  End Sub

  ''' <summary>
  ''' Short fuel labels. Codes 4 to 7 all collapse to "Pet". Matching is on the exact string, so
  ''' "04" or unknown codes return an empty string.
  ''' </summary>
  Public Function GetFuelTypeDesc(ByVal FTNo As String) As String
    Select Case FTNo
      Case "1"
        Return "CNG"
      Case "2"
        Return "Dsl"
      Case "3"
        Return "Elec"
      Case "4"
        Return "Pet"
      Case "5"
        Return "Pet"
      Case "6"
        Return "Pet"
      Case "7"
        Return "Pet"
      Case Else
        Return String.Empty
    End Select
  End Function

  ''' <summary>
  ''' Full fuel labels for codes 1 to 10. Any other string returns an empty string.
  ''' </summary>
  Public Function GetFuelTypeDescNew(ByVal FTNo As String) As String
    Select Case FTNo
      Case "1"
        Return "CNG"
      Case "2"
        Return "Diesel"
      Case "3"
        Return "Electric"
      Case "4"
        Return "Petrol"
      Case "5"
        Return "Petrol/CNG"
      Case "6"
        Return "Petrol/Electric"
      Case "7"
        Return "Petrol/LPG"
      Case "8"
        Return "Petrol/Bioethanol"
      Case "9"
        Return "Diesel/Electric"
      Case "10"
        Return "Hydrogen/Electric"
      Case Else
        Return String.Empty
    End Select
  End Function

  ''' <summary>
  ''' No Case Else, so a code outside 1 to 15 returns Nothing rather than an empty string.
  ''' </summary>
  Public Function GetBodyStyleDesc(ByVal BSNo As String) As String
    Select Case BSNo
      Case "1"
        Return "ATV"
      Case "2"
        Return "ATV/MPV"
      Case "3"
        Return "ATV/SUV"
      Case "4"
        Return "Cabrio"
      Case "5"
        Return "Coupe"
      Case "6"
        Return "Estate"
      Case "7"
        Return "Hatch"
      Case "8"
        Return "MPV"
      Case "9"
        Return "Pickup"
      Case "10"
        Return "Roadster"
      Case "11"
        Return "Saloon"
      Case "12"
        Return "SUV"
      Case "13"
        Return "Taxi"
      Case "14"
        Return "Van"
      Case "15"
        Return "Chassis Cab"
    End Select
  End Function

  ''' <summary>
  ''' Returns the SuppInfo column (1 to 20) whose text contains "bulletin", or 0 when there is none.
  ''' The answer is cached in the PDF column of the EngBHP row whose Sec matches the row's Sec. "99"
  ''' marks "no bulletin", so later calls skip the scan.
  ''' </summary>
  Public Function ReturnPDFXinfoPostion(Row As Row) As Integer
    Dim Pos As Integer = 0
    Dim Dr As DataRow = Nothing, SearchText As String = String.Empty, loc As Integer = -1

    If frmMain.ACDATASET.Tables("EngBHP") Is Nothing Then
      'There are no pdf refernces for this part so lets move along.....
      Return Pos
    End If

    Dr = (frmMain.ACDATASET.Tables("EngBHP").Select("Sec = '" & Row("Sec") & "'")).FirstOrDefault


    loc = SuppInfo.Find(0, 0, Sec)
    If loc > -1 Then
      WriteAClog("returnpdfxinfoposition -" & Row("Sec"))

      If Dr Is Nothing Then Return Pos
      If Not Dr.IsNull("PDF") Then
        ' A cached "99" gives 0. A cached value of 0 or more is returned directly. Only a negative
        ' value triggers the scan.
        If Dr!PDF = "99" Then
          Pos = 0
        Else
          If Dr!PDF > -1 Then
            Pos = Dr!PDF
          Else
            ' The loop does not exit early, so when several columns mention a bulletin, the
            ' highest column number wins.
            For i = 1 To 20
              If CStr(SuppInfo(loc, i)).ToLower.Contains("bulletin") Then
                Pos = i
                Dr!PDF = i
              End If
            Next
            If Pos = 0 Then Dr!PDF = "99"
          End If
        End If
      End If
    ElseIf Dr IsNot Nothing Then
      Dr!PDF = "99"
    End If

    Return Pos
  End Function

  ''' <summary>
  ''' Fills the sub-model combo, and sometimes the engine combo, for the selected model. Attribute x
  ''' holds "^"-separated entries shaped like "engines~submodel~years". x is 1 when the node has
  ''' only two attributes. Any exception is swallowed.
  ''' </summary>
  Public Sub PopulateCmbSModel(ByRef lstSModel As ComboBox, ByRef lstEng As ComboBox, ByRef lstModal As ComboBox)
    Try
      Dim m As Integer
      Dim x As Integer
      Dim ValX As String
      Dim tmp As String
      Dim i As Integer

      x = 2
      If lstModal.SelectedIndex >= 0 Then
        If Md(lstModal.SelectedIndex).Attributes.Count = 2 Then
          x = 1
        End If
        If Trim(Md(lstModal.SelectedIndex).Attributes.Item(x).InnerText) <> String.Empty Then

          tmp = Md(lstModal.SelectedIndex).Attributes.Item(x).InnerText
          ' The field_max result plus one bounds the "^" loop. Iterations past the last entry
          ' yield text without "~" and are skipped.
          m = field_max(tmp, "~")
          Md(lstModal.SelectedIndex).Attributes.Item(x).InnerText = tmp

          For i = 1 To (m + 1)
            ValX = field(Md(lstModal.SelectedIndex).Attributes.Item(x).InnerText, "^", i)
            If InStr(ValX, "~") > 0 Then
              If field(ValX, "~", 2) <> String.Empty Then
                ' FindStringExact matches the whole item, so only the same name is treated as
                ' already listed.
                If lstSModel.FindStringExact(Trim(field(ValX, "~", 2))) <= -1 Then
                  lstSModel.Items.Add(field(ValX, "~", 2))
                End If
              End If
            End If
          Next
          tmp = Md(lstModal.SelectedIndex).Attributes.Item(1).InnerText
          m = field_max(tmp, ",")
          Md(lstModal.SelectedIndex).Attributes.Item(1).InnerText = tmp
          For i = 1 To (m + 1)
            ' Engines are taken from attribute 1 only for three-attribute nodes (x = 2), and only
            ' when their numeric value is non-zero. FindString matches by prefix, so a size that
            ' starts an already-listed item is not added again.
            If x <> 1 AndAlso Val(field(Md(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", i)) <> 0 Then
              If lstEng.FindString(field(Md(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", i)) <= -1 Then
                If RunEurope Then
                  lstEng.Items.Add(field(Md(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", i))
                Else
                  lstEng.Items.Add(Format(field(Md(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", i), "0.0", False))
                End If
              End If
            End If
          Next
        End If
        ' With no sub-models, the engine list is rebuilt from scratch as "(Unknown)" plus every
        ' non-zero size in attribute 1.
        If lstSModel.Items.Count = 0 Then

          lstEng.Items.Clear()
          lstEng.Items.Add("(Unknown)")
          tmp = Md(lstModal.SelectedIndex).Attributes.Item(1).InnerText
          m = field_max(tmp, ",")
          Md(lstModal.SelectedIndex).Attributes.Item(1).InnerText = tmp
          For i = 1 To (m + 1)
            If lstEng.FindString(Format(field(Md(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", i), "0.0", False)) <= -1 Then
              Dim tmpstr As String = field(Md(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", i)
              ' In Europe mode, "1.6" becomes "1,6" and is turned back into "1.6" for Val, so the
              ' zero test works for either separator.
              If RunEurope Then tmpstr = tmpstr.Replace(".", ",")
              If Val(tmpstr.Replace(",", ".")) <> 0 Then
                If RunEurope Then
                  lstEng.Items.Add(field(Md(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", i))
                Else
                  lstEng.Items.Add(Format(field(Md(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", i), "0.0", False))
                End If
              End If
            End If
          Next
        End If
      End If
    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Adds engines for the chosen sub-model text. Sources are the node's child texts
  ''' ("submodel,engine,...") and the matching "^" entry of attribute x. Nothing happens when there
  ''' are no sub-models or no model is selected. Errors are swallowed.
  ''' </summary>
  Public Sub PopulateCmbEng(ByRef lstSModel As ComboBox, ByRef lstEng As ComboBox, ByRef lstModal As ComboBox)
    Try
      Dim m As Integer
      Dim x As Integer
      Dim ValX As String
      Dim i As Integer

      x = 2
      If lstSModel.Items.Count > 0 Then
        If lstModal.SelectedIndex = -1 Then Exit Sub
        If Md(lstModal.SelectedIndex).Attributes.Count = 2 Then
          x = 1
        End If
        ' "(Unknown)" is added only if not already present, since PopulateCmbSModel may have put
        ' it there.
        If lstEng.FindString("(Unknown)") < 0 Then
          lstEng.Items.Add("(Unknown)")
        End If
        i = 0
        Sm = Md(lstModal.SelectedIndex).ChildNodes
        For ii = 0 To Sm.Count - 1
          If Trim(field(Sm(ii).InnerText, ",", 1)) = lstSModel.Text Then
            If lstEng.FindString(field(Sm(ii).InnerText, ",", 2)) < 0 Then
              lstEng.Items.Add(Format(field(Sm(ii).InnerText, ",", 2), "0.0", False))
            End If
          End If
        Next

        m = field_max(Md(lstModal.SelectedIndex).Attributes.Item(x).InnerText, "~")
        ' Example: "1.4,1.6~GTI~2001-2005^..." with sub-model "GTI" adds 1.4 and 1.6 through
        ' Format, and stops at the first matching entry.
        If m > 0 Then
          m = field_max(Md(lstModal.SelectedIndex).Attributes.Item(x).InnerText, "~")
          For ii = 1 To (m + 1)
            ValX = field(Md(lstModal.SelectedIndex).Attributes.Item(x).InnerText, "^", ii)
            If InStr(ValX, "~") > 0 Then
              If field(ValX, "~", 2) = lstSModel.Text Then
                ValX = field(ValX, "~", 1)
                m = field_max(ValX, ",")
                For i = 1 To (m + 1)
                  If lstEng.FindString(Format(field(ValX, ",", i), "0.0", False)) < 0 Then
                    lstEng.Items.Add(Format(field(ValX, ",", i), "0.0", False))
                  End If
                Next
                Exit For
              End If
            End If
          Next
        End If
      End If
    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Fills lstYear with the year range for the selected model, sub-model and engine, newest first,
  ''' skipping years already listed. Errors are swallowed.
  ''' </summary>
  Public Sub PopulateCmbYear(ByRef lstSModel As ComboBox, ByRef lstEng As ComboBox, ByRef lstModal As ComboBox, lstMake As String, ByRef lstYear As ComboBox)
    Try

      Dim startYear As Integer = 0, endYear As Integer = 0
      Dim trimstartyr As String = String.Empty
      Dim m As Integer
      Dim x As Integer
      Dim ValX As String
      Dim i As Integer

      Dim tmp As String = String.Empty

      'Get the first and last year from the parts data and also the system date and year
      If NetDown Then
        ' Text compared with stored manuf, model and submodel values is passed through Enc.Encr,
        ' and single quotes are doubled for the SQL literal.
        trimstartyr = GetLocalData("SELECT TOP 1 startyr AS a FROM modelindex WITH (NOLOCK) WHERE manuf = '" & Replace(Enc.Encr(lstMake, True), "'", "''") & "' and model = '" & Replace(Enc.Encr(lstModal.Text, True), "'", "''") & "' and submodel = '" & Replace(Enc.Encr(lstSModel.Text, True), "'", "''") & "' and enginesize = '" & Replace(lstEng.Text, "'", "''") & "' ORDER BY startyr")
        If Trim(trimstartyr) <> String.Empty Then
          trimstartyr = Replace(trimstartyr, "~", String.Empty)
          trimstartyr = Replace(trimstartyr, "#", String.Empty)
          startYear = CInt(trimstartyr)
        End If
        trimstartyr = GetLocalData("SELECT top 1 endyr as a from modelindex with (nolock) where manuf = '" & Replace(Enc.Encr(lstMake, True), "'", "''") & "' and model = '" & Replace(Enc.Encr(lstModal.Text, True), "'", "''") & "' and submodel = '" & Replace(Enc.Encr(lstSModel.Text, True), "'", "''") & "' and enginesize = '" & Replace(lstEng.Text, "'", "''") & "' order by endyr desc")
        If Trim(trimstartyr) <> String.Empty Then
          trimstartyr = Replace(trimstartyr, "~", String.Empty)
          trimstartyr = Replace(trimstartyr, "#", String.Empty)
          endYear = CInt(trimstartyr)
        End If

      End If
      startYear = 0
      endYear = 0


      ' Without a sub-model, the engine's position i in attribute 1 selects the i-th comma field
      ' of attribute 2. That field looks like "2001-2005^...", and anything after "^" is dropped
      ' from the end year.
      If lstSModel.Text = String.Empty Then
        'I am not going to worry about the model being selected when manual entry HIGH
        tmp = Md(lstModal.SelectedIndex).Attributes.Item(1).InnerText
        m = field_max(tmp, ",")
        Md(lstModal.SelectedIndex).Attributes.Item(1).InnerText = tmp
        For i = 1 To (m + 1)
          If field(Md(lstModal.SelectedIndex).Attributes.Item(1).InnerText, ",", i) = Replace(lstEng.Text, ",", ".") Then
            startYear = CInt(field(field(Md(lstModal.SelectedIndex).Attributes.Item(2).InnerText, ",", i), "-", 1))
            endYear = CInt(field(field(field(Md(lstModal.SelectedIndex).Attributes.Item(2).InnerText, ",", i), "-", 2), "^", 1))
            Exit For
          End If
        Next
      Else
        x = 2
        If Md(lstModal.SelectedIndex).Attributes.Count = 2 Then
          x = 1
        End If

        tmp = Md(lstModal.SelectedIndex).Attributes.Item(x).InnerText
        m = field_max(tmp, "^")
        Md(lstModal.SelectedIndex).Attributes.Item(x).InnerText = tmp
        For i = 1 To (m + 1)
          If field(field(Md(lstModal.SelectedIndex).Attributes.Item(x).InnerText, "^", i), "~", 2) = lstSModel.Text Then
            ValX = field(Md(lstModal.SelectedIndex).Attributes.Item(x).InnerText, "^", i)
            m = field_max(ValX, ",")
            For ii = 1 To (m + 1)
              ' Example: entry "1.4,1.6~GTI~2001-2005,2003-2008" with engine "1.6". Comma field 2
              ' is "1.6~GTI~2001-2005", and its first "~" part "1.6" matches. Comma field 2 of the
              ' years part, "2003-2008", then gives 2003 and 2008.
              If field(field(ValX, ",", Val(ii)), "~", 1) = Replace(lstEng.Text, ",", ".") Then
                ValX = field(field(ValX, "~", 3), ",", Val(ii))
                Exit For
              End If
            Next
            startYear = CInt(field(ValX, "-", 1))
            endYear = CInt(field(ValX, "-", 2))
            Exit For
          End If
        Next
      End If


      ' An end year of 3000 is treated as open-ended and replaced by the current year.
      If endYear = 3000 Then
        endYear = CInt(Format(Now(), "yyyy", False))
      End If
      ' Counts down from endYear, so 2003-2008 lists 2008 first and 2003 last.
      For ii As Integer = 0 To Val(endYear) - Val(startYear)
        If lstYear.FindStringExact(CStr(endYear - ii)) < 0 Then
          lstYear.Items.Add(endYear - ii)
        End If
      Next
    Catch ex As Exception

    End Try

  End Sub

  ''' <summary>
  ''' Clears the model combo and looks for the first entry whose first attribute equals the make.
  ''' Hyphens in the make become spaces, and case is ignored. The later combo fillers read the Md it
  ''' sets here.
  ''' </summary>
  Public Sub PopulateModel(Make As String, ByRef lstModel As Windows.Forms.ComboBox)
    Try
      Dim i As Integer
      Dim dup As Boolean = False

      lstModel.Items.Clear()
      Make = Make.Replace("-", " ")
      For i = 0 To Mf.Count - 1
        If UCase(Mf(i).Attributes.Item(0).InnerText) = UCase(Make) Then
          dup = True
          Exit For
        End If
      Next
      If dup Then
        Md = Mf(i).ChildNodes
        For i = 0 To Md.Count - 1
          ' FindString is a prefix match, so a model whose name starts an already-listed model
          ' (for example "Golf" after "Golf Plus") is not added.
          If lstModel.FindString(Trim(Md(i).Attributes.Item(0).InnerText)) < 0 Then
            lstModel.Items.Add(Trim(Md(i).Attributes.Item(0).InnerText))
          End If
        Next
      Else

        ' When the make is not found, the user is warned only if USECVDATA is False. ShownCarMsg
        ' records that the message appeared.
        If USECVDATA = False Then
          'Show the user a warning message where Make model details insufficent
          'Msgbox put here so clear what is occuring to user....
          MsgBox("This vehicle has insufficient details to determine the Make/Model details.  This information has been sent directly to SYBEMEX and the VRM provider for further investigation       ", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Vehicle")
          ShownCarMsg = True
        End If

      End If

    Catch ex As Exception
    End Try
  End Sub

  ''' <summary>
  ''' Joins the words with single spaces, each lowercased with its first letter uppercased. Every
  ''' word needs at least one character for Substring(0, 1).
  ''' </summary>
  Public Function Capitalise(ByVal Words() As String) As String

    Dim Cap As String = ""
    For Each Word As String In Words
      Word = Word.ToLower
      Word = Word.Substring(0, 1).ToUpper & Word.Substring(1)
      Cap &= Word & " "
    Next

    Cap = Cap.Trim
    Return Cap
  End Function

  ''' <summary>
  ''' Returns a copy of the ACHistory rows for Reg, newest date first. The extra filter is
  ''' SubProdCode, unless FilterText is "(All)", or Catalogue Part when LookupPartNo is set. On an
  ''' error a message is shown and the function returns Nothing.
  ''' </summary>
  Public Function FilterACDataTable(SoureTable As DataTable, Reg As String, FilterText As String, Optional LookupPartNo As Boolean = False) As DataTable
    Try
      Dim objView As New DataView(frmMain.ACDATASET.Tables("ACHistory"))

      Dim strFilter As String
      If Not LookupPartNo Then
        If FilterText = "(All)" Then
          strFilter = "Reg = '" & Reg & "'"
        Else
          strFilter = "Reg = '" & Reg & "' AND [SubProdCode] = '" & FilterText & "'"
        End If
      Else
        strFilter = "Reg = '" & Reg & "' AND [Catalogue Part] = '" & FilterText & "'"
      End If
      objView.RowFilter = strFilter
      objView.Sort = "Date Desc"

      Return objView.ToTable

    Catch ex As Exception
      MsgBox(ex.Message, MsgBoxStyle.Exclamation)
    End Try


  End Function

  ''' <summary>
  ''' Runs one stock query per part for the current Branch, reading only the first matching row.
  ''' </summary>
  Public Function GetStockInfo(parts As List(Of String)) As DataTable
    Dim tmpTable As New DataTable, tmpResults As New DataTable
    With tmpResults
      .Columns.Add("Part")
      .Columns.Add("Free")
    End With
    For Each part In parts
      Dim dr As DataRow = tmpResults.NewRow
      dr(0) = part
      tmpTable = SelectSQLDataRows("select part,free from stock with (nolock) where branch = '" & Replace(Branch, "'", "''") & "' and part = '" & Replace(part, "'", "''") & "'").Tables(0)
      If tmpTable.Rows.Count > 0 Then
        ' Free is zero-padded to five digits after Val, so "12" becomes "00012" and 3.7 rounds to
        ' "00004". Parts with no stock row get an empty string.
        dr(1) = Val(tmpTable.Rows(0)(1).ToString).ToString("00000")
      Else
        dr(1) = ""
      End If
      tmpResults.Rows.Add(dr)
    Next
    Return tmpResults
  End Function

End Module
End Namespace
