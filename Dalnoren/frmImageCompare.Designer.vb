Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImageCompare
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImageCompare))
        Me.frmImgComp = New System.Windows.Forms.GroupBox()
        Me.cmdHide = New System.Windows.Forms.Button()
        Me.cmdPrintComp = New System.Windows.Forms.Button()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.WebBrowser2 = New System.Windows.Forms.WebBrowser()
        Me.cmdImg1Zoom = New System.Windows.Forms.Button()
        Me.txtImgComp = New System.Windows.Forms.TextBox()
        Me.cmdLargeImage = New System.Windows.Forms.Button()
        Me.grdCompInfo = New Dalnoren.SYBEMEXFlexGrid()
        Me.lblPartNum = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.frmImgComp.SuspendLayout()
        CType(Me.grdCompInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmImgComp
        '
        Me.frmImgComp.Controls.Add(Me.cmdHide)
        Me.frmImgComp.Controls.Add(Me.cmdPrintComp)
        Me.frmImgComp.Controls.Add(Me.WebBrowser1)
        Me.frmImgComp.Controls.Add(Me.WebBrowser2)
        Me.frmImgComp.Controls.Add(Me.cmdImg1Zoom)
        Me.frmImgComp.Controls.Add(Me.txtImgComp)
        Me.frmImgComp.Controls.Add(Me.cmdLargeImage)
        Me.frmImgComp.Controls.Add(Me.grdCompInfo)
        Me.frmImgComp.Controls.Add(Me.lblPartNum)
        Me.frmImgComp.Controls.Add(Me.Label18)
        Me.frmImgComp.Location = New System.Drawing.Point(1, 0)
        Me.frmImgComp.Name = "frmImgComp"
        Me.frmImgComp.Size = New System.Drawing.Size(682, 321)
        Me.frmImgComp.TabIndex = 47
        Me.frmImgComp.TabStop = False
        '
        'cmdHide
        '
        Me.cmdHide.Location = New System.Drawing.Point(354, 111)
        Me.cmdHide.Name = "cmdHide"
        Me.cmdHide.Size = New System.Drawing.Size(40, 53)
        Me.cmdHide.TabIndex = 252
        Me.cmdHide.TabStop = False
        Me.cmdHide.Text = "&Hide"
        Me.cmdHide.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdHide.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdPrintComp
        '
        Me.cmdPrintComp.Location = New System.Drawing.Point(315, 111)
        Me.cmdPrintComp.Name = "cmdPrintComp"
        Me.cmdPrintComp.Size = New System.Drawing.Size(40, 53)
        Me.cmdPrintComp.TabIndex = 251
        Me.cmdPrintComp.TabStop = False
        Me.cmdPrintComp.Text = "&Print"
        Me.cmdPrintComp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdPrintComp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(367, 34)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(310, 203)
        Me.WebBrowser1.TabIndex = 97
        '
        'WebBrowser2
        '
        Me.WebBrowser2.Location = New System.Drawing.Point(3, 34)
        Me.WebBrowser2.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser2.Name = "WebBrowser2"
        Me.WebBrowser2.Size = New System.Drawing.Size(310, 203)
        Me.WebBrowser2.TabIndex = 96
        '
        'cmdImg1Zoom
        '
        Me.cmdImg1Zoom.Location = New System.Drawing.Point(345, 35)
        Me.cmdImg1Zoom.Name = "cmdImg1Zoom"
        Me.cmdImg1Zoom.Size = New System.Drawing.Size(21, 19)
        Me.cmdImg1Zoom.TabIndex = 55
        Me.cmdImg1Zoom.TabStop = False
        Me.cmdImg1Zoom.Visible = False
        '
        'txtImgComp
        '
        Me.txtImgComp.Location = New System.Drawing.Point(108, 10)
        Me.txtImgComp.Name = "txtImgComp"
        Me.txtImgComp.Size = New System.Drawing.Size(117, 22)
        Me.txtImgComp.TabIndex = 47
        '
        'cmdLargeImage
        '
        Me.cmdLargeImage.Location = New System.Drawing.Point(313, 35)
        Me.cmdLargeImage.Name = "cmdLargeImage"
        Me.cmdLargeImage.Size = New System.Drawing.Size(21, 19)
        Me.cmdLargeImage.TabIndex = 46
        Me.cmdLargeImage.TabStop = False
        Me.cmdLargeImage.Visible = False
        '
        'grdCompInfo
        '
        Me.grdCompInfo.AllowEditing = False
        Me.grdCompInfo.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.grdCompInfo.ColumnInfo = "9,0,0,0,0,105,Columns:"
        Me.grdCompInfo.ExtendLastCol = True
        Me.grdCompInfo.Location = New System.Drawing.Point(2, 239)
        Me.grdCompInfo.Name = "grdCompInfo"
        Me.grdCompInfo.Rows.Count = 2
        Me.grdCompInfo.Rows.DefaultSize = 21
        Me.grdCompInfo.Rows.Fixed = 0
        Me.grdCompInfo.Size = New System.Drawing.Size(676, 80)
        Me.grdCompInfo.StyleInfo = resources.GetString("grdCompInfo.StyleInfo")
        Me.grdCompInfo.TabIndex = 54
        Me.grdCompInfo.TabStop = False
        Me.grdCompInfo.Visible = False
        '
        'lblPartNum
        '
        Me.lblPartNum.AutoSize = True
        Me.lblPartNum.ForeColor = System.Drawing.Color.Navy
        Me.lblPartNum.Location = New System.Drawing.Point(484, 16)
        Me.lblPartNum.Name = "lblPartNum"
        Me.lblPartNum.Size = New System.Drawing.Size(85, 13)
        Me.lblPartNum.TabIndex = 50
        Me.lblPartNum.Text = "Part number  :  "
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.Navy
        Me.Label18.Location = New System.Drawing.Point(36, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 13)
        Me.Label18.TabIndex = 49
        Me.Label18.Text = "Part number"
        '
        'frmImageCompare
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(684, 322)
        Me.Controls.Add(Me.frmImgComp)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImageCompare"
        Me.frmImgComp.ResumeLayout(False)
        Me.frmImgComp.PerformLayout()
        CType(Me.grdCompInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents frmImgComp As System.Windows.Forms.GroupBox
    Friend WithEvents cmdImg1Zoom As System.Windows.Forms.Button
    Friend WithEvents txtImgComp As System.Windows.Forms.TextBox
    Friend WithEvents cmdLargeImage As System.Windows.Forms.Button
    Friend WithEvents grdCompInfo As Dalnoren.SYBEMEXFlexGrid
    Friend WithEvents lblPartNum As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents WebBrowser2 As System.Windows.Forms.WebBrowser
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents cmdPrintComp As System.Windows.Forms.Button
    Friend WithEvents cmdHide As System.Windows.Forms.Button
End Class
End Namespace
