' A tree view that swallows the left-button double-click message while passing every other message
' to the base TreeView.
Imports System.Windows.Forms

Namespace Dalnoren
'*******************************************************************************
'MyTreeView
'*******************************************************************************
Public Class MyTreeView
    Inherits TreeView
    Const WM_LBUTTONDBLCLK As Integer = &H203

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' &H203 is the Windows left-button double-click message; answering it with a zero result
        ' and not calling the base keeps TreeView's own double-click handling from running.
        If m.Msg = WM_LBUTTONDBLCLK Then
            ' Do nothing.
            m.Result = IntPtr.Zero
        Else
            MyBase.WndProc(m)
        End If
    End Sub
End Class

End Namespace
