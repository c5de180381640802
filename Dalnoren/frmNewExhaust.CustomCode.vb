Option Compare Text

Imports System.Web
Imports XArrayDBObject



Namespace Dalnoren
Partial Public Class frmNewExhaust
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    ''' <summary>
    ''' Stores the main form in MForm; the property can only be set, never read back.
    ''' </summary>
    Public WriteOnly Property _MainForm As frmMain
        Set(value As frmMain)
            MForm = value
        End Set
    End Property

    Public WriteOnly Property xExSystem As String
        Set(ByVal value As String)
            Try

                ' The flag, the blank page and the zero parts count are set before the empty
                ' check, so even blank input leaves the form reset.
                xExSystemSet = True
                Me.WebBrowser1.Navigate("about:blank")
                lblPFnd.Text = "Total parts found = 0"

                If Trim(value) = String.Empty Then Exit Property

                ' Takes part 1 of value split on "^", then keeps part 1 of that split on ".".
                txtExhaust.Text = field(value, "^", 1)
                txtExhaust.Text = field(txtExhaust.Text, ".", 1)
                ' The vehicle text is part 1, split on "\/", of part 4 of value split on "^".
                lblVehDets.Text = "Vehicle Details : " & field(field(value, "^", 4), "\/", 1)
                ' Option Compare Text makes this comparison case-insensitive, so "Vehicle Details
                ' : " followed by an empty details field matches here.
                ' A details field made only of comma-and-space separators counts as no vehicle.
                If lblVehDets.Text = "Vehicle details : " OrElse field(field(value, "^", 4), "\/", 1) = ",  ,  ,  " Then
                    cmdComp.Visible = False
                    tsscmdComp.Visible = False
                Else
                    cmdComp.Visible = True
                    tsscmdComp.Visible = True
                End If
                ' Part 2 of value split on "^" becomes CurImg.
                CurImg = field(value, "^", 2)

                Esupp1.Clear()
                Esupp1.ReDim(-1, -1, 0, 0)

                ' Keeps the text after the "\/" split, without its first character.
                value = Mid(field(value, "\/", 2), 2)
                ' Cuts the grid back to only its fixed header rows.
                GrdPrtInfo.Rows.Count = GrdPrtInfo.Rows.Fixed
                Esupp2.Clear()
                Esupp2.ReDim(-1, -1, 0, 0)

            Catch ex As Exception
                ' The error goes to E7000 with the module name and this method's name.
                E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
            End Try
        End Set
    End Property

End Class
End Namespace
