Namespace Dalnoren
Partial Class MainForm
	Inherits System.Windows.Forms.Form
	Friend WithEvents cmdVented As System.Windows.Forms.Button
	Friend WithEvents cmdSolid As System.Windows.Forms.Button
	Friend WithEvents cmdShowAll As System.Windows.Forms.Button
	Friend WithEvents cmdAllSubGrps As System.Windows.Forms.Button
	Friend WithEvents cmbOeTypes As System.Windows.Forms.ComboBox
	Friend WithEvents cmbBrSup As System.Windows.Forms.ComboBox
	Friend WithEvents cmdSearch As System.Windows.Forms.Button
	Friend WithEvents cmdDummy As System.Windows.Forms.Button
	Friend WithEvents cmdAddtoMulti As System.Windows.Forms.Button
	Friend WithEvents cmdVrm As System.Windows.Forms.Button
	Friend WithEvents lstPrgGrp As System.Windows.Forms.ListBox

	Friend WithEvents lstSubGrp As System.Windows.Forms.ListBox
	Friend WithEvents cmbSubGrp As System.Windows.Forms.ComboBox
	Friend WithEvents cmdRefresh As System.Windows.Forms.Button
	Friend WithEvents lstMulti As System.Windows.Forms.ListBox
	Friend WithEvents cmdFull As System.Windows.Forms.Button
	Friend WithEvents cmdZoom As System.Windows.Forms.Button
	Friend WithEvents Text1 As System.Windows.Forms.TextBox
	Friend WithEvents Frame9 As System.Windows.Forms.GroupBox
	Friend WithEvents lstSupplier As System.Windows.Forms.ListBox
	Friend WithEvents cmbFilter7 As System.Windows.Forms.ComboBox
	Friend WithEvents cmbFilter6 As System.Windows.Forms.ComboBox
	Friend WithEvents cmbFilter5 As System.Windows.Forms.ComboBox
	Friend WithEvents cmbFilter0 As System.Windows.Forms.ComboBox
	Friend WithEvents cmbFilter1 As System.Windows.Forms.ComboBox
	Friend WithEvents cmbFilter2 As System.Windows.Forms.ComboBox
	Friend WithEvents cmbFilter3 As System.Windows.Forms.ComboBox
	Friend WithEvents cmbFilter4 As System.Windows.Forms.ComboBox
	Friend WithEvents cmbSubMod As System.Windows.Forms.ComboBox
	Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
	Friend WithEvents cmbPrgGrp As System.Windows.Forms.ComboBox

End Class
End Namespace
