' Property setters that load the exhaust form from one caret-delimited string. The setter resets
' the browser and parts label, fills the exhaust text, vehicle details and current image from
' pieces taken with Field, then clears Esupp1 and fills it through PopProdInfo. After clearing
' Esupp2 it clicks cmdDisplay. Option Compare Text makes the string comparisons below
' case-insensitive.
Option Compare Text
Imports System.Data.SqlClient
Imports C1.Win.C1FlexGrid
Namespace Dalnoren
Partial Public Class frmExhaust_copy
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Public WriteOnly Property _MainForm As frmMain
        Set(ByVal value As frmMain)
            MForm = value
        End Set
    End Property
    Public WriteOnly Property xExSystem() As String
        Set(ByVal value As String)
            Try
                With Me
                    .WebBrowser1.Navigate("about:blank")
                    .lblPFnd.Text = "Total parts found = 0"
                    ' A blank value leaves the form at this point, with only the browser and parts
                    ' label reset.
                    If Trim(value) = String.Empty Then Exit Property
                    ' The component button is hidden whenever the incoming vehicle details are
                    ' the blank literal of commas and spaces tested below.
                    If (Field(Field(value, "^", 4), "\/", 1)) = ",  ,  ,  " Then
                        .cmdComp.Visible = False
                        .tsscmdComp.Visible = False
                    End If

                    .txtExhaust.Text = Field(value, "^", 1)
                    .txtExhaust.Text = Field(.txtExhaust.Text, ".", 1)
                    .lblVehDets.Text = "Vehicle Details : " & Field(Field(value, "^", 4), "\/", 1)
                    ' Shows the buttons again for any other value, so a blank load from an earlier
                    ' call does not keep them hidden.
                    If (Field(Field(value, "^", 4), "\/", 1)) <> ",  ,  ,  " Then
                        .cmdComp.Visible = True
                        .tsscmdComp.Visible = True
                    End If

                    Me.CurImg = Field(value, "^", 2)

                    Me.Esupp1.Clear()
                    Me.Esupp1.ReDim(-1, -1, 0, 0)
                    .GrdPrtInfo.Cols(1).Width = TwipIt(1900)
                    .GrdPrtInfo.Cols(3).Width = TwipIt(1900)
                    .GrdPrtInfo.Cols(0).Width = TwipIt(1000)
                    .GrdPrtInfo.Cols(2).Width = TwipIt(1000)
                    .GrdPrtInfo.Cols(4).Visible = False
                    ' Mid from position 2 drops the first character of the second "\/" piece
                    ' before it is passed on.
                    value = Mid(Field(value, "\/", 2), 2)

                    PopProdInfo(Me.Esupp1, value)

                    Me.Esupp2.Clear()
                    Me.Esupp2.ReDim(-1, -1, 0, 0)

                    Me.cmdDisplay.PerformClick()

                End With
            Catch ex As Exception
                ' Errors go to E7000 with the module and method name and are not rethrown.
                E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            End Try
        End Set
    End Property
End Class
End Namespace
