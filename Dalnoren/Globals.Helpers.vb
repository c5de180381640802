Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Data

Namespace Dalnoren
Partial Public Module Globals

#Region " Screen helpers"
    ''' <summary>
    ''' Twips (the VB6 unit of the older layouts, 15 to a pixel at 96 dpi) as pixels.
    ''' </summary>
    Public Function TwipIt(ByVal Twips As Single) As Integer
        Return CInt(Twips / 15)
    End Function

    ''' <summary>
    ''' Centres a form on the screen's working area.
    ''' </summary>
    Public Sub CentreMe(ByVal frm As Form)
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        frm.Left = area.Left + Math.Max(0, (area.Width - frm.Width) \ 2)
        frm.Top = area.Top + Math.Max(0, (area.Height - frm.Height) \ 2)
    End Sub

    Public Sub SetFontBold(ByVal ctl As Control, ByVal Bold As Boolean)
        ctl.Font = New Font(ctl.Font, If(Bold, ctl.Font.Style Or FontStyle.Bold, ctl.Font.Style And Not FontStyle.Bold))
    End Sub

    Public Sub SetFontSize(ByVal ctl As Control, ByVal Size As Single)
        ctl.Font = New Font(ctl.Font.FontFamily, Size, ctl.Font.Style)
    End Sub

    ''' <summary>
    ''' Text with each word capitalised: "FORD FOCUS" gives "Ford Focus".
    ''' </summary>
    Public Function Capitalise(ByVal Words As String) As String
        Return Capitalise(Words.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
    End Function

    ''' <summary>
    ''' True while a form of this Name is open.
    ''' </summary>
    Public Function FormActive(ByVal FormName As String) As Boolean
        Return FindFormByName(FormName) IsNot Nothing
    End Function

    ''' <summary>
    ''' UPART accounts see their own name where the titles say Autocat.
    ''' </summary>
    Public Sub Unipartise(ByVal frm As Form)
        If Strings.Left(SYBEMEXCode, 5) = "UPART" Then frm.Text = Replace(frm.Text, "Autocat", "UPART")
    End Sub
#End Region

#Region " Windows by handle (managed: the windows of this program)"
    ''' <summary>
    ''' The handle of the window with this title: one of the program's forms, or another
    ''' program's main window; 0 when there is none.
    ''' </summary>
    Public Function FindWindow(ByVal ClassName As String, ByVal WindowName As String) As Integer
        For Each frm As Form In Application.OpenForms
            If frm.Text = WindowName Then Return frm.Handle.ToInt32
        Next
        For Each p As Process In Process.GetProcesses
            Try
                If p.MainWindowTitle = WindowName AndAlso p.MainWindowHandle <> IntPtr.Zero Then Return p.MainWindowHandle.ToInt32
            Catch
            End Try
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Brings the program's window with this handle to the front.
    ''' </summary>
    Public Sub ForceForegroundWindow(ByVal hWnd As Integer)
        Dim ctl As Control = Control.FromHandle(New IntPtr(hWnd))
        If ctl Is Nothing Then Exit Sub
        Dim frm As Form = ctl.FindForm
        If frm Is Nothing Then Exit Sub
        If frm.WindowState = FormWindowState.Minimized Then frm.WindowState = FormWindowState.Normal
        frm.BringToFront()
        frm.Activate()
    End Sub

    ''' <summary>
    ''' The child windows of a window of this program (none for another program's window, which
    ''' cannot be read here).
    ''' </summary>
    Public Function GetChildWindows(ByVal hWnd As IntPtr) As IntPtr()
        Dim found As New List(Of IntPtr)
        Dim ctl As Control = Control.FromHandle(hWnd)
        If ctl IsNot Nothing Then AddChildWindows(ctl, found)
        Return found.ToArray
    End Function

    Private Sub AddChildWindows(ByVal ctl As Control, ByVal found As List(Of IntPtr))
        For Each child As Control In ctl.Controls
            found.Add(child.Handle)
            AddChildWindows(child, found)
        Next
    End Sub

    Public Function GetWindowTextLength(ByVal hWnd As IntPtr) As Integer
        Dim ctl As Control = Control.FromHandle(hWnd)
        Return If(ctl Is Nothing, 0, ctl.Text.Length)
    End Function

    Public Function GetWindowText(ByVal hWnd As IntPtr, ByVal lpString As StringBuilder, ByVal nMaxCount As Integer) As Integer
        Dim ctl As Control = Control.FromHandle(hWnd)
        Dim text As String = If(ctl Is Nothing, String.Empty, ctl.Text)
        If text.Length > nMaxCount - 1 Then text = text.Substring(0, Math.Max(nMaxCount - 1, 0))
        lpString.Length = 0
        lpString.Append(text)
        Return text.Length
    End Function
#End Region

#Region " Logs and the sales-system link"
    ''' <summary>
    ''' The ECP (ADP) link's log, ECPlog.txt in Path, one timed line an entry.
    ''' </summary>
    Public Sub WriteECPlog(ByVal str As String)
        WriteLinkLog("ECPlog.txt", str)
    End Sub

    ''' <summary>
    ''' The FPS link's log, FPSlog.txt in Path.
    ''' </summary>
    Public Sub WriteFPSlog(ByVal str As String)
        WriteLinkLog("FPSlog.txt", str)
    End Sub

    Private Sub WriteLinkLog(ByVal FileName As String, ByVal str As String)
        Dim sw As StreamWriter = Nothing
        Try
            sw = OpenWriter(Path & FileName, True)
            sw.WriteLine(Format(Now(), "dd/MM/yyyy HH:mm:ss") & "," & Timer() & ",   - " & str)
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        Finally
            CloseWriter(sw, False)
        End Try
    End Sub

    ''' <summary>
    ''' The customer accounts of the sale in the point-of-sale system, as the link reports them.
    ''' </summary>
    Public Sub PopAPCust()
        If ACLink Is Nothing Then Exit Sub
        Cust1 = ACLink.Cust1
        Cust2 = ACLink.Cust2
    End Sub
#End Region

#Region " Local catalogue database (offline mode)"
    ''' <summary>
    ''' The local SQL Server catalogue that OpenDBLocal names (AcdataCon's data source, catalogue,
    ''' user and password).
    ''' </summary>
    Private Function LocalConnection() As SqlClient.SqlConnection
        If AcdataCon Is Nothing Then OpenDBLocal()
        Dim b As New SqlClient.SqlConnectionStringBuilder
        b.DataSource = CStr(AcdataCon.Properties("Data Source").Value)
        b.InitialCatalog = CStr(AcdataCon.Properties("Initial Catalog").Value)
        b.UserID = CStr(AcdataCon.Properties("User ID").Value)
        b.Password = CStr(AcdataCon.Properties("Password").Value)
        Return New SqlClient.SqlConnection(b.ConnectionString)
    End Function

    ''' <summary>
    ''' The rows that a query of the local catalogue returns (table 0).
    ''' </summary>
    Public Function SelectSQLDataRows(ByVal Sql As String) As DataSet
        Dim table As New DataSet
        Try
            Using con As SqlClient.SqlConnection = LocalConnection(), da As New SqlClient.SqlDataAdapter(Sql, con)
                da.Fill(table)
            End Using
        Catch ex As Exception
            E7000(ModuleName & Reflection.MethodBase.GetCurrentMethod.Name, ex, "", False)
        End Try
        If table.Tables.Count = 0 Then table.Tables.Add()
        Return table
    End Function

    ''' <summary>
    ''' A query of the local catalogue as text: each field ends with "~" and each row with "#";
    ''' empty when it returns nothing or fails.
    ''' </summary>
    Public Function GetLocalData(ByVal Sql As String) As String
        Dim sb As New StringBuilder
        For Each row As DataRow In SelectSQLDataRows(Sql).Tables(0).Rows
            For Each value As Object In row.ItemArray
                sb.Append(Convert.ToString(value)).Append("~"c)
            Next
            sb.Append("#"c)
        Next
        Return sb.ToString
    End Function
#End Region

    ''' <summary>
    ''' False when a search text holds characters that a data filter cannot take (quotes,
    ''' brackets, wildcards).
    ''' </summary>
    Public Function CheckForInvalidCharacters(ByVal SearchText As String) As Boolean
        Return SearchText.IndexOfAny("'[]*%#".ToCharArray) < 0
    End Function

#Region " Shortcut buttons (settings 296 and 297)"
    Public SubProduct As String
    Public CustomerShortcutsList As New List(Of CustomerShortcuts)
    Public DefaultShortcutsList As New List(Of DefaultShortcuts)

    Public Class CustomerShortcuts
        Public Property ShortcutName As String
        Public Property ShortcutIcon As String
        Public Property ProductCodes As String
        Public Property SybemexCode As String
        Public Property Order As Integer
        Public Property IsCustom As Boolean
    End Class

    Public Class DefaultShortcuts
        Public Property ShortcutName As String
        Public Property ShortcutIcon As String
        Public Property IsDefault As Boolean
        Public Property ProductCodes As String
    End Class
#End Region

End Module
End Namespace
