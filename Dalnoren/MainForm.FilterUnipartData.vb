Option Compare Text
Option Strict Off
Option Explicit On

Imports C1.Win.C1Ribbon
Imports System.IO
Imports System.Xml
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Tile
Imports C1.Win.C1Chart
Imports System.Security.Permissions
Imports C1.Win.C1SuperTooltip

Namespace Dalnoren
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '********************************************************************************************
    'Procedure:     SearchSuppInfo
    '
    'Purpose:       searches supp info over the 18 columns from Coln - 28 up to Coln - 10
    '
    '********************************************************************************************
    Private Sub SearchSuppInfo(ByVal Stxt As String, ByVal Wmatch As String,
                               ByVal Coln As Integer, ByRef Bmatch As Boolean)
        Const ThisProcedure As String = "SearchSuppInfo"

        Dim I As Integer

        Try

            For I = Coln - 28 To Coln - 10
                If Trim(PrtGrd(Prw, I)) <> String.Empty Then

                    If Trim(Stxt) <> String.Empty Then
                        If InStr(UCase(PrtGrd(Prw, I)), Stxt, CompareMethod.Text) > 0 Then
                            If Wmatch = "BODY" Then
                                Bmatch = True
                                Exit For
                            End If
                        End If
                    End If

                End If
            Next

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub CheckEurope()
        Const ThisProcedure As String = "CheckEurope"

        Try
            RunEurope = InStr(Format("1", "0.0", False), ",", CompareMethod.Text) > 0

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub ClearCart()
        Const ThisProcedure As String = "ClearCart"

        Dim J As Integer

        Try

            CartParts.Clear()
            CartParts.ReDim(0, -1, 0, 4)
            tdbCart.Rows.Count = tdbCart.Rows.Fixed
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub FilterUnipartData(ByVal Index As Integer)
        Const ThisProcedure As String = "FilterUnipartData"

        Dim I As Integer
        Dim J As Integer
        Dim Ix As Integer
        Dim F1 As String = String.Empty
        Dim F2 As String = String.Empty
        Dim F3 As String = String.Empty
        Dim F4 As String = String.Empty
        Dim F5 As String = String.Empty
        Dim F6 As String = String.Empty
        Dim F7 As String = String.Empty
        Dim F8 As String = String.Empty
        Dim F9 As String = String.Empty
        Dim F10 As String = String.Empty
        Dim F11 As String = String.Empty
        Dim UPD As Boolean
        Dim CPD As Boolean


        Try

            UPD = True
            If Trim(cmbFilter0.Text) <> String.Empty Then
                F1 = Trim(cmbFilter0.Text)
            End If
            If Trim(cmbFilter1.Text) <> String.Empty Then
                F2 = Trim(cmbFilter1.Text)
            End If
            If Trim(cmbFilter2.Text) <> String.Empty Then
                F3 = Trim(cmbFilter2.Text)
            End If
            If Trim(cmbFilter3.Text) <> String.Empty Then
                F4 = Trim(cmbFilter3.Text)
            End If
            If Trim(cmbFilter4.Text) <> String.Empty Then
                F5 = Trim(cmbFilter4.Text)
            End If
            If Trim(cmbFilter5.Text) <> String.Empty Then
                F6 = Trim(cmbFilter5.Text)
            End If
            If Trim(cmbFilter6.Text) <> String.Empty Then
                F7 = Trim(cmbFilter6.Text)
            End If
            If Trim(cmbFilter7.Text) <> String.Empty Then
                F8 = Trim(cmbFilter7.Text)
            End If
            If Trim(cmbFilter8.Text) <> String.Empty Then
                F9 = Trim(cmbFilter8.Text)
            End If
            If Trim(cmbFilter9.Text) <> String.Empty Then
                F10 = Trim(cmbFilter9.Text)
            End If
            If Trim(cmbFilter10.Text) <> String.Empty Then
                F11 = Trim(cmbFilter10.Text)
            End If


            For I = 0 To cmbFilter.Count - 1
                If cmbFilter(I).SelectedIndex >= 1 Then
                    UPD = False
                    Exit For
                End If
            Next

            ResGrd.Clear()
            Ix = -1

            For I = 0 To PrtGrd.UpperBound(1)
                CPD = False
                If UPD Then
                    CPD = True
                Else
                    If Trim(F1) <> String.Empty Then
                        If Trim(F1) = PrtGrd(I, 1) Or Trim(F1) = "(All)" Then
                            CPD = True
                        Else
                            CPD = False
                            GoTo L130
                        End If
                    End If

                    If Trim(F2) <> String.Empty Then
                        If Trim(F2) = PrtGrd(I, 3) Or Trim(F2) = "(All)" Then
                            CPD = True
                        Else
                            CPD = False
                            GoTo L130
                        End If
                    End If

                    If Trim(F3) <> String.Empty Then
                        If Trim(F3) = PrtGrd(I, 4) Or Trim(F3) = "(All)" Then
                            CPD = True
                        Else
                            CPD = False
                            GoTo L130
                        End If
                    End If

                    If Trim(F4) <> String.Empty Then
                        If Trim(F4) = PrtGrd(I, 7) Or Trim(F4) = "(All)" Then
                            CPD = True
                        Else
                            CPD = False
                            GoTo L130
                        End If
                    End If

                    If Trim(F5) <> String.Empty Then
                        If Trim(F5) = PrtGrd(I, 8) Or Trim(F5) = "(All)" Then
                            CPD = True
                        Else
                            CPD = False
                            GoTo L130
                        End If
                    End If

                    If Trim(F6) <> String.Empty Then
                        If Trim(F6) = PrtGrd(I, 9) Or Trim(F6) = "(All)" Then
                            CPD = True
                        Else
                            CPD = False
                            GoTo L130
                        End If
                    End If

                    If Trim(F7) <> String.Empty Then
                        If Trim(F7) = PrtGrd(I, 10) Or Trim(F7) = "(All)" Then
                            CPD = True
                        Else
                            CPD = False
                            GoTo L130
                        End If
                    End If

                    If Trim(F8) <> String.Empty Then
                        If Trim(F8) = PrtGrd(I, 11) Or Trim(F8) = "(All)" Then
                            CPD = True
                        Else
                            CPD = False
                            GoTo L130
                        End If
                    End If

                    If Trim(F9) <> String.Empty Then
                        If Trim(F9) = PrtGrd(I, 12) Or Trim(F9) = "(All)" Then
                            CPD = True
                        Else
                            CPD = False
                            GoTo L130
                        End If
                    End If

                    If Trim(F10) <> String.Empty Then
                        If Trim(F10) = PrtGrd(I, 13) Or Trim(F10) = "(All)" Then
                            CPD = True
                        Else
                            CPD = False
                            GoTo L130
                        End If
                    End If

                    If Trim(F11) <> String.Empty Then
                        If Trim(F11) = PrtGrd(I, 14) Or Trim(F11) = "(All)" Then
                            CPD = True
                        Else
                            CPD = False
                            GoTo L130
                        End If
                    End If
                End If

L130:

                If CPD Then
                    Ix = Ix + 1
                    ResGrd.ReDim(0, Ix, 1, PrtGrd.UpperBound(2))
                    For J = 1 To PrtGrd.UpperBound(2)
                        ResGrd(Ix, J) = PrtGrd(I, J)
                    Next
                End If
            Next I

            For I = 0 To cmbFilter.Count - 1
                If cmbFilter(I).SelectedIndex < 1 Then
                    cmbFilter(I).Items.Clear()
                    cmbFilter(I).Items.Add("(All)")
                End If
            Next

            For I = 0 To ResGrd.UpperBound(1)

                Prw = I
                If InList(cmbFilter0, ResGrd(Prw, 1), False) = False And Trim(ResGrd(Prw, 1)) <> String.Empty Then cmbFilter0.Items.Add(ResGrd(Prw, 1))
                If InList(cmbFilter1, ResGrd(Prw, 3), False) = False And Trim(ResGrd(Prw, 3)) <> String.Empty Then cmbFilter1.Items.Add(ResGrd(Prw, 3))
                If InList(cmbFilter2, ResGrd(Prw, 4), False) = False And Trim(ResGrd(Prw, 4)) <> String.Empty Then cmbFilter2.Items.Add(ResGrd(Prw, 4))
                If InList(cmbFilter3, ResGrd(Prw, 7), False) = False And Trim(ResGrd(Prw, 7)) <> String.Empty Then cmbFilter3.Items.Add(ResGrd(Prw, 7))
                If InList(cmbFilter4, ResGrd(Prw, 8), False) = False And Trim(ResGrd(Prw, 8)) <> String.Empty Then cmbFilter4.Items.Add(ResGrd(Prw, 8))
                If InList(cmbFilter5, ResGrd(Prw, 9), False) = False And Trim(ResGrd(Prw, 9)) <> String.Empty Then cmbFilter5.Items.Add(ResGrd(Prw, 9))
                If InList(cmbFilter6, ResGrd(Prw, 10), False) = False And Trim(ResGrd(Prw, 10)) <> String.Empty Then cmbFilter6.Items.Add(ResGrd(Prw, 10))
                If InList(cmbFilter7, ResGrd(Prw, 11), False) = False And Trim(ResGrd(Prw, 11)) <> String.Empty Then cmbFilter7.Items.Add(ResGrd(Prw, 11))
                If InList(cmbFilter8, ResGrd(Prw, 12), False) = False And Trim(ResGrd(Prw, 12)) <> String.Empty Then cmbFilter8.Items.Add(ResGrd(Prw, 12))
                If InList(cmbFilter9, ResGrd(Prw, 13), False) = False And Trim(ResGrd(Prw, 13)) <> String.Empty Then cmbFilter9.Items.Add(ResGrd(Prw, 13))
                If InList(cmbFilter10, ResGrd(Prw, 14), False) = False And Trim(ResGrd(Prw, 14)) <> String.Empty Then cmbFilter10.Items.Add(ResGrd(Prw, 14))
            Next
            UpdateTdbGrid(tdbParts, ResGrd)
            SetRow(tdbParts, 0, True, True)

            If UPD Then
                UseRes = False
                FiltArray = False
            Else
                UseRes = True
                FiltArray = True
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Private Sub GetAPRDdl()
        Const ThisProcedure As String = "GetAPRDdl"

        Dim I As Integer
        Dim OpdStream As IO.StreamWriter
        Dim OpeStream As IO.StreamWriter
        Dim XMle As XmlNodeList
        Dim ErrDes As String = String.Empty

        Try

            XmlUrl = MainUrl & "GetCustDatQ?UserName=" & UserName & "&Password=" & Encr(Password, False) & "&MAMc=" & SYBEMEXCode & "&V=42"
            VObjXml = New XmlDocument
            If GetRemoteXML(XmlUrl, VObjXml, ErrDes, 0) Then

                If VObjXml.ChildNodes(1).ChildNodes.Count > 0 Then
                    XMle = VObjXml.GetElementsByTagName("AC")
                    AllPrg.Clear()
                    AllPrg.ReDim(0, XMle.Count - 1, 0, 4)
                    For I = 0 To XMle.Count - 1
                        AllPrg(I, 0) = field(XMle.Item(I).InnerText, "^", 1)
                        AllPrg(I, 1) = field(XMle.Item(I).InnerText, "^", 2)
                        AllPrg(I, 2) = field(XMle.Item(I).InnerText, "^", 3)
                        AllPrg(I, 3) = field(XMle.Item(I).InnerText, "^", 4)
                    Next
                End If
            Else
                VRMErr = "Parse error = " & ErrDes

            End If

            XMle = Nothing
            VObjXml = Nothing

            OpdStream = OpenWriter(Path & "Aprd.dl", False)
            For I = 0 To AllPrg.UpperBound(1)
                OpdStream.WriteLine(Encr(AllPrg(I, 0) & "^" & AllPrg(I, 1) & "^" & AllPrg(I, 2) & "^" & AllPrg(I, 3), False))
            Next
            CloseWriter(OpdStream, True)


        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

End Class
End Namespace
