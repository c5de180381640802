' Declares the toolbar controls and private state fields of a C1 ribbon form; none of these fields
' is initialised here, so strings and the MainForm reference start as Nothing and Booleans as
' False.
Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmParamMaintenance
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each ToolStripButton has a matching ToolStripSeparator named "tss" plus the button's name;
    ''' WithEvents lets Handles clauses bind to their events.
    ''' </summary>
    Friend WithEvents cmdSuppWeb As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdSuppWeb As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSI As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdSI As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdCancel As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdTestNet As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdTestNet As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip

    ''' <summary>
    ''' A class-level Dim is Private in Visual Basic.
    ''' </summary>
    Dim ModuleName As String
    Dim activeFrame As String

    Dim SelectedFile As String
    Dim NGKParam As String
    Dim CHPParam As String


    Dim ScrT As Boolean
    Dim WebSC As Boolean

    Private LoadSet As Boolean
    Private MForm As MainForm

End Class
End Namespace
