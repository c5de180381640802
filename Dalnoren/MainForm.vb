' Declares part of the application's main Windows Forms window: toolbar buttons and separators,
' ordinary buttons, a grid, list and text boxes, pictures and timers, all held in WithEvents
' fields so handler methods can attach to their events with Handles clauses. After the controls
' come private fields that hold form state as strings, counters and Boolean flags, each starting
' at its type's default value when the form is created.
Namespace Dalnoren
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Required by the Windows Form Designer
	
	Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
	' Used by the VALLERO and DORRADEX account views but not laid out on this form.
	Friend WithEvents lblVALLEROCust As New System.Windows.Forms.Label
	''' <summary>
	''' Because of As New, these four objects are created when the form instance is constructed, so
	''' they are never Nothing; the control fields declared without New stay Nothing until something
	''' assigns them.
	''' </summary>
	Friend WithEvents lblVALLEROCar As New System.Windows.Forms.Label
	Friend WithEvents imgDORRADEX As New System.Windows.Forms.PictureBox
	Friend WithEvents mnuVALLEROResponse As New System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator0 As System.Windows.Forms.ToolStripSeparator
	''' <summary>
	''' Each toolbar button is paired with a separator named tss plus the button's name, so add or
	''' remove the pair together to keep the toolbar spacing consistent.
	''' </summary>
	Friend WithEvents cmdQuit As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsscmdQuit As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsscmdCancel As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdBuyGuide As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsscmdBuyGuide As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdNotes As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsscmdNotes As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdGen As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsscmdGen As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdExhaust As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsscmdExhaust As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdIncParts As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsscmdIncParts As System.Windows.Forms.ToolStripSeparator
	''' <summary>
	''' These are plain Button controls rather than ToolStripButtons, so they cannot be placed on
	''' the ToolStrip and belong on the form surface or a container control.
	''' </summary>
	Friend WithEvents cmdGcancel As System.Windows.Forms.Button
	Friend WithEvents cmdRepNext As System.Windows.Forms.Button
	Friend WithEvents cmdStockMB As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsscmdStockMB As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdCatPart As System.Windows.Forms.Button
	Friend WithEvents cmdFback As System.Windows.Forms.ToolStripButton
	Friend WithEvents tsscmdFback As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents cmdInclude As System.Windows.Forms.Button
	Friend WithEvents cmdEPSDQ7 As System.Windows.Forms.Button
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents cmdSprod As System.Windows.Forms.Button
	''' <summary>
	''' The cart grid uses the ComponentOne FlexGrid type rather than a standard Windows Forms grid,
	''' so its API and events follow that library.
	''' </summary>
	Friend WithEvents tdbCart As C1.Win.C1FlexGrid.C1FlexGrid
	Friend WithEvents cmdPOS7 As System.Windows.Forms.Button
	Friend WithEvents cmdPOS6 As System.Windows.Forms.Button
	Friend WithEvents cmdPOS5 As System.Windows.Forms.Button
	Friend WithEvents cmdPOS4 As System.Windows.Forms.Button
	Friend WithEvents cmdPOS3 As System.Windows.Forms.Button
	Friend WithEvents cmdPOS2 As System.Windows.Forms.Button
	Friend WithEvents cmdPOS1 As System.Windows.Forms.Button
	Friend WithEvents cmdFPS As System.Windows.Forms.Button
	Friend WithEvents cmdPOS0 As System.Windows.Forms.Button
	Friend WithEvents frmSel As System.Windows.Forms.GroupBox
	Friend WithEvents txtYr As System.Windows.Forms.TextBox
	Friend WithEvents lstSelYear As System.Windows.Forms.ListBox
	Friend WithEvents lstSelEng As System.Windows.Forms.ListBox
	Friend WithEvents lstSelSmod As System.Windows.Forms.ListBox
    Friend WithEvents picWhatsn2 As System.Windows.Forms.PictureBox
    Friend WithEvents imgUPART As System.Windows.Forms.PictureBox
    Friend WithEvents picFPS As System.Windows.Forms.PictureBox
    Friend WithEvents Image9 As System.Windows.Forms.PictureBox
    Friend WithEvents imgSYBEMEX As System.Windows.Forms.PictureBox
	''' <summary>
	''' Windows Forms timers raise Tick on the UI thread, so their handlers can update controls
	''' directly without Invoke.
	''' </summary>
	Friend WithEvents TimLbl As System.Windows.Forms.Timer
	Friend WithEvents TimGen As System.Windows.Forms.Timer
	Friend WithEvents cmdPWok As System.Windows.Forms.Button
	Friend WithEvents cmdPWCncl As System.Windows.Forms.Button
	Friend WithEvents cmdClearMulti As System.Windows.Forms.Button
	Friend WithEvents cmdDisplay As System.Windows.Forms.Button
    Friend WithEvents tsscmdComp As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsscmdPrint As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsscmdXRef As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSecondLineSeparator0 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdWsT As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsscmdWsT As System.Windows.Forms.ToolStripSeparator
#End Region

	Private Const ModuleName As String = "MainForm.vb/"
	''' <summary>
	''' String fields start as Nothing; Visual Basic's = operator treats Nothing as equal to an
	''' empty string, but calling a member such as Length before assignment throws a
	''' NullReferenceException.
	''' </summary>
	Private ImgComp As String
	Private lblPartNum As String
	Private FilTxt As String
	Private FocControl As String
	Private PrefOrder As String
	Private NoPartsSec As String
	Private LastSuppSel As String
	Private PrintThisNote As String
	''' <summary>
	''' Integer fields start at 0 when the form is constructed.
	''' </summary>
	Private CbtCnt As Integer
	Private Cbt As Integer
	Private Prw As Integer
	''' <summary>
	''' Boolean flags start as False, so any flag that must begin True has to be set explicitly
	''' before it is read.
	''' </summary>
	Private MouseDN As Boolean
	Private Filterrun As Boolean
	Private Pwok As Boolean
	Private LstYRk As Boolean
	Private LoadingVRM As Boolean
	Private ECPLDisplay As Boolean
	Private DoingVRMLookup As Boolean
	Private ReloadApartGrid As Boolean
	Private tdbPartsPostEvent As Boolean
End Class
End Namespace
