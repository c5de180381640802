Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShowDistinct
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmShowDistinct))
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.cmdCancelD = New System.Windows.Forms.Button()
        Me.chkSelAll3 = New System.Windows.Forms.CheckBox()
        Me.chkSelAll2 = New System.Windows.Forms.CheckBox()
        Me.cmdGo = New System.Windows.Forms.Button()
        Me.chkSelAll1 = New System.Windows.Forms.CheckBox()
        Me.chkSelAll0 = New System.Windows.Forms.CheckBox()
        Me.lstDistinct = New System.Windows.Forms.CheckedListBox()
        Me.chkAllS = New System.Windows.Forms.CheckBox()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.tdbDistinct = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolTipGrid = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame3.SuspendLayout()
        CType(Me.tdbDistinct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.Controls.Add(Me.cmdCancelD)
        Me.Frame3.Controls.Add(Me.chkSelAll3)
        Me.Frame3.Controls.Add(Me.chkSelAll2)
        Me.Frame3.Controls.Add(Me.cmdGo)
        Me.Frame3.Controls.Add(Me.chkSelAll1)
        Me.Frame3.Controls.Add(Me.chkSelAll0)
        Me.Frame3.Controls.Add(Me.lstDistinct)
        Me.Frame3.Controls.Add(Me.chkAllS)
        Me.Frame3.Controls.Add(Me.chkAll)
        Me.Frame3.Controls.Add(Me.tdbDistinct)
        Me.Frame3.Location = New System.Drawing.Point(5, 0)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(445, 325)
        Me.Frame3.TabIndex = 159
        Me.Frame3.TabStop = False
        '
        'cmdCancelD
        '
        Me.cmdCancelD.Location = New System.Drawing.Point(328, 291)
        Me.cmdCancelD.Name = "cmdCancelD"
        Me.cmdCancelD.Size = New System.Drawing.Size(63, 27)
        Me.cmdCancelD.TabIndex = 263
        Me.cmdCancelD.TabStop = False
        Me.cmdCancelD.Text = "Close"
        Me.cmdCancelD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'chkSelAll3
        '
        Me.chkSelAll3.Location = New System.Drawing.Point(254, 298)
        Me.chkSelAll3.Name = "chkSelAll3"
        Me.chkSelAll3.Size = New System.Drawing.Size(83, 17)
        Me.chkSelAll3.TabIndex = 252
        Me.chkSelAll3.Text = "Exact Text"
        Me.chkSelAll3.Visible = False
        '
        'chkSelAll2
        '
        Me.chkSelAll2.Location = New System.Drawing.Point(172, 298)
        Me.chkSelAll2.Name = "chkSelAll2"
        Me.chkSelAll2.Size = New System.Drawing.Size(82, 17)
        Me.chkSelAll2.TabIndex = 238
        Me.chkSelAll2.Text = "Same Field"
        Me.chkSelAll2.Visible = False
        '
        'cmdGo
        '
        Me.cmdGo.Location = New System.Drawing.Point(390, 291)
        Me.cmdGo.Name = "cmdGo"
        Me.cmdGo.Size = New System.Drawing.Size(48, 27)
        Me.cmdGo.TabIndex = 160
        Me.cmdGo.Text = "Go"
        Me.cmdGo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        '
        'chkSelAll1
        '
        Me.chkSelAll1.Location = New System.Drawing.Point(86, 298)
        Me.chkSelAll1.Name = "chkSelAll1"
        Me.chkSelAll1.Size = New System.Drawing.Size(85, 17)
        Me.chkSelAll1.TabIndex = 231
        Me.chkSelAll1.Text = "Progressive"
        Me.chkSelAll1.Visible = False
        '
        'chkSelAll0
        '
        Me.chkSelAll0.Location = New System.Drawing.Point(11, 298)
        Me.chkSelAll0.Name = "chkSelAll0"
        Me.chkSelAll0.Size = New System.Drawing.Size(74, 17)
        Me.chkSelAll0.TabIndex = 222
        Me.chkSelAll0.Text = "Select All"
        Me.chkSelAll0.Visible = False
        '
        'lstDistinct
        '
        Me.lstDistinct.CheckOnClick = True
        Me.lstDistinct.Location = New System.Drawing.Point(3, 13)
        Me.lstDistinct.Name = "lstDistinct"
        Me.lstDistinct.Size = New System.Drawing.Size(438, 21)
        Me.lstDistinct.Sorted = True
        Me.lstDistinct.TabIndex = 161
        Me.lstDistinct.Visible = False
        '
        'chkAllS
        '
        Me.chkAllS.Location = New System.Drawing.Point(4, 329)
        Me.chkAllS.Name = "chkAllS"
        Me.chkAllS.Size = New System.Drawing.Size(114, 17)
        Me.chkAllS.TabIndex = 159
        Me.chkAllS.Text = "Search all Suppliers"
        Me.chkAllS.Visible = False
        '
        'chkAll
        '
        Me.chkAll.Location = New System.Drawing.Point(4, 334)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(97, 17)
        Me.chkAll.TabIndex = 158
        Me.chkAll.Text = "distinct fields"
        Me.chkAll.Visible = False
        '
        'tdbDistinct
        '
        Me.tdbDistinct.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.tdbDistinct.ColumnInfo = resources.GetString("tdbDistinct.ColumnInfo")
        Me.tdbDistinct.ExtendLastCol = True
        Me.tdbDistinct.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.tdbDistinct.Location = New System.Drawing.Point(5, 33)
        Me.tdbDistinct.Name = "tdbDistinct"
        Me.tdbDistinct.Rows.Count = 2
        Me.tdbDistinct.Rows.DefaultSize = 21
        Me.tdbDistinct.Size = New System.Drawing.Size(433, 249)
        Me.tdbDistinct.StyleInfo = resources.GetString("tdbDistinct.StyleInfo")
        Me.tdbDistinct.TabIndex = 162
        Me.tdbDistinct.Visible = False
        '
        'frmShowDistinct
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(454, 327)
        Me.ControlBox = False
        Me.Controls.Add(Me.Frame3)
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShowDistinct"
        Me.Frame3.ResumeLayout(False)
        CType(Me.tdbDistinct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdGo As System.Windows.Forms.Button
    Friend WithEvents cmdCancelD As System.Windows.Forms.Button
    Friend WithEvents chkSelAll3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSelAll2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSelAll1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkSelAll0 As System.Windows.Forms.CheckBox
    Friend WithEvents lstDistinct As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkAllS As System.Windows.Forms.CheckBox
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents tdbDistinct As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolTipGrid As System.Windows.Forms.ToolTip
End Class
End Namespace
