' A small dialog that lists credit note strings in lstCreditNotes. The caller must set CeditNotes
' before the form loads, because Load loops over that list.
Namespace Dalnoren
Public Class CreditNoSel

    Private _CreditNotes As List(Of String)

    Public Property CeditNotes As List(Of String)
        Get
            Return _CreditNotes
        End Get
        Set(value As List(Of String))
            _CreditNotes = value
        End Set
    End Property

    ''' <summary>
    ''' On load the form is set to a fixed 301×94 size, and each note is added in list order.
    ''' </summary>
    Private Sub Progress_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Height = 94
        Me.Width = 301
        For Each note As String In _CreditNotes
            lstCreditNotes.Items.Add(note)
        Next

    End Sub


    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click


    End Sub

    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click

    End Sub
End Class
End Namespace
