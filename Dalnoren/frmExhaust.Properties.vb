' Fills the exhaust form from one caret-delimited string given to the write-only xExSystem setter.
' It resets the browser and parts count, fills the exhaust, supplier and vehicle fields, stores
' the image field in CurImg, then sizes the part grid and passes the remaining segment to
' PopProdInfo. _MainForm keeps the caller's form in MForm.
Option Compare Text
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports C1.C1Excel
Imports System.Runtime.InteropServices.Marshal
Imports XArrayDBObject
Imports XTablesObject

Namespace Dalnoren
Partial Public Class frmExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Public WriteOnly Property _MainForm() As frmMain
        Set(ByVal value As frmMain)
            MForm = value
        End Set
    End Property

    Public WriteOnly Property xExSystem() As String
        Set(ByVal value As String)
            Try
                WebBrowser1.Navigate("about:blank")
                lblPFnd.Text = "Total parts found = 0"
                ' A blank value stops after the reset, so the text boxes, grid and CurImg keep
                ' their previous contents.
                If Trim(value) = String.Empty Then Exit Property
                ' Under Option Compare Text this ignores case, so it also matches the label set
                ' below when that label's vehicle part was empty.
                If lblVehDets.Text = "Vehicle details : " Then
                    cmdComp.Visible = False
                    tsscmdComp.Visible = False
                End If
                txtExhaust.Text = Field(value, "^", 1)
                txtExhaust.Text = Field(txtExhaust.Text, ".", 1)
                txtSupp.Text = Field(value, "^", 3)
                lblVehDets.Text = "Vehicle Details : " & Field(Field(value, "^", 4), "\/", 1)
                ' An all-blank vehicle part leaves the compare buttons as they were, and any other
                ' value shows both.
                If Field(Field(value, "^", 4), "\/", 1) = ",  ,  ,  " Then
                Else
                    cmdComp.Visible = True
                    tsscmdComp.Visible = True
                End If


                CurImg = Field(value, "^", 2)
                Esupp1.Clear()
                Esupp1.ReDim(-1, -1, 0, 0)
                GrdPrtInfo.Cols(1).Width = TwipIt(1900)
                GrdPrtInfo.Cols(3).Width = TwipIt(1900)
                GrdPrtInfo.Cols(0).Width = TwipIt(1000)
                GrdPrtInfo.Cols(2).Width = TwipIt(1000)
                GrdPrtInfo.Cols(4).Visible = False
                ' Mid$ from position 2 drops the first character of the second "\/" segment before
                ' PopProdInfo gets it.
                value = Mid$(Field(value, "\/", 2), 2)
                PopProdInfo(GrdPrtInfo, value)
                Esupp2.Clear()
                Esupp2.ReDim(-1, -1, 0, 0)

            Catch ex As Exception
                E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            End Try
        End Set
    End Property
    Public Property PartDets() As String
        Get
            Return _PartDets
        End Get
        Set(ByVal value As String)
            _PartDets = value
        End Set
    End Property
    Private Sub frmExhaust_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed
    End Sub
End Class
End Namespace
