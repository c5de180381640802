Namespace Dalnoren
''' <summary>
''' Declares no members, so instances hold no state beyond Object's.
''' </summary>
Public Class WMPlayer
End Class
End Namespace
