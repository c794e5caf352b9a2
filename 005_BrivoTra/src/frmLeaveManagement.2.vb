Imports System.Data.SqlClient

Partial Public Class frmLeaveManagement
    Inherits System.Windows.Forms.Form

    ' Leave history columns: 0 leave type, 1 allowable, 2 balance, 3 days (negative subtracts),
    ' 4 from date, 5 to date, 6 reason, 7 approved by, 8 approved on, 9 application date,
    ' 10 leave status. A saved row keeps its [LeaveManagement] row in its Tag and is locked.

    Public Sub New()
        InitializeComponent()
        MdiParent = frmTaxProMainForm
        ' The form sees F5 (Save) first wherever the focus stands, as the payment structure screen sees its F keys;
        ' without this its KeyDown below does not see it.
        KeyPreview = True
    End Sub

    Private Sub frmLeaveManagement_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Cursor = Cursors.WaitCursor
            ' blnFormLoading stops the branch, department, employee and month change handlers
            ' while the combos are bound here. LoadEmployeeList then runs once at the end, and the
            ' Finally clears the flag even after an error.
            blnFormLoading = True
            Me.WindowState = FormWindowState.Maximized
            If blnApplyColorTheme Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            lblDeductorname.Text = Trim(frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text)
            strFY = frmOrganisationIndex.cboFinancialYear.Text
            lblFY.Text = "F.Y. " & strFY
            ' Read-only users below admin level see the notice. The same test stops Save, Modify
            ' and Delete.
            lblReadOnly.Visible = blnReadOnly And Not blnAdminLevel
            ' The year runs from 1 April of the year in the first four characters of strFY to 31
            ' March of the next year. Save rejects from dates outside these bounds.
            FYMinDate = DateSerial(Val(Strings.Left(strFY, 4)), 4, 1)
            FYMaxDate = DateSerial(Val(Strings.Left(strFY, 4)) + 1, 3, 31)

            ' The organisation's month range (start day, end day, current or previous month) of
            ' the year, or the newest one saved before it.
            StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And FinancialYear=" & _
                     "(Select Max(FinancialYear) From [Deductor FY Range Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And FinancialYear<=@FY)"
            CheckDatabaseConnection()
            ' adMonthRange and dsMonthRange are form fields, so SetMonthPeriod can read the range
            ' each time the month changes.
            adMonthRange = New SqlDataAdapter(StrSql, cnTpForms)
            adMonthRange.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adMonthRange.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(strFY, 4))
            dsMonthRange = New DataSet
            adMonthRange.Fill(dsMonthRange, "MonthRange")

            Dim dsList As New DataSet, drAll As DataRow
            Dim adList As New SqlDataAdapter("Select Distinct BranchName From [Employee Branch Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And BranchName Is Not Null And BranchName <> '' Order By BranchName", cnTpForms)
            adList.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adList.Fill(dsList, "Branch")
            ' An "ALL" row is placed at index 0. LoadEmployeeList adds a filter only when the
            ' index is above 0.
            drAll = dsList.Tables("Branch").NewRow : drAll(0) = "ALL"
            dsList.Tables("Branch").Rows.InsertAt(drAll, 0)
            ' WinForms does not allow Items to be changed while a DataSource is bound, so the list
            ' is emptied before binding.
            cboBranch.Items.Clear()
            cboBranch.DataSource = dsList.Tables("Branch")
            cboBranch.DisplayMember = "BranchName"
            adList = New SqlDataAdapter("Select Distinct Departmentname From [Employee Department Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And Departmentname Is Not Null And Departmentname <> '' Order By Departmentname", cnTpForms)
            adList.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adList.Fill(dsList, "Department")
            drAll = dsList.Tables("Department").NewRow : drAll(0) = "ALL"
            dsList.Tables("Department").Rows.InsertAt(drAll, 0)
            cboDepartment.Items.Clear()
            cboDepartment.DataSource = dsList.Tables("Department")
            cboDepartment.DisplayMember = "Departmentname"

            ' Leave types: the organisation's leaves, and unpaid leave as request approval names it.
            Dim lstLeaveTypes As New List(Of String)
            adList = New SqlDataAdapter("Select PaidLeave From [OrgEmpleaveMaster] Where DeductorAssesseeNo=@DeductorAssesseeNo And PaidLeave Is Not Null And PaidLeave <> '' Order By PaidLeave", cnTpForms)
            adList.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adList.Fill(dsList, "LeaveTypes")
            For Each drLeave As DataRow In dsList.Tables("LeaveTypes").Rows
                lstLeaveTypes.Add(drLeave(0).ToString)
            Next
            ' Unpaid Leaves is appended after the sorted names, so it is always last in the
            ' dropdown.
            lstLeaveTypes.Add("Unpaid Leaves")
            Dim cboLeaveType As New FarPoint.Win.Spread.CellType.ComboBoxCellType
            cboLeaveType.Items = lstLeaveTypes.ToArray
            ' The list becomes the dropdown of column 0. That is the leave type that Save,
            ' AllowableLeaves and DeleteLeave match on.
            sprLeaveHistory_Sheet1.Columns(0).CellType = cboLeaveType

            ' Selects the current month by its upper-case three-letter name in the invariant
            ' culture, such as "JUN". SetMonthPeriod then sets the period and the default from
            ' date.
            cboMonth.Text = UCase(Today.ToString("MMM", System.Globalization.CultureInfo.InvariantCulture))
            SetMonthPeriod()
            blnFormLoading = False
            LoadEmployeeList()
        Catch ex As Exception
            LogError(ex.Message, "frmLeaveManagement_Load", True)
        Finally
            blnFormLoading = False
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>The period of the selected month in the organisation's month range.</summary>
    Private Sub SetMonthPeriod()
        ' SelectedIndex + 1 is used as the calendar month, so the month list must run JAN to DEC.
        ' No selection gives 0 and leaves the period unchanged.
        Dim intMonth As Integer = cboMonth.SelectedIndex + 1
        Dim intYear As Integer = Val(Strings.Left(strFY, 4))
        ' Without a saved range, these defaults give the calendar month: start day 01, end "Month
        ' End", and the period in the same month.
        Dim strMonthStart As String = "01", strMonthEnd As String = "Month End", intMonthOf As Integer = 1
        Dim dtFrom, dtTo As Date
        If intMonth = 0 Then Exit Sub
        If dsMonthRange.Tables(0).Rows.Count > 0 Then
            With dsMonthRange.Tables(0).Rows(0)
                If Not IsDBNull(.Item("MonthStartFrom")) Then strMonthStart = .Item("MonthStartFrom")
                If Not IsDBNull(.Item("MonthEndAT")) Then strMonthEnd = .Item("MonthEndAT")
                If Not IsDBNull(.Item("MonthOf")) Then intMonthOf = Val(.Item("MonthOf"))
            End With
        End If
        ' JAN to MAR fall in the second calendar year of the financial year.
        If intMonth < 4 Then intYear += 1
        If strMonthEnd = "Month End" Then
            dtFrom = DateSerial(intYear, intMonth, 1)
            ' Day 0 of the next month is the last day of this month; for example, DateSerial(y, 3,
            ' 0) is the last day of February. Month 13 for DEC rolls into January of the following
            ' year.
            dtTo = DateSerial(intYear, intMonth + 1, 0)
        ElseIf intMonthOf = 1 Then
            ' The period starts on the start day of this month and ends on the end day of the
            ' next. For start 26, end 25 and JUN, it runs from 26 June to 25 July.
            dtFrom = DateSerial(intYear, intMonth, Val(strMonthStart))
            dtTo = DateSerial(intYear, intMonth + 1, Val(strMonthEnd))
        Else
            ' Otherwise the period starts in the previous month. For JUN it runs from 26 May to 25
            ' June; for JAN, month 0 rolls back to December of the year before.
            dtFrom = DateSerial(intYear, intMonth - 1, Val(strMonthStart))
            dtTo = DateSerial(intYear, intMonth, Val(strMonthEnd))
        End If
        ' strFromDate is the default from date that Save puts into rows left blank.
        strFromDate = Format(dtFrom, "dd/MM/yyyy")
        lblPeriodFrom.Text = strFromDate
        lblPeriodTo.Text = Format(dtTo, "dd/MM/yyyy")
        lblDisplayPeriod.Text = "Period From " & lblPeriodFrom.Text & " To " & lblPeriodTo.Text
    End Sub

    ''' <summary>The organisation's employees of the selected branch and department.</summary>
    Private Sub LoadEmployeeList()
        Try
            ' blnInitializingForm stops cboEmployeeName_SelectedIndexChanged while the list is
            ' rebound. ShowEmployee is called once after the Finally instead, so it runs even when
            ' the query fails.
            blnInitializingForm = True
            Dim dsEmployee As New DataSet
            StrSql = "Select EmployeeID,EmpID,FirstName,MiddleName,LastName,Designation,Class,JoinDate From [EmployeeInfo] Where DeductorId=@DeductorId"
            ' Index 0 is the ALL row, so only a real branch or department adds a filter. Both
            ' parameters are always added; when no filter is added, the query does not refer to
            ' them.
            If cboBranch.SelectedIndex > 0 Then StrSql = StrSql & " And Upper(Branch)=@Branch"
            If cboDepartment.SelectedIndex > 0 Then StrSql = StrSql & " And Upper(Department)=@Department"
            ' Left employees are hidden by keeping only those whose leaving date is null, empty,
            ' or the blank masked text '  /  /'.
            If chkDoNotShowLeftEmpoyee.Checked Then StrSql = StrSql & " And (LeavingDate Is Null Or LeavingDate='' Or LeavingDate='  /  /')"
            StrSql = StrSql & " Order By FirstName,MiddleName,LastName"
            CheckDatabaseConnection()
            Dim adEmployee As New SqlDataAdapter(StrSql, cnTpForms)
            adEmployee.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            adEmployee.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            adEmployee.SelectCommand.Parameters.AddWithValue("@Department", UCase(cboDepartment.Text))
            adEmployee.Fill(dsEmployee, "EmployeeList")
            ' The name as request approval shows it, so that it can pick the employee by name.
            dsEmployee.Tables(0).Columns.Add("EmpName", GetType(String))
            For Each drEmployee As DataRow In dsEmployee.Tables(0).Rows
                ' Null name parts become empty text, and Trim removes the outer spaces only. A
                ' missing middle name still leaves two spaces inside the name.
                drEmployee("EmpName") = Trim(drEmployee("FirstName").ToString & Space(1) & drEmployee("MiddleName").ToString & Space(1) & drEmployee("LastName").ToString)
            Next
            ' The old data source is removed first, because Items cannot be cleared while a
            ' DataSource is bound.
            cboEmployeeName.DataSource = Nothing
            cboEmployeeName.Items.Clear()
            cboEmployeeName.DataSource = dsEmployee.Tables(0)
            cboEmployeeName.DisplayMember = "EmpName"
            ' ValueMember is the numeric EmployeeID key; the code box shows EmpID.
            cboEmployeeName.ValueMember = "EmployeeID"
            ' No employee starts selected, so ShowEmployee clears the details and sets intEID to
            ' 0.
            cboEmployeeName.SelectedIndex = -1
        Catch ex As Exception
            LogError(ex.Message, "frmLeaveManagement - LoadEmployeeList", True)
        Finally
            blnInitializingForm = False
            StrSql = Nothing
        End Try
        ShowEmployee()
    End Sub

    ''' <summary>The selected employee's details and leave history.</summary>
    Private Sub ShowEmployee()
        Dim drEmployee As DataRowView = TryCast(cboEmployeeName.SelectedItem, DataRowView)
        ' A row opened by Modify belongs to the history being replaced, so the flag is cleared.
        blnModifyLeave = False
        If drEmployee Is Nothing Then
            ' intEID 0 means no employee. The history then has only empty rows, and Save refuses
            ' to run.
            intEID = 0
            txtEmpCode.Text = "" : txtDesignation.Text = "" : txtLevel.Text = "" : lblJoinDate.Text = ""
        Else
            ' intEID holds the numeric EmployeeID key that every [LeaveManagement] query and
            ' insert uses.
            intEID = drEmployee("EmployeeID")
            txtEmpCode.Text = drEmployee("EmpID").ToString
            txtDesignation.Text = drEmployee("Designation").ToString
            txtLevel.Text = drEmployee("Class").ToString
            lblJoinDate.Text = drEmployee("JoinDate").ToString
        End If
        LoadLeaveHistory()
    End Sub

    ''' <summary>The employee's leaves of the year, with 30 empty rows to add leaves in.</summary>
    Private Sub LoadLeaveHistory()
        Try
            ' Setting RowCount to 0 drops the previous employee's rows, along with their tags and
            ' locks.
            sprLeaveHistory_Sheet1.RowCount = 0
            ' Leaves is replaced even when no employee is selected. It then has no tables, which
            ' the count below treats as 0 rows.
            Leaves = New DataSet
            If intEID <> 0 Then
                StrSql = "Select LeaveType,AvblLeaves,Balance,LeaveDays,FromDate,ToDate,ReasonOfLeave,ApprovedBy,ApprovedOn,ApplicationDate,LeaveStatus From [LeaveManagement]" & _
                         " Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY And EmployeeID=@EmployeeID Order By FromDate"
                CheckDatabaseConnection()
                adLeaves = New SqlDataAdapter(StrSql, cnTpForms)
                adLeaves.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                adLeaves.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(strFY, 4))
                adLeaves.SelectCommand.Parameters.AddWithValue("@EmployeeID", intEID)
                adLeaves.Fill(Leaves, "Leaves")
            End If
            Dim intLeaves As Integer = If(Leaves.Tables.Count = 0, 0, Leaves.Tables(0).Rows.Count)
            ' Thirty empty rows follow the saved ones. With 4 saved leaves the sheet has 34 rows,
            ' and rows 4 to 33 are empty.
            sprLeaveHistory_Sheet1.RowCount = intLeaves + 30
            For intRow As Integer = 0 To intLeaves - 1
                With Leaves.Tables(0).Rows(intRow)
                    sprLeaveHistory_Sheet1.Cells(intRow, 0).Text = .Item("LeaveType").ToString
                    sprLeaveHistory_Sheet1.Cells(intRow, 1).Value = .Item("AvblLeaves")
                    sprLeaveHistory_Sheet1.Cells(intRow, 2).Value = .Item("Balance")
                    sprLeaveHistory_Sheet1.Cells(intRow, 3).Value = .Item("LeaveDays")
                    sprLeaveHistory_Sheet1.Cells(intRow, 4).Value = .Item("FromDate")
                    sprLeaveHistory_Sheet1.Cells(intRow, 5).Value = .Item("ToDate")
                    sprLeaveHistory_Sheet1.Cells(intRow, 6).Text = .Item("ReasonOfLeave").ToString
                    sprLeaveHistory_Sheet1.Cells(intRow, 7).Text = .Item("ApprovedBy").ToString
                    sprLeaveHistory_Sheet1.Cells(intRow, 8).Text = .Item("ApprovedOn").ToString
                    sprLeaveHistory_Sheet1.Cells(intRow, 9).Text = Trim(.Item("ApplicationDate").ToString)
                    sprLeaveHistory_Sheet1.Cells(intRow, 10).Value = .Item("LeaveStatus")
                End With
                ' The tag marks the row as saved. Save skips tagged rows unless the row was opened
                ' by Modify, and DeleteLeave finds the record from the tagged DataRow's fields.
                sprLeaveHistory_Sheet1.Rows(intRow).Tag = Leaves.Tables(0).Rows(intRow)
                ' Locked so a saved leave can be changed only through Modify.
                sprLeaveHistory_Sheet1.Rows(intRow).Locked = True
            Next
        Catch ex As Exception
            LogError(ex.Message, "frmLeaveManagement - LoadLeaveHistory", True)
        Finally
            StrSql = Nothing
        End Try
    End Sub

    ''' <summary>The leaves the employee's leave structure allows in the year for a leave type.</summary>
    Private Function AllowableLeaves(ByVal strLeaveType As String) As Double
        ' Joins the employee's structures to the leave master by PaidLeaveID and keeps those
        ' effective in or before the year. They are ordered newest first, so ExecuteScalar returns
        ' the allowance of the latest structure.
        StrSql = "Select A.AnnuallyAllowedLeaves From [EmployeeWiseLeaveStructure] A Inner Join [OrgEmpleaveMaster] B On A.PaidLeaveID=B.PaidLeaveID" & _
                 " Where A.DeductorAssesseeNo=@DeductorAssesseeNo And B.DeductorAssesseeNo=@DeductorAssesseeNo And A.EmployeeID=@EmployeeID" & _
                 " And B.PaidLeave=@LeaveType And A.StructureEffectiveFY<=@FY Order By A.StructureEffectiveFY Desc"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEID)
        sqlCmdTPForms.Parameters.AddWithValue("@LeaveType", strLeaveType)
        sqlCmdTPForms.Parameters.AddWithValue("@FY", strFY)
        Dim objLeaves As Object = sqlCmdTPForms.ExecuteScalar()
        ' No matching structure, or a null allowance, gives 0.
        Return IIf(objLeaves Is Nothing OrElse IsDBNull(objLeaves), 0, objLeaves)
    End Function

    ''' <summary>Deletes the saved leave a history row was loaded from.</summary>
    Private Sub DeleteLeave(ByVal drLeave As DataRow)
        ' The record is found by employee, year, leave type, days and from date. The date is
        ' compared as dd/MM/yyyy text (style 103), so its time part does not matter. Records equal
        ' in all these fields are deleted together.
        StrSql = "Delete From [LeaveManagement] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY And EmployeeID=@EmployeeID" & _
                 " And LeaveType=@LeaveType And LeaveDays=@LeaveDays And Convert(nvarchar(10),FromDate,103)=@FromDate"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(strFY, 4))
        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEID)
        sqlCmdTPForms.Parameters.AddWithValue("@LeaveType", drLeave("LeaveType").ToString)
        sqlCmdTPForms.Parameters.AddWithValue("@LeaveDays", drLeave("LeaveDays"))
        sqlCmdTPForms.Parameters.AddWithValue("@FromDate", Format(drLeave("FromDate"), "dd/MM/yyyy"))
        sqlCmdTPForms.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Saves the leaves typed in the empty rows, and the row opened by Modify Leave Granted, for
    ''' the employee. Negative days subtract leaves. A blank from date is the month's first day.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim intRow As Integer, dblDays As Double, dtFrom As Date, dtTo As Date, dblAvblLeaves As Double, dblTaken As Double
        Dim strLeaveType As String, blnModified As Boolean, intSaved As Integer
        ' Read-only users below admin level cannot save.
        If blnReadOnly And Not blnAdminLevel Then
            MsgBox("You are not authorised user. Contact your administrator.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If intEID = 0 Then
            MsgBox("Select the employee.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Each row is inserted as soon as it passes its checks. Rows before a rejected row are
            ' therefore already saved when the message for that row shows.
            For intRow = 0 To sprLeaveHistory_Sheet1.RowCount - 1
                strLeaveType = Trim(sprLeaveHistory_Sheet1.Cells(intRow, 0).Text)
                blnModified = blnModifyLeave And intRow = I
                ' Saved rows and rows with no leave type are skipped, but a modified row is always
                ' processed.
                If Not blnModified And (sprLeaveHistory_Sheet1.Rows(intRow).Tag IsNot Nothing Or strLeaveType = "") Then Continue For
                dblDays = Val(sprLeaveHistory_Sheet1.Cells(intRow, 3).Text)
                ' A zero or non-numeric day count (Val gives 0) stops the save. Only a modified
                ' row can reach this point with an empty type.
                If strLeaveType = "" Or dblDays = 0 Then
                    MsgBox("Enter the leave type and the days in row " & (intRow + 1).ToString & ".", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' A blank from date gets the start of the selected month's period, as set by
                ' SetMonthPeriod.
                If Trim(sprLeaveHistory_Sheet1.Cells(intRow, 4).Text) = "" Then sprLeaveHistory_Sheet1.Cells(intRow, 4).Value = CDate(strFromDate)
                If Not IsDate(sprLeaveHistory_Sheet1.Cells(intRow, 4).Text) Then
                    MsgBox("Enter a valid from date in row " & (intRow + 1).ToString & ".", MsgBoxStyle.Information)
                    Exit Sub
                End If
                dtFrom = CDate(sprLeaveHistory_Sheet1.Cells(intRow, 4).Text)
                If dtFrom < FYMinDate Or dtFrom > FYMaxDate Then
                    MsgBox("The from date in row " & (intRow + 1).ToString & " is not in F.Y. " & strFY & ".", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Added leaves run day by day from the from date; subtracted ones stand on it.
                dtTo = IIf(dblDays > 0, dtFrom.AddDays(Math.Ceiling(dblDays) - 1), dtFrom)
                strLeaveDateRange = ""
                ' DateDiff counts the days from dtFrom to dtTo, so the loop lists every date
                ' inclusive. For example, 2.5 days from the 10th rounds up to 3, dtTo is the 12th,
                ' and the range holds the 10th, 11th and 12th as dd/MM/yyyy, separated by commas.
                ' A negative count lists only the from date.
                For intDay As Integer = 0 To DateDiff(DateInterval.Day, dtFrom, dtTo)
                    strLeaveDateRange = strLeaveDateRange & IIf(intDay = 0, "", ",") & Format(dtFrom.AddDays(intDay), "dd/MM/yyyy")
                Next
                ' The old record is deleted before the taken total is read, so its days are not
                ' counted against the edited leave.
                If blnModified Then DeleteLeave(sprLeaveHistory_Sheet1.Rows(intRow).Tag)

                dblAvblLeaves = AllowableLeaves(strLeaveType)
                ' Taken is the sum of all saved days of this type in the year, negative
                ' adjustments included. This query runs on the connection that AllowableLeaves has
                ' just checked.
                StrSql = "Select IsNull(Sum(LeaveDays),0) From [LeaveManagement] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY And EmployeeID=@EmployeeID And LeaveType=@LeaveType"
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(strFY, 4))
                sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEID)
                sqlCmdTPForms.Parameters.AddWithValue("@LeaveType", strLeaveType)
                dblTaken = Val(sqlCmdTPForms.ExecuteScalar().ToString)

                StrSql = "Insert Into [LeaveManagement] " _
                    & "(DeductorAssesseeNo,FY,EmployeeID,LeaveType,AvblLeaves,Balance,LeaveDays,FromDate,ToDate,ReasonOfLeave,ApprovedBy,ApprovedOn,ApplicationDate,LeaveStatus,LeaveDateRanges) " _
                    & "Values (@DeductorAssesseeNo,@FY,@EmployeeID,@LeaveType,@AvblLeaves,@Balance,@LeaveDays,@FromDate,@ToDate,@ReasonOfLeave,@ApprovedBy,@ApprovedOn,@ApplicationDate,@LeaveStatus,@LeaveDateRanges)"
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.Add("@DeductorAssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo
                sqlCmdTPForms.Parameters.Add("@FY", SqlDbType.NVarChar).Value = Strings.Left(strFY, 4)
                sqlCmdTPForms.Parameters.Add("@EmployeeID", SqlDbType.BigInt).Value = intEID
                sqlCmdTPForms.Parameters.Add("@LeaveType", SqlDbType.NVarChar).Value = strLeaveType
                sqlCmdTPForms.Parameters.Add("@AvblLeaves", SqlDbType.Float).Value = dblAvblLeaves
                ' Balance is allowed minus taken minus these days. For example, 12 allowed, 5
                ' taken and 2 now gives 5, while a -1 adjustment gives 12 - 5 + 1 = 8.
                sqlCmdTPForms.Parameters.Add("@Balance", SqlDbType.Float).Value = dblAvblLeaves - dblTaken - dblDays
                sqlCmdTPForms.Parameters.Add("@LeaveDays", SqlDbType.Float).Value = dblDays
                sqlCmdTPForms.Parameters.Add("@FromDate", SqlDbType.SmallDateTime).Value = dtFrom
                sqlCmdTPForms.Parameters.Add("@ToDate", SqlDbType.SmallDateTime).Value = dtTo
                sqlCmdTPForms.Parameters.Add("@ReasonOfLeave", SqlDbType.NVarChar).Value = sprLeaveHistory_Sheet1.Cells(intRow, 6).Text
                sqlCmdTPForms.Parameters.Add("@ApprovedBy", SqlDbType.NVarChar).Value = strLoginUserName & ""
                ' ApprovedOn is the moment of saving, stored as text in the current culture.
                sqlCmdTPForms.Parameters.Add("@ApprovedOn", SqlDbType.NVarChar).Value = DateTime.Now.ToString
                ' A valid typed application date is kept; otherwise today's date is stored as
                ' dd/MM/yyyy.
                sqlCmdTPForms.Parameters.Add("@ApplicationDate", SqlDbType.NVarChar).Value = IIf(IsDate(sprLeaveHistory_Sheet1.Cells(intRow, 9).Text), sprLeaveHistory_Sheet1.Cells(intRow, 9).Text, Format(Today, "dd/MM/yyyy"))
                ' Leaves saved here are always stored with the Granted status.
                sqlCmdTPForms.Parameters.Add("@LeaveStatus", SqlDbType.SmallInt).Value = LeaveStatus.Granted
                sqlCmdTPForms.Parameters.Add("@LeaveDateRanges", SqlDbType.NText).Value = strLeaveDateRange
                sqlCmdTPForms.ExecuteNonQuery()
                intSaved += 1
            Next
            ' After the pass the modify state ends, and the reload shows the new records locked
            ' and tagged.
            blnModifyLeave = False
            ' The message shows only when at least one row was inserted.
            If intSaved > 0 Then MsgBox("Leave details saved.", MsgBoxStyle.Information)
            LoadLeaveHistory()
        Catch ex As Exception
            LogError(ex.Message, "frmLeaveManagement - btnSave_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF5.Click
        ' Runs the same save as the button, so F5 and the button behave alike.
        btnSave_Click(sender, e)
    End Sub

    Private Sub frmLeaveManagement_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F5 goes through btnF5_Click to btnSave_Click.
        If e.KeyCode = Keys.F5 Then btnF5_Click(sender, e)
    End Sub

    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged, cboDepartment.SelectedIndexChanged, chkDoNotShowLeftEmpoyee.CheckedChanged
        ' Skipped during Load, which builds the list itself once the combos are bound.
        If blnFormLoading Then Exit Sub
        LoadEmployeeList()
    End Sub

    Private Sub cboEmployeeName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmployeeName.SelectedIndexChanged
        ' Skipped during Load and while LoadEmployeeList rebinds the list, since that method calls
        ' ShowEmployee once itself.
        If blnFormLoading Or blnInitializingForm Then Exit Sub
        ShowEmployee()
    End Sub

    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        If blnFormLoading Then Exit Sub
        ' Only the period and the default from date change. The leave history covers the whole
        ' year and is not reloaded.
        SetMonthPeriod()
    End Sub

    ''' <summary>Enter in the code box picks the employee with that code.</summary>
    Private Sub txtEmpCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpCode.KeyPress
        ' Character 13 is Enter; other keys type normally.
        If Asc(e.KeyChar) <> 13 Then Exit Sub
        Dim dtEmployee As DataTable = TryCast(cboEmployeeName.DataSource, DataTable)
        If dtEmployee Is Nothing Then Exit Sub
        ' The combo is bound to this table unsorted, so a row index is also the combo index.
        ' Setting it raises SelectedIndexChanged, which shows the employee. The first code that
        ' matches, ignoring case and outer spaces, wins.
        For intIndex As Integer = 0 To dtEmployee.Rows.Count - 1
            If UCase(dtEmployee.Rows(intIndex)("EmpID").ToString) = UCase(Trim(txtEmpCode.Text)) Then
                cboEmployeeName.SelectedIndex = intIndex
                Exit Sub
            End If
        Next
        ' Reached only when no row matched.
        MsgBox("No employee has the code " & txtEmpCode.Text & ".", MsgBoxStyle.Information)
    End Sub

    ''' <summary>Opens the saved leave of the active row for changes, saved by Save.</summary>
    Private Sub mnuModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuModify.Click
        If blnReadOnly And Not blnAdminLevel Then Exit Sub
        ' Only a saved, tagged row can be opened.
        If sprLeaveHistory_Sheet1.ActiveRowIndex < 0 OrElse sprLeaveHistory_Sheet1.Rows(sprLeaveHistory_Sheet1.ActiveRowIndex).Tag Is Nothing Then Exit Sub
        ' Reloading the history relocks any row already opened and discards its edits before
        ' another row is opened.
        If blnModifyLeave Then LoadLeaveHistory()
        I = sprLeaveHistory_Sheet1.ActiveRowIndex
        blnModifyLeave = True
        ' Unlocked so its cells can be edited. Save then deletes the old record and inserts the
        ' edited one.
        sprLeaveHistory_Sheet1.Rows(I).Locked = False
    End Sub

    ''' <summary>Deletes the saved leave of the active row once the question is answered yes.</summary>
    Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDelete.Click
        If blnReadOnly And Not blnAdminLevel Then Exit Sub
        Dim intRow As Integer = sprLeaveHistory_Sheet1.ActiveRowIndex
        ' Empty rows carry no tag and are ignored.
        If intRow < 0 OrElse sprLeaveHistory_Sheet1.Rows(intRow).Tag Is Nothing Then Exit Sub
        If MsgBox("Do you want to cancel the " & sprLeaveHistory_Sheet1.Cells(intRow, 0).Text & " granted from " & sprLeaveHistory_Sheet1.Cells(intRow, 4).Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        Try
            ' DeleteLeave finds the record from the fields of the tagged row, not from the cells
            ' as edited.
            DeleteLeave(sprLeaveHistory_Sheet1.Rows(intRow).Tag)
            ' Any row opened by Modify is closed, since the reload relocks all saved rows.
            blnModifyLeave = False
            LoadLeaveHistory()
        Catch ex As Exception
            LogError(ex.Message, "frmLeaveManagement - mnuDelete_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        Dim strHeader As String
        strHeader = "/fz""11""/c/fb1Leave History" & _
                    "/n/fz""11""/n/c/fb1" & lblDeductorname.Text & _
                    "/n/fz""10""/n/c/fb1" & cboEmployeeName.Text & " (" & txtEmpCode.Text & ") " & lblFY.Text
        ' The heading names the organisation, the employee with their code, and the year shown on
        ' the form.
        PrintSpreadSheet(sprLeaveHistory, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub
End Class
