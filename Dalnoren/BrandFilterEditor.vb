' A drop-down column filter editor for a C1FlexGrid brand column, with one check box per brand in
' Panel1 plus an "(All)" box on top. Initialize reads the BrandFilter's Brands and BrandsFiltered
' lists to build and tick the boxes, then keeps the "Other" button below the panel. ApplyChanges
' writes the ticked box texts back into BrandsFiltered. Initialize must run first, because it
' stores both the filter and the main form that the other members use.
Imports C1.Win.C1FlexGrid

Namespace Dalnoren
Public Class BrandFilterEditor
    Implements IC1ColumnFilterEditor


    Private _filter As BrandFilter
    Private MForm As frmMain

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' BrandsFiltered is rebuilt from scratch, so a brand stays filtered only if its box is ticked
    ''' when the editor closes.
    ''' </summary>
    Public Sub ApplyChanges() Implements C1.Win.C1FlexGrid.IC1ColumnFilterEditor.ApplyChanges
        ' Clear existing filters
        _filter.BrandsFiltered.Clear()

        ' Add checked filters
        For Each value As CheckBox In Panel1.Controls
            If Not (value Is Nothing) And value.Checked Then
                _filter.BrandsFiltered.Add(value.Text)
            End If
        Next

    End Sub

    Public Sub Initialize(ByVal grid As C1.Win.C1FlexGrid.C1FlexGridBase, ByVal columnIndex As Integer, ByVal filter As C1.Win.C1FlexGrid.IC1ColumnFilter) Implements C1.Win.C1FlexGrid.IC1ColumnFilterEditor.Initialize

        ' The cast assumes the grid gave this editor a BrandFilter.
        _filter = CType(filter, BrandFilter)

        ' The main form is found by its open-form name and kept for the "Other" button.
        MForm = CType(Application.OpenForms("frmMain"), frmMain)
        Dim ChBox As CheckBox
        Dim j As Integer = 0
        Dim Y As Integer = 22

        Panel1.Height = 22

        If RemoveOther = 1 Then btnOther.Visible = False

        ' Boxes start at Y=22 so row 0 is left for "(All)", which is added last. With three brands
        ' they sit at 22, 42 and 62, and the panel grows to 82.
        For Each value As String In _filter.Brands
            ChBox = New CheckBox
            Panel1.Controls.Add(ChBox)
            ChBox.Location = New Point(0, Y)
            ChBox.Width = 180
            ChBox.Checked = True
            ChBox.Text = value
            ChBox.Font = New Font(ChBox.Font, FontStyle.Bold)
            ' An empty BrandsFiltered means no selection has been made yet, so every brand stays
            ' ticked. Otherwise j counts the brands left unticked.
            If _filter.BrandsFiltered.Count > 0 Then
                If Not _filter.BrandsFiltered.Contains(value) Then
                    ChBox.Checked = False
                    j = j + 1
                End If
            End If
            Y = Y + 20
            Panel1.Height += 20
        Next


        Dim rectFirst As Rectangle = New Rectangle(Panel1.Left, Panel1.Top, Panel1.Width, Panel1.Height)
        Dim rectSec As Rectangle = New Rectangle(btnOther.Left, btnOther.Top, btnOther.Width, btnOther.Height)
        Dim extra As Integer = 0

        ' With a panel 82 high and the button's top at 70, extra is 12. The form then grows by 22
        ' and the button moves down to 92.
        If rectFirst.IntersectsWith(rectSec) Then
            'the buttons are overlapping

            extra = Panel1.Height - rectSec.Y

            Me.Height += extra + 10
            btnOther.Location = New Point(rectSec.X, rectSec.Y + extra + 10)

        End If


        ChBox = New CheckBox
        ChBox.Location = New Point(0, 0)
        ChBox.Text = "(All)"
        ' "(All)" starts ticked only when no brand box was unticked.
        If j > 0 Then
            ChBox.Checked = False
        Else
            ChBox.Checked = True
        End If

        AddHandler ChBox.Click, AddressOf CheckAll

        Panel1.Controls.Add(ChBox)
    End Sub

    Public ReadOnly Property KeepFormOpen() As Boolean Implements C1.Win.C1FlexGrid.IC1ColumnFilterEditor.KeepFormOpen
        Get
            Return False
        End Get
    End Property

    Private Sub btnOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOther.Click

        MForm.ShowAltSuppliers()

    End Sub


    ''' <summary>
    ''' Gives every box the clicked "(All)" box's new state. The exact type test skips any control
    ''' that merely derives from CheckBox.
    ''' </summary>
    Private Sub CheckAll(ByVal sender As Object, ByVal e As EventArgs)
        Dim check As Boolean = CType(sender, CheckBox).Checked

        For Each ctl As Control In Panel1.Controls
            If ctl.GetType Is GetType(CheckBox) Then
                CType(ctl, CheckBox).Checked = check
            End If
        Next

    End Sub
End Class
End Namespace
