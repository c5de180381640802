Namespace Dalnoren
''' <summary>
''' The sliding panel window that frmMain keeps a reference to (frmSlide); nothing opens it yet.
''' </summary>
Public Class SlideForm
    Inherits Form
End Class
End Namespace
