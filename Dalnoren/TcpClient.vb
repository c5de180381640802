' Declares a TcpClient class with no members of its own.
Namespace Dalnoren
Public Class TcpClient
End Class
End Namespace
