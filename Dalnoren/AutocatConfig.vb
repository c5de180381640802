' Holds a shared, settable build date string for the whole application.
Namespace Dalnoren
Public Class AutocatConfig
    Public Shared Property AutocatBuildDate() As String = "10/11/2020"
End Class
End Namespace
