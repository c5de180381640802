' Declares the designer-generated half of a partial ribbon form: its labels, a query group box and
' three combo boxes, plus private flags and strings that hold screen state. Option Strict Off lets
' the rest of the class use late binding and implicit narrowing conversions.
Option Strict Off
Option Explicit On
Imports C1.Win.C1FlexGrid
Namespace Dalnoren
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLogDetails
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite its frm prefix, this is a GroupBox control and not a separate form.
    ''' </summary>
    Friend WithEvents frmQuery As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbLSR As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSupplier As System.Windows.Forms.ComboBox
    Friend WithEvents cmbQuery As System.Windows.Forms.ComboBox
    Friend WithEvents Label113 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents lblStatusFlags0 As System.Windows.Forms.Label
    Friend WithEvents lblStatusFlags As System.Windows.Forms.Label

    Private ScrType As Integer
    Private UseVrmGrid As Boolean
    Private NoteAr As XArrayDBObject.XArrayDB
    Private FiltRun As Boolean
    Private FiltAr As Boolean
    Private PrdGp As String
    ''' <summary>
    ''' The single As clause gives both LSGrp and ECPNum the String type.
    ''' </summary>
    Private LSGrp, ECPNum As String
    Private GettingData As Boolean
    Private ShowList As Boolean
    Private UseFilterData As Boolean
    Private caption As String
    Private VehDetailsSet As Boolean
End Class

End Namespace
