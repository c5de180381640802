' Declares the public class Form2 in this namespace, adding no members here.
Namespace Dalnoren.DropDown
Public Class Form2

End Class
End Namespace
