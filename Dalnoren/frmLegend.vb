' Shows a legend of the colours used for highlighted data lines, with each swatch and caption read
' from the ACColours entries when the form loads. Quit, Escape and any other close all lead to
' FormClosed, which disposes the form.
Namespace Dalnoren
Public Class frmLegend

#Region " Declarations "


#End Region


#Region " Private Sub cmdQuit_Click "

    Private Sub cmdQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdQuit.Click
        Me.Close()
    End Sub

#End Region


#Region " Private Sub frmLegend_FormClosed "

    ''' <summary>
    ''' Disposing here covers every way the form can close, so a closed legend is not reused.
    ''' </summary>
    Private Sub frmLegend_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

#End Region


#Region " Private Sub frmLegend_KeyDown "

    Private Sub frmLegend_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Only Escape is acted on; other keys pass through unchanged.
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

#End Region


#Region " Private Sub frmLegend_Load "

    ''' <summary>
    ''' Colours and names are copied from ACColours on each load, so the legend shows whatever those
    ''' entries hold at that moment.
    ''' </summary>
    Private Sub frmLegend_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblV8Legend.BackColor = ACColours.BlueLine.BackColor
        Label2.Text = ACColours.BlueLine.Name & "  Highlighted Data Lines"

        lblV7Legend.BackColor = ACColours.GreenLine.BackColor
        lblLegendGreen1.Text = ACColours.GreenLine.Name & "  Highlighted Data Lines"

        lblDateLegend.BackColor = ACColours.RedLine.BackColor
        lblLegendRed1.Text = ACColours.RedLine.Name & "  Highlighted Data Lines"

        lblUserDataLegend.BackColor = ACColours.PurpleLine.BackColor
        lblLegendPaleGreen1.Text = ACColours.PurpleLine.Name & "  Highlighted Data Lines"


        lblWhiteLine.BackColor = ACColours.WhiteLine.BackColor
        lblWhiteLine.BorderStyle = ACColours.WhiteLine.Border.Width
        llblWhiteLine1.Text = ACColours.WhiteLine.Name & "  Highlighted Data Lines"

        lblOrangeLine.BackColor = ACColours.OrangeLine.BackColor
    End Sub

#End Region

End Class
End Namespace
