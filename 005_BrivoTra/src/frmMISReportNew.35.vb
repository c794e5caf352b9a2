Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

#Region "Menu index"
    ''' <summary>
    ''' Gives the report menus the Tags the handlers copy into ParentTag and ChildTag, which also
    ''' key the saved report structures. The drop-down buttons 1 to 5 are numbered from 0 in
    ''' order; the employee lists take the ReportChild numbers FilterEmployee selects on; every
    ''' other item under a button is numbered in menu order after them. A Tag the layout already
    ''' gives is kept.
    ''' </summary>
    Private Sub SetMenuIndex()
        ' Each item's position in this array becomes its Tag, so Branch wise gets "0" and
        ' Qualification wise gets "9". Reordering the array changes which ReportChild number each
        ' list sends to FilterEmployee, and which saved structure it reads.
        Dim arrEmployeeLists() As ToolStripMenuItem = {BranchWiseToolStripMenuItem1, DepartmentWiseToolStripMenuItem1, DesignationWiseToolStripMenuItem1, _
            ClassLevelWiseToolStripMenuItem1, CityWiseToolStripMenuItem3, StateWiseToolStripMenuItem1, EmployeesJoinedBetweenThePeriodToolStripMenuItem1, _
            EmployeesLeftBetweenThePeriodToolStripMenuItem1, ResidentialAreaWiseToolStripMenuItem, QualificationWiseToolStripMenuItem1}
        For intIndex As Integer = 0 To arrEmployeeLists.Length - 1
            ' An item the layout lacks is skipped, and one that already has a Tag keeps it. The
            ' index still advances, so later lists keep their positions.
            If arrEmployeeLists(intIndex) IsNot Nothing AndAlso arrEmployeeLists(intIndex).Tag Is Nothing Then arrEmployeeLists(intIndex).Tag = intIndex.ToString
        Next
        Dim arrButtons() As ToolStripDropDownButton = {ToolStripDropDownButton1, ToolStripDropDownButton2, ToolStripDropDownButton3, ToolStripDropDownButton4, ToolStripDropDownButton5}
        For intButton As Integer = 0 To arrButtons.Length - 1
            ' The buttons become ParentTag values "0" to "4". Items under different buttons can
            ' share a ChildTag, so reports are told apart by the pair of tags.
            If arrButtons(intButton).Tag Is Nothing Then arrButtons(intButton).Tag = intButton.ToString
            ' The first button's other items start at the count of employee lists, which is 10
            ' here, so they cannot reuse "0" to "9". The other buttons start their items at 0.
            Dim intNext As Integer = IIf(intButton = 0, arrEmployeeLists.Length, 0)
            ' intNext is passed ByRef and advanced inside, so numbering runs on through every
            ' nested submenu of this button in menu order.
            NumberMenuItems(arrButtons(intButton).DropDownItems, intNext)
        Next
        ' Items the layout puts on the strip itself or on the report's menu are numbered from 110, clear of the
        ' numbers the handlers name.
        Dim intFlat As Integer = arrEmployeeLists.Length + 100
        ' intFlat is passed ByRef to both calls, so the context menu items continue after the
        ' strip's numbers instead of restarting at 110.
        NumberMenuItems(ToolStrip1.Items, intFlat)
        NumberMenuItems(ContextMenuStrip1.Items, intFlat)
    End Sub

    ''' <summary>
    ''' Walks a menu collection depth first. An untagged item takes intNext and increments it, then
    ''' its own drop-down is numbered before the next sibling. For example, with intNext at 10, an
    ''' untagged parent gets "10", its two children get "11" and "12", and the next sibling gets
    ''' "13".
    ''' </summary>
    Private Sub NumberMenuItems(ByVal tsItems As ToolStripItemCollection, ByRef intNext As Integer)
        For Each tsItem As ToolStripItem In tsItems
            ' Separators, combo boxes and other non-menu items get no number, and their contents
            ' are not walked.
            If Not TypeOf tsItem Is ToolStripMenuItem Then Continue For
            If tsItem.Tag Is Nothing Then
                tsItem.Tag = intNext.ToString
                intNext = intNext + 1
            End If
            ' Children of a tagged item are still walked, so a kept Tag does not stop numbering
            ' below it.
            NumberMenuItems(CType(tsItem, ToolStripMenuItem).DropDownItems, intNext)
        Next
    End Sub
#End Region

#Region "Report layouts"
    ''' <summary>
    ''' The employee list layout FilterEmployee writes into: identity, posting, dates and address
    ''' in columns 0 to 22, the employee key in 23 (hidden), bank details in 24 to 29, UAN and
    ''' Aadhaar in 30 and 31, then PAN, or with the customised employee index cost centre,
    ''' probation and confirmation dates before PAN. One spare column follows, which FilterEmployee
    ''' hides.
    ''' </summary>
    Private Sub DesignEmployeeReport()
        ' FilterEmployee writes by column index, so the key must stay at 23 and the bank details
        ' at 24 to 29. Inserting a label before them shifts every later column.
        Dim arrLabels As New List(Of String)(New String() {"Emp.ID", "Qualification", "Employee Name", "Father's Name", "Sex", "Branch", "Working At", _
            "Department", "Designation", "Class/Level", "Birth Date", "Joining Date", "Leaving Date", "Group", "Address1", "Address2", "Address3", _
            "City", "District", "State", "PIN Code", "Phone No.", "Cell No.", "EmployeeID", "Bank Name", "Bank Branch", "Account No.", "Account Type", _
            "IFSC Code", "MICR Code", "UAN", "Aadhaar No."})
        ' With the customisation, the four extra columns take positions 32 to 35 and PAN moves
        ' from 32 to 36. The spare column follows PAN in both cases.
        If blnEmployeeIndexCustomizationVeltetra = True Then
            arrLabels.AddRange(New String() {"Cost Center Name", "Cost Center No.", "Probation Date", "Confirmation Date"})
        End If
        arrLabels.Add("PAN")
        arrLabels.Add("")
        DesignReport(arrLabels.ToArray)
        ' Widths are set after DesignReport because it resets every column to 90.
        sprReport_Sheet1.Columns(0).Width = 65
        sprReport_Sheet1.Columns(2).Width = 180
        ' The employee key stays in the sheet for code that reads it by position, but the user
        ' does not see it.
        sprReport_Sheet1.Columns(23).Visible = False
    End Sub

    ''' <summary>
    ''' The layout of the other client lists (FilterOtherClients: name, PAN, status, office, birth
    ''' date, address, return date and acknowledgement). The increment reports start from it and
    ''' relabel and add the columns they need.
    ''' </summary>
    Private Sub DesignOtherReport()
        ' Fifteen columns, 0 to 14. The increment reports depend on these positions when they
        ' relabel or add columns.
        DesignReport(New String() {"Name", "PAN", "Status", "Office Name", "DOB", "Address1", "Address2", "Address3", "Address4", "City", _
            "District", "State", "PIN Code", "Return Date", "Ack. No."})
        sprReport_Sheet1.Columns(0).Width = 180
    End Sub

    ''' <summary>
    ''' A fresh read-only report sheet: one header row with the given labels, no row header and 30
    ''' blank rows. Counts go to zero first so nothing of the previous report stays.
    ''' </summary>
    Private Sub DesignReport(ByVal arrLabels() As String)
        ' A single word-wrapping text cell type serves every column of the sheet.
        Dim txtCell As New FarPoint.Win.Spread.CellType.TextCellType
        txtCell.WordWrap = True
        sprReport_Sheet1.ColumnCount = 0
        sprReport_Sheet1.RowCount = 0
        sprReport_Sheet1.ColumnHeader.RowCount = 1
        sprReport_Sheet1.ColumnCount = arrLabels.Length
        ' Thirty rows keep an empty report looking like a grid. Each filler raises RowCount when
        ' its data needs more.
        sprReport_Sheet1.RowCount = 30
        sprReport_Sheet1.ColumnHeader.Visible = True
        sprReport_Sheet1.RowHeader.Visible = False
        For intCol As Integer = 0 To arrLabels.Length - 1
            sprReport_Sheet1.Columns(intCol).Label = arrLabels(intCol)
            sprReport_Sheet1.Columns(intCol).CellType = txtCell
            sprReport_Sheet1.Columns(intCol).Visible = True
            sprReport_Sheet1.Columns(intCol).Width = 90
        Next
        ' Read-only mode keeps report cells from being edited.
        sprReport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
    End Sub

    ''' <summary>
    ''' Applies the saved visibility and width of the current report's columns, matched by label,
    ''' as the other reports of this form do.
    ''' </summary>
    Private Sub ApplySavedColumnSettings()
        ' Exits when no saved structure is loaded, or when either tag is not a plain number. For
        ' example, Val("12") & "" gives "12" and matches, while a tag such as "12a" also gives
        ' "12" and does not match. This lets the tags be spliced as numbers into the filter below.
        If dsReportStructure.Tables.Count = 0 Or Val(ParentTag & "") & "" <> Trim(ParentTag & "") Or Val(ChildTag & "") & "" <> Trim(ChildTag & "") Then Exit Sub
        For intCol As Integer = 0 To sprReport_Sheet1.ColumnCount - 1
            ' Saved settings are found by parent tag, child tag and column label, so renaming a
            ' label loses its saved setting. Quotes in labels are doubled for the filter syntax.
            Dim arrSaved() As DataRow = dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprReport_Sheet1.Columns(intCol).Label, "'", "''") & "'")
            ' A column with no saved row keeps the layout's own visibility and width.
            If arrSaved.Length = 0 Then Continue For
            ' A null visibility counts as hidden. Only the first matching saved row is used.
            If IIf(IsDBNull(arrSaved(0)("ColumnVisibleValue")), False, arrSaved(0)("ColumnVisibleValue")) = True Then
                sprReport_Sheet1.Columns(intCol).Visible = True
                ' The width goes through Val, so a blank or non-numeric saved width gives 0.
                sprReport_Sheet1.Columns(intCol).Width = Val(arrSaved(0)("ColumnWidth").ToString)
            Else
                sprReport_Sheet1.Columns(intCol).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes a bold total row at intRow: the caption in column 0 and, for each listed column, the
    ''' sum of rows intFirstRow to intRow - 1.
    ''' </summary>
    Private Sub WriteTotalRow(ByVal intRow As Integer, ByVal intFirstRow As Integer, ByVal strCaption As String, ByVal intFromColumn As Integer)
        ' The sheet grows when the total falls on or past its last row.
        If intRow >= sprReport_Sheet1.RowCount Then sprReport_Sheet1.RowCount = intRow + 1
        sprReport_Sheet1.Cells(intRow, 0).Text = strCaption
        ' Columns before intFromColumn get no sum, so code and name columns stay blank. For
        ' example, the payment details pass 4 and sum from Working Days onward.
        For intCol As Integer = intFromColumn To sprReport_Sheet1.ColumnCount - 1
            Dim dblTotal As Double = 0
            ' Cells are read with Val, so a blank cell adds 0 and text adds its leading number.
            ' Rows holding 100, 250 and a blank give 350.
            For intLine As Integer = intFirstRow To intRow - 1
                dblTotal = dblTotal + Val(sprReport_Sheet1.Cells(intLine, intCol).Text)
            Next
            sprReport_Sheet1.Cells(intRow, intCol).Text = dblTotal.ToString
        Next
        ' Bold text and a light blue background set the total row apart from the data rows.
        sprReport_Sheet1.Rows(intRow).Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold)
        sprReport_Sheet1.Rows(intRow).BackColor = Color.LightBlue
    End Sub
#End Region

#Region "Transfer log"
    ''' <summary>
    ''' Lists the transfers of the chosen kind (branch, department, designation or class/level; log
    ''' events 1 to 4) from [Employee Transfer Log]: employee, date, from, to and who changed it.
    ''' Left employees are left out unless chkIncludeLeftEmployee is ticked.
    ''' </summary>
    Private Sub LoadTransferLogs()
        Try
            Dim intEvent As Integer
            Dim strKind As String
            ' Compares ChildTag with the Tags SetMenuIndex gave, so that routine must have run
            ' first. Any other tag, including the branch item's, falls to the branch log, event 1.
            Select Case ChildTag
                Case CStr(DepartmentTransferReportToolStripMenuItem1.Tag)
                    intEvent = 2 : strKind = "Department"
                Case CStr(DesignationTransferReportToolStripMenuItem1.Tag)
                    intEvent = 3 : strKind = "Designation"
                Case CStr(ClassLevelTransferReportToolStripMenuItem1.Tag)
                    intEvent = 4 : strKind = "Class/Level"
                Case Else
                    intEvent = 1 : strKind = "Branch"
            End Select
            ReportHeaderPanelSetting(strKind & " Transfer Report")
            ' The labels carry the kind, so each transfer report's saved column settings are
            ' matched by its own labels.
            DesignReport(New String() {"Employee ID", "Employee Name", "Date", "Original " & strKind, "Revised " & strKind, "Changed By"})
            sprReport_Sheet1.Columns(1).Width = 180
            sprReport_Sheet1.Columns(2).HorizontalAlignment = CellHorizontalAlignment.Center

            ' IsNull turns a missing middle or last name into "", so one null part does not make
            ' the whole name null.
            StrSql = "Select (A.FirstName+' '+IsNull(A.MiddleName,'')+' '+IsNull(A.LastName,'')) as Name,A.EmpID,B.TrnsferDate,B.OriginalEvent,B.ChangedEvent,B.UserID " & _
                     "From [EmployeeInfo] A Inner Join [Employee Transfer Log] B On A.EmployeeID=B.EmployeeID " & _
                     "Where B.TransferEvent=@TransferEvent And B.DeductorAssesseeNo=@DeductorAssesseeNo And A.DeductorID=@DeductorID"
            If chkIncludeLeftEmployee.Checked = False Then
                ' A left employee is one whose LeavingDate differs from the blank date mask. A
                ' null LeavingDate counts as the mask, so that employee is treated as still
                ' working.
                StrSql = StrSql & " And Isnull(A.LeavingDate,'  /  /    ') = '  /  /    '"
            End If
            ' The employee-order settings are checked in this order: code first, then serial
            ' number, otherwise first name. Transfer date is the second key, so each employee's
            ' transfers run oldest first.
            If blnAlwaysSortEmployeeByCode = True Then
                StrSql = StrSql & " Order By A.EmpID,B.TrnsferDate"
            ElseIf blnSortEmployeeBySrNo = True Then
                StrSql = StrSql & " Order By A.SrNo,B.TrnsferDate"
            Else
                StrSql = StrSql & " Order By A.FirstName,B.TrnsferDate"
            End If
            Dim dtLog As New DataTable
            Dim adLog As New SqlDataAdapter(StrSql, cnTpForms)
            adLog.SelectCommand.Parameters.AddWithValue("@TransferEvent", intEvent)
            adLog.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adLog.SelectCommand.Parameters.AddWithValue("@DeductorID", intDeductorId)
            ' A timeout of 0 lets the query run without a time limit.
            adLog.SelectCommand.CommandTimeout = 0
            CheckDatabaseConnection()
            adLog.Fill(dtLog)
            ' Rows grow to one more than the data, so a blank row stays below it.
            If dtLog.Rows.Count >= sprReport_Sheet1.RowCount Then sprReport_Sheet1.RowCount = dtLog.Rows.Count + 1
            For intRow As Integer = 0 To dtLog.Rows.Count - 1
                sprReport_Sheet1.Cells(intRow, 0).Text = dtLog.Rows(intRow)("EmpID").ToString
                sprReport_Sheet1.Cells(intRow, 1).Text = StanderdizeCapitalisation(dtLog.Rows(intRow)("Name").ToString)
                sprReport_Sheet1.Cells(intRow, 2).Text = dtLog.Rows(intRow)("TrnsferDate").ToString
                sprReport_Sheet1.Cells(intRow, 3).Text = dtLog.Rows(intRow)("OriginalEvent").ToString
                sprReport_Sheet1.Cells(intRow, 4).Text = dtLog.Rows(intRow)("ChangedEvent").ToString
                sprReport_Sheet1.Cells(intRow, 5).Text = dtLog.Rows(intRow)("UserID").ToString
            Next
            ' Saved settings are applied after filling, so they override the widths set above.
            ApplySavedColumnSettings()
        Catch ex As Exception
            LogError(ex.Message, "LoadTransferLogs", True)
        Finally
            ' StrSql is not local to this routine. Clearing it in Finally keeps this query out of
            ' the next report, even after an error.
            StrSql = ""
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Salary and payment details"
    ' Deduction columns of [Monthly Salary Details] that every salary report shows after the
    ' deduction heads of the salary structure, with their captions.
    Private ReadOnly arrStatutoryDeductions() As String = {"PF", "VPF", "ESIC", "PT", "TDS", "Advance", "LoanInstallment"}
    ''' <summary>
    ''' Each caption belongs to the deduction column at the same index of arrStatutoryDeductions, so
    ''' the two arrays must stay the same length and order.
    ''' </summary>
    Private ReadOnly arrStatutoryCaptions() As String = {"PF", "VPF", "ESIC", "P.Tax", "TDS", "Advance", "Loan Installment"}

    ''' <summary>
    ''' The salary rows of the chosen month (or of every month when strMonth is "") for the
    ''' organisation and the selected year, with the employee's code, name, department,
    ''' designation and branch, in the organisation's employee order. strBranch limits them to one
    ''' branch; lnEmployeeID to one employee.
    ''' </summary>
    Private Function LoadSalaryRows(ByVal strMonth As String, ByVal strBranch As String, Optional ByVal lnEmployeeID As Long = 0) As DataTable
        Dim dtSalary As New DataTable
        ' M.* brings every salary head in as a column, which SalaryHeads and the Show routines
        ' then look up by name.
        StrSql = "Select M.*,E.EmpID,E.SrNo,(E.FirstName+' '+IsNull(E.MiddleName,'')+' '+IsNull(E.LastName,'')) As EmployeeName,E.Department,E.Designation,E.Branch As EmployeeBranch " & _
                 "From [Monthly Salary Details] M Inner Join [EmployeeInfo] E On M.EmployeeID=E.EmployeeID " & _
                 "Where M.DeductorAssesseeNo=@DeductorAssesseeNo And E.DeductorId=@DeductorId And M.FY=@FY"
        ' The month is compared in upper case on both sides, so "april" and "April" select the
        ' same rows.
        If strMonth <> "" Then StrSql = StrSql & " And Upper(M.SalMonth)=@SalMonth"
        If strBranch <> "" Then StrSql = StrSql & " And E.Branch=@Branch"
        If lnEmployeeID <> 0 Then StrSql = StrSql & " And M.EmployeeID=@EmployeeID"
        If blnAlwaysSortEmployeeByCode = True Then
            StrSql = StrSql & " Order By E.EmpID,M.MonthID"
        ElseIf blnSortEmployeeBySrNo = True Then
            StrSql = StrSql & " Order By E.SrNo,M.MonthID"
        Else
            StrSql = StrSql & " Order By E.FirstName,M.MonthID"
        End If
        Dim adSalary As New SqlDataAdapter(StrSql, cnTpForms)
        adSalary.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adSalary.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
        ' The year filter is the first four characters of the financial year text on the
        ' organisation index.
        adSalary.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
        ' These parameters are added whether or not their conditions were appended. With strMonth
        ' "", strBranch "" or lnEmployeeID 0, the query text never names them.
        adSalary.SelectCommand.Parameters.AddWithValue("@SalMonth", UCase(strMonth))
        adSalary.SelectCommand.Parameters.AddWithValue("@Branch", strBranch)
        adSalary.SelectCommand.Parameters.AddWithValue("@EmployeeID", lnEmployeeID)
        adSalary.SelectCommand.CommandTimeout = 0
        CheckDatabaseConnection()
        adSalary.Fill(dtSalary)
        StrSql = ""
        Return dtSalary
    End Function

    ''' <summary>
    ''' The earning (blnEarnings) or deduction heads of the salary structure that the salary table
    ''' holds as columns.
    ''' </summary>
    Private Function SalaryHeads(ByVal dtSalary As DataTable, ByVal blnEarnings As Boolean) As List(Of String)
        Dim lstHeads As New List(Of String)
        ' Earning heads come from the SalaryDetails field of each structure row, and deduction
        ' heads from DeductionDetails. dsAllowance must be loaded first, which
        ' SalaryAndPaymentDetails does through LoadAllowancesAndDeductions.
        Dim strField As String = IIf(blnEarnings, "SalaryDetails", "DeductionDetails")
        For Each drHead As DataRow In dsAllowance.Tables(0).Rows
            Dim strHead As String = drHead(strField).ToString.Trim
            ' A head is kept only if it is non-blank, is a column of the salary table, is not
            ' already listed, and is not a statutory deduction. Callers append the statutory
            ' deductions at the end in their own order. For example, structure heads "Basic",
            ' "HRA", "Basic" and "PF" give Basic and HRA.
            If strHead <> "" AndAlso dtSalary.Columns.Contains(strHead) AndAlso Not lstHeads.Contains(strHead) _
               AndAlso Array.IndexOf(arrStatutoryDeductions, strHead) < 0 Then lstHeads.Add(strHead)
        Next
        Return lstHeads
    End Function

    ''' <summary>
    ''' The month's salaries in the layout the chosen report asks for. The payment details (with or
    ''' without the current pay scale rates) list each employee with attendance, the earning heads,
    ''' gross, the deductions and net pay; the department gross sums those by department; the bonus
    ''' sheet shows wages and bonus paid; the control statement totals every head. Branch, when one
    ''' is chosen, limits the employees. Nothing is listed until a month is chosen.
    ''' </summary>
    Private Sub SalaryAndPaymentDetails()
        Try
            Dim strTitle As String
            Select Case ChildTag
                Case CStr(MonthlySalaryDetailsWithCurrentPayScaleToolStripMenuItem.Tag) : strTitle = "Monthly Salary Details with Current Pay Scale"
                Case CStr(MonthlyPaymentDetailsDepartmentGrossToolStripMenuItem1.Tag) : strTitle = "Department wise Gross Salary"
                Case CStr(BonusPaymentSheetToolStripMenuItem.Tag) : strTitle = "Bonus Payment Sheet"
                Case CStr(MonthlySalaryControlStatementToolStripMenuItem1.Tag) : strTitle = "Monthly Salary Control Statement"
                Case CStr(SummaryToolStripMenuItem.Tag) : strTitle = "Monthly Payment Summary"
                Case Else : strTitle = "Monthly Payment Details"
            End Select
            ' The title shows even when no month is chosen. With a month it reads, for example,
            ' "Monthly Payment Details for April of F.Y." followed by the year text.
            ReportHeaderPanelSetting(strTitle & IIf(cboMonth.SelectedIndex = -1, "", " for " & cboMonth.Text) & " of F.Y." & frmOrganisationIndex.cboFinancialYear.Text)
            ' A two-column placeholder is laid out before the month check, so an early exit shows
            ' an empty sheet rather than the previous report.
            DesignReport(New String() {"Emp.ID", "Employee Name"})
            ' "ALL" is not accepted here; these reports cover one month only.
            If cboMonth.SelectedIndex = -1 Or cboMonth.Text = "ALL" Then Exit Sub

            ' Index 0 of the branch list stands for every branch, as does a hidden list. Both give
            ' "" and so no branch filter.
            Dim strBranch As String = IIf(cboBranch.Visible And cboBranch.SelectedIndex > 0, cboBranch.Text, "")
            LoadAllowancesAndDeductions()
            Dim dtSalary As DataTable = LoadSalaryRows(cboMonth.Text, strBranch)
            Dim lstEarnings As List(Of String) = SalaryHeads(dtSalary, True)
            Dim lstDeductions As List(Of String) = SalaryHeads(dtSalary, False)
            ' Statutory deductions follow the structure's deduction heads, in the fixed order of
            ' arrStatutoryDeductions. Only those the salary table holds are added.
            For intIndex As Integer = 0 To arrStatutoryDeductions.Length - 1
                If dtSalary.Columns.Contains(arrStatutoryDeductions(intIndex)) Then lstDeductions.Add(arrStatutoryDeductions(intIndex))
            Next

            Select Case ChildTag
                Case CStr(MonthlyPaymentDetailsDepartmentGrossToolStripMenuItem1.Tag)
                    ShowDepartmentGross(dtSalary, lstDeductions)
                ' The control statement and the payment summary share one layout.
                Case CStr(MonthlySalaryControlStatementToolStripMenuItem1.Tag), CStr(SummaryToolStripMenuItem.Tag)
                    ShowSalaryControlStatement(dtSalary, lstEarnings, lstDeductions)
                Case CStr(BonusPaymentSheetToolStripMenuItem.Tag)
                    ShowBonusSheet(dtSalary)
                Case Else
                    ' The flag adds the current pay scale rate columns to the payment details.
                    ShowPaymentDetails(dtSalary, lstEarnings, lstDeductions, ChildTag = CStr(MonthlySalaryDetailsWithCurrentPayScaleToolStripMenuItem.Tag))
            End Select
            ApplySavedColumnSettings()
        Catch ex As Exception
            LogError(ex.Message, "SalaryAndPaymentDetails", True)
        Finally
            StrSql = ""
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Sums the listed heads of one salary row through Val, so null or blank values add 0. Every
    ''' head must be a column of the row, which SalaryHeads and the statutory loop ensure.
    ''' </summary>
    Private Function DeductionTotal(ByVal drSalary As DataRow, ByVal lstDeductions As List(Of String)) As Double
        Dim dblTotal As Double = 0
        For Each strHead As String In lstDeductions
            dblTotal = dblTotal + Val(drSalary(strHead).ToString)
        Next
        Return dblTotal
    End Function

    Private Sub ShowPaymentDetails(ByVal dtSalary As DataTable, ByVal lstEarnings As List(Of String), ByVal lstDeductions As List(Of String), ByVal blnPayScale As Boolean)
        ' Labels are built in the same order the loop below fills cells: five fixed columns, then
        ' each earning head's rate when blnPayScale is set, then the earning heads, gross, the
        ' deductions, total deduction and net pay.
        Dim lstLabels As New List(Of String)(New String() {"Emp.ID", "Employee Name", "Department", "Designation", "Working Days"})
        Dim dtPayScale As New DataTable
        If blnPayScale Then
            For Each strHead As String In lstEarnings
                lstLabels.Add(strHead & " (Rate)")
            Next
            ' Pay scale rows up to the selected year, newest year and month first.
            StrSql = "Select * From [Deductor Salray Detail] Where DeductorAssesseeNo=@DeductorAssesseeNo And DeductorId=@DeductorId And AY<=@AY Order By AY DESC,MonthNo DESC"
            Dim adPayScale As New SqlDataAdapter(StrSql, cnTpForms)
            adPayScale.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adPayScale.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            adPayScale.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
            CheckDatabaseConnection()
            adPayScale.Fill(dtPayScale)
        End If
        lstLabels.AddRange(lstEarnings)
        lstLabels.Add("Gross Salary")
        For Each strHead As String In lstDeductions
            ' Statutory heads show their caption, so "PT" appears as "P.Tax" and "LoanInstallment"
            ' as "Loan Installment". Other heads show their own name.
            lstLabels.Add(IIf(Array.IndexOf(arrStatutoryDeductions, strHead) >= 0, arrStatutoryCaptions(Math.Max(Array.IndexOf(arrStatutoryDeductions, strHead), 0)), strHead))
        Next
        lstLabels.Add("Total Deduction")
        lstLabels.Add("Net Pay")
        DesignReport(lstLabels.ToArray)
        sprReport_Sheet1.Columns(1).Width = 180
        If dtSalary.Rows.Count >= sprReport_Sheet1.RowCount Then sprReport_Sheet1.RowCount = dtSalary.Rows.Count + 1

        For intRow As Integer = 0 To dtSalary.Rows.Count - 1
            Dim drSalary As DataRow = dtSalary.Rows(intRow)
            Dim intCol As Integer = 0
            sprReport_Sheet1.Cells(intRow, 0).Text = drSalary("EmpID").ToString
            sprReport_Sheet1.Cells(intRow, 1).Text = StanderdizeCapitalisation(drSalary("EmployeeName").ToString)
            sprReport_Sheet1.Cells(intRow, 2).Text = drSalary("Department").ToString
            sprReport_Sheet1.Cells(intRow, 3).Text = drSalary("Designation").ToString
            ' Val turns a blank working-days value into 0.
            sprReport_Sheet1.Cells(intRow, 4).Text = Val(drSalary("WorkingDays").ToString).ToString
            intCol = 5
            If blnPayScale Then
                ' Picks this employee's pay scale rows newest first, so arrRate(0) holds the
                ' latest rates. When the pay scale table has no EmployeeId column, no rates are
                ' shown.
                Dim arrRate() As DataRow = If(dtPayScale.Columns.Contains("EmployeeId"), dtPayScale.Select("EmployeeId=" & Val(drSalary("EmployeeID").ToString).ToString, "AY DESC,MonthNo DESC"), New DataRow() {})
                For Each strHead As String In lstEarnings
                    ' A missing rate leaves the cell blank, but intCol still advances, keeping
                    ' every later value under its label.
                    If arrRate.Length > 0 AndAlso dtPayScale.Columns.Contains(strHead) Then sprReport_Sheet1.Cells(intRow, intCol).Text = Val(arrRate(0)(strHead).ToString).ToString
                    intCol = intCol + 1
                Next
            End If
            For Each strHead As String In lstEarnings
                sprReport_Sheet1.Cells(intRow, intCol).Text = Val(drSalary(strHead).ToString).ToString
                intCol = intCol + 1
            Next
            sprReport_Sheet1.Cells(intRow, intCol).Text = Val(drSalary("GrossSalary").ToString).ToString
            intCol = intCol + 1
            For Each strHead As String In lstDeductions
                sprReport_Sheet1.Cells(intRow, intCol).Text = Val(drSalary(strHead).ToString).ToString
                intCol = intCol + 1
            Next
            ' Total deduction is recomputed from the shown heads, so it equals the sum of the
            ' deduction columns on the row.
            sprReport_Sheet1.Cells(intRow, intCol).Text = DeductionTotal(drSalary, lstDeductions).ToString
            ' Net pay is the stored SalaryPayable, not gross minus the total shown.
            sprReport_Sheet1.Cells(intRow, intCol + 1).Text = Val(drSalary("SalaryPayable").ToString).ToString
        Next
        ' The total row goes directly below the data and sums from Working Days onward.
        If dtSalary.Rows.Count > 0 Then WriteTotalRow(dtSalary.Rows.Count, 0, "Total", 4)
    End Sub

    Private Sub ShowDepartmentGross(ByVal dtSalary As DataTable, ByVal lstDeductions As List(Of String))
        DesignReport(New String() {"Department", "No. of Employees", "Gross Salary", "Total Deduction", "Net Pay"})
        sprReport_Sheet1.Columns(0).Width = 180
        Dim lstDepartments As New List(Of String)
        For Each drSalary As DataRow In dtSalary.Rows
            ' Department names are collected as distinct exact strings, so a blank department
            ' forms its own group.
            If Not lstDepartments.Contains(drSalary("Department").ToString) Then lstDepartments.Add(drSalary("Department").ToString)
        Next
        ' Sorting puts the blank department first, where it shows as "(No Department)".
        lstDepartments.Sort()
        If lstDepartments.Count >= sprReport_Sheet1.RowCount Then sprReport_Sheet1.RowCount = lstDepartments.Count + 1
        For intRow As Integer = 0 To lstDepartments.Count - 1
            Dim dblGross, dblDeduction, dblNet As Double
            Dim intCount As Integer = 0
            dblGross = 0 : dblDeduction = 0 : dblNet = 0
            ' The whole salary table is scanned once for each department.
            For Each drSalary As DataRow In dtSalary.Rows
                If drSalary("Department").ToString <> lstDepartments(intRow) Then Continue For
                intCount = intCount + 1
                dblGross = dblGross + Val(drSalary("GrossSalary").ToString)
                dblDeduction = dblDeduction + DeductionTotal(drSalary, lstDeductions)
                dblNet = dblNet + Val(drSalary("SalaryPayable").ToString)
            Next
            sprReport_Sheet1.Cells(intRow, 0).Text = IIf(lstDepartments(intRow) = "", "(No Department)", lstDepartments(intRow))
            sprReport_Sheet1.Cells(intRow, 1).Text = intCount.ToString
            sprReport_Sheet1.Cells(intRow, 2).Text = dblGross.ToString
            sprReport_Sheet1.Cells(intRow, 3).Text = dblDeduction.ToString
            sprReport_Sheet1.Cells(intRow, 4).Text = dblNet.ToString
        Next
        ' Totals start at column 1, so the total row also gives the number of employees.
        If lstDepartments.Count > 0 Then WriteTotalRow(lstDepartments.Count, 0, "Total", 1)
    End Sub

    Private Sub ShowBonusSheet(ByVal dtSalary As DataTable)
        DesignReport(New String() {"Emp.ID", "Employee Name", "Designation", "Working Days", "Wages", "Bonus"})
        sprReport_Sheet1.Columns(1).Width = 180
        If dtSalary.Rows.Count >= sprReport_Sheet1.RowCount Then sprReport_Sheet1.RowCount = dtSalary.Rows.Count + 1
        For intRow As Integer = 0 To dtSalary.Rows.Count - 1
            Dim drSalary As DataRow = dtSalary.Rows(intRow)
            sprReport_Sheet1.Cells(intRow, 0).Text = drSalary("EmpID").ToString
            sprReport_Sheet1.Cells(intRow, 1).Text = StanderdizeCapitalisation(drSalary("EmployeeName").ToString)
            sprReport_Sheet1.Cells(intRow, 2).Text = drSalary("Designation").ToString
            sprReport_Sheet1.Cells(intRow, 3).Text = Val(drSalary("WorkingDays").ToString).ToString
            sprReport_Sheet1.Cells(intRow, 4).Text = Val(drSalary("Wages").ToString).ToString
            ' Bonus is filled only when the salary table has a Bonus column. Otherwise the column
            ' stays blank and totals 0.
            If dtSalary.Columns.Contains("Bonus") Then sprReport_Sheet1.Cells(intRow, 5).Text = Val(drSalary("Bonus").ToString).ToString
        Next
        ' Totals start at column 4, so wages and bonus are summed but working days are not.
        If dtSalary.Rows.Count > 0 Then WriteTotalRow(dtSalary.Rows.Count, 0, "Total", 4)
    End Sub

    Private Sub ShowSalaryControlStatement(ByVal dtSalary As DataTable, ByVal lstEarnings As List(Of String), ByVal lstDeductions As List(Of String))
        ' One line per amount. No total row is written because the statement already ends in
        ' totals.
        DesignReport(New String() {"Particulars", "Amount"})
        sprReport_Sheet1.Columns(0).Width = 220
        Dim intRow As Integer = 0
        Dim lstLines As New List(Of KeyValuePair(Of String, Double))
        ' The first line puts the count of salary rows in the Amount column.
        lstLines.Add(New KeyValuePair(Of String, Double)("No. of Employees", dtSalary.Rows.Count))
        For Each strHead As String In lstEarnings
            lstLines.Add(New KeyValuePair(Of String, Double)(strHead, ColumnTotal(dtSalary, strHead)))
        Next
        lstLines.Add(New KeyValuePair(Of String, Double)("Gross Salary", ColumnTotal(dtSalary, "GrossSalary")))
        Dim dblDeductions As Double = 0
        For Each strHead As String In lstDeductions
            Dim intStatutory As Integer = Array.IndexOf(arrStatutoryDeductions, strHead)
            ' Each line's amount is the column total over every listed salary row.
            lstLines.Add(New KeyValuePair(Of String, Double)(IIf(intStatutory >= 0, arrStatutoryCaptions(Math.Max(intStatutory, 0)), strHead), ColumnTotal(dtSalary, strHead)))
            ' Total deduction adds the same column totals shown on the lines above it.
            dblDeductions = dblDeductions + ColumnTotal(dtSalary, strHead)
        Next
        lstLines.Add(New KeyValuePair(Of String, Double)("Total Deduction", dblDeductions))
        lstLines.Add(New KeyValuePair(Of String, Double)("Net Pay", ColumnTotal(dtSalary, "SalaryPayable")))
        If lstLines.Count >= sprReport_Sheet1.RowCount Then sprReport_Sheet1.RowCount = lstLines.Count + 1
        For Each kvLine As KeyValuePair(Of String, Double) In lstLines
            sprReport_Sheet1.Cells(intRow, 0).Text = kvLine.Key
            sprReport_Sheet1.Cells(intRow, 1).Text = kvLine.Value.ToString
            intRow = intRow + 1
        Next
    End Sub

    Private Function ColumnTotal(ByVal dtSalary As DataTable, ByVal strColumn As String) As Double
        Dim dblTotal As Double = 0
        ' A head missing from the table totals 0 instead of raising an error.
        If Not dtSalary.Columns.Contains(strColumn) Then Return 0
        For Each drSalary As DataRow In dtSalary.Rows
            dblTotal = dblTotal + Val(drSalary(strColumn).ToString)
        Next
        Return dblTotal
    End Function
#End Region

#Region "Employee wise TDS"
    ''' <summary>
    ''' Each employee's salary and tax deducted over the year, from the monthly salaries: gross,
    ''' TDS, surcharge, education cess and their total, with a total row.
    ''' </summary>
    Private Sub EmployeeWiseTDSReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeWiseTDSReportToolStripMenuItem.Click
        ' The tags are set here because this report starts directly from its menu item.
        ' ApplySavedColumnSettings reads them to find the saved columns.
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ChildTag = CStr(EmployeeWiseTDSReportToolStripMenuItem.Tag)
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        ' The report lists every employee with salary rows, so the left-employee option is hidden.
        chkIncludeLeftEmployee.Visible = False
        ReportHeaderPanelSetting("Employee wise TDS Report of F.Y." & frmOrganisationIndex.cboFinancialYear.Text)
        DesignReport(New String() {"Emp.ID", "Employee Name", "Gross Salary", "TDS", "Surcharge", "Edu.Cess", "Total Tax"})
        sprReport_Sheet1.Columns(1).Width = 180
        Try
            Dim intRow As Integer = -1
            Dim strEmployee As String = ""
            ' Salary rows of every month of the year, across all branches. A new sheet row starts
            ' whenever EmployeeID differs from the previous row's.
            For Each drSalary As DataRow In LoadSalaryRows("", "").Rows
                If drSalary("EmployeeID").ToString <> strEmployee Then
                    strEmployee = drSalary("EmployeeID").ToString
                    intRow = intRow + 1
                    ' One spare row is kept below the current one for the total row.
                    If intRow >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount = intRow + 2
                    sprReport_Sheet1.Cells(intRow, 0).Text = drSalary("EmpID").ToString
                    sprReport_Sheet1.Cells(intRow, 1).Text = StanderdizeCapitalisation(drSalary("EmployeeName").ToString)
                End If
                ' The four amounts are in sheet order: gross, TDS, surcharge and education cess.
                Dim arrAmounts() As Double = {Val(drSalary("GrossSalary").ToString), Val(drSalary("TDS").ToString), Val(drSalary("Surcharge").ToString), Val(drSalary("EduCess").ToString)}
                For intCol As Integer = 0 To 3
                    ' Each month's amount is added to what the cell already holds, and a new blank
                    ' cell reads as 0. For example, two months of TDS 1000 and 1500 leave 2500.
                    sprReport_Sheet1.Cells(intRow, intCol + 2).Text = (Val(sprReport_Sheet1.Cells(intRow, intCol + 2).Text) + arrAmounts(intCol)).ToString
                Next
                ' Total Tax adds TDS, surcharge and cess only; gross salary is left out.
                sprReport_Sheet1.Cells(intRow, 6).Text = (Val(sprReport_Sheet1.Cells(intRow, 6).Text) + arrAmounts(1) + arrAmounts(2) + arrAmounts(3)).ToString
            Next
            ' intRow stays -1 when no salary rows were found, and then no total row is written.
            ' Otherwise totals start at Gross Salary.
            If intRow >= 0 Then WriteTotalRow(intRow + 1, 0, "Total", 2)
            ApplySavedColumnSettings()
        Catch ex As Exception
            LogError(ex.Message, "EmployeeWiseTDSReportToolStripMenuItem_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

#Region "PF and ESIC"
    ''' <summary>
    ''' The PF and ESIC reports. For the chosen month: the PF summary (PF wages, employee PF and
    ''' VPF, the employer's 12% split into pension, 8.33% of wages up to 15000, and PF), the ESIC
    ''' summary (gross, employee ESIC and the employer's share at the organisation's ESIC rate) and
    ''' the PF/PT deductions. For the chosen employee, month by month over the year: the ESIC
    ''' report and the PF balance with its running total. Nothing is listed until the month or
    ''' employee is chosen.
    ''' </summary>
    Private Sub PFAndESICDetails()
        Try
            ' The employee ESIC, PF balance and employee PF reports run month by month for one
            ' employee. Every other tag is a monthly report over all employees.
            Dim blnEmployeeReport As Boolean = (ChildTag = CStr(EmployeeESICReportToolStripMenuItem1.Tag) Or ChildTag = CStr(PFBalanceReportOfAnEmployeeToolStripMenuItem2.Tag) Or ChildTag = CStr(EmployeePFReportToolStripMenuItem.Tag))
            Dim dtSalary As DataTable
            Dim dblEmployerESICRate As Double = 0
            ' The employer ESIC rate comes from the first row of the organisation's ESIC master.
            ' Without a master row it stays 0, and every employer share is 0.
            If Not frmOrganisationIndex.dsESICMaster Is Nothing AndAlso frmOrganisationIndex.dsESICMaster.Tables.Count > 0 AndAlso frmOrganisationIndex.dsESICMaster.Tables(0).Rows.Count > 0 Then
                dblEmployerESICRate = Val(frmOrganisationIndex.dsESICMaster.Tables(0).Rows(0)("ESICEmployerContributionRate").ToString)
            End If

            If blnEmployeeReport Then
                ' This one-column sheet remains if no employee is chosen.
                DesignReport(New String() {"Month"})
                If cboEmp_Ded_Purchaser.SelectedIndex = -1 Then Exit Sub
                ' Each combo item is indexed like a row: item 0 is the employee key passed to
                ' LoadSalaryRows, and item 1 is the displayed name.
                Dim lnEmployeeID As Long = Val(cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(0).ToString)
                Dim strName As String = cboEmp_Ded_Purchaser.Items(cboEmp_Ded_Purchaser.SelectedIndex)(1).ToString
                ' All months for this employee, in MonthID order, which the running balance below
                ' relies on.
                dtSalary = LoadSalaryRows("", "", lnEmployeeID)
                If ChildTag = CStr(EmployeeESICReportToolStripMenuItem1.Tag) Then
                    ReportHeaderPanelSetting("ESIC Report of " & strName & " for F.Y." & frmOrganisationIndex.cboFinancialYear.Text)
                    DesignReport(New String() {"Month", "Gross Salary", "Employee ESIC", "Employer ESIC", "Total"})
                Else
                    ReportHeaderPanelSetting(IIf(ChildTag = CStr(EmployeePFReportToolStripMenuItem.Tag), "PF Report of ", "PF Balance of ") & strName & " for F.Y." & frmOrganisationIndex.cboFinancialYear.Text)
                    DesignReport(New String() {"Month", "PF Wages", "Employee PF", "VPF", "Employer PF", "Total", "Balance"})
                End If
                If dtSalary.Rows.Count >= sprReport_Sheet1.RowCount Then sprReport_Sheet1.RowCount = dtSalary.Rows.Count + 1
                Dim dblBalance As Double = 0
                For intRow As Integer = 0 To dtSalary.Rows.Count - 1
                    Dim drSalary As DataRow = dtSalary.Rows(intRow)
                    sprReport_Sheet1.Cells(intRow, 0).Text = drSalary("SalMonth").ToString
                    If ChildTag = CStr(EmployeeESICReportToolStripMenuItem1.Tag) Then
                        Dim dblGross As Double = Val(drSalary("GrossSalary").ToString)
                        Dim dblEmployee As Double = Val(drSalary("ESIC").ToString)
                        ' Employer ESIC is charged only in months where the employee paid ESIC,
                        ' rounded up to a whole amount. For example, gross 15000 at a rate of 3.25
                        ' gives 487.5, shown as 488.
                        Dim dblEmployer As Double = IIf(dblEmployee > 0, Math.Ceiling(dblGross * dblEmployerESICRate / 100), 0)
                        sprReport_Sheet1.Cells(intRow, 1).Text = dblGross.ToString
                        sprReport_Sheet1.Cells(intRow, 2).Text = dblEmployee.ToString
                        sprReport_Sheet1.Cells(intRow, 3).Text = dblEmployer.ToString
                        sprReport_Sheet1.Cells(intRow, 4).Text = (dblEmployee + dblEmployer).ToString
                    Else
                        Dim dblPF As Double = Val(drSalary("PF").ToString)
                        Dim dblVPF As Double = Val(drSalary("VPF").ToString)
                        ' The employer PF is taken as equal to the employee PF, so each month adds
                        ' PF twice plus VPF. For example, PF 1200 and VPF 300 add 2700 a month,
                        ' giving a balance of 5400 after two months.
                        dblBalance = dblBalance + dblPF + dblVPF + dblPF
                        sprReport_Sheet1.Cells(intRow, 1).Text = Val(drSalary("Wages").ToString).ToString
                        sprReport_Sheet1.Cells(intRow, 2).Text = dblPF.ToString
                        sprReport_Sheet1.Cells(intRow, 3).Text = dblVPF.ToString
                        sprReport_Sheet1.Cells(intRow, 4).Text = dblPF.ToString
                        sprReport_Sheet1.Cells(intRow, 5).Text = (dblPF + dblVPF + dblPF).ToString
                        sprReport_Sheet1.Cells(intRow, 6).Text = dblBalance.ToString
                    End If
                Next
                If dtSalary.Rows.Count > 0 Then
                    WriteTotalRow(dtSalary.Rows.Count, 0, "Total", 1)
                    ' WriteTotalRow sums the Balance column like the others. In the PF reports,
                    ' that cell of the total row is replaced by the closing balance.
                    If ChildTag <> CStr(EmployeeESICReportToolStripMenuItem1.Tag) Then sprReport_Sheet1.Cells(dtSalary.Rows.Count, 6).Text = dblBalance.ToString
                End If
                ApplySavedColumnSettings()
                Exit Sub
            End If

            Dim strTitle As String
            Select Case ChildTag
                Case CStr(ESICSummaryReportToolStripMenuItem1.Tag) : strTitle = "ESIC Summary Report"
                Case CStr(MonthlyPFPTDeductionDetailsToolStripMenuItem1.Tag) : strTitle = "PF / PT Deduction Details"
                Case Else : strTitle = "PF Summary Report"
            End Select
            ReportHeaderPanelSetting(strTitle & IIf(cboMonth.SelectedIndex = -1, "", " for " & cboMonth.Text) & " of F.Y." & frmOrganisationIndex.cboFinancialYear.Text)
            DesignReport(New String() {"Emp.ID", "Employee Name"})
            ' As in the salary reports, no month or "ALL" leaves only the placeholder sheet.
            If cboMonth.SelectedIndex = -1 Or cboMonth.Text = "ALL" Then Exit Sub
            dtSalary = LoadSalaryRows(cboMonth.Text, "")

            Dim dtNumbers As New DataTable
            ' The left joins keep every employee of the organisation, with null PF or ESIC numbers
            ' where no detail row exists for this organisation.
            StrSql = "Select E.EmployeeID,P.PFAccountNo,S.ESICID From [EmployeeInfo] E Left Join (Select * From [Employee PFVPF Details] Where DeductorAssesseeNo=@DeductorAssesseeNo) P On E.EmployeeID=P.EmployeeID " & _
                     "Left Join (Select * From [Employee ESIC Details] Where DeductorAssesseeNo=@DeductorAssesseeNo) S On E.EmployeeID=S.EmployeeID Where E.DeductorId=@DeductorId"
            Dim adNumbers As New SqlDataAdapter(StrSql, cnTpForms)
            adNumbers.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adNumbers.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            CheckDatabaseConnection()
            adNumbers.Fill(dtNumbers)

            Select Case ChildTag
                Case CStr(ESICSummaryReportToolStripMenuItem1.Tag)
                    DesignReport(New String() {"Emp.ID", "Employee Name", "ESIC No.", "Gross Salary", "Employee ESIC", "Employer ESIC", "Total"})
                Case CStr(MonthlyPFPTDeductionDetailsToolStripMenuItem1.Tag)
                    DesignReport(New String() {"Emp.ID", "Employee Name", "PF", "VPF", "P.Tax", "ESIC", "Total"})
                Case Else
                    DesignReport(New String() {"Emp.ID", "Employee Name", "PF No.", "PF Wages", "Employee PF", "VPF", "Pension Fund", "Employer PF", "Total"})
            End Select
            sprReport_Sheet1.Columns(1).Width = 180

            Dim intRowNo As Integer = 0
            For Each drSalary As DataRow In dtSalary.Rows
                Dim dblPF As Double = Val(drSalary("PF").ToString)
                Dim dblVPF As Double = Val(drSalary("VPF").ToString)
                Dim dblESIC As Double = Val(drSalary("ESIC").ToString)
                Dim dblPT As Double = Val(drSalary("PT").ToString)
                ' The number lookup uses the employee key, and Val keeps the filter a plain
                ' number.
                Dim arrNumbers() As DataRow = dtNumbers.Select("EmployeeID=" & Val(drSalary("EmployeeID").ToString).ToString)
                Select Case ChildTag
                    Case CStr(ESICSummaryReportToolStripMenuItem1.Tag)
                        ' Each report lists only employees with something to show: the ESIC
                        ' summary needs ESIC paid, PF/PT needs any of PF, VPF, PT or ESIC, and the
                        ' PF summary needs PF paid.
                        If dblESIC <= 0 Then Continue For
                    Case CStr(MonthlyPFPTDeductionDetailsToolStripMenuItem1.Tag)
                        If dblPF + dblVPF + dblPT + dblESIC <= 0 Then Continue For
                    Case Else
                        If dblPF <= 0 Then Continue For
                End Select
                ' Rows grow one at a time, so a spare row stays below the last one written.
                If intRowNo >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                sprReport_Sheet1.Cells(intRowNo, 0).Text = drSalary("EmpID").ToString
                sprReport_Sheet1.Cells(intRowNo, 1).Text = StanderdizeCapitalisation(drSalary("EmployeeName").ToString)
                Select Case ChildTag
                    Case CStr(ESICSummaryReportToolStripMenuItem1.Tag)
                        Dim dblGross As Double = Val(drSalary("GrossSalary").ToString)
                        ' Employer ESIC is the organisation's rate applied to gross, rounded up.
                        ' Every employee reaching this line has paid ESIC, because of the filter
                        ' above.
                        Dim dblEmployer As Double = Math.Ceiling(dblGross * dblEmployerESICRate / 100)
                        If arrNumbers.Length > 0 Then sprReport_Sheet1.Cells(intRowNo, 2).Text = arrNumbers(0)("ESICID").ToString
                        sprReport_Sheet1.Cells(intRowNo, 3).Text = dblGross.ToString
                        sprReport_Sheet1.Cells(intRowNo, 4).Text = dblESIC.ToString
                        sprReport_Sheet1.Cells(intRowNo, 5).Text = dblEmployer.ToString
                        sprReport_Sheet1.Cells(intRowNo, 6).Text = (dblESIC + dblEmployer).ToString
                    Case CStr(MonthlyPFPTDeductionDetailsToolStripMenuItem1.Tag)
                        sprReport_Sheet1.Cells(intRowNo, 2).Text = dblPF.ToString
                        sprReport_Sheet1.Cells(intRowNo, 3).Text = dblVPF.ToString
                        sprReport_Sheet1.Cells(intRowNo, 4).Text = dblPT.ToString
                        sprReport_Sheet1.Cells(intRowNo, 5).Text = dblESIC.ToString
                        sprReport_Sheet1.Cells(intRowNo, 6).Text = (dblPF + dblVPF + dblPT + dblESIC).ToString
                    Case Else
                        Dim dblWages As Double = Val(drSalary("Wages").ToString)
                        ' The pension fund is 8.33% of wages capped at 15000, rounded half away
                        ' from zero, and never more than the employee PF. The rest of the
                        ' employer's share, taken as equal to the employee PF, is shown as
                        ' Employer PF. For example, wages 10000 and PF 1200 give a pension of 833
                        ' and an Employer PF of 367.
                        Dim dblPension As Double = Math.Min(Math.Round(Math.Min(dblWages, 15000) * 0.0833, 0, MidpointRounding.AwayFromZero), dblPF)
                        If arrNumbers.Length > 0 Then sprReport_Sheet1.Cells(intRowNo, 2).Text = arrNumbers(0)("PFAccountNo").ToString
                        sprReport_Sheet1.Cells(intRowNo, 3).Text = dblWages.ToString
                        sprReport_Sheet1.Cells(intRowNo, 4).Text = dblPF.ToString
                        sprReport_Sheet1.Cells(intRowNo, 5).Text = dblVPF.ToString
                        sprReport_Sheet1.Cells(intRowNo, 6).Text = dblPension.ToString
                        sprReport_Sheet1.Cells(intRowNo, 7).Text = (dblPF - dblPension).ToString
                        ' Total counts employee PF, VPF and an equal employer PF.
                        sprReport_Sheet1.Cells(intRowNo, 8).Text = (dblPF + dblVPF + dblPF).ToString
                End Select
                intRowNo = intRowNo + 1
            Next
            ' Totals start at column 3, skipping the PF or ESIC number in column 2. The PF/PT
            ' report has amounts from column 2 and sums from there.
            If intRowNo > 0 Then WriteTotalRow(intRowNo, 0, "Total", IIf(ChildTag = CStr(MonthlyPFPTDeductionDetailsToolStripMenuItem1.Tag), 2, 3))
            ApplySavedColumnSettings()
        Catch ex As Exception
            LogError(ex.Message, "PFAndESICDetails", True)
        Finally
            StrSql = ""
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

End Class
