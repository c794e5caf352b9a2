' Imports a machine's attendance logs into a spreadsheet grid for a chosen date range and supplies
' shared helpers for parsing dates and converting between minutes and an hours.minutes decimal.
' The machine-logs button checks the connection text and both date boxes, stores the connection
' string with SetKeyValue, queries the log table with the dates as parameters, and binds the
' result to the grid. The date boxes use GetCustomDate for typed input, and the grid offers search
' through SearchInSpreadSheet. The button hover handlers only restyle buttons when the colour
' theme is on.
Imports VB = Microsoft.VisualBasic 'Used to reduced the length of Microsoft.VisualBasic
Imports System
Imports System.data
Imports System.text
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports BrivoTra.modGenerateDueDates
Imports BrivoTra.Errors
Imports BrivoTra.TPFormMain
Partial Public Class frmImportAttendance
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form-level adapters, datasets and table for employee, attendance and shift data, kept for
    ''' the lifetime of this form instance.
    ''' </summary>
    Dim adEmployeeInfo As New SqlDataAdapter
    Dim dsEmployeeInfo As New DataSet
    Dim dtEmployeeInfo As New System.Data.DataTable
    Dim adEmpDailyAttendance As New SqlDataAdapter
    Dim adDailyAttendance As New SqlDataAdapter
    Dim adShiftMaster As New SqlDataAdapter
    Dim dsEmpDailyAttendance As New DataSet
    Dim dsDailyAttendance As New DataSet
    Dim dsShiftMaster As New DataSet

    ''' <summary>
    ''' Attaching the form to the main form makes it open as an MDI child window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = My.Forms.frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Parses dateString against a list of exact layouts picked by strDateFormat, writing the value
    ''' to result and returning True; on any parse failure it logs the error and returns False,
    ''' leaving result unchanged.
    ''' </summary>
    Public Shared Function ConvertoDate(ByVal dateString As String, ByRef result As DateTime, Optional ByVal strDateFormat As String = "dd/MM/yyyy") As Boolean
        On Error GoTo PROC_ERR
        Dim strDateFormats() As String
        ' Both the slash and dash spellings of a preference select the same list, and any unlisted
        ' preference falls to the mixed list holding day-first, month-first and year-first
        ' layouts.
        Select Case strDateFormat
            Case "dd/MM/yyyy", "dd-MM-yyyy"
                strDateFormats = New String() {"dd/MM/yyyy", "dd/MM/yyyy HH:mm:ss", "dd/MM/yyyy hh:mm:ss", "ddMMMyyyy", "dMMMyyyy", "HH:mm:ss", "hh:mm:ss tt", "hh:mm", "HH:mm", "dd/MM/yyyy", "d/MM/yyyy", "dd/MM/yy", "d/MM/yy", "dd/MM/yyyy hh:mm:ss tt", "dd/MM/yyyy HH:mm", "dd/MM/yyyy h:mm:ss tt", "dd/MM/yyyy H:mm", "d/MM/yy H:mm", "dd/MM/yy h:mm", "MM/dd/yyyy hh:mm", "MM/dd/yyyy hh:mm", "HH:mm", "hh:mm tt", "H:mm", "h:mm tt", "dd/MM/yyyy", "d/MM/yyyy", "dd/MM/yy", "d/MM/yy", "dd/MM/yyyy hh:mm:ss tt", "dd/MM/yyyy HH:mm", "dd/MM/yyyy H:mm", "d/MM/yyyy hh:mm:ss tt", "d/MM/yyyy HH:mm", "d/MM/yyyy H:mm", "h:mm:ss tt", "{0:d/M/yyyy HH:mm:ss}", "{0:d/M/yyyy hh:mm:ss}", "dd MM yyyy", "ddMMMyyyy", "dMMMyyyy", "dd MM yyyy", "d MM yyyy", "dd MM yy", "d MM yy", "dd MM yyyy hh:mm:ss tt", "dd MM yyyy HH:mm", "dd MM yyyy h:mm:ss tt", "dd MM yyyy H:mm", "d MM yy H:mm", "dd MM yy h:mm", "MM dd yyyy hh:mm", "MM dd yyyy hh:mm", "dd MM yyyy", "d MM yyyy", "dd MM yy", "d MM yy", "dd MM yyyy hh:mm:ss tt", "dd MM yyyy HH:mm", "dd MM yyyy H:mm", "d MM yyyy hh:mm:ss tt", "d MM yyyy HH:mm", "d MM yyyy H:mm", "{0:d M yyyy HH:mm:ss}", "{0:d M yyyy hh:mm:ss}"}
            Case "MM/dd/yyyy", "MM-dd-yyyy"
                strDateFormats = New String() {"M/d/yyyy", "M/d/yyyy HH:mm", "M/d/yyyy H:mm", "M/d/yyyy h:mm", "M/d/yyyy HH:mm:ss", "M/d/yyyy hh:mm:ss", "M/d/yyyy hh:mm:ss tt", "HH:mm", "H:mm", "M/d/yyyy", "M/d/yyyy HH:mm", "MM/dd/yyyy HH:mm:ss", "MM/dd/yyyy H:mm", "MM/dd/yyyy h:mm", "MM/dd/yyyy hh:mm:ss", "MM/dd/yyyy hh:mm:ss tt", "M d yyyy", "M d yyyy HH:mm", "M d yyyy H:mm", "M d yyyy h:mm", "M d yyyy HH:mm:ss", "M d yyyy hh:mm:ss", "M d yyyy hh:mm:ss tt", "M d yyyy", "M d yyyy HH:mm", "MM dd yyyy HH:mm:ss", "MM dd yyyy H:mm", "MM dd yyyy h:mm", "MM dd yyyy hh:mm:ss", "MM dd yyyy hh:mm:ss tt", "M/d/yyyy HH:mm", "M/d/yyyy hh:mm", "M/d/yyyy HH:mm", "M/d/yyyy hh:mm", "M/d/yyyy H:mm", "M/d/yyyy h:mm", "M/d/yyyy HH:mm", "M/d/yyyy h:mm", "M/d/yyyy HH:m", "M/d/yyyy hh:m", "M/d/yyyy HH:mm", "M/d/yyyy hh:m", "M/d/yyyy H:m", "M/d/yyyy h:m", "M/d/yyyy H:m", "M/d/yyyy h:m"}
            Case "yyyy/MM/dd", "yyyy-MM-dd"
                strDateFormats = New String() {"yyyy/MM/dd", "yyyyMMdd", "yyyy-MM-dd", "yy/MM/dd", "yy-MM-dd", "yyyy/MM/dd hh:mm:ss tt", "yyyy-MM-dd hh:mm:ss tt", "yyyy/MM/dd HH:mm:ss", "yyyy/MM/dd HH:mm:ss", "yyyy-MM-dd HH:mm:ss", "HH:mm:ss", "hh:mm:ss tt", "hh:mm", "HH:mm", "yyyy-MM-dd hh:mm", "yyyy-MM-dd HH:mm:ss", "HH:mm:ss", "hh:mm:ss tt", "hh:mm", "HH:mm", "yyyy/MM/dd hh:mm", "yyyy/MM/dd hh:mm", "yyyy/MM/dd hh:mm", "yyyy/MM/dd HH:mm", "yyyy/MM/dd h:mm", "yyyy/MM/dd H:mm", "HH:mm", "hh:mm tt", "H:mm", "h:mm tt", "{0:yyyy/d/M HH:mm:ss}", "{0:yyyy/d/M hh:mm:ss}", "yyyy MM dd", "yy MM dd", "yyyy MM dd hh:mm:ss tt", "yyyy MM dd HH:mm:ss", "yyyy MM dd hh:mm", "yyyy MM dd hh:mm", "yyyy MM dd hh:mm", "yyyy MM dd HH:mm", "yyyy MM dd h:mm", "yyyy MM dd H:mm", "{0:yyyy d M HH:mm:ss}", "{0:yyyy d M hh:mm:ss}"}
            Case Else
                strDateFormats = New String() {"dd/MM/yyyy", "yyyyMMdd", "MM/dd/yyyy", "MM/dd/yy", "ddMMMyyyy", "dMMMyyyy", "MM/dd/yyyy hh:mm:ss tt", "MM/dd/yyyy HH:mm:ss", "HH:mm:ss", "hh:mm:ss tt", "hh:mm", "HH:mm", "dd/MM/yyyy", "d/MM/yyyy", "dd/MM/yy", "d/MM/yy", "dd/MM/yyyy hh:mm:ss tt", "dd/MM/yyyy HH:mm", "dd/MM/yyyy h:mm:ss tt", "dd/MM/yyyy H:mm", "d/MM/yy H:mm", "dd/MM/yy h:mm", "MM/dd/yyyy hh:mm", "MM/dd/yyyy hh:mm", "MM/dd/yy hh:mm", "MM/dd/yy HH:mm", "MM/dd/yy h:mm", "MM/dd/yy H:mm", "HH:mm", "hh:mm tt", "H:mm", "h:mm tt", "dd/MM/yyyy", "d/MM/yyyy", "dd/MM/yy", "d/MM/yy", "dd/MM/yyyy hh:mm:ss tt", "dd/MM/yyyy HH:mm", "dd/MM/yyyy H:mm", "d/MM/yyyy hh:mm:ss tt", "d/MM/yyyy HH:mm", "d/MM/yyyy H:mm", "h:mm:ss tt", "{0:d/M/yyyy HH:mm:ss}", "{0:d/M/yyyy hh:mm:ss}", "{0:M/d/yyyy HH:mm:ss}", "{0:M/d/yyyy hh:mm:ss}", "{0:yyyy/d/M HH:mm:ss}", "{0:yyyy/d/M hh:mm:ss}", "dd MM yyyy", "MM dd yyyy", "MM dd yy", "MM dd yyyy hh:mm:ss tt", "MM dd yyyy HH:mm:ss", "dd MM yyyy", "d MM yyyy", "dd MM yy", "d MM yy", "dd MM yyyy hh:mm:ss tt", "dd MM yyyy HH:mm", "dd MM yyyy h:mm:ss tt", "dd MM yyyy H:mm", "d MM yy H:mm", "dd MM yy h:mm", "MM dd yyyy hh:mm", "MM dd yyyy hh:mm", "MM dd yy hh:mm", "MM dd yy HH:mm", "MM dd yy h:mm", "MM dd yy H:mm", "dd MM yyyy", "d MM yyyy", "dd MM yy", "d MM yy", "dd MM yyyy hh:mm:ss tt", "dd MM yyyy HH:mm", "dd MM yyyy H:mm", "d MM yyyy hh:mm:ss tt", "d MM yyyy HH:mm", "d MM yyyy H:mm", "h:mm:ss tt", "{0:d M yyyy HH:mm:ss}", "{0:d M yyyy hh:mm:ss}", "{0:M d yyyy HH:mm:ss}", "{0:M d yyyy hh:mm:ss}", "{0:yyyy d M HH:mm:ss}", "{0:yyyy d M hh:mm:ss}"}
        End Select
        ' Layouts are tried in array order, so in the mixed list a string that fits both day-first
        ' and month-first is read day-first. A time-only input such as "14:30" matches "HH:mm" and
        ' comes back on the current date at that time.
        result = DateTime.ParseExact(dateString, strDateFormats, CultureInfo.CurrentCulture, DateTimeStyles.None)
        ConvertoDate = True
        Return ConvertoDate
' Any exception from ParseExact lands here, so a bad string is logged and reported as False
' instead of being thrown to the caller.
PROC_ERR:
        LogError(Err.Description, "frmImportAttendance - ConvertoDate", True) : Return False : Resume PROC_EXIT
PROC_EXIT:
        Return ConvertoDate
    End Function

    ''' <summary>
    ''' The hover and leave handlers below all hand the button to the attendance register form's
    ''' effect routines, and only while blnApplyColorTheme is set.
    ''' </summary>
    Private Sub butImportAttendanceData_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butImportAttendanceData.MouseHover
        If blnApplyColorTheme = True Then
            Call frmAttaindenceRegForm.BtnMouseoverEffect(butImportAttendanceData)
        End If
    End Sub

    Private Sub butImportAttendanceData_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butImportAttendanceData.MouseLeave
        If blnApplyColorTheme = True Then
            Call frmAttaindenceRegForm.btmMouseLeaveEffect(butImportAttendanceData)
        End If
    End Sub

    Private Sub butSaveSetting_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSaveSetting.MouseHover
        If blnApplyColorTheme = True Then
            Call frmAttaindenceRegForm.BtnMouseoverEffect(butSaveSetting)
        End If
    End Sub

    Private Sub butSaveSetting_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSaveSetting.MouseLeave
        If blnApplyColorTheme = True Then
            Call frmAttaindenceRegForm.btmMouseLeaveEffect(butSaveSetting)
        End If
    End Sub

    Private Sub butViewFile_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles butViewFile.MouseHover
        If blnApplyColorTheme = True Then
            Call frmAttaindenceRegForm.BtnMouseoverEffect(butViewFile)
        End If
    End Sub

    Private Sub butViewFile_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles butViewFile.MouseLeave
        If blnApplyColorTheme = True Then
            Call frmAttaindenceRegForm.btmMouseLeaveEffect(butViewFile)
        End If
    End Sub

    ''' <summary>
    ''' The in-time and out-time pickers can be used only while separate in/out times are ticked.
    ''' </summary>
    Private Sub chkSeparateInOutTime_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSeparateInOutTime.Click
        If chkSeparateInOutTime.Checked = True Then
            cboIntime.Enabled = True
            cboOutTime.Enabled = True
        Else
            cboIntime.Enabled = False
            cboOutTime.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Shared by both date boxes; Me.ActiveControl is the box that has focus, so the typed key goes
    ''' to the right one.
    ''' </summary>
    Private Sub mskFromDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFromDate.KeyPress, mskToDate.KeyPress
        GetCustomDate(Me.ActiveControl, e.KeyChar)
    End Sub

    ''' <summary>
    ''' Errors raised by the search are ignored here, so a failed search leaves the grid as it was.
    ''' </summary>
    Private Sub sprLoadTextFile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprLoadTextFile.KeyDown
        On Error Resume Next
        If e.Modifiers = Keys.Control Then
            If e.KeyCode = Keys.F Then
                SearchInSpreadSheet(sprLoadTextFile, 70)
            End If
        End If

        ' N triggers its search with or without a modifier key, unlike F, which needs Control.
        If e.KeyCode = Keys.N Then
            SearchInSpreadSheet(sprLoadTextFile, 78)
        End If

    End Sub

    ''' <summary>
    ''' Returns minutes as hours.minutes in one decimal, where the fraction is minutes over 100, not
    ''' a fraction of an hour: 45 gives 0.45, 90 gives 1.3 (1h 30m), 65 gives 1.05.
    ''' </summary>
    Friend Shared Function ConvertMinitsToHour(ByVal intMinits As Integer) As Double
        If intMinits = 0 Then
            ConvertMinitsToHour = 0
        Else
            If intMinits < 60 Then
                ConvertMinitsToHour = intMinits / 100
            Else
                ' Division binds before +, so for 90 the remainder "30" becomes 0.3, and "1." +
                ' 0.3 adds numerically to 1.3; a remainder of 5 gives 0.05, keeping single-digit
                ' minutes in the hundredths place.
                ConvertMinitsToHour = Val((Int(intMinits / 60) & ".") + CStr(Val((intMinits - (Int(intMinits / 60) * 60)))) / 100)
            End If
        End If

    End Function

    ''' <summary>
    ''' Inverse of ConvertMinitsToHour: whole hours times 60 plus the two-digit fraction read as
    ''' minutes, so 1.3 gives 60 + 30 = 90 and 1.05 gives 65.
    ''' </summary>
    Friend Shared Function ConvertHoursToMinits(ByVal dblHours As Double) As Integer
        If dblHours = 0 Then
            ConvertHoursToMinits = 0
        Else
            ' Rounding to two places first stops float noise in the fraction from shifting the
            ' minute count, and CInt rounds the final sum to a whole minute.
            ConvertHoursToMinits = CInt((Int(dblHours) * 60) + (Math.Round(dblHours, 2) - Int(dblHours)) * 100)
        End If
    End Function

    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged

    End Sub

    Private Sub cboAttendanceType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAttendanceType.SelectedIndexChanged
    End Sub


    ''' <summary>
    ''' Loads the machine's log rows between the two entered dates into the grid, with the employee
    ''' code where one matches.
    ''' </summary>
    Private Sub btnMachineLogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMachineLogs.Click
        On Error GoTo PROC_ERR
        ' A blank connection string ends the click with no message.
        If txtConnectionString.Text = "" Then
            Exit Sub
        End If
        ' Both boxes must hold text that IsDate accepts before any connection is tried.
        If IsDate(mskFromDate.Text) = False Or IsDate(mskToDate.Text) = False Then
            VB.MsgBox("First Enter Valid From and To Date")
            Exit Sub
        End If

        ' The string is saved before connecting, so it is kept for next time even if the
        ' connection or query then fails.
        SetKeyValue("Software\Northwind Softworks\TaxPro Enterprize", "MachineSQLConnectionString", txtConnectionString.Text)
        Dim conPayroll As New SqlConnection
        conPayroll = New SqlConnection(txtConnectionString.Text)
        conPayroll.Open()
        ' Style 103 reads text as dd/mm/yyyy on both the stored log date and the parameters, so
        ' the date boxes must be day-first for the range to match. The left join keeps logs whose
        ' code matches no employee, with a null EmployeeCode.
        StrSql = "Select A.LogDate,B.EmployeeCode " _
        & " From [ExportLogs] A Left Join Employees B " _
        & " on A.EmpCode =B.EmployeeCode  " _
        & " Where Convert(datetime,A.LogDate,103)>= convert(datetime,@FromDate ,103) " _
        & " And Convert(datetime,LogDate,103)<= convert(datetime,@ToDate,103) Order by A.LogDate "
        Dim adLogsInfo As New SqlDataAdapter()
        Dim dsLogsInfo As New DataSet
        Dim dtLogsInfo As New System.Data.DataTable
        Dim adrLogsInfo As SqlDataReader
        Dim intI As Integer = 0
        adLogsInfo = New SqlDataAdapter(StrSql, conPayroll)
        ' Both dates are sent as the raw box text and converted inside SQL Server, not in .NET.
        adLogsInfo.SelectCommand.Parameters.AddWithValue("@FromDate", mskFromDate.Text)
        adLogsInfo.SelectCommand.Parameters.AddWithValue("@ToDate", mskToDate.Text)
        adLogsInfo.Fill(dsLogsInfo, "Machine")
        dtLogsInfo = dsLogsInfo.Tables("Machine")
        ' Zeroing the row count clears earlier results before 1000 blank rows are added beyond the
        ' returned rows.
        sprLoadTextFile_Sheet1.RowCount = 0
        sprLoadTextFile_Sheet1.RowCount = dtLogsInfo.Rows.Count + 1000
        sprLoadTextFile_Sheet1.DataSource = dtLogsInfo
        ' Each column holding data is sized to its widest content after binding.
        For intI = 0 To sprLoadTextFile_Sheet1.NonEmptyColumnCount - 1
            sprLoadTextFile_Sheet1.Columns(intI).Width() = sprLoadTextFile_Sheet1.Columns(intI).GetPreferredWidth
        Next intI

' Both the normal and error paths arrive here, so the connection is released either way.
PROC_EXIT:
        If conPayroll IsNot Nothing Then conPayroll.Dispose()
        Exit Sub

PROC_ERR:
        LogError(Err.Description, "frmImportAttendance - btnMachineLogs_Click", True)
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Left empty; the connection string is read only when the machine logs button is clicked.
    ''' </summary>
    Private Sub txtConnectionString_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtConnectionString.TextChanged

    End Sub
End Class
