' Gives the parameter maintenance form's input controls a focus highlight: each Enter handler
' paints its control with Tab_On, and the matching Leave handler paints it back with Tab_Off. When
' SYBEMEXCode is UPART or UPARTE, several controls also switch to white text on Enter or DropDown
' and back to black on Leave. lstMsg, cmbNGK and cmbDEN also call SetFontBold with True and later
' with False. Under Option Compare Text those code checks ignore case, so lower-case codes match
' too. Every handler wraps its work in Try and passes any exception to E7000. TScmd_VisibleChanged
' separately keeps a ToolStrip1 item's next neighbour in step with its visibility.
Option Compare Text

Imports Autocat.Globals

Namespace Dalnoren
Partial Public Class frmParamMaintenance
    Inherits C1.Win.C1Ribbon.C1RibbonForm

#Region "On Enter and Leave "

    ''' <summary>
    ''' Each control's Enter and Leave handlers form a pair. Whatever Enter or DropDown changes,
    ''' Leave must put back.
    ''' </summary>
    Private Sub txtExPW_Enter(sender As Object, e As System.EventArgs) Handles txtExPW.Enter
        ' Even a single property set is wrapped, so a failure in a focus handler goes to E7000 and
        ' is not rethrown here. Every handler below repeats this pattern.
        Try
            txtExPW.BackColor = Tab_On
        Catch ex As Exception
            ' The method name comes from reflection, so the text passed is ModuleName followed by
            ' txtExPW_Enter. Each report therefore names the exact handler, and copied handlers
            ' need no edited string. The empty string and False are the same in every handler.
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtExPW_Leave(sender As Object, e As System.EventArgs) Handles txtExPW.Leave
        Try
            ' Only BackColor changed on Enter, so setting Tab_Off is all this Leave has to undo.
            txtExPW.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtKURL_Enter(sender As Object, e As System.EventArgs) Handles txtKURL.Enter
        Try
            txtKURL.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtKURL_Leave(sender As Object, e As System.EventArgs) Handles txtKURL.Leave
        Try
            txtKURL.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtlVrm_Enter(sender As Object, e As System.EventArgs) Handles txtlVrm.Enter
        Try
            txtlVrm.BackColor = Tab_On
            ' Only under UPART or UPARTE does the text turn white on focus, and the comparison is
            ' case-insensitive because of Option Compare Text. For any other code, ForeColor keeps
            ' whatever it already had.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then txtlVrm.ForeColor = Color.White
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtlVrm_Leave(sender As Object, e As System.EventArgs) Handles txtlVrm.Leave
        Try
            txtlVrm.BackColor = Tab_Off
            ' Sets black rather than restoring a saved colour. Under these codes, the ForeColor
            ' the box had before it was entered is replaced with black once focus leaves.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then txtlVrm.ForeColor = Color.Black
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtMsg_Enter(sender As Object, e As System.EventArgs) Handles txtMsg.Enter
        Try
            txtMsg.BackColor = Tab_On
            ' txtMsg uses the same white-on-enter, black-on-leave pairing as txtlVrm. If a code is
            ' added to this test, add it to the matching Leave test too. Otherwise the text stays
            ' white after focus moves on.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then txtMsg.ForeColor = Color.White
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtMsg_Leave(sender As Object, e As System.EventArgs) Handles txtMsg.Leave
        Try
            txtMsg.BackColor = Tab_Off
            ' Same code test as in txtMsg_Enter, so every case that turned the text white is
            ' turned back here.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then txtMsg.ForeColor = Color.Black
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtNPW_Enter(sender As Object, e As System.EventArgs) Handles txtNPW.Enter
        Try
            ' The boxes from txtNPW through txtVrmuname change only BackColor, so their Leave
            ' handlers have no code test to keep in step.
            txtNPW.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtNPW_Leave(sender As Object, e As System.EventArgs) Handles txtNPW.Leave
        Try
            txtNPW.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtPword_Enter(sender As Object, e As System.EventArgs) Handles txtPword.Enter
        Try
            txtPword.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtPword_Leave(sender As Object, e As System.EventArgs) Handles txtPword.Leave
        Try
            txtPword.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtUname_Enter(sender As Object, e As System.EventArgs) Handles txtUname.Enter
        Try
            txtUname.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtUname_Leave(sender As Object, e As System.EventArgs) Handles txtUname.Leave
        Try
            txtUname.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtVrmPath_Enter(sender As Object, e As System.EventArgs) Handles txtVrmPath.Enter
        Try
            txtVrmPath.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtVrmPath_Leave(sender As Object, e As System.EventArgs) Handles txtVrmPath.Leave
        Try
            txtVrmPath.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtVrmPword_Enter(sender As Object, e As System.EventArgs) Handles txtVrmPword.Enter
        Try
            txtVrmPword.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtVrmPword_Leave(sender As Object, e As System.EventArgs) Handles txtVrmPword.Leave
        Try
            txtVrmPword.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtVrmuname_Enter(sender As Object, e As System.EventArgs) Handles txtVrmuname.Enter
        Try
            txtVrmuname.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtVrmuname_Leave(sender As Object, e As System.EventArgs) Handles txtVrmuname.Leave
        Try
            txtVrmuname.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtWebAdd_Enter(sender As Object, e As System.EventArgs) Handles txtWebAdd.Enter
        Try
            txtWebAdd.BackColor = Tab_On
            ' txtWebAdd is the last text box with the foreground pairing. Its Leave handler below
            ' sets black under the same two codes.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then txtWebAdd.ForeColor = Color.White
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtWebAdd_Leave(sender As Object, e As System.EventArgs) Handles txtWebAdd.Leave
        Try
            txtWebAdd.BackColor = Tab_Off
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then txtWebAdd.ForeColor = Color.Black
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSIDes_Enter(sender As Object, e As System.EventArgs) Handles cmbSIDes.Enter
        Try
            ' Entering cmbSIDes changes only BackColor. Its white text comes from
            ' cmbSIDes_DropDown, so focusing it without opening the list leaves ForeColor as it
            ' was.
            cmbSIDes.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSIDes_Leave(sender As Object, e As System.EventArgs) Handles cmbSIDes.Leave
        Try
            cmbSIDes.BackColor = Tab_Off
            ' Sets black under these codes whether the white came from DropDown or the combo was
            ' only entered. Leave therefore ends in the same state on both paths.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbSIDes.ForeColor = Color.Black
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSupp_Enter(sender As Object, e As System.EventArgs) Handles cmbSupp.Enter
        Try
            ' Like cmbSIDes, white text for cmbSupp is set only in cmbSupp_DropDown, not on Enter.
            cmbSupp.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSupp_Leave(sender As Object, e As System.EventArgs) Handles cmbSupp.Leave
        Try
            cmbSupp.BackColor = Tab_Off
            ' Undoes the white that cmbSupp_DropDown may have set.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbSupp.ForeColor = Color.Black
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstMsg_Enter(sender As Object, e As System.EventArgs) Handles lstMsg.Enter
        Try
            lstMsg.BackColor = Tab_On
            ' For the message list, the highlight under these codes is both white text and a
            ' SetFontBold call, and lstMsg_Leave reverses both.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstMsg.ForeColor = Color.White
                SetFontBold(lstMsg, True)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub lstMsg_Leave(sender As Object, e As System.EventArgs) Handles lstMsg.Leave
        Try
            lstMsg.BackColor = Tab_Off
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                lstMsg.ForeColor = Color.Black
                ' Called with False to pair with the True call in lstMsg_Enter. Removing either
                ' call leaves the two out of step after focus moves.
                SetFontBold(lstMsg, False)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbCHP_Enter(sender As Object, e As System.EventArgs) Handles cmbCHP.Enter
        Try
            ' cmbCHP toggles only BackColor, in this handler and in its Leave.
            cmbCHP.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbCHP_Leave(sender As Object, e As System.EventArgs) Handles cmbCHP.Leave
        Try
            cmbCHP.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbCorteco_Enter(sender As Object, e As System.EventArgs) Handles cmbCorteco.Enter
        Try
            ' Entering cmbCorteco changes only BackColor. Its Leave still sets black and calls
            ' SetFontBold with False under these codes, and nothing else in this file touches its
            ' ForeColor.
            cmbCorteco.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbCorteco_Leave(sender As Object, e As System.EventArgs) Handles cmbCorteco.Leave
        Try
            cmbCorteco.BackColor = Tab_Off
            ' Runs on every Leave under these codes, whatever the combo's colour was on entry, so
            ' the combo always ends with black text here.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                cmbCorteco.ForeColor = Color.Black
                SetFontBold(cmbCorteco, False)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbDEN_Enter(sender As Object, e As System.EventArgs) Handles cmbDEN.Enter
        Try
            cmbDEN.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbDEN_Leave(sender As Object, e As System.EventArgs) Handles cmbDEN.Leave
        Try
            cmbDEN.BackColor = Tab_Off
            ' These resets pair with cmbDEN_DropDown, which sets white and calls SetFontBold with
            ' True. Enter sets only the back colour.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                cmbDEN.ForeColor = Color.Black
                SetFontBold(cmbDEN, False)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbLPSupp_Enter(sender As Object, e As System.EventArgs) Handles cmbLPSupp.Enter
        Try
            ' cmbLPSupp never touches ForeColor in Enter, Leave or DropDown, so only its back
            ' colour toggles.
            cmbLPSupp.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbLPSupp_Leave(sender As Object, e As System.EventArgs) Handles cmbLPSupp.Leave
        Try
            cmbLPSupp.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSI_Enter(sender As Object, e As System.EventArgs) Handles cmbSI.Enter
        Try
            cmbSI.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSI_Leave(sender As Object, e As System.EventArgs) Handles cmbSI.Leave
        Try
            cmbSI.BackColor = Tab_Off
            ' Pairs with the white set in cmbSI_DropDown. Entering cmbSI changes only BackColor.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbSI.ForeColor = Color.Black
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbNGK_Enter(sender As Object, e As System.EventArgs) Handles cmbNGK.Enter
        Try
            cmbNGK.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbNGK_Leave(sender As Object, e As System.EventArgs) Handles cmbNGK.Leave
        Try
            cmbNGK.BackColor = Tab_Off
            ' Reverses both changes made in cmbNGK_DropDown, the white text and the SetFontBold
            ' True call.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                cmbNGK.ForeColor = Color.Black
                SetFontBold(cmbNGK, False)
            End If

        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Has no Handles clause, so it runs only for ToolStrip items whose VisibleChanged event is
    ''' attached to it at run time. It treats each such item as paired with the item right after it
    ''' in ToolStrip1.
    ''' </summary>
    Private Sub TScmd_VisibleChanged(sender As Object, e As System.EventArgs)
        Try
            ' IndexOf gives -1 when sender is not in ToolStrip1, and an Item lookup on the next
            ' line then fails. A lookup also fails when sender is the last item. Either way the
            ' exception reaches the Catch.
            Dim i As Integer = ToolStrip1.Items.IndexOf(CType(sender, ToolStripItem))
            ' Copies visibility one step to the right. For example, if the sender is at index 4
            ' and becomes hidden, item 5 is hidden too, and showing item 4 again shows item 5.
            ' Item 5's own handler, if attached, would pass the change on to item 6.
            ToolStrip1.Items.Item(i + 1).Visible = ToolStrip1.Items.Item(i).Visible
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSupp_DropDown(sender As Object, e As System.EventArgs) Handles cmbSupp.DropDown
        Try
            ' Re-applies Tab_On, which Enter already set, and adds the white text under these
            ' codes. cmbSupp_Leave resets both.
            cmbSupp.BackColor = Tab_On
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbSupp.ForeColor = Color.White
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSIDes_DropDown(sender As Object, e As System.EventArgs) Handles cmbSIDes.DropDown
        Try
            cmbSIDes.BackColor = Tab_On
            ' This is the only place cmbSIDes turns white. cmbSIDes_Leave puts it back to black.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbSIDes.ForeColor = Color.White
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbSI_DropDown(sender As Object, e As System.EventArgs) Handles cmbSI.DropDown
        Try
            cmbSI.BackColor = Tab_On
            ' White text for cmbSI starts when its list opens, and cmbSI_Leave sets black again.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then cmbSI.ForeColor = Color.White
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbNGK_DropDown(sender As Object, e As System.EventArgs) Handles cmbNGK.DropDown
        Try
            cmbNGK.BackColor = Tab_On
            ' Both changes here are undone in cmbNGK_Leave, ForeColor to black and SetFontBold
            ' with False. Adding a change here without undoing it there leaves it set after focus
            ' leaves.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                cmbNGK.ForeColor = Color.White
                SetFontBold(cmbNGK, True)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbLPSupp_DropDown(sender As Object, e As System.EventArgs) Handles cmbLPSupp.DropDown
        Try
            ' Only the back colour is set, matching cmbLPSupp's Enter, so its Leave needs nothing
            ' beyond Tab_Off.
            cmbLPSupp.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmbDEN_DropDown(sender As Object, e As System.EventArgs) Handles cmbDEN.DropDown
        Try
            cmbDEN.BackColor = Tab_On
            ' Under these codes cmbDEN turns white and SetFontBold is called with True when the
            ' list opens. cmbDEN_Leave reverses both.
            If SYBEMEXCode = "UPART" Or SYBEMEXCode = "UPARTE" Then
                cmbDEN.ForeColor = Color.White
                SetFontBold(cmbDEN, True)
            End If
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
