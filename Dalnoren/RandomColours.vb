' Turns an integer seed into a repeatable, fully opaque colour. Each channel comes from Next(128),
' so it lies from 0 to 127 and the colour stays dark.
Namespace Dalnoren
Module RandomColours
    Public Function RandomColour(ByVal Seed As Integer) As Color
        Dim RndColour(2) As [Byte]
        Dim RndNumber As New Random(Seed)
        RndColour(0) = RndNumber.[Next](128)
        RndColour(1) = RndNumber.[Next](128)
        RndColour(2) = RndNumber.[Next](128)
        Return Color.FromArgb(255, RndColour(0), RndColour(1), RndColour(2))
    End Function
End Module
End Namespace
