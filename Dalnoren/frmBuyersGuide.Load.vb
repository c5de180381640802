' Hosts the buyer's guide and cross-reference screens on top of the main form, which must be
' passed in before the form loads. On load it sets up the grids, takes over the main form's print
' button and fills the screen chosen by a screen-type byte. Keys map Escape and F2 to F4 onto the
' form's buttons. The cross-reference button drills from the selected row of the main form's _BuyG
' data to a related part, saving the starting part in lblXref so cmdBack can return to it. Closing
' the form calls back into the main form, and every handler passes exceptions to E7000 with the
' module and method name.
Option Compare Text
Imports System.Windows.Forms
Imports System.Net.Mail
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Partial Public Class frmBuyersGuide
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' MForm must be set before Load, since the load handler reads the main form's print button and
    ''' the closed handler calls into it.
    ''' </summary>
    Friend WriteOnly Property _MainForm() As MainForm
        Set(ByVal value As Dalnoren.MainForm)
            MForm = value
        End Set
    End Property
    ''' <summary>
    ''' Only 1 and 2 choose a load path; any other value still sets up the grids and layout but
    ''' loads neither screen.
    ''' </summary>
    Public WriteOnly Property _WhichScreen As Byte
        Set(ByVal value As Byte)
            ScrType = value
        End Set
    End Property

    Private Sub frmBuyersGuide_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetupGrids()
            ' The main form's print button is disabled only when it is both visible and enabled,
            ' and in that case this form shows its own print button.
            If MForm.cmdPrint.Visible = True And MForm.cmdPrint.Enabled = True Then
                cmdPrint.Visible = True
                MForm.cmdPrint.Enabled = False
            End If
            If ScrType = 1 Then
                BuyersGuide()
            ElseIf ScrType = 2 Then
                CrossReference()
            End If
            MovePrintButton()
            SetScreenSizeAndLocation()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub frmBuyersGuide_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Escape
                    If cmdBuyClose.Visible = True And cmdBuyClose.Enabled = True Then cmdBuyClose.PerformClick()
                    ' The key press is suppressed even when the close button cannot be clicked.
                    e.SuppressKeyPress = True
                Case Keys.F2
                    If cmdDisBuy.Visible Then cmdDisBuy.PerformClick()
                Case Keys.F3
                    If cmdXbuy.Visible Then cmdXbuy.PerformClick()
                Case Keys.F4
                    If cmdBack.Visible Then cmdBack.PerformClick()
            End Select
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub frmBuyersGuide_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            MForm.Close_BuyersGuide()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdBuyClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBuyClose.Click
        Try
            ' While the disclaimer panel is shown, closing hides it and makes the saved buttons
            ' visible again instead of closing the form, then clears buttons.
            If frmDiscl.Visible = True Then
                For ctr As Integer = 0 To UBound(buttons)
                    buttons(ctr).Visible = True
                Next
                buttons = Nothing
                frmDiscl.Visible = False
                txtBuyPrt.Focus()
            Else
                Me.Close()
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
    Private Sub cmdBack_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        Try
            cmdBack.Visible = False
            ' Puts back the part number that cmdXbuy saved in lblXref before it jumped to a
            ' cross-referenced part.
            txtBuyPrt.Text = lblXref.Text
            cmdXbuy.Enabled = True
            Click_cmdXref()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdXbuy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdXbuy.Click
        Try
            If tdbBuyG.Cols(0).Caption = "Suppliers Cross Reference Data Loaded" Then Exit Sub    'ticket #819
            lblXref.Text = txtBuyPrt.Text
            ' A grid holding only its fixed header rows has no data to drill into.
            If tdbBuyG.Rows.Count = tdbBuyG.Rows.Fixed Then Exit Sub
            If MForm._BuyG.UpperBound(1) < GetRow(tdbBuyG) Then Exit Sub 'prevent clicking in space below grid
            If MForm._BuyG(GetRow(tdbBuyG), 0) = "No Cross Reference Information Found" Then Exit Sub
            ' Drill-down stays disabled until cmdBack re-enables it, and column 1 of the selected
            ' _BuyG row supplies the part that becomes the new search shown by cmdDisBuy.
            cmdXbuy.Enabled = False
            Click_cmdBuyGuide()
            txtBuyPrt.Text = CStr(MForm._BuyG(GetRow(tdbBuyG), 1))
            cmdDisBuy.PerformClick()
            cmdBack.Visible = True
            txtBuyPrt.Focus()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
