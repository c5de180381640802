' Prepares the form when it loads: it hides the two images, shows the backup button only when
' RunBackupURL is false, and lets SetScreen end loading early. Otherwise it centres the form for
' screen types other than 5 and 11, and restyles it for the UPART codes. Option Compare Text makes
' the string tests below ignore case.
Option Compare Text

Namespace Dalnoren

Partial Public Class frmWhatsNew
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "ControlDeclarations Designer bits"

#End Region


    Private Const ModuleName As String = "frmWhatsNew.vb/"

    Public WriteOnly Property xNoteUrl() As String
        Set(ByVal value As String)
            NoteUrl = value
        End Set
    End Property
    ''' <summary>
    ''' Setting the screen type also sets scrTypeChanged, which the Load handler clears only when it
    ''' runs to the end.
    ''' </summary>
    Public Property xWhichScreen() As Integer
        Get
            Return ScrType
        End Get
        Set(ByVal value As Integer)
            ScrType = value
            scrTypeChanged = True
        End Set
    End Property

    Private WithEvents HTML As HtmlDocument

    Private Sub frmWhatsNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            CreateControlarrays()
            imgAutocat.Visible = False
            Image1.Visible = False
            cmdBackup.Visible = True
            If RunBackupURL Then
                cmdBackup.Visible = False
            Else
                cmdBackup.Visible = True
            End If

            pnlSplash.Visible = False
            ' When SetScreen returns True, loading stops here and skips the centring, the UPART
            ' styling and the flag reset.
            If SetScreen() Then Exit Sub

            If ScrType <> 5 And ScrType <> 11 Then
                CentreMe(Me)
            End If

            ' Because of Option Compare Text, "upart" or "Uparte" also match.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                imgUpart.Visible = True
                imgUpart.Top = TwipIt(5)
                imgUpart.Left = 0
                imgAutocat.Visible = False
                Image1.Visible = False
                Prileriaise(Me)
                Me.BackColor = Color.White
                CentreMe(Me)
            End If

            scrTypeChanged = False

        Catch ex As Exception
            ' Errors go to E7000 tagged with module and method name, for example
            ' "frmWhatsNew.vb/frmWhatsNew_Load".
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub
End Class

End Namespace
