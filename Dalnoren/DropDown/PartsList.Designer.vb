Namespace Dalnoren.DropDown
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PartsList
    Inherits C1.Win.C1Input.DropDownForm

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
        Me.PrtsCatList = New C1.Win.C1Command.C1DockingTab()
        Me.lstProds = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PrtsCatList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PrtsCatList
        '
        Me.PrtsCatList.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.PrtsCatList.Dock = System.Windows.Forms.DockStyle.Left
        Me.PrtsCatList.Location = New System.Drawing.Point(0, 0)
        Me.PrtsCatList.Name = "PrtsCatList"
        Me.PrtsCatList.SelectedTabBold = True
        Me.PrtsCatList.Size = New System.Drawing.Size(380, 413)
        Me.PrtsCatList.TabIndex = 0
        Me.PrtsCatList.TabSizeMode = CType(1, C1.Win.C1Command.TabSizeModeEnum)
        Me.PrtsCatList.TabsSpacing = 5
        Me.PrtsCatList.TabStyle = CType(1, C1.Win.C1Command.TabStyleEnum)
        Me.PrtsCatList.TextDirection = CType(1, C1.Win.C1Command.TabTextDirectionEnum)
        Me.PrtsCatList.VisualStyle = CType(1, C1.Win.C1Command.VisualStyle)
        Me.PrtsCatList.VisualStyleBase = CType(1, C1.Win.C1Command.VisualStyle)
        '
        'lstProds
        '
        Me.lstProds.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lstProds.FormattingEnabled = True
        Me.lstProds.Location = New System.Drawing.Point(380, 19)
        Me.lstProds.Name = "lstProds"
        Me.lstProds.Size = New System.Drawing.Size(350, 394)
        Me.lstProds.Sorted = True
        Me.lstProds.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(377, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Products Selected"
        '
        'PartsList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ClientSize = New System.Drawing.Size(730, 413)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstProds)
        Me.Controls.Add(Me.PrtsCatList)
        Me.Name = "PartsList"
        Me.Text = "PartsList"
        CType(Me.PrtsCatList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrtsCatList As C1.Win.C1Command.C1DockingTab
    Friend WithEvents lstProds As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
