Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTiles
    Inherits C1.Win.C1Ribbon.C1RibbonForm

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
        Dim BaseElement2 As C1.Win.C1Tile.BaseElement = New C1.Win.C1Tile.PanelElement()
        Dim BaseElement1 As C1.Win.C1Tile.BaseElement = New C1.Win.C1Tile.ImageElement()
        Dim BaseElement3 As C1.Win.C1Tile.BaseElement = New C1.Win.C1Tile.TextElement()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTiles))
        Me.Group1 = New C1.Win.C1Tile.Group()
        Me.Tile1 = New C1.Win.C1Tile.Tile()
        Me.Tile2 = New C1.Win.C1Tile.Tile()
        Me.Tile3 = New C1.Win.C1Tile.Tile()
        Me.Tile4 = New C1.Win.C1Tile.Tile()
        Me.Tile5 = New C1.Win.C1Tile.Tile()
        Me.Tile6 = New C1.Win.C1Tile.Tile()
        Me.Tile7 = New C1.Win.C1Tile.Tile()
        Me.Tile8 = New C1.Win.C1Tile.Tile()
        Me.Tile9 = New C1.Win.C1Tile.Tile()
        Me.Tile10 = New C1.Win.C1Tile.Tile()
        Me.Tile11 = New C1.Win.C1Tile.Tile()
        Me.Tile12 = New C1.Win.C1Tile.Tile()
        Me.Tile17 = New C1.Win.C1Tile.Tile()
        Me.Tile18 = New C1.Win.C1Tile.Tile()
        Me.Tile19 = New C1.Win.C1Tile.Tile()
        Me.C1TileControl1 = New C1.Win.C1Tile.C1TileControl()
        Me.Group2 = New C1.Win.C1Tile.Group()
        Me.Tile13 = New C1.Win.C1Tile.Tile()
        Me.Tile14 = New C1.Win.C1Tile.Tile()
        Me.Tile15 = New C1.Win.C1Tile.Tile()
        Me.Tile16 = New C1.Win.C1Tile.Tile()
        Me.frmPword = New System.Windows.Forms.GroupBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.txtPword = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.frmPword.SuspendLayout()
        Me.SuspendLayout()
        '
        'Group1
        '
        Me.Group1.Name = "Group1"
        Me.Group1.Tiles.Add(Me.Tile1)
        Me.Group1.Tiles.Add(Me.Tile2)
        Me.Group1.Tiles.Add(Me.Tile3)
        Me.Group1.Tiles.Add(Me.Tile4)
        Me.Group1.Tiles.Add(Me.Tile5)
        Me.Group1.Tiles.Add(Me.Tile6)
        Me.Group1.Tiles.Add(Me.Tile7)
        Me.Group1.Tiles.Add(Me.Tile8)
        Me.Group1.Tiles.Add(Me.Tile9)
        Me.Group1.Tiles.Add(Me.Tile10)
        Me.Group1.Tiles.Add(Me.Tile11)
        Me.Group1.Tiles.Add(Me.Tile12)
        Me.Group1.Tiles.Add(Me.Tile17)
        Me.Group1.Tiles.Add(Me.Tile18)
        Me.Group1.Tiles.Add(Me.Tile19)
        '
        'Tile1
        '
        Me.Tile1.BackColor = System.Drawing.Color.LightCoral
        Me.Tile1.Name = "Tile1"
        Me.Tile1.Text = "Tile 1"
        '
        'Tile2
        '
        Me.Tile2.BackColor = System.Drawing.Color.Teal
        Me.Tile2.Name = "Tile2"
        Me.Tile2.Text = "Tile 2"
        '
        'Tile3
        '
        Me.Tile3.BackColor = System.Drawing.Color.SteelBlue
        Me.Tile3.Name = "Tile3"
        Me.Tile3.Text = "Tile 3"
        '
        'Tile4
        '
        Me.Tile4.Name = "Tile4"
        Me.Tile4.Text = "Tile 4"
        '
        'Tile5
        '
        Me.Tile5.Name = "Tile5"
        Me.Tile5.Text = "Tile 5"
        '
        'Tile6
        '
        Me.Tile6.Name = "Tile6"
        Me.Tile6.Text = "Tile 6"
        '
        'Tile7
        '
        Me.Tile7.Name = "Tile7"
        Me.Tile7.Text = "Tile 7"
        '
        'Tile8
        '
        Me.Tile8.Name = "Tile8"
        Me.Tile8.Text = "Tile 8"
        '
        'Tile9
        '
        Me.Tile9.Name = "Tile9"
        Me.Tile9.Text = "Tile 9"
        '
        'Tile10
        '
        Me.Tile10.Name = "Tile10"
        Me.Tile10.Text = "Tile 10"
        '
        'Tile11
        '
        Me.Tile11.Name = "Tile11"
        Me.Tile11.Text = "Tile 11"
        '
        'Tile12
        '
        Me.Tile12.Name = "Tile12"
        Me.Tile12.Text = "Tile 12"
        '
        'Tile17
        '
        Me.Tile17.Name = "Tile17"
        Me.Tile17.Text = "Tile 17"
        '
        'Tile18
        '
        Me.Tile18.Name = "Tile18"
        Me.Tile18.Text = "Tile 18"
        Me.Tile18.Visible = False
        '
        'Tile19
        '
        Me.Tile19.Name = "Tile19"
        Me.Tile19.Text = "Tile 19"
        '
        'C1TileControl1
        '
        Me.C1TileControl1.AllowChecking = True
        Me.C1TileControl1.BackColor = System.Drawing.Color.White
        BaseElement2.Alignment = System.Drawing.ContentAlignment.BottomLeft
        BaseElement2.Children.Add(BaseElement1)
        BaseElement2.Children.Add(BaseElement3)
        BaseElement2.Margin = New System.Windows.Forms.Padding(10, 6, 10, 6)
        Me.C1TileControl1.DefaultTemplate.Elements.Add(BaseElement2)
        Me.C1TileControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TileControl1.Groups.Add(Me.Group1)
        Me.C1TileControl1.Groups.Add(Me.Group2)
        Me.C1TileControl1.Location = New System.Drawing.Point(0, 0)
        Me.C1TileControl1.Name = "C1TileControl1"
        Me.C1TileControl1.Size = New System.Drawing.Size(999, 617)
        Me.C1TileControl1.TabIndex = 154
        Me.C1TileControl1.Text = "Dalnoren"
        '
        'Group2
        '
        Me.Group2.Name = "Group2"
        Me.Group2.Tiles.Add(Me.Tile13)
        Me.Group2.Tiles.Add(Me.Tile14)
        Me.Group2.Tiles.Add(Me.Tile15)
        Me.Group2.Tiles.Add(Me.Tile16)
        '
        'Tile13
        '
        Me.Tile13.HorizontalSize = 2
        Me.Tile13.Name = "Tile13"
        Me.Tile13.Text = "Tile 13"
        '
        'Tile14
        '
        Me.Tile14.HorizontalSize = 2
        Me.Tile14.Name = "Tile14"
        Me.Tile14.Text = "Tile 14"
        '
        'Tile15
        '
        Me.Tile15.HorizontalSize = 2
        Me.Tile15.Name = "Tile15"
        Me.Tile15.Text = "Tile 15"
        '
        'Tile16
        '
        Me.Tile16.HorizontalSize = 2
        Me.Tile16.Name = "Tile16"
        Me.Tile16.Text = "Tile 16"
        '
        'frmPword
        '
        Me.frmPword.BackColor = System.Drawing.Color.White
        Me.frmPword.Controls.Add(Me.cmdCancel)
        Me.frmPword.Controls.Add(Me.cmdOK)
        Me.frmPword.Controls.Add(Me.txtPword)
        Me.frmPword.Controls.Add(Me.Label4)
        Me.frmPword.Location = New System.Drawing.Point(710, 12)
        Me.frmPword.Name = "frmPword"
        Me.frmPword.Size = New System.Drawing.Size(999, 627)
        Me.frmPword.TabIndex = 155
        Me.frmPword.TabStop = False
        Me.frmPword.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancel.Image = CType(resources.GetObject("cmdCancel.Image"), System.Drawing.Image)
        Me.cmdCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdCancel.Location = New System.Drawing.Point(432, 319)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(64, 54)
        Me.cmdCancel.TabIndex = 166
        Me.cmdCancel.Text = "Cancel/3"
        Me.cmdCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cmdOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
        Me.cmdOK.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdOK.Location = New System.Drawing.Point(505, 319)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(64, 54)
        Me.cmdOK.TabIndex = 165
        Me.cmdOK.Text = "OK/4"
        Me.cmdOK.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'txtPword
        '
        Me.txtPword.Location = New System.Drawing.Point(451, 277)
        Me.txtPword.MaxLength = 20
        Me.txtPword.Name = "txtPword"
        Me.txtPword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPword.Size = New System.Drawing.Size(91, 20)
        Me.txtPword.TabIndex = 31
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(429, 243)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 17)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "Please enter password"
        '
        'frmTiles
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundColor = System.Drawing.Color.Gainsboro
        Me.ClientSize = New System.Drawing.Size(999, 617)
        Me.Controls.Add(Me.frmPword)
        Me.Controls.Add(Me.C1TileControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTiles"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.VisualStyleHolder = CType(0, C1.Win.C1Ribbon.VisualStyle)
        Me.frmPword.ResumeLayout(False)
        Me.frmPword.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Group1 As C1.Win.C1Tile.Group
    Friend WithEvents Tile1 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile2 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile3 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile4 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile5 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile6 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile7 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile8 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile9 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile10 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile11 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile12 As C1.Win.C1Tile.Tile
    Friend WithEvents C1TileControl1 As C1.Win.C1Tile.C1TileControl
    Friend WithEvents Group2 As C1.Win.C1Tile.Group
    Friend WithEvents Tile13 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile14 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile15 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile16 As C1.Win.C1Tile.Tile
    Friend WithEvents frmPword As System.Windows.Forms.GroupBox
    Friend WithEvents txtPword As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents Tile17 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile18 As C1.Win.C1Tile.Tile
    Friend WithEvents Tile19 As C1.Win.C1Tile.Tile
End Class
End Namespace
