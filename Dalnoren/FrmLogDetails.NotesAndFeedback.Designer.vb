Namespace Dalnoren
Partial Class FrmLogDetails
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents lblUcat12 As System.Windows.Forms.Label
    Friend WithEvents lblUcat33 As System.Windows.Forms.Label
    Friend WithEvents lblUcat32 As System.Windows.Forms.Label
    Friend WithEvents lblUcat10 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblUcat31 As System.Windows.Forms.Label
    Friend WithEvents lblUcat30 As System.Windows.Forms.Label
    Friend WithEvents lblUcat29 As System.Windows.Forms.Label
    Friend WithEvents lblUcat28 As System.Windows.Forms.Label
    Friend WithEvents lblUcat27 As System.Windows.Forms.Label
    Friend WithEvents fraSharedNote As System.Windows.Forms.GroupBox
    Friend WithEvents tdbListNotes As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents frmFback As System.Windows.Forms.Panel
    Friend WithEvents optVRM As System.Windows.Forms.RadioButton
    Friend WithEvents optData As System.Windows.Forms.RadioButton
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents frmCatM As System.Windows.Forms.GroupBox
    Friend WithEvents cmbBranch As System.Windows.Forms.ComboBox
    Friend WithEvents cmbNType As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSec As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPrgp As System.Windows.Forms.ComboBox
    Friend WithEvents cmbWeek As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSubgrp As System.Windows.Forms.ComboBox
    Friend WithEvents cmbStat As System.Windows.Forms.ComboBox
    Friend WithEvents Check5 As System.Windows.Forms.CheckBox
    Friend WithEvents Check4 As System.Windows.Forms.CheckBox
    Friend WithEvents Check3 As System.Windows.Forms.CheckBox
    Friend WithEvents Check2 As System.Windows.Forms.CheckBox
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtUComm As System.Windows.Forms.TextBox
    Friend WithEvents cmbPrt As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMake As System.Windows.Forms.ComboBox
    Friend WithEvents TdbNotes As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents FrmData As System.Windows.Forms.GroupBox
    Friend WithEvents frmDataLog As System.Windows.Forms.Panel
    Friend WithEvents txtBranch As System.Windows.Forms.TextBox
    Friend WithEvents txtCemail As System.Windows.Forms.TextBox
    Friend WithEvents txtCCno As System.Windows.Forms.TextBox
End Class
End Namespace
