Namespace Dalnoren.DropDown
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.C1InputPanel1 = New C1.Win.C1InputPanel.C1InputPanel()
        Me.InputMenu1 = New C1.Win.C1InputPanel.InputMenu()
        Me.InputButton1 = New C1.Win.C1InputPanel.InputButton()
        Me.InputButton2 = New C1.Win.C1InputPanel.InputButton()
        Me.InputButton3 = New C1.Win.C1InputPanel.InputButton()
        Me.InputButton4 = New C1.Win.C1InputPanel.InputButton()
        Me.InputMenu2 = New C1.Win.C1InputPanel.InputMenu()
        Me.InputButton5 = New C1.Win.C1InputPanel.InputButton()
        Me.InputButton6 = New C1.Win.C1InputPanel.InputButton()
        Me.InputButton7 = New C1.Win.C1InputPanel.InputButton()
        Me.InputButton8 = New C1.Win.C1InputPanel.InputButton()
        Me.InputButton9 = New C1.Win.C1InputPanel.InputButton()
        Me.InputMenu3 = New C1.Win.C1InputPanel.InputMenu()
        Me.InputMenu4 = New C1.Win.C1InputPanel.InputMenu()
        Me.InputMenu5 = New C1.Win.C1InputPanel.InputMenu()
        Me.InputMenu6 = New C1.Win.C1InputPanel.InputMenu()
        Me.InputMenu7 = New C1.Win.C1InputPanel.InputMenu()
        Me.InputMenu8 = New C1.Win.C1InputPanel.InputMenu()
        Me.InputMenu9 = New C1.Win.C1InputPanel.InputMenu()
        CType(Me.C1InputPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1InputPanel1
        '
        Me.C1InputPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1InputPanel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.C1InputPanel1.Items.Add(Me.InputMenu1)
        Me.C1InputPanel1.Items.Add(Me.InputMenu2)
        Me.C1InputPanel1.Items.Add(Me.InputMenu3)
        Me.C1InputPanel1.Items.Add(Me.InputMenu4)
        Me.C1InputPanel1.Items.Add(Me.InputMenu5)
        Me.C1InputPanel1.Items.Add(Me.InputMenu6)
        Me.C1InputPanel1.Items.Add(Me.InputMenu7)
        Me.C1InputPanel1.Items.Add(Me.InputMenu8)
        Me.C1InputPanel1.Items.Add(Me.InputMenu9)
        Me.C1InputPanel1.Location = New System.Drawing.Point(0, 0)
        Me.C1InputPanel1.Name = "C1InputPanel1"
        Me.C1InputPanel1.Size = New System.Drawing.Size(551, 450)
        Me.C1InputPanel1.TabIndex = 0
        Me.C1InputPanel1.VisualStyle = C1.Win.C1InputPanel.VisualStyle.System
        '
        'InputMenu1
        '
        Me.InputMenu1.Image = CType(resources.GetObject("InputMenu1.Image"), System.Drawing.Image)
        Me.InputMenu1.ImageScaling = CType(1, C1.Win.C1InputPanel.InputImageScaling)
        Me.InputMenu1.ImageSize = New System.Drawing.Size(100, 100)
        Me.InputMenu1.Items.Add(Me.InputButton1)
        Me.InputMenu1.Items.Add(Me.InputButton2)
        Me.InputMenu1.Items.Add(Me.InputButton3)
        Me.InputMenu1.Items.Add(Me.InputButton4)
        Me.InputMenu1.Name = "InputMenu1"
        Me.InputMenu1.Text = "Alternators"
        Me.InputMenu1.Width = 184
        '
        'InputButton1
        '
        Me.InputButton1.Image = CType(resources.GetObject("InputButton1.Image"), System.Drawing.Image)
        Me.InputButton1.Name = "InputButton1"
        Me.InputButton1.Text = "Button"
        '
        'InputButton2
        '
        Me.InputButton2.Image = CType(resources.GetObject("InputButton2.Image"), System.Drawing.Image)
        Me.InputButton2.Name = "InputButton2"
        Me.InputButton2.Text = "Button"
        '
        'InputButton3
        '
        Me.InputButton3.Image = CType(resources.GetObject("InputButton3.Image"), System.Drawing.Image)
        Me.InputButton3.Name = "InputButton3"
        Me.InputButton3.Text = "Button"
        '
        'InputButton4
        '
        Me.InputButton4.Image = CType(resources.GetObject("InputButton4.Image"), System.Drawing.Image)
        Me.InputButton4.Name = "InputButton4"
        Me.InputButton4.Text = "Button"
        '
        'InputMenu2
        '
        Me.InputMenu2.Image = CType(resources.GetObject("InputMenu2.Image"), System.Drawing.Image)
        Me.InputMenu2.ImageScaling = CType(1, C1.Win.C1InputPanel.InputImageScaling)
        Me.InputMenu2.ImageSize = New System.Drawing.Size(100, 100)
        Me.InputMenu2.Items.Add(Me.InputButton5)
        Me.InputMenu2.Items.Add(Me.InputButton6)
        Me.InputMenu2.Items.Add(Me.InputButton7)
        Me.InputMenu2.Items.Add(Me.InputButton8)
        Me.InputMenu2.Items.Add(Me.InputButton9)
        Me.InputMenu2.Name = "InputMenu2"
        Me.InputMenu2.Text = "Clutch"
        '
        'InputButton5
        '
        Me.InputButton5.Image = CType(resources.GetObject("InputButton5.Image"), System.Drawing.Image)
        Me.InputButton5.Name = "InputButton5"
        Me.InputButton5.Text = "Button"
        '
        'InputButton6
        '
        Me.InputButton6.Image = CType(resources.GetObject("InputButton6.Image"), System.Drawing.Image)
        Me.InputButton6.Name = "InputButton6"
        Me.InputButton6.Text = "Button"
        '
        'InputButton7
        '
        Me.InputButton7.Image = CType(resources.GetObject("InputButton7.Image"), System.Drawing.Image)
        Me.InputButton7.Name = "InputButton7"
        Me.InputButton7.Text = "Button"
        '
        'InputButton8
        '
        Me.InputButton8.Image = CType(resources.GetObject("InputButton8.Image"), System.Drawing.Image)
        Me.InputButton8.Name = "InputButton8"
        Me.InputButton8.Text = "Button"
        '
        'InputButton9
        '
        Me.InputButton9.Image = CType(resources.GetObject("InputButton9.Image"), System.Drawing.Image)
        Me.InputButton9.Name = "InputButton9"
        Me.InputButton9.Text = "Button"
        '
        'InputMenu3
        '
        Me.InputMenu3.Image = CType(resources.GetObject("InputMenu3.Image"), System.Drawing.Image)
        Me.InputMenu3.ImageScaling = CType(1, C1.Win.C1InputPanel.InputImageScaling)
        Me.InputMenu3.ImageSize = New System.Drawing.Size(100, 100)
        Me.InputMenu3.Name = "InputMenu3"
        Me.InputMenu3.Text = "Discs"
        '
        'InputMenu4
        '
        Me.InputMenu4.Break = CType(2, C1.Win.C1InputPanel.BreakType)
        Me.InputMenu4.Image = CType(resources.GetObject("InputMenu4.Image"), System.Drawing.Image)
        Me.InputMenu4.ImageScaling = CType(1, C1.Win.C1InputPanel.InputImageScaling)
        Me.InputMenu4.ImageSize = New System.Drawing.Size(100, 100)
        Me.InputMenu4.Name = "InputMenu4"
        Me.InputMenu4.Text = "Exhausts"
        '
        'InputMenu5
        '
        Me.InputMenu5.Image = CType(resources.GetObject("InputMenu5.Image"), System.Drawing.Image)
        Me.InputMenu5.ImageScaling = CType(1, C1.Win.C1InputPanel.InputImageScaling)
        Me.InputMenu5.ImageSize = New System.Drawing.Size(100, 100)
        Me.InputMenu5.Name = "InputMenu5"
        Me.InputMenu5.Text = "Filters"
        '
        'InputMenu6
        '
        Me.InputMenu6.Image = CType(resources.GetObject("InputMenu6.Image"), System.Drawing.Image)
        Me.InputMenu6.ImageScaling = CType(1, C1.Win.C1InputPanel.InputImageScaling)
        Me.InputMenu6.ImageSize = New System.Drawing.Size(100, 100)
        Me.InputMenu6.Name = "InputMenu6"
        Me.InputMenu6.Text = "Plugs"
        '
        'InputMenu7
        '
        Me.InputMenu7.Image = CType(resources.GetObject("InputMenu7.Image"), System.Drawing.Image)
        Me.InputMenu7.ImageScaling = CType(1, C1.Win.C1InputPanel.InputImageScaling)
        Me.InputMenu7.ImageSize = New System.Drawing.Size(100, 100)
        Me.InputMenu7.Name = "InputMenu7"
        Me.InputMenu7.Text = "Lights"
        '
        'InputMenu8
        '
        Me.InputMenu8.Break = CType(2, C1.Win.C1InputPanel.BreakType)
        Me.InputMenu8.Image = CType(resources.GetObject("InputMenu8.Image"), System.Drawing.Image)
        Me.InputMenu8.ImageScaling = CType(1, C1.Win.C1InputPanel.InputImageScaling)
        Me.InputMenu8.ImageSize = New System.Drawing.Size(100, 100)
        Me.InputMenu8.Name = "InputMenu8"
        Me.InputMenu8.Text = "Pads"
        '
        'InputMenu9
        '
        Me.InputMenu9.Image = CType(resources.GetObject("InputMenu9.Image"), System.Drawing.Image)
        Me.InputMenu9.ImageScaling = CType(1, C1.Win.C1InputPanel.InputImageScaling)
        Me.InputMenu9.ImageSize = New System.Drawing.Size(100, 100)
        Me.InputMenu9.Name = "InputMenu9"
        Me.InputMenu9.Text = "Shocks"
        '
        'Form2
        '
        Me.ClientSize = New System.Drawing.Size(551, 450)
        Me.Controls.Add(Me.C1InputPanel1)
        Me.Name = "Form2"
        CType(Me.C1InputPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1InputPanel1 As C1.Win.C1InputPanel.C1InputPanel
    Friend WithEvents InputMenu1 As C1.Win.C1InputPanel.InputMenu
    Friend WithEvents InputMenu2 As C1.Win.C1InputPanel.InputMenu
    Friend WithEvents InputMenu3 As C1.Win.C1InputPanel.InputMenu
    Friend WithEvents InputMenu4 As C1.Win.C1InputPanel.InputMenu
    Friend WithEvents InputMenu5 As C1.Win.C1InputPanel.InputMenu
    Friend WithEvents InputMenu6 As C1.Win.C1InputPanel.InputMenu
    Friend WithEvents InputMenu7 As C1.Win.C1InputPanel.InputMenu
    Friend WithEvents InputMenu8 As C1.Win.C1InputPanel.InputMenu
    Friend WithEvents InputMenu9 As C1.Win.C1InputPanel.InputMenu
    Friend WithEvents InputButton1 As C1.Win.C1InputPanel.InputButton
    Friend WithEvents InputButton2 As C1.Win.C1InputPanel.InputButton
    Friend WithEvents InputButton3 As C1.Win.C1InputPanel.InputButton
    Friend WithEvents InputButton4 As C1.Win.C1InputPanel.InputButton
    Friend WithEvents InputButton5 As C1.Win.C1InputPanel.InputButton
    Friend WithEvents InputButton6 As C1.Win.C1InputPanel.InputButton
    Friend WithEvents InputButton7 As C1.Win.C1InputPanel.InputButton
    Friend WithEvents InputButton8 As C1.Win.C1InputPanel.InputButton
    Friend WithEvents InputButton9 As C1.Win.C1InputPanel.InputButton
End Class
End Namespace
