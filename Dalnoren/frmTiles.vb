' Presents a tile-based menu whose tiles open other screens, web pages or a password gate. Load
' labels and colours the tiles. Each Click handler either shows a dialog directly or, for
' protected screens, records a key in whichForm and reveals the embedded password frame.
' cmdOk_Click_1 checks the entered password and, on a match, calls ShowForm, which maps that key
' to a dialog. The form's border is removed while the password frame is up and set back to
' FixedSingle when OK succeeds, or when Cancel, Escape or F3 hides the frame. Option Compare Text
' makes this file's string comparisons case-insensitive, including the Select Case keys and the
' password test.
Option Compare Text
Imports C1.Win
Namespace Dalnoren
Public Class frmTiles
    ''' <summary>
    ''' Prefix for error reports; E7000 receives it joined with the current method name, for example
    ''' "Form2.vb/Tile7_Click".
    ''' </summary>
    Private Const ModuleName As String = "Form2.vb/"
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Cleared at the start of every password-gated action and set True only in cmdOk_Click_1 after
    ''' a matching password.
    ''' </summary>
    Dim Pwok As Boolean
    ''' <summary>
    ''' Key of the protected screen waiting on the password; ShowForm reads it and does nothing for
    ''' values it does not list.
    ''' </summary>
    Dim whichForm As String

    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub frmTiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' A new focus manager is created on each load and this form is registered with it.
        Fman = New SYBEMEXFocusManager
        Fman.AddForm(Me, "", "", "")
        ' Stretch the tile control to the form's current size.
        C1TileControl1.Height = Me.Height
        C1TileControl1.Width = Me.Width
        C1TileControl1.Visible = True


        ' Group 0 holds the labelled menu tiles at indices 0 to 14; Click handlers are bound by
        ' tile name in their Handles clauses, not by these indices.
        C1TileControl1.Groups(0).Tiles(0).Text = "Supplier Review"
        C1TileControl1.Groups(0).Tiles(1).Text = "Latest Section Data"
        C1TileControl1.Groups(0).Tiles(2).Text = "Whats New"

        C1TileControl1.Groups(0).Tiles(3).Text = "Quit"
        C1TileControl1.Groups(0).Tiles(4).Text = "Performance Analysis"

        C1TileControl1.Groups(0).Tiles(5).Text = "Training Videos"

        C1TileControl1.Groups(0).Tiles(6).Text = "Supplier Preferences"

        C1TileControl1.Groups(0).Tiles(7).Text = "Parameter Maintenance"
        C1TileControl1.Groups(0).Tiles(8).Text = "Disclaimer"
        C1TileControl1.Groups(0).Tiles(9).Text = "Catalogue Note Maintenance"
        C1TileControl1.Groups(0).Tiles(10).Text = "User Group"
        C1TileControl1.Groups(0).Tiles(11).Text = "User Catalogue"
        C1TileControl1.Groups(0).Tiles(12).Text = "Lost Sale Report"
        C1TileControl1.Groups(0).Tiles(13).Text = "Product Group Mapping"
        C1TileControl1.Groups(0).Tiles(14).Text = "Shortcuts Setup"


        ' Group 1's four tiles carry no text, only colours.
        C1TileControl1.Groups(1).Tiles(0).Text = ""
        C1TileControl1.Groups(1).Tiles(1).Text = ""
        C1TileControl1.Groups(1).Tiles(2).Text = ""
        C1TileControl1.Groups(1).Tiles(3).Text = ""

        ' RandomColour takes an index argument; group 1 uses 13 to 16.
        C1TileControl1.Groups(1).Tiles(0).BackColor = RandomColour(13)
        C1TileControl1.Groups(1).Tiles(1).BackColor = RandomColour(14)
        C1TileControl1.Groups(1).Tiles(2).BackColor = RandomColour(15)
        C1TileControl1.Groups(1).Tiles(3).BackColor = RandomColour(16)

        ' Group 0 tiles 0 to 13 get colours by their own index; tile 14 keeps the colour it
        ' already has.
        C1TileControl1.Groups(0).Tiles(0).BackColor = RandomColour(0)
        C1TileControl1.Groups(0).Tiles(1).BackColor = RandomColour(1)
        C1TileControl1.Groups(0).Tiles(2).BackColor = RandomColour(2)
        C1TileControl1.Groups(0).Tiles(3).BackColor = RandomColour(3)
        C1TileControl1.Groups(0).Tiles(4).BackColor = RandomColour(4)
        C1TileControl1.Groups(0).Tiles(5).BackColor = RandomColour(5)
        C1TileControl1.Groups(0).Tiles(6).BackColor = RandomColour(6)
        C1TileControl1.Groups(0).Tiles(7).BackColor = RandomColour(7)
        C1TileControl1.Groups(0).Tiles(8).BackColor = RandomColour(8)
        C1TileControl1.Groups(0).Tiles(9).BackColor = RandomColour(9)
        C1TileControl1.Groups(0).Tiles(10).BackColor = RandomColour(10)
        C1TileControl1.Groups(0).Tiles(11).BackColor = RandomColour(11)
        C1TileControl1.Groups(0).Tiles(12).BackColor = RandomColour(12)
        C1TileControl1.Groups(0).Tiles(13).BackColor = RandomColour(13)
        ' This gives a caption of "Dalnoren", a space, then AutocatVer.
        Me.C1TileControl1.Text = Me.C1TileControl1.Text & " " & AutocatVer
    End Sub

    Private Sub C1TileControl1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles C1TileControl1.Paint

    End Sub

    ''' <summary>
    ''' Closes the menu; Escape does the same through frmTiles_KeyDown when the password frame is
    ''' hidden.
    ''' </summary>
    Private Sub Tile4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile4.Click
        Me.Dispose()
        Me.Close()
    End Sub

    Private Sub Tile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile2.Click
        FrmSecUpdateRpt.ShowDialog()
    End Sub


    Private Sub Tile3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile3.Click
        ' Each web tile sets the page address on the shared browser form before showing it
        ' modally; this one and Tile6 also set SuppressBtn, while Tile1 does not.
        frmWebBrowser.Url = "http://www.partscatalogue.example/acWeb/download/v9new/index.html"
        frmWebBrowser.SuppressBtn = True
        frmWebBrowser.ShowDialog()
    End Sub
    Private Sub Tile7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile7.Click
        Try

            ' Gated tiles follow one pattern: clear Pwok, show the password frame, then record the
            ' target. Recording it after the frame appears still works, because
            ' DisplayPasswordFrame returns at once and ShowForm runs only when OK is clicked.
            Pwok = False
            DisplayPasswordFrame()
            whichForm = "SuppPref"

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub Tile9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile9.Click

        ' xWhichScreen is set before the modal show so the dialog opens with that setting; Tile17
        ' does the same with FrmSecUpdate.
        frmWhatsNew.xWhichScreen = 13
        frmWhatsNew.ShowDialog()
    End Sub

    Private Sub Tile8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile8.Click
        Try
            Pwok = False
            DisplayPasswordFrame()
            whichForm = "Params"

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub DisplayPasswordFrame()
        Try
            ' Drop the border while the password frame covers the form; each path that hides the
            ' frame sets FixedSingle again.
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            frmPword.BringToFront()
            frmPword.Left = 0
            frmPword.Top = 0

            ' Only large mode resizes the frame and moves its controls; otherwise the designer
            ' layout stays.
            If RunLarge = True Then
                frmPword.Width = 15390
                frmPword.Height = 11090
                txtPword.Left = (TwipIt(6700) - 3)
                cmdCancel.Left = TwipIt(6620)
                ' OK sits directly to the right of Cancel, overlapping it by one pixel. With
                ' Cancel at Left 100 and Width 75, OK's Left is 174.
                cmdOK.Left = cmdCancel.Left + cmdCancel.Width - 1
                txtPword.Left = TwipIt(6350)
            End If
            frmPword.Visible = True
            ' The box is emptied each time, so an earlier entry never carries over.
            txtPword.Focus()
            txtPword.Text = String.Empty

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub



    Private Sub txtBK_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub



    Private Sub txtPword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

    End Sub


    Private Sub txtBK_Enter(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub


    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdOk_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Try
            Pwok = False
            ' Input is trimmed and upper-cased before the comparison, so " abc " is tested as
            ' "ABC"; Option Compare Text also makes this = comparison case-insensitive.
            If Trim(txtPword.Text).ToUpper = Globals.ClientPW Then
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
                Pwok = True

                frmPword.Visible = False
                ' The frame is hidden before the dialog opens, so the chosen screen appears over
                ' the restored menu.
                ShowForm()
            Else

                ' On a mismatch the frame stays visible and the form stays borderless, ready for
                ' another try.
                MsgBox("Invalid password       ", MsgBoxStyle.Information, "Invalid")

                txtPword.Text = String.Empty
                txtPword.Focus()
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try

    End Sub

    Private Sub ShowForm()
        Select Case whichForm
            ' For SuppPref, the frmConfig settings are assigned first, then a fresh frmSuppPref
            ' instance is created and shown.
            Case "SuppPref"
                'form expects a value
                frmConfig.xSgrp = ""
                frmConfig.xSOther = False
                frmConfig.xScr = False
                Dim frm As New frmSuppPref
                frm.ShowDialog()
            Case "Params"
                ' Params opens with xScr set True, while SuppPref sets frmConfig.xScr to False.
                frmParamMaintenance.xScr = True
                frmParamMaintenance.ShowDialog()
            Case "UserGrps"
                frmUserGroupsNew.ShowDialog()
            Case "UserCat"
                frmUserCatDetails.ShowDialog()
            Case "CatNote"
                frmCatNoteMtn.ShowDialog()
            Case "ShortcutsSetup"
                Dim SS As New frmShortcutsSetup
                SS.ShowDialog()
                Exit Select
            ' Any other key, including an empty whichForm, opens nothing.
            Case Else
        End Select

    End Sub

    Private Sub cmdCancel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Try
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            ' Cancel leaves whichForm as it was; the next gated tile overwrites it before it can
            ' be used.
            Pwok = False
            frmPword.Visible = False

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub Tile5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile5.Click
        frmPerformanceStats.ShowDialog()
    End Sub


    Private Sub frmTiles_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the form's resources once it has closed.
        Me.Dispose()
    End Sub

    Private Sub Tile11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile11.Click
        Try
            Pwok = False
            DisplayPasswordFrame()
            whichForm = "UserGrps"

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub


    Private Sub Tile12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile12.Click
        Try
            Pwok = False
            DisplayPasswordFrame()
            whichForm = "UserCat"

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub Tile10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile10.Click
        Try
            Pwok = False
            DisplayPasswordFrame()
            whichForm = "CatNote"

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub Tile6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile6.Click
        ' Training Videos: the program's walkthrough pages, as frmMain's quick guide opens them.
        frmWebBrowser.Url = "https://www.parts-catalogue.example/acWeb/download/v91walkthrough/index91.html"
        frmWebBrowser.SuppressBtn = True
        frmWebBrowser.ShowDialog()
    End Sub

    Private Sub Tile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tile1.Click
        frmWebBrowser.Url = "http://www.partscatalogue.example/acWeb/download/v8supplierreview/index.html"
        frmWebBrowser.ShowDialog()
    End Sub

    Private Sub frmTiles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' Escape closes the password frame if it is up; otherwise it disposes the whole menu
            ' form.
            Case Keys.Escape
                If frmPword.Visible = True Then
                    Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
                    frmPword.Visible = False
                Else
                    Me.Dispose()
                End If

            Case Keys.F3
                If frmPword.Visible = True Then
                    Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
                    frmPword.Visible = False
                End If
            ' F4 acts as the OK button, but only while the frame is visible.
            Case Keys.F4
                If frmPword.Visible = True Then
                    Me.cmdOK.PerformClick()
                End If
        End Select

    End Sub

    Private Sub Tile_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tile6.CheckedChanged, Tile13.CheckedChanged, _
        Tile1.CheckedChanged, Tile17.CheckedChanged, Tile16.CheckedChanged, Tile15.CheckedChanged, Tile14.CheckedChanged, Tile12.CheckedChanged, _
        Tile11.CheckedChanged, Tile10.CheckedChanged, Tile9.CheckedChanged, Tile8.CheckedChanged, Tile7.CheckedChanged, _
        Tile5.CheckedChanged, Tile4.CheckedChanged, Tile3.CheckedChanged, Tile2.CheckedChanged
        ' Clearing Checked every time it changes keeps these tiles acting as plain buttons that
        ' never stay selected; Tile18 is not in this list.
        DirectCast(sender, C1.Win.C1Tile.Tile).Checked = False
    End Sub

    Private Sub Tile17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tile17.Click
        FrmSecUpdate.xWhichScreen = 4
        FrmSecUpdate.ShowDialog()

    End Sub

    Private Sub Tile18_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tile18.Click
        Try
            frmProductGroups.ShowDialog()

        Catch ex As Exception
            ' Unlike the other handlers, a failure here is shown to the user directly rather than
            ' passed to E7000.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try

    End Sub


    Private Sub Tile19_Click(sender As System.Object, e As System.EventArgs) Handles Tile19.Click
        ' This is the same gate as the other protected tiles, but without a Try block, so a
        ' failure here is not routed to E7000.
        Pwok = False
        DisplayPasswordFrame()
        whichForm = "ShortcutsSetup"
    End Sub
End Class
End Namespace
