' Filters the shared part array TmpGrd by the text typed in txtModSearch and shows the result on
' the main form's parts grid. A row matches when column 1, or any of the 21 columns from 11 (16
' when RunLarge) through 20 past that, contains the text; include or exclude mode decides whether
' matching or non-matching rows are kept. AddtoGrid copies each kept row into a scratch XArrayDB,
' which then replaces TmpGrd before it is sorted and sent to MForm.tdbParts. MForm must be set,
' through _MainForm or on load, before searching or refreshing, because both reach into it.
Option Compare Text

Imports XArrayDBObject

Namespace Dalnoren
Public Class frmSearch

    Private Const ModuleName$ = "frmSearch.vb/"

    ''' <summary>
    ''' Main form whose parts grid and buttons this form drives; stays Nothing until _MainForm is
    ''' set or the form loads.
    ''' </summary>
    Private MForm As MainForm = Nothing

    Friend WriteOnly Property _MainForm() As MainForm     ' To set the mainform as 'frmSearch's parent form
        Set(ByVal value As MainForm)
            Try
                MForm = value
            Catch ex As Exception
                E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
            End Try
        End Set
    End Property


    Private Sub frmSearch_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            If MForm Is Nothing Then
                ' Fallback lookup so the form still works when the caller never set _MainForm.
                MForm = FindFormByName("MainForm")
            End If
            CentreMe(Me)
            Unipartise(Me)
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub frmSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Escape, F2 and F3 act as shortcuts for Quit, Search and Refresh by calling their
            ' click handlers directly.
            If e.KeyCode = Keys.Escape Then
                cmdQuit_Click(cmdQuit, New System.EventArgs)
            End If
            If e.KeyCode = Keys.F2 Then
                cmdModelsearch_Click(cmdModelsearch, New System.EventArgs)
            End If
            If e.KeyCode = Keys.F3 Then
                cmdRefresh_Click(cmdRefresh, New System.EventArgs)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtModSearch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtModSearch.Enter
        Try
            txtModSearch.BackColor = Tab_On
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtModSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtModSearch.KeyPress
        Try
            ' Character code 13 is Enter, so pressing Enter in the box runs the same search as the
            ' button.
            If Asc(e.KeyChar) = 13 Then
                e.KeyChar = ""
                cmdModelsearch_Click(cmdModelsearch, New System.EventArgs)
            End If
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub txtModSearch_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtModSearch.Leave
        Try
            txtModSearch.BackColor = Tab_Off
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdQuit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdQuit.Click
        ' Return to the softkey screen
        Try
            Me.Close()
            ' Dispose follows Close so the form is released at once, not left for later
            ' collection.
            Dispose()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdModelsearch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdModelsearch.Click
        Try
            Dim lr As Integer
            Dim tr As Integer
            Dim i As Integer
            Dim j As Integer
            Dim k As Integer
            Dim Found As Boolean
            If Trim(txtModSearch.Text) = "" Then
                Dim Msg1 As New MsgBoxStyle
                Dim retval1 As New Object
                Msg1 = MsgBoxStyle.Information
                retval1 = MsgBox("Please enter your search text.     ", Msg1, "Search")
                Exit Sub
            End If
            FiltArray = True
            Dim PartFound As Integer = 0, SearchAr As XArrayDB
            SearchAr = xArrayCOM.newXArrayDB
            SearchAr.Clear()
            ' One placeholder row (index 0) with columns 1 to 61. Each AppendRows in AddtoGrid
            ' adds a row and then fills the row before the new last one, so the data always sits
            ' in rows 0 to UpperBound-1 with one spare row at the end.
            SearchAr.ReDim(0, 0, 1, 61) ' Just so we can use the appendrow method below
            ' j is the first of the 21 scanned columns: 11 to 31 normally, 16 to 36 when RunLarge.
            j = 11
            If RunLarge Then j = 16
            For i = 0 To TmpGrd.UpperBound(1)
                Found = False
                ' Both sides are upper-cased, and Option Compare Text also makes InStr ignore
                ' case.
                If InStr(UCase(TmpGrd(i, 1)), UCase(txtModSearch.Text)) > 0 Then Found = True
                If Not Found Then
                    For k = j To j + 20
                        If InStr(UCase(TmpGrd(i, k)), UCase(txtModSearch.Text)) > 0 Then
                            Found = True
                            Exit For
                        End If
                    Next k
                End If
                ' A row is copied only when its match result agrees with the chosen option; if
                ' neither option is checked, nothing is kept.
                If Found And optInclude.Checked Then AddtoGrid(SearchAr, PartFound, tr, lr, i)
                If Not Found And optExclude.Checked Then AddtoGrid(SearchAr, PartFound, tr, lr, i)
            Next i
            ' UpperBound reaches 1 only after at least one append. For example, two kept rows give
            ' UpperBound 2, with data in rows 0 and 1.
            If SearchAr.UpperBound(1) >= 1 Then
                TmpGrd.Clear()
                ' The rebuilt array keeps 61 columns, but only columns 1 to 47 are copied back, so
                ' the later columns hold whatever the new array starts with.
                TmpGrd.ReDim(0, SearchAr.UpperBound(1) - 1, 1, 61)
                For i = 0 To SearchAr.UpperBound(1) - 1
                    For j = 1 To 47
                        TmpGrd(i, j) = SearchAr(i, j)
                    Next j
                Next i
                TmpGrd(0, 31) = "1" 'For the first line, plant flag is used to idetify if the array has some records e.g.(SearchAr.Upperbound =1). 
                '                           plant flag also use for GjcSaveDetails after Goldmine has been run (to save newly allocated items)
                '                           Therefore cannot be left as 0 here as the record will be ignored when being saved back to mainform.SearchAr (Quick Fix).
            Else
                ' With no kept rows, TmpGrd is left as it was, and it is still sorted and
                ' redisplayed below.
                If optExclude.Checked Then
                    MsgBox("All lines must contain " & txtModSearch.Text & "       ", MsgBoxStyle.Information, "Search Details")
                Else
                    MsgBox("No matches found          ", MsgBoxStyle.Information, "Search Details")
                End If
            End If

            ' The sort key column depends on the layout: 44 when RunLarge, otherwise 39.
            If RunLarge Then
                TmpGrd.QuickSort(TmpGrd.LowerBound(1), TmpGrd.UpperBound(1), 44, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
            Else
                TmpGrd.QuickSort(TmpGrd.LowerBound(1), TmpGrd.UpperBound(1), 39, SortOrder.XORDER_ASCEND, DataType.XTYPE_STRING)
            End If
            UpdateTdbGrid(MForm.tdbParts, TmpGrd) ' Rollback onto 1st grid

            ' When Show All is visible, its click handler refreshes the main grid; otherwise this
            ' code selects the first row, raises the post event and shows the PartFound count
            ' itself.
            If MForm.cmdShowAll.Visible Then
                MForm.cmdShowAll.Text = "Show All"
                MForm.cmdShowAll.PerformClick()
            Else
                If MForm.tdbParts.Rows.Count >= 0 Then SetRow(MForm.tdbParts, 0, False, False)
                MForm.tdbParts_PostEvent(1)
                MForm.lblTotRec.Text = "Total parts found = " & PartFound
            End If

        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRefresh.Click
        Try
            ' Refresh is handed to the main form's own button, so both buttons behave the same.
            MForm.cmdRefresh.PerformClick()
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' Rw and p are ByRef working variables, so the caller's tr and lr are overwritten. FiltArray,
    ''' which the search sets True, makes the copy read from TmpGrd instead of PrtGrd. Each call
    ''' adds one to PrtFd.
    ''' </summary>
    Private Sub AddtoGrid(ByRef TmpAr As XArrayDB, ByRef PrtFd As Integer, ByRef Rw As Integer, ByRef p As Integer, ByRef i As Integer)
        Try
            TmpAr.AppendRows(1)
            Rw = TmpAr.UpperBound(1) - 1
            If FiltArray Then
                For p = 1 To 47
                    TmpAr(Rw, p) = TmpGrd(i, p)
                Next p
            Else
                For p = 1 To 47
                    TmpAr(Rw, p) = PrtGrd(i, p)
                Next p
            End If
            PrtFd += 1
        Catch ex As Exception
            E7000(ModuleName & System.Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
    End Sub
End Class
End Namespace
