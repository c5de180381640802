' Reads caret-separated lines from SupplierV8Review.txt in the application folder into a read-only
' grid sorted by supplier, and lets the user pick one row by double-clicking. A pick copies that
' row's test account and supplier into outside variables and then disposes the form. Escape, the
' quit button or closing the window disposes the form without setting them.
Option Compare Text

Namespace Dalnoren
Public Class frmSuppReview
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub cmdQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Me.Dispose()
    End Sub

    Private Sub frmSuppReview_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Dispose()
    End Sub

    Private Sub frmSuppReview_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Escape
                Me.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' The table is built first so the grid gets named columns. If the file is missing, nothing
    ''' below runs and the grid keeps its default layout.
    ''' </summary>
    Private Sub frmSuppReview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dtReview As New DataTable
        With dtReview.Columns
            .Add(New DataColumn("Test Account"))
            .Add(New DataColumn("Supplier"))
            .Add(New DataColumn("Table Name"))
        End With

        If IO.File.Exists(Application.StartupPath + "\SupplierV8Review.txt") Then
            Dim nFileNumSuppHistory As Long = FreeFile()
            FileOpen(nFileNumSuppHistory, Application.StartupPath + "\SupplierV8Review.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)

            Dim sLine As String

            While EOF(nFileNumSuppHistory) = False
                sLine = LineInput(nFileNumSuppHistory)
                ' Lines holding only spaces count as blank here.
                If Trim(sLine) = String.Empty Then
                    'do nothing
                Else
                    Dim sPart() As String
                    Dim dr As DataRow

                    ' A non-blank line needs at least two carets, or it is skipped; extra fields
                    ' are ignored.
                    sPart = sLine.Split(New Char() {"^"c})

                    If sPart.Length >= 3 Then
                        dr = dtReview.NewRow()

                        dr("Test Account") = sPart(0)
                        dr("Supplier") = sPart(1)
                        dr("Table Name") = sPart(2)

                        dtReview.Rows.Add(dr)
                    End If
                End If
            End While

            FileClose(nFileNumSuppHistory)

            ' Sorting and binding happen only when rows were read, yet the column layout below
            ' still runs on an empty file. For example, "A^Zeta^T1" and "B^Acme^T2" show Acme
            ' first.
            If dtReview.Rows.Count > 0 Then
                Dim dtView = New DataView(dtReview)
                dtView.Sort = "[Supplier] ASC"

                flxSupp.DataSource = dtView.ToTable()
            End If

            ' Column 0 is hidden, and indexes 1 to 3 size the three data columns.
            flxSupp.Cols(0).Visible = False
            flxSupp.Cols(1).Width = 100
            flxSupp.Cols(2).Width = 200
            flxSupp.Cols(3).Width = 300

            flxSupp.AllowEditing = False
        End If
    End Sub

    Private Sub flxSupp_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles flxSupp.DoubleClick
        Dim nCurrentRow As Integer = flxSupp.Row
        ' Row 0 is excluded, so a double-click there selects nothing.
        If nCurrentRow > 0 Then
            Dim dr As C1.Win.C1FlexGrid.Row = flxSupp.Rows(nCurrentRow)

            ' The same test-account value goes into the code, user name and password.
            SYBEMEXCode = dr("Test Account")
            UserName = dr("Test Account")
            Password = dr("Test Account")
            SuppTestName = dr("Supplier")

            Me.Dispose()
        End If
    End Sub
End Class
End Namespace
