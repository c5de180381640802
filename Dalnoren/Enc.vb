Option Compare Text

Imports System.IO
Imports System.Reflection.MethodBase

Namespace Dalnoren
Public Module Enc
    Private Const ModuleName As String = "Enc.vb/"

    Public Function Decr(ByVal EncStr As String, Optional ByVal Confile As Boolean = False) As String
        Decr = String.Empty
        Try
            If EncStr.Trim = String.Empty Then Exit Try
            Dim strlen As Integer = EncStr.Length
            Dim I, EncChar, Chari As Integer, Char1 As String, TmpString As String = String.Empty
            Chari = 2
            For I = 1 To strlen
                Char1 = Mid$(EncStr, I, 1)
                If Confile Then
                    If Chari = 2 Then
                        Chari = -1
                    Else
                        GoTo L1100
                    End If
                End If
                EncChar = Asc(Char1) - 2
                TmpString = TmpString & Chr(EncChar)
L1100:
                Chari += 1
            Next I
            Decr = TmpString
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod.Name, ex, , False)
        End Try
    End Function

    Public Sub DecrXml()
        Dim oStream As StreamReader = Nothing, wStream As StreamWriter = Nothing
        Try
            Dim File, TmptxtString As String, Carray As String()
            Dim Xftmppn As String = String.Empty

            If USECVDATA Then
                Xftmppn = Path & "ACtmpvncv.xml"
            Else
                If Left(MAMcode, 5) = "UPART" Then
                    If RunPrileriaOwnData Then
                        Xftmppn = Path & "ACtmpvnUA.xml"
                    Else
                        Xftmppn = Path & "ACtmpvn.xml"
                    End If
                Else
                    Xftmppn = Path & "ACtmpvn.xml"
                End If
            End If

            Dim filndx As Integer = -1
            ReDim Carray(GetLineCount(Xftmppn) - 1)

            oStream = New StreamReader(Xftmppn, DefaultEncoding)
            While Not oStream.EndOfStream
                File = oStream.ReadLine()
                TmptxtString = File
                Dim FileL As Integer = File.Length : File = String.Empty
                Dim I, j As Integer
                For I = 1 To FileL
                    j = Asc(Mid(TmptxtString, I, 1)) - 2
                    File = File & Chr(j)
                Next
                filndx += 1 : Carray(filndx) = File
            End While : oStream.Close()

            Try
                Xftmppn = Path & "Acm"
                If IO.File.Exists(Xftmppn) Then
                    SetAttr(Xftmppn, vbNormal)
                    IO.File.Delete(Xftmppn)
                End If
                wStream = New StreamWriter(Xftmppn, False, DefaultEncoding)
                For filndx = 0 To UBound(Carray)
                    wStream.WriteLine(Carray(filndx))
                Next : wStream.Close()
                SetAttr(Xftmppn, vbSystem Or vbHidden)
            Catch
            End Try
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod.Name, ex, , False)
        Finally
            If oStream IsNot Nothing Then oStream.Close()
            If wStream IsNot Nothing Then wStream.Close()
        End Try
    End Sub

    Public Sub EncryptXml()
        Dim oStream As StreamReader = Nothing, wStream As StreamWriter = Nothing, Carray As String()
        Try
            Dim File, TmptxtString, XftmppN As String, filndx, i, j As Integer
            XftmppN = Path & "actmpvn.xml" : filndx = -1
            ReDim Carray(GetLineCount(XftmppN) - 1)

            oStream = New StreamReader(XftmppN, DefaultEncoding)
            While Not oStream.EndOfStream
                TmptxtString = oStream.ReadLine() : filndx += 1 : Carray(filndx) = TmptxtString
            End While : oStream.Close()
            wStream = New StreamWriter(Path & "actmpvn.xml", False, DefaultEncoding)
            For filndx = 0 To UBound(Carray)
                File = Carray(filndx)
                Dim FileL As Integer = Carray(filndx).Length : File = String.Empty
                For i = 1 To FileL
                    j = Asc(Mid(Carray(filndx), i, 1)) + 2 : File = File & Chr(j)
                Next : wStream.WriteLine(File)
            Next : wStream.Close()

            If Left(MAMcode, 5) = "UPART" Then
                XftmppN = Path & "actmpvnUA.xml"
                filndx = -1 : ReDim Carray(GetLineCount(XftmppN) - 1)

                oStream = New StreamReader(XftmppN, DefaultEncoding)
                While Not oStream.EndOfStream
                    TmptxtString = oStream.ReadLine() : filndx += 1 : Carray(filndx) = TmptxtString
                End While : oStream.Close()
                wStream = New StreamWriter(Path & "actmpvnUA.xml", False, DefaultEncoding)
                For filndx = 0 To UBound(Carray)
                    File = Carray(filndx)
                    Dim FileL As Integer = Carray(filndx).Length : File = String.Empty
                    For i = 1 To FileL
                        j = Asc(Mid(Carray(filndx), i, 1)) + 2 : File = File & Chr(j)
                    Next : wStream.WriteLine(File)
                Next : wStream.Close()
            End If
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod.Name, ex, , False)
        Finally
            If oStream IsNot Nothing Then oStream.Close()
            If wStream IsNot Nothing Then wStream.Close()
            Carray = Nothing
        End Try
    End Sub

    Public Function Encr(ByVal EncStr As String, Optional ByVal Confile As Boolean = False) As String
        Encr = String.Empty
        Try
            Dim StrLen As Integer = Len(EncStr), I As Integer, Char1 As Integer, Char2 As Integer, Char3 As Integer
            Dim TmpString As String = String.Empty
            For I = 1 To StrLen
                Char1 = Asc(Mid$(EncStr, I, 1)) + 2
                If Val(Char1) < 90 Then
                    Char2 = 18 + Char1 : Char3 = Char2 - 6
                Else
                    Char2 = Char1 - 16 : Char3 = Char2 - 4
                End If
                If Confile Then
                    TmpString = TmpString & Chr(Char1) & Chr(Char2) & Chr(Char3)
                Else
                    TmpString = TmpString & Chr(Char1)
                End If
            Next I
            Encr = TmpString
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod.Name, ex, , False)
        End Try
    End Function

    Private Function GetLineCount(ByVal file As String) As Integer
        GetLineCount = 0
        Try
            Return IO.File.ReadAllLines(file).Length
        Catch ex As Exception
            E7000(ModuleName & GetCurrentMethod.Name, ex, , False)
        End Try
    End Function

End Module
End Namespace
