Namespace Dalnoren.Consumables
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdditionalInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdditionalInfo))
        Me.pbMain = New System.Windows.Forms.PictureBox()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdInclude = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.flxAPParts = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.wbNote = New System.Windows.Forms.WebBrowser()
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsMain.SuspendLayout()
        CType(Me.flxAPParts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pbMain
        '
        Me.pbMain.BackColor = System.Drawing.Color.White
        Me.pbMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbMain.Location = New System.Drawing.Point(413, 0)
        Me.pbMain.Name = "pbMain"
        Me.pbMain.Size = New System.Drawing.Size(477, 535)
        Me.pbMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pbMain.TabIndex = 0
        Me.pbMain.TabStop = False
        '
        'tsMain
        '
        Me.tsMain.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdClose, Me.ToolStripSeparator1, Me.cmdInclude, Me.ToolStripSeparator2})
        Me.tsMain.Location = New System.Drawing.Point(0, 653)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(890, 54)
        Me.tsMain.TabIndex = 162
        '
        'cmdClose
        '
        Me.cmdClose.Image = CType(resources.GetObject("cmdClose.Image"), System.Drawing.Image)
        Me.cmdClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(40, 51)
        Me.cmdClose.Text = "Close"
        Me.cmdClose.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 54)
        '
        'cmdInclude
        '
        Me.cmdInclude.Image = CType(resources.GetObject("cmdInclude.Image"), System.Drawing.Image)
        Me.cmdInclude.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInclude.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInclude.Name = "cmdInclude"
        Me.cmdInclude.Size = New System.Drawing.Size(61, 51)
        Me.cmdInclude.Text = "Include/1"
        Me.cmdInclude.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdInclude.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 54)
        '
        'flxAPParts
        '
        Me.flxAPParts.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.flxAPParts.AllowEditing = False
        Me.flxAPParts.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.flxAPParts.ColumnInfo = "12,1,0,0,0,85,Columns:"
        Me.flxAPParts.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.flxAPParts.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        Me.flxAPParts.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.flxAPParts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flxAPParts.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.flxAPParts.Location = New System.Drawing.Point(0, 535)
        Me.flxAPParts.Name = "flxAPParts"
        Me.flxAPParts.Rows.DefaultSize = 17
        Me.flxAPParts.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.flxAPParts.Size = New System.Drawing.Size(890, 118)
        Me.flxAPParts.StyleInfo = resources.GetString("flxAPParts.StyleInfo")
        Me.flxAPParts.TabIndex = 163
        '
        'wbNote
        '
        Me.wbNote.Dock = System.Windows.Forms.DockStyle.Left
        Me.wbNote.Location = New System.Drawing.Point(0, 0)
        Me.wbNote.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbNote.Name = "wbNote"
        Me.wbNote.Size = New System.Drawing.Size(413, 535)
        Me.wbNote.TabIndex = 164
        '
        'frmAdditionalInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(890, 707)
        Me.ControlBox = False
        Me.Controls.Add(Me.pbMain)
        Me.Controls.Add(Me.wbNote)
        Me.Controls.Add(Me.flxAPParts)
        Me.Controls.Add(Me.tsMain)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmAdditionalInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PartNumber"
        CType(Me.pbMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        CType(Me.flxAPParts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pbMain As System.Windows.Forms.PictureBox
    Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdInclude As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents flxAPParts As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents wbNote As System.Windows.Forms.WebBrowser
End Class
End Namespace
