' Collects a catalogue note for one selected part and posts it as a SOAP CreateNote request. On
' load, the form copies the part row from frmMain's parts grid into grdPref. It then fills VRMGrid
' either from frmMain's VRM grid or from the manual lookup selections. UpdateNote validates the
' inputs and builds the envelope from the ticked scope checkboxes. It sends the envelope through
' PostWS and closes the form on success. PartRow must be set before the form loads, because Load
' reads it.
Option Compare Text
Option Explicit On

Namespace Dalnoren
Public Class frmCatNotes

''' <summary>
''' Created only on the VRM path in Load; the owner-draw handler applies it to highlighted rows.
''' </summary>
Private HighLightVRM As C1.Win.C1FlexGrid.CellStyle
Private DatAr As XArrayDBObject.XArrayDB = xArrayCOM.newXArrayDB
''' <summary>
''' Production group taken from frmMain at load and later sent in the Nv element.
''' </summary>
Private PrdGp As String

''' <summary>
''' Each control takes [field] of the value with separator ^ at positions 1 to 5, in order: make,
''' model, sub-model, engine size, year.
''' </summary>
Public WriteOnly Property xVehDetails() As String
    Set(ByVal value As String)

        lblMake.Text = [field](value, "^", 1)
        lblModel.Text = [field](value, "^", 2)
        lblSModel.Text = [field](value, "^", 3)
        lblEngS.Text = [field](value, "^", 4)
        txtYr.Text = [field](value, "^", 5)

        ' With no sub-model the checkbox is disabled, so chkGeneral_CheckedChanged will not tick
        ' it again.
        If lblSModel.Text.Trim = String.Empty Then chkSubModel.Enabled = False

    End Set
End Property

''' <summary>
''' Row index in frmMain.flxCatParts, kept as text; GetPartDetails converts it with CType, which
''' throws if it is not numeric.
''' </summary>
Private _PartRow As String
Public Property PartRow() As String
    Get
        Return _PartRow
    End Get
    Set(ByVal value As String)
        _PartRow = value
    End Set
End Property

Private Sub frmCatNotes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    lblCustId.Text = MAMcode
    lblOpcode.Text = Oper

    'grab current production group
    PrdGp = Trim([field](frmMain.ddlProdGrp.Text, "·", 1))

    ' Must run before either grid fill, because it also sets lblSecCode, which UpdateNote sends.
    Call GetPartDetails()
    'If we have populated the VRM part of the form then
    If Trim([field](frmMain.cmbVrm.Text, "-", 1)) <> "" Then
        'VRM has a populated list at the top of HUT area
        HighLightVRM = VRMGrid.Styles.Add("H")
        HighLightVRM.BackColor = Color.SteelBlue
        HighLightVRM.ForeColor = Color.White
        ' Owner drawing is switched on only here, so VRMGrid_OwnerDrawCell runs only for VRM data
        ' and never sees a null HighLightVRM.
        VRMGrid.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw

        PopulateVRMDetails()
    Else
        PopulateLookUpDetails()
    End If
End Sub
Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
    Me.Dispose()
End Sub

Private Sub frmCatNotes_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    Me.Dispose()
End Sub

Private Sub UpdateNote()
    Try
        ' An end year is accepted only when the year scope is ticked, and then it must be numeric
        ' and not before the start year.
        If chkYr.Checked = False Then                             'check if applied to a year - if so valid year and EDYR exists
            If txtEDYR.Text.Trim <> String.Empty Then
                MsgBox("You have entered an End Year but not selected to use the Years.  Please select the Year or remove the End Year to continue.   ", vbInformation, "End Year")
                txtEDYR.Focus()
                Exit Sub
            End If
        Else
            If Not IsNumeric(txtEDYR.Text) Then
                MsgBox("Please enter a valid End Year        ", vbInformation, "End Year")
                txtEDYR.Focus()
                Exit Sub
            Else
                ' Comparison is on text under Option Compare Text; for example, "2010" > "2005" is
                ' true and is rejected.
                If txtYr.Text > txtEDYR.Text Then
                    MsgBox("You have entered an End Year less than the Start Years. Please enter an End Year greater than the Start Year.  ", vbInformation, "End Year")
                    txtEDYR.Focus()
                    Exit Sub
                End If
            End If
        End If

        If PromptOPC = 1 Then                         'prompt if required
            If Trim(Oper) = String.Empty Then
                ' The entered code is stored in the shared Oper, so later sends skip this prompt.
                Oper = InputBox("Please enter your Operator Code   ", "Operator Code")
                If Trim(Oper) = String.Empty Then
                    MsgBox("You must enter a valid Operator Code to Continue", vbInformation, "Operator Code")
                    Exit Sub
                End If
            End If
        End If
        If txtDataLog.Text.Trim = String.Empty Then
            MsgBox("Please enter a valid note for this application.       ", vbInformation, "Invalid note")
            txtDataLog.Focus()
            Exit Sub
        End If
        Dim temp1 As String
        Dim StartPos As Integer
        Dim soapsend As String
        Dim SOAPHead(3, 1) As String
        Dim SOAPResponse As String = String.Empty
        Dim SOAPError As String = String.Empty
        Dim xoperator As String = String.Empty
        Dim SrcString As String = String.Empty
        Dim xGen As String = String.Empty
        Dim xScell As String = String.Empty
        Dim xYr As String = "0"
        Dim xEDYr As String = "0"

        temp1 = "!£$%^&*()?/\"

        ' Walks each character of temp1 and rejects the note if any appears in it.
        For StartPos = 1 To Len(temp1)
            If InStr(txtDataLog.Text, Mid(temp1, StartPos, 1), CompareMethod.Text) <> 0 Then
                MsgBox("Please make sure your note text doesnt contain any of the following characters.    !£$%^&*()?/\     ", vbInformation, "Characters")
                txtDataLog.Focus()
                Exit Sub
            End If
        Next

        temp1 = String.Empty

        ' For these two MAM codes the PC name is sent as the operator instead of the operator
        ' code.
        If MAMcode = "EPS" Or MAMcode = "ECPL" Then xoperator = PCname Else xoperator = Oper
        ' Disabled until the outcome is known; every failure path below enables it again.
        cmdSend.Enabled = False
        xGen = lblMake.Text
        If chkModel.Checked = True Then xScell = lblModel.Text
        If chkSubModel.Checked = True Then SrcString = lblSModel.Text
        ' xEDYr carries the engine size value, which is sent in the Es element.
        If chkEngS.Checked = True Then xEDYr = lblEngS.Text

        ' Year and engine size default to "0". A blank year or engine label forces "0" even when
        ' ticked; for example, chkYr ticked with txtYr empty gives "0".
        If chkYr.Checked = True Then xYr = txtYr.Text
        If txtYr.Text.Trim = String.Empty Then xYr = "0"
        If lblEngS.Text.Trim = String.Empty Then xEDYr = "0"
        ' A general note replaces the make with the GENERALNOTE marker; the end year is still
        ' appended after ^ in Man.
        If chkGeneral.Checked = True Then
            xGen = "GENERALNOTE"
        End If

        temp1 = chkMake.CheckState.GetHashCode.ToString & "^" & chkModel.CheckState.GetHashCode.ToString & "^" & chkSubModel.CheckState.GetHashCode.ToString & "^" & chkEngS.CheckState.GetHashCode.ToString & "^" & chkYr.CheckState.GetHashCode.ToString
        ' When RunLocal is true nothing is sent, and the button is simply enabled again.
        If RunLocal = False Then
            soapsend = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "utf-8" & Chr(34) & "?>" & vbCrLf
            soapsend = soapsend & "<soap:Envelope xmlns:xsi=" & Chr(34) & "http://www.w3.org/2001/XMLSchema-instance" & Chr(34) & " xmlns:xsd=" & Chr(34) & "http://www.w3.org/2001/XMLSchema" & Chr(34) & " xmlns:soap=" & Chr(34) & "http://schemas.xmlsoap.org/soap/envelope/" & Chr(34) & ">" & vbCrLf
            soapsend = soapsend & "  <soap:Body>" & vbCrLf
            soapsend = soapsend & "    <CreateNote xmlns=" & Chr(34) & "https://www.partnotes.example/services/ACWeb/" & Chr(34) & ">" & vbCrLf
            soapsend = soapsend & "      <prfs>" & vbCrLf
            ' Several elements pack two values joined by ^: make with end year, and note text with
            ' operator.
            soapsend = soapsend & "        <Man>" & xGen & "^" & txtEDYR.Text.Trim & "</Man>" & vbCrLf
            soapsend = soapsend & "        <Model>" & xScell & "</Model>" & vbCrLf
            soapsend = soapsend & "        <Smod>" & SrcString & "</Smod>" & vbCrLf
            soapsend = soapsend & "        <Yr>" & xYr & "</Yr>" & vbCrLf
            soapsend = soapsend & "        <Es>" & xEDYr & "</Es>" & vbCrLf
            ' Only the note text is XML-escaped here; the product group below has & replaced with
            ' _ instead.
            soapsend = soapsend & "        <Com>" & System.Security.SecurityElement.Escape(txtDataLog.Text) & "^" & xoperator & "</Com>" & vbCrLf
            soapsend = soapsend & "        <V>" & Val(NotesLive) & "</V>" & vbCrLf
            soapsend = soapsend & "        <Sec>" & lblSecCode.Text & "</Sec>" & vbCrLf
            ' Row 1 is the single data row that GetPartDetails bound to grdPref; row 0 is the
            ' header.
            soapsend = soapsend & "        <Part>" & grdPref.Rows(1).Item("Part") & "</Part>" & vbCrLf
            soapsend = soapsend & "        <Mc>" & MAMcode & "</Mc>" & vbCrLf
            soapsend = soapsend & "        <Nv>" & Replace(PrdGp, "&", "_") & "</Nv>" & vbCrLf
            soapsend = soapsend & "      </prfs>" & vbCrLf
            soapsend = soapsend & "    </CreateNote>" & vbCrLf
            soapsend = soapsend & "  </soap:Body>" & vbCrLf
            soapsend = soapsend & "</soap:Envelope>"

            SOAPHead(0, 0) = "Host"
            SOAPHead(0, 1) = "www.partnotes.example"
            SOAPHead(1, 0) = "Content-Type"
            SOAPHead(1, 1) = "text/xml; charset=utf-8"
            SOAPHead(2, 0) = "Content-Length"
            SOAPHead(2, 1) = Len(soapsend)
            SOAPHead(3, 0) = "SOAPAction"
            SOAPHead(3, 1) = "https://www.partnotes.example/services/ACWeb/CreateNote"
            ' PostWS reports success as a Boolean; on failure its SOAPError text is added to the
            ' support message.
            If PostWS(soapsend, SOAPHead, "https://www.partnotes.example/ACWeb/acweb.asmx", "POST", SOAPResponse, SOAPError, Nothing) Then
                MsgBox("Catalogue note update complete.        ", vbInformation, "Update")
                ' Closing raises FormClosed, which disposes the form.
                Me.Close()
            Else
                MsgBox("Please contact SYBEMEX Technical Support and quote : Notes update. " & SOAPError)
                cmdSend.Enabled = True
            End If
        Else
            cmdSend.Enabled = True
        End If
    Catch ex As Exception
        MsgBox(ex.Message)
        cmdSend.Enabled = True
    End Try
End Sub

''' <summary>
''' Unticking General restores every scope, skipping sub-model when it is disabled. Ticking it
''' clears them all and shows lblInfo.
''' </summary>
Private Sub chkGeneral_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGeneral.CheckedChanged
    If chkGeneral.Checked = False Then
        chkModel.Checked = True
        If chkSubModel.Enabled = True Then chkSubModel.Checked = True
        chkEngS.Checked = True
        chkYr.Checked = True
        lblInfo.Visible = False
    Else
        chkModel.Checked = False
        chkSubModel.Checked = False
        chkEngS.Checked = False
        chkYr.Checked = False
        lblInfo.Visible = True
    End If
End Sub

''' <summary>
''' Builds a one-row table from the selected row of frmMain.flxCatParts, renaming "Part Number" to
''' "Part" for later use in UpdateNote.
''' </summary>
Private Sub GetPartDetails()

    'grab row number of part selected 
    Dim SelectedRow As Integer = CType(PartRow, Integer)
    Dim PartTable As DataTable = New DataTable
    'Create  DataTable
    With PartTable
        .Columns.Add(New DataColumn("Model Details", Type.GetType("System.String")))
        .Columns.Add(New DataColumn("Years", Type.GetType("System.String")))
        .Columns.Add(New DataColumn("Description", Type.GetType("System.String")))
        .Columns.Add(New DataColumn("Part", Type.GetType("System.String")))
        .Columns.Add(New DataColumn("Supplier", Type.GetType("System.String")))
    End With
    'Create dataRow 
    Dim NewRow As DataRow = PartTable.NewRow()
    NewRow(0) = frmMain.flxCatParts.Rows(SelectedRow).Item("Model Details")
    NewRow(1) = frmMain.flxCatParts.Rows(SelectedRow).Item("Years")
    NewRow(2) = frmMain.flxCatParts.Rows(SelectedRow).Item("Description")
    NewRow(3) = frmMain.flxCatParts.Rows(SelectedRow).Item("Part Number")
    NewRow(4) = frmMain.flxCatParts.Rows(SelectedRow).Item("Supplier")
    'Add data row to table
    PartTable.Rows.Add(NewRow)
    'Assign data table to grid

    grdPref.AutoResize = True
    grdPref.DataSource = PartTable
    'assign section code
    lblSecCode.Text = frmMain.flxCatParts.Rows(SelectedRow).Item("Sec")

End Sub

Private Sub PopulateVRMDetails()
    ' this fills the VRM grid in the HUT
    lblVrm.Text = Trim([field](frmMain.cmbVrm.Text, "-", 1))
    ' Shares the data source of frmMain's VRM grid rather than building a new table, then hides
    ' column 1.
    VRMGrid.DataSource = frmMain.grdVRMnew.DataSource
    VRMGrid.Cols(1).Visible = False
    VRMGrid.ExtendLastCol = True

End Sub

''' <summary>
''' Lists the manual lookup selections one per row: make, model, optional sub-model, engine, year.
''' This gives four or five rows.
''' </summary>
Private Sub PopulateLookUpDetails()
    'this fills the VRM grid in the HUT
    'Create  DataTable
    Dim PartTable As New DataTable
    With PartTable
        .Columns.Add(New DataColumn("Details", Type.GetType("System.String")))
    End With
    'Create dataRow 
    PartTable.Rows.Add(frmMain.ddCarList.Text)
    PartTable.Rows.Add(frmMain.lstSelMod.Text)
    ' Empty sub-model is left out, so no blank row appears.
    If frmMain.lstSelSmod.Text <> "" Then PartTable.Rows.Add(frmMain.lstSelSmod.Text)
    PartTable.Rows.Add(frmMain.lstSelEng.Text)
    PartTable.Rows.Add(frmMain.lstSelYear.Text)

    'Assign data table to grid
    VRMGrid.DataSource = PartTable


End Sub
''' <summary>
''' Highlights cells whose text exactly matches one of the listed labels, skipping the header row.
''' </summary>
Private Sub VRMGrid_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles VRMGrid.OwnerDrawCell
    If e.Row = 0 Then Exit Sub
    Select Case e.Text
        Case "Transmission", "Engine No", "VIN", "Year of Manufacture", "Door Plan", _
             "Date First Registered", "Colour", "Number of Gears", "BHP/KW", _
             "Co2 Emission"
            e.Style = HighLightVRM
    End Select
End Sub

Private Sub cmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend.Click
    UpdateNote()
End Sub

Private Sub frmCatNotes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    Select Case e.KeyCode
        Case Windows.Forms.Keys.F2
            ' PerformClick does nothing while cmdSend is disabled, so F2 cannot send twice during
            ' a pending post.
            cmdSend.PerformClick()
        Case Windows.Forms.Keys.Escape
            Me.Close()
    End Select
End Sub
End Class
End Namespace
