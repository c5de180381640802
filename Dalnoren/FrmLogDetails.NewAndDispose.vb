' Declares the log details form's per-instance state (sixteen checkbox slots, six XArrayDB buffers
' obtained from the shared Globals.xArrayCOM factory, and a column-moved flag), plus its
' constructor and disposal.
Imports System.Windows.Forms
Imports XArrayDBObject
Imports C1.Win.C1TrueDBGrid
Imports System.Runtime.InteropServices

Namespace Dalnoren
Partial Public Class FrmLogDetails
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Upper bound 15 gives sixteen slots, indices 0 to 15, each Nothing until assigned.
    ''' </summary>
    Private chkVRM(15) As CheckBox
    Private TmpAr As XArrayDB = Globals.xArrayCOM.newXArrayDB()
    Private DatAr As XArrayDB = Globals.xArrayCOM.newXArrayDB()
    Private TNoteAr As XArrayDB = Globals.xArrayCOM.newXArrayDB()
    Private NwDat As XArrayDB = Globals.xArrayCOM.newXArrayDB()
    Private NwDatNotes As XArrayDB = Globals.xArrayCOM.newXArrayDB()
    Private NwDatTMP As XArrayDB = Globals.xArrayCOM.newXArrayDB()
    Private tdbListColMoved As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, not when disposing is
            ' False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so base cleanup still runs if components.Dispose throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
