Imports System.Data.SqlClient

''' <summary>
''' Overtime computation sheet for a month: each employee's overtime hours from the attendance
''' register ([Employee Attaindence Register]: OvertimrHrs, HolidayOTHr, WeekdayOffOTHr,
''' WeekDayCumHolidayOTHr) times the hourly rates in force ([Employee Overtime Details]: the
''' latest FY up to the chosen one for that month, as the payment details take them), with the
''' amount per employee and a total row. Printed or exported.
''' </summary>
Public Class frmOvertimeCalCul

    ''' <summary>
    ''' This flag works as in the deduction form. It stops the change events of both combo boxes
    ''' from running LoadOvertime during Load, so the sheet is filled only once, after both boxes
    ''' are set.
    ''' </summary>
    Dim blnFormLoadInProgress As Boolean

    Public Sub New()
        InitializeComponent()
        ' The form always opens inside the main MDI window.
        MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmOvertimeCalCul_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            blnFormLoadInProgress = True
            If blnApplyColorTheme = True Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnExport.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            lblHeading.Text = "Overtime Computation Sheet - " & Replace(Trim(strDeductorName), "&", "&&")
            cboFinancialYear.Items.Clear()
            cboFinancialYear.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            cboMonth.Items.Clear()
            ' Months are listed in financial-year order, April to March, so index 0 is APR.
            cboMonth.Items.AddRange(New String() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
            cboFinancialYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            ' Both assignments raise SelectedIndexChanged, which is handled by the procedure that
            ' calls LoadOvertime. That call exits while the flag is True.
            cboMonth.SelectedIndex = 0
            blnFormLoadInProgress = False
            LoadOvertime()
        Catch ex As Exception
            LogError(ex.Message, "frmOvertimeCalCul - Load", True)
        Finally
            blnFormLoadInProgress = False
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Amount of one employee: each kind of overtime hours times its rate, summed and rounded
    ''' to two decimals. For example 10 hours at 50 plus 4 holiday hours at 75 give 800.
    ''' </summary>
    Public Shared Function OvertimeAmount(ByVal dblHours() As Double, ByVal dblRates() As Double) As Double
        ' dblRates must have at least as many entries as dblHours, or indexing fails. Empty arrays
        ' give 0. Math.Round with no mode rounds exact midpoints to the even digit.
        Dim dblAmount As Double = 0
        For intKind As Integer = 0 To dblHours.Length - 1
            dblAmount = dblAmount + dblHours(intKind) * dblRates(intKind)
        Next
        Return Math.Round(dblAmount, 2)
    End Function

    Private Sub LoadOvertime()
        Dim adRegister As SqlDataAdapter
        Dim adRate As SqlDataAdapter
        Dim dsRegister As New DataSet
        Dim dsRate As New DataSet
        Dim drRate() As DataRow
        ' The two arrays are parallel: hour column k is paid at rate column k. On the sheet, kind
        ' k shows its hours in column 2+2k and its rate in column 3+2k, so kind 1 (holiday) uses
        ' columns 4 and 5, and the amount goes in column 10.
        Dim strHourColumns() As String = New String() {"OvertimrHrs", "HolidayOTHr", "WeekdayOffOTHr", "WeekDayCumHolidayOTHr"}
        Dim strRateColumns() As String = New String() {"RateperHr", "HolidayRate", "WeekdayOffRate", "HolidayWeekDayOnSameDayRate"}
        ' Upper bound 3 gives four entries. The arrays are overwritten for each register row.
        Dim dblHours(3) As Double, dblRates(3) As Double
        Dim dblTotal As Double = 0
        Dim intRow As Integer = 0
        If blnFormLoadInProgress Or cboFinancialYear.SelectedIndex = -1 Or cboMonth.SelectedIndex = -1 Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            CheckDatabaseConnection()
            ' The inner join drops register rows whose employee does not belong to this
            ' DeductorId. Month names are compared in upper case on both sides, so the stored case
            ' does not matter.
            StrSql = "Select A.EmployeeId,A.OvertimrHrs,A.HolidayOTHr,A.WeekdayOffOTHr,A.WeekDayCumHolidayOTHr,E.EmpID," & _
                     "E.FirstName + ' ' + IsNull(E.MiddleName,'') + ' ' + IsNull(E.LastName,'') As EmpName" & _
                     " From [Employee Attaindence Register] A INNER JOIN [EmployeeInfo] E On A.EmployeeId=E.EmployeeID" & _
                     " Where A.DeductorAssesseeNo=@DeductorAssesseeNo And E.DeductorId=@DeductorId And A.AY=@AY And Upper(A.MonthName)=@MonthName" & _
                     " Order By LEN(E.EmpID),E.EmpID"
            adRegister = New SqlDataAdapter(StrSql, cnTpForms)
            adRegister.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adRegister.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            adRegister.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adRegister.SelectCommand.Parameters.AddWithValue("@MonthName", UCase(cboMonth.Text))
            adRegister.SelectCommand.CommandTimeout = 0
            adRegister.Fill(dsRegister, "Register")

            ' Rates are taken from every FY up to the chosen one, newest first. For example, with
            ' rates for 2021 and 2023, viewing 2024 uses the 2023 rates, viewing 2022 uses the
            ' 2021 rates, and viewing 2020 finds none.
            StrSql = "Select RateperHr,HolidayRate,WeekdayOffRate,HolidayWeekDayOnSameDayRate,EmployeeID,FY From [Employee Overtime Details]" & _
                     " Where DeductorAssesseeNo=@DeductorAssesseeNo And FY<=@FY And Upper(OvertimeMonth)=@OvertimeMonth Order By EmployeeID,FY DESC"
            adRate = New SqlDataAdapter(StrSql, cnTpForms)
            adRate.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adRate.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adRate.SelectCommand.Parameters.AddWithValue("@OvertimeMonth", UCase(cboMonth.Text))
            adRate.SelectCommand.CommandTimeout = 0
            adRate.Fill(dsRate, "OTRATE")

            sprOvertime_Sheet1.RowCount = 0
            ' One row is sized for each register row plus the total row. The count is cut back
            ' further down once employees without hours are skipped.
            sprOvertime_Sheet1.RowCount = dsRegister.Tables(0).Rows.Count + 1
            For Each drRegister As DataRow In dsRegister.Tables(0).Rows
                Dim blnHasHours As Boolean = False
                For intKind As Integer = 0 To 3
                    ' A NULL hour value becomes "" and then 0 through Val. Only positive values
                    ' mark the employee as having overtime.
                    dblHours(intKind) = Val(drRegister.Item(strHourColumns(intKind)).ToString)
                    If dblHours(intKind) > 0 Then blnHasHours = True
                Next
                ' Employees without overtime in the month are left off the sheet.
                If Not blnHasHours Then Continue For
                ' With no rate row for the employee, all four rates stay 0. The hours are still
                ' shown, with an amount of 0.
                drRate = dsRate.Tables(0).Select("EmployeeID=" & drRegister.Item("EmployeeId").ToString, "FY DESC")
                For intKind As Integer = 0 To 3
                    dblRates(intKind) = 0
                    If drRate.Length > 0 Then dblRates(intKind) = Val(drRate(0).Item(strRateColumns(intKind)).ToString)
                Next
                sprOvertime_Sheet1.Cells(intRow, 0).Text = drRegister.Item("EmpID").ToString
                sprOvertime_Sheet1.Cells(intRow, 1).Text = Trim(drRegister.Item("EmpName").ToString)
                For intKind As Integer = 0 To 3
                    sprOvertime_Sheet1.Cells(intRow, 2 + intKind * 2).Value = dblHours(intKind)
                    sprOvertime_Sheet1.Cells(intRow, 3 + intKind * 2).Value = dblRates(intKind)
                Next
                sprOvertime_Sheet1.Cells(intRow, 10).Value = OvertimeAmount(dblHours, dblRates)
                ' The total adds the amounts after each has been rounded, and is rounded once more
                ' when written.
                dblTotal = dblTotal + OvertimeAmount(dblHours, dblRates)
                intRow = intRow + 1
            Next
            ' The sheet is trimmed to the filled rows plus one. The total sits directly under the
            ' last employee, and with no employees it is the only row, showing 0.
            sprOvertime_Sheet1.RowCount = intRow + 1
            sprOvertime_Sheet1.Cells(intRow, 1).Text = "Total"
            sprOvertime_Sheet1.Cells(intRow, 10).Value = Math.Round(dblTotal, 2)
        Catch ex As Exception
            LogError(ex.Message, "frmOvertimeCalCul - LoadOvertime", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both combo boxes, so changing either the year or the month reloads the
    ''' sheet.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged, cboMonth.SelectedIndexChanged
        LoadOvertime()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strHeader As String
        ' /fz sets the font size, /fb1 and /fb0 turn bold on and off, /c centres, /n starts a new
        ' line.
        strHeader = "/fz""11""/c/fb1Overtime Computation Sheet for " & cboMonth.Text & " of F.Y. " & cboFinancialYear.Text & _
                    "/n/fz""11""/n/c/fb1" & strDeductorName & "/fz""11""/n/c/fb0"
        PrintSpreadSheet(sprOvertime, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        ExportoExcel(sprOvertime)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
