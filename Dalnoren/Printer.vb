' Queues lines of text and image file paths, then sends them to the printer as one document. The
' font properties and CurrentX/CurrentY set state that Print copies into each queued LineInfo
' entry. EndDoc builds a PrintDocument from the settings taken in the constructor or ShowPrinter,
' and its PrintPage handler draws the queue page by page, one row per entry. Leading spaces become
' an X offset measured with the current font. Errors in each member are passed to E7000 rather
' than thrown. Option Compare Text makes string comparisons here ignore case.
Option Compare Text
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.IO

Namespace Dalnoren
Public Class Printer
    '***********************************************************************************************
    'Declare all the variables
    '***********************************************************************************************

    Dim ModuleName As String = "Printer/"
    ''' <summary>
    ''' The font setters build a new Font instead of changing this one, so entries already queued
    ''' keep the font they were given.
    ''' </summary>
    Private printFont As Font = New Font("Courier New", 10)

    ''' <summary>
    ''' Nothing until the first Print call, and set back to Nothing by EndDoc.
    ''' </summary>
    Private WhatToPrint() As LineInfo = Nothing

    Private pDialog As PrintDialog = New PrintDialog
    Private pSettings As PrinterSettings = New PrinterSettings
    ''' <summary>
    ''' Offx and Offy are one-shot offsets from CurrentX/CurrentY, used and cleared by the next
    ''' Print call.
    ''' </summary>
    Private Offx As Single = 0
    Private Offy As Single = 0
    ''' <summary>
    ''' Index of the last queued entry; it starts at -1 so the first Print grows the array to one
    ''' element at index 0.
    ''' </summary>
    Private LinesCount As Integer = -1

#Region "Properties"

    ''' <summary>
    ''' One queued row: either text or an image path, the font captured when it was queued, and
    ''' offsets; for images the offsets are the draw position.
    ''' </summary>
    Private Structure LineInfo
        Dim LineToPrint As String
        Dim Font As Font
        Dim OffsetX As Single
        Dim OffsetY As Single
        Dim isImage As Boolean
    End Structure

    Public Property Font() As String
        Get
            Return printFont.FontFamily.Name
        End Get
        Set(ByVal Value As String)
            ' Only the family changes, keeping size and style; an empty name, or the same name in
            ' any case, leaves the font as it is.
            If Value <> String.Empty AndAlso Value.ToUpper <> printFont.FontFamily.Name.ToUpper Then
                printFont = New Font(Value, printFont.Size, printFont.Style)
            End If
        End Set
    End Property

    Public Property FontBold() As Boolean
        Get
            Return printFont.Bold
        End Get
        Set(ByVal Value As Boolean)
            If Value <> printFont.Bold Then
                ' Xor flips only the Bold bit and leaves the other style bits alone; the check
                ' above makes it flip only on a real change. The underline and italic setters work
                ' the same way.
                printFont = New Font(printFont.FontFamily, printFont.Size, printFont.Style Xor FontStyle.Bold)
            End If
        End Set
    End Property

    Public Property FontUnderline() As Boolean
        Get
            Return printFont.Underline
        End Get
        Set(ByVal Value As Boolean)
            If Value <> printFont.Underline Then
                printFont = New Font(printFont.FontFamily, printFont.Size, printFont.Style Xor FontStyle.Underline)
            End If
        End Set
    End Property

    Public Property FontItalic() As Boolean
        Get
            Return printFont.Italic
        End Get
        Set(ByVal Value As Boolean)
            If Value <> printFont.Italic Then
                printFont = New Font(printFont.FontFamily, printFont.Size, printFont.Style Xor FontStyle.Italic)
            End If
        End Set
    End Property


    Public Property FontSize() As Integer
        Get
            ' Size is a Single, and the implicit conversion rounds to even, so 10.5 reads as 10
            ' and 11.5 as 12.
            Return printFont.Size
        End Get
        Set(ByVal Value As Integer)
            If printFont.Size <> Value Then
                printFont = New Font(printFont.FontFamily, Value, printFont.Style)
            End If
        End Set
    End Property


    ''' <summary>
    ''' A value of 0 is the same as never setting it, because Print copies only non-zero offsets.
    ''' </summary>
    Public WriteOnly Property CurrentX() As Single
        Set(ByVal Value As Single)
            Offx = Value
        End Set
    End Property

    Public WriteOnly Property CurrentY() As Single
        Set(ByVal Value As Single)
            Offy = Value
        End Set
    End Property

    ''' <summary>
    ''' As the default property, printer("abc") returns the width of "abc" in the current font on
    ''' the selected printer.
    ''' </summary>
    Default Public ReadOnly Property TextWidth(ByVal strText As String) As Integer
        Get
            Return GetTextSize(strText).X
        End Get
    End Property

    Public ReadOnly Property TextHeight(ByVal strText As String) As Integer
        Get
            Return GetTextSize(strText).Y
        End Get
    End Property

    Public ReadOnly Property ScaleWidth() As Single
        Get
            ' PrintableArea is in hundredths of an inch and comes from the default page of the
            ' current settings.
            Return pSettings.DefaultPageSettings.PrintableArea.Size.Width
        End Get
    End Property

    Public ReadOnly Property ScaleHeight() As Single
        Get
            Return pSettings.DefaultPageSettings.PrintableArea.Size.Height
        End Get
    End Property
#End Region

#Region "Public Methods/Functions"

    Public Sub New()
        Try
            With pDialog
                .PrinterSettings.DefaultPageSettings.Margins.Left = 0
                .PrinterSettings.DefaultPageSettings.Margins.Top = 0
                .PrinterSettings.DefaultPageSettings.Margins.Bottom = 0
                ' pSettings points at the dialog's own PrinterSettings, so measuring and printing
                ' use them until ShowPrinter replaces it.
                pSettings = .PrinterSettings
            End With
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Public Function ShowPrinter() As DialogResult
        Try
            With pDialog

                ' The settings are taken whatever the user chose; if an exception occurs, the
                ' result stays DialogResult.None.
                ShowPrinter = .ShowDialog
                pSettings = .PrinterSettings
            End With
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Function

    Public Sub Print(Optional ByVal PrintLine As String = "", Optional ByVal isImage As Boolean = False, Optional ByVal X As Single = 0, Optional ByVal Y As Single = 0)
        Try
            'Define the structure of the current line
            LinesCount += 1
            ' The array grows by one on every call, and ReDim Preserve copies the existing entries
            ' each time.
            ReDim Preserve WhatToPrint(LinesCount)
            With WhatToPrint(LinesCount)
                .Font = printFont
                ' A pending offset is copied once and then cleared, so it never carries into later
                ' lines.
                If Offx <> 0 Then
                    .OffsetX = Offx   'Set the offset
                    Offx = 0          'Reset the offset
                End If
                If Offy <> 0 Then
                    .OffsetY = Offy   'Set the offset
                    Offy = 0          'Reset the offset
                End If


                'DRAW IMAGE
                If isImage Then
                    ' An image entry holds the trimmed file path; X and Y overwrite any
                    ' CurrentX/CurrentY offset.
                    .isImage = True
                    .OffsetX = X
                    .OffsetY = Y
                    .LineToPrint = PrintLine.Trim
                Else
                    Dim Spaces As Integer
                    ' GetLeadingSpaces strips the spaces from PrintLine in place through ByRef, so
                    ' the stored text starts at its first non-space character.
                    Spaces = GetLeadingSpaces(PrintLine)
                    .isImage = False
                    .LineToPrint = PrintLine
                    If Spaces > 0 Then
                        ' Leading spaces become an X offset equal to the width of as many "a"
                        ' characters in the current font, added to any CurrentX. For example, "
                        ' Total" is stored as "Total", with the width of "aaa" added.
                        .OffsetX += GetTextSize(StrDup(Spaces, "a")).X
                    End If
                End If
            End With
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    Public Sub EndDoc()
        Try
            ' The left, top and bottom margins are zeroed and the right margin is kept. Print runs
            ' the page loop before returning, so the queue is dropped only after the job has been
            ' spooled; if printing throws, the queue is kept.
            Dim PrintDoc As New Printing.PrintDocument
            PrintDoc.PrinterSettings = pSettings
            PrintDoc.DefaultPageSettings.Margins = New Margins(0, PrintDoc.DefaultPageSettings.Margins.Right, 0, 0)
            AddHandler PrintDoc.PrintPage, AddressOf pd_PrintPage
            PrintDoc.Print()
            WhatToPrint = Nothing
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

#End Region

#Region "Private Functions"

    Private Sub pd_PrintPage(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Try
            Dim LineToPrint As String = Nothing
            Dim YPos As Single = 0
            Dim LeftMargin As Single = 0
            Dim TopMargin As Single = 0

            LeftMargin = ev.MarginBounds.Left
            TopMargin = ev.MarginBounds.Top

            ' Static keeps the index across PrintPage calls, so each page resumes where the last
            ' one stopped; nothing here resets it between documents.
            Static Line As Integer = 0
            ' Each row takes the height of its own entry's Font, and rows are drawn while their top
            ' lies inside the margins.
            YPos = TopMargin
            ' Rows go down from the top margin by each row's font height. For example, in a margin
            ' box 1000 units tall with rows 16 units high, 63 rows fit: row 63 would start at
            ' 1008.
            While YPos < TopMargin + ev.MarginBounds.Height
                ' Running past the last entry ends the job at once; with an empty queue (Nothing),
                ' UBound throws and the Catch reports it.
                If Line > UBound(WhatToPrint) Then
                    LineToPrint = Nothing
                    GoTo ExitHere
                End If
                With WhatToPrint(Line)
                    LineToPrint = .LineToPrint
                    ' Text Y comes from the rows above it on this page. OffsetY is used only for
                    ' images, which still take up a row.
                    If Not .isImage Then
                        ' X is the entry's OffsetX alone.
                        ev.Graphics.DrawString(LineToPrint, .Font, Brushes.Black, .OffsetX, YPos, New StringFormat)
                    Else
                        'Draw Image
                        If File.Exists(LineToPrint) Then
                            ' The image is loaded, drawn at its own offsets and disposed on every
                            ' page, so the file is not held open. A missing file draws nothing but
                            ' still uses a row.
                            Dim img As Image = Image.FromFile(LineToPrint)
                            ev.Graphics.DrawImage(img, New Point(.OffsetX, .OffsetY))
                            img.Dispose()
                            img = Nothing
                        End If
                    End If
                    YPos += .Font.GetHeight(ev.Graphics)
                End With
                Line += 1
            End While

            ' Another page is requested only while queued entries remain.
            If LineToPrint IsNot Nothing AndAlso Line <= UBound(WhatToPrint) Then
                ' Reached when the page filled up with entries still left; Line already points at
                ' the first entry for the next page.
                ev.HasMorePages = True
            Else
' The GoTo jumps here when the queue runs out partway down a page, which ends the job.
ExitHere:
                ev.HasMorePages = False
            End If
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Sub

    ''' <summary>
    ''' MeasureString's Single width and height are rounded to whole units by the Point conversion;
    ''' on failure an empty Point (0, 0) is returned.
    ''' </summary>
    Private Function GetTextSize(ByVal myText As String) As Point
        Try
            Using grfMeasure As Graphics = pSettings.CreateMeasurementGraphics
                GetTextSize = New Point(grfMeasure.MeasureString(myText, printFont).Width, grfMeasure.MeasureString(myText, printFont).Height)
            End Using
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Function

    ''' <summary>
    ''' Counts only the space character, so a tab stops the count, and the caller's string is
    ''' changed through ByRef. A string that is empty or only whitespace becomes empty and its whole
    ''' length is returned, so "   " gives 3. A string with no leading spaces returns 0.
    ''' </summary>
    Private Function GetLeadingSpaces(ByRef myText As String) As Integer
        Try
            GetLeadingSpaces = 0
            Dim SpacesCount As Integer = 0

            If myText.Trim <> String.Empty Then
                'Find out how many leading spaces we have
                For i As Integer = 1 To myText.Length
                    ' Mid is 1-based; the loop stops at the first non-space, so SpacesCount is the
                    ' length of the opening run of spaces.
                    If Mid(myText, i, 1) <> " " Then Exit For
                    SpacesCount += 1
                Next

                If SpacesCount > 0 Then
                    'Strip out leading spaces
                    myText = Mid(myText, SpacesCount + 1)
                    GetLeadingSpaces = SpacesCount
                End If
            Else
                SpacesCount = myText.Length
                myText = String.Empty
                Return SpacesCount
            End If
        Catch ex As Exception
            E7000(ModuleName + System.Reflection.MethodBase.GetCurrentMethod().Name, ex, "", False)
        End Try
    End Function

#End Region

End Class
End Namespace
