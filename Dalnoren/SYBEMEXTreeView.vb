' A tree view that drops the left-button double-click message (&H203) before the base control sees
' it and passes every other message through unchanged.
Imports System.Windows.Forms

Namespace Dalnoren
'*******************************************************************************
'SYBEMEXTreeView
'*******************************************************************************
Public Class SYBEMEXTreeView
    Inherits TreeView

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Ignore double-clicks.
        If m.Msg <> &H203 Then
            MyBase.WndProc(m)
        End If
    End Sub
End Class

End Namespace
