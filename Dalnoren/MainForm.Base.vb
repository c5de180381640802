Option Strict Off
Option Explicit On

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

End Class
End Namespace
