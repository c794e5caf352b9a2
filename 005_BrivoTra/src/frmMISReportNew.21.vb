' Builds the employee-wise year-to-date salary summary in the report grid for the financial year
' picked on the organisation index form. The handler first loads per-employee attendance totals
' into a DataTable, then lays out the sheet: five fixed attendance columns, one column per
' allowance head and per deduction head taken from the newest salary structure year not after the
' selected year, and a fixed tail of statutory and payout columns. Each dynamic column label is
' also appended to the salary query as a Sum alias, so the label later serves as the reader column
' name when cells are filled. The sheet is then trimmed to its filled rows and passed to
' CustomizeReportStructure.
Imports System.Data.SqlClient
Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    Private Sub EmployeeWiseYToDSalarySummaryToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EmployeeWiseYToDSalarySummaryToolStripMenuItem1.Click
        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = EmployeeWiseYToDSalarySummaryToolStripMenuItem1.Tag
        '------Above two tag is used for hide and show optios in task bar
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        ' Fixed aggregates over the salary rows of the year; allowance and deduction sums are
        ' appended to this list further down. The aliases here (TotalDays, SalReceivedDays,
        ' GrossSalary, PF and the rest) are read back by name in the fill loop, so renaming one
        ' means changing the matching reader key too.
        Dim strFirstMonths As String = "Sum(WorkingDays) as TotalDays, Sum(ActualWorkingDays) as SalReceivedDays," &
            "Sum(PF) As PF,Sum(NetSalary) As NetSalary," &
            "Sum(GrossSalary) As GrossSalary,Sum(ESIC) As ESIC,Sum(Advance) As Advance,Sum(TDS) As TDS,Sum(SalaryPayable) As SalaryPayable," &
            "Sum(SpecialCommission) As SpecialCommission,Sum(Overtime) As Overtime,Sum(PT) As PT,Sum(LoanInstallment) As LoanInstallment  "
        Dim intGrossSalaryIndex As Integer
        Dim intColumnIndex As Integer
        Dim intLoop As Integer
        Dim intPFIndex As Integer
        ' Holds "-1" until the first structure row of a loop has stored its FinancialYear; it is
        ' reset before the deduction loop.
        Dim strOldYear As String = "-1"
        ' One row per employee with week-off, unpaid-leave and present-day totals for the @AY year
        ' of this deductor; the fill loop looks employees up here by EmployeeId.
        Dim strAttendanceSql As String = "Select EmployeeId,Sum(NoOfWeekDays) as TotalWOff,Sum(Unpaidleaves) TotalUL,Sum(PresentDays) as TotalPresent" & " From [Employee Attaindence Register] Where AY =@AY And DeductorId =" & intDeductorId.ToString & " Group by EmployeeId"
        Dim da As New SqlDataAdapter
        Dim ds As New DataSet
        Dim dtAttendance As New DataTable

        CheckDatabaseConnection()
        Dim dta As New SqlDataAdapter(strAttendanceSql, cnTpForms)
        ' @AY is bound to the first four characters of the financial year text, the same prefix
        ' later used for @FY and for the structure-year filter.
        dta.SelectCommand.Parameters.AddWithValue("@AY", frmOrganisationIndex.cboFinancialYear.Text.Substring(0, 4))
        dta.Fill(ds, "Attendance")

        dtAttendance = ds.Tables("Attendance")

        '-----------Hide CheckBox of Include Left Employee----------
        chkIncludeLeftEmployee.Visible = False

        ReportHeaderPanelSetting("Employeewise Y-to-D Salary Summary For F.Y. " & frmOrganisationIndex.cboFinancialYear.Text)

        ' Dropping the counts to zero before setting them clears labels, cell types and data left
        ' by an earlier report; the 51 columns and 50 rows are starting sizes that grow as needed
        ' and are cut back later.
        sprReport_Sheet1.ColumnCount = 0
        sprReport_Sheet1.ColumnCount = 51
        sprReport_Sheet1.RowCount = 0
        sprReport_Sheet1.RowCount = 50
        sprReport_Sheet1.ColumnHeader.RowCount = 1
        sprReport_Sheet1.ColumnHeader.Visible = True
        sprReport_Sheet1.RowHeader.Visible = False

        sprReport_Sheet1.Columns(0).Label = "Employee"
        ' The employee column merges equal adjacent cells and offers an auto filter.
        sprReport_Sheet1.Columns(0).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        sprReport_Sheet1.Columns(0).AllowAutoFilter = True

        sprReport_Sheet1.Columns(1).Label = "Total Days"
        sprReport_Sheet1.Columns(2).Label = "Weekly Off Day"
        sprReport_Sheet1.Columns(3).Label = "Present Days"
        sprReport_Sheet1.Columns(4).Label = "Unpaid Leave"
        sprReport_Sheet1.Columns(5).Label = "Salary Received for Days"

        ' Columns 0 to 5 are the fixed employee and day columns, so dynamic allowance columns
        ' start at 6.
        intColumnIndex = 6
        Dim ctNumberCellType As New FarPoint.Win.Spread.CellType.NumberCellType
        ' A single number cell type is shared by every amount column and cell, so the fraction
        ' setting applies to all of them at once.
        If blnExcludeFraction = True Then
            ctNumberCellType.DecimalPlaces = 0
        Else
            ctNumberCellType.DecimalPlaces = 2
        End If

        ' Called before the loops below, which read dsAllowance.Tables(0).
        LoadAllowancesAndDeductions()
        'Setting for Allowance
        For intLoop = 0 To dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC").Length - 1
            If strOldYear = "-1" Then strOldYear = dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(intLoop).Item("FinancialYear")
            If Not strOldYear = dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(intLoop).Item("FinancialYear") Then
                Exit For
            End If
            If Trim(IIf(dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(intLoop).Item("SalaryDetails") Is DBNull.Value, "", dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(intLoop).Item("SalaryDetails"))) = "" Then
                Continue For
            End If
            If intColumnIndex <= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
            sprReport_Sheet1.Columns(intColumnIndex).Label = IIf(dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(intLoop).Item("SalaryDetails") Is DBNull.Value, "", dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(intLoop).Item("SalaryDetails"))
            sprReport_Sheet1.Columns(intColumnIndex).CellType = ctNumberCellType
            ' Adds Sum([label]) As [label] for the new head. A "]" in the name is doubled to keep
            ' the bracketed identifier valid, so "Bonus]X" becomes [Bonus]]X]. The alias must
            ' equal the label exactly, because the fill loop reads the reader by label.
            strFirstMonths = strFirstMonths & ",Sum([" & Replace(sprReport_Sheet1.Columns(intColumnIndex).Label, "]", "]]") & "]) As [" & Replace(sprReport_Sheet1.Columns(intColumnIndex).Label, "]", "]]") & "]"
            intColumnIndex = intColumnIndex + 1
        Next

        ' Adds a column whenever the index reaches the last column, so the label write below stays
        ' inside the sheet.
        If intColumnIndex >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        sprReport_Sheet1.Columns(intColumnIndex).Label = "Gross Salary"
        sprReport_Sheet1.Columns(intColumnIndex).CellType = ctNumberCellType
        ' Remembered so the fill loop can skip this column inside the dynamic range and write it
        ' from the GrossSalary alias instead, since no alias named "Gross Salary" exists.
        intGrossSalaryIndex = intColumnIndex
        intColumnIndex = intColumnIndex + 1

        'Setting For Deduction
        strOldYear = "-1"
        ' Same newest-year selection as the allowance loop, now over DeductionDetails; the reset
        ' sentinel lets the first row capture the year again. Deduction columns follow the Gross
        ' Salary column.
        For intLoop = 0 To dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC").Length - 1
            If strOldYear = "-1" Then strOldYear = dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(intLoop).Item("FinancialYear")
            If Not strOldYear = dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(intLoop).Item("FinancialYear") Then
                Exit For
            End If
            If Trim(IIf(dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(intLoop).Item("DeductionDetails") Is DBNull.Value, "", dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(intLoop).Item("DeductionDetails"))) = "" Then
                Continue For
            End If

            If intColumnIndex <= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
            sprReport_Sheet1.Columns(intColumnIndex).Label = IIf(dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(intLoop).Item("DeductionDetails") Is DBNull.Value, "", dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(intLoop).Item("DeductionDetails"))
            sprReport_Sheet1.Columns(intColumnIndex).CellType = ctNumberCellType
            strFirstMonths = strFirstMonths & ",Sum([" & Replace(sprReport_Sheet1.Columns(intColumnIndex).Label, "]", "]]") & "]) As [" & Replace(sprReport_Sheet1.Columns(intColumnIndex).Label, "]", "]]") & "]"
            intColumnIndex = intColumnIndex + 1
        Next

        If intColumnIndex >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        sprReport_Sheet1.Columns(intColumnIndex).Label = "PF"
        sprReport_Sheet1.Columns(intColumnIndex).CellType = ctNumberCellType
        ' intPFIndex closes the dynamic range. The fill loop writes the nine tail columns at fixed
        ' offsets 0 to 8 from it, in exactly the order labelled here, so reordering these blocks
        ' needs the same change in the fill loop.
        intPFIndex = intColumnIndex
        intColumnIndex = intColumnIndex + 1

        If intColumnIndex >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        sprReport_Sheet1.Columns(intColumnIndex).Label = "ESIC Fund"
        sprReport_Sheet1.Columns(intColumnIndex).CellType = ctNumberCellType
        intColumnIndex = intColumnIndex + 1

        If intColumnIndex >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        sprReport_Sheet1.Columns(intColumnIndex).Label = "PT"
        sprReport_Sheet1.Columns(intColumnIndex).CellType = ctNumberCellType
        intColumnIndex = intColumnIndex + 1

        If intColumnIndex >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        sprReport_Sheet1.Columns(intColumnIndex).Label = "Loan Installment"
        sprReport_Sheet1.Columns(intColumnIndex).CellType = ctNumberCellType
        intColumnIndex = intColumnIndex + 1

        If intColumnIndex >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        sprReport_Sheet1.Columns(intColumnIndex).Label = "Advance"
        sprReport_Sheet1.Columns(intColumnIndex).CellType = ctNumberCellType
        intColumnIndex = intColumnIndex + 1

        If intColumnIndex >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        sprReport_Sheet1.Columns(intColumnIndex).Label = "TDS"
        sprReport_Sheet1.Columns(intColumnIndex).CellType = ctNumberCellType
        intColumnIndex = intColumnIndex + 1


        If intColumnIndex >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        sprReport_Sheet1.Columns(intColumnIndex).Label = "Overtime"
        sprReport_Sheet1.Columns(intColumnIndex).CellType = ctNumberCellType
        intColumnIndex = intColumnIndex + 1

        If intColumnIndex >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        sprReport_Sheet1.Columns(intColumnIndex).Label = "Special Commission"
        sprReport_Sheet1.Columns(intColumnIndex).CellType = ctNumberCellType
        intColumnIndex = intColumnIndex + 1

        If intColumnIndex >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        sprReport_Sheet1.Columns(intColumnIndex).Label = "Salary Payable"
        sprReport_Sheet1.Columns(intColumnIndex).CellType = ctNumberCellType
        intColumnIndex = intColumnIndex + 1

        ' Cuts the sheet to the columns actually labelled; for example, 3 allowance heads and 2
        ' deduction heads give 6 + 3 + 1 + 2 + 9 = 21 columns.
        sprReport_Sheet1.ColumnCount = intColumnIndex


        ' Joins EmployeeInfo with per-employee sums from Monthly Salary Details for this deductor
        ' assessee and @FY; B.* brings in every Sum alias plus AttEmpID. Because of the inner
        ' join, employees with no salary rows in the year do not appear.
        StrSql = "Select EmpID,FirstName,MiddleName,LastName,EmployeeId " &
            ",   SrNo " &
            ",Department,Designation,B.* From [EmployeeInfo] " &
            "INNER JOIN  (Select " & strFirstMonths & ",EmployeeID As AttEmpID From [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY Group By EmployeeID) B " &
            " On EmployeeId=B.AttEmpID Where EmployeeID Is Not Null "

        ' Show_R keeps rows with ERUA 1 or null and Show_U keeps ERUA 0; any other value adds no
        ' filter.
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                StrSql &= " And (ERUA=1 Or ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                StrSql &= " And ERUA=0"
        End Select

        ' Sorting by code takes precedence over sorting by SrNo; with neither flag set, rows sort
        ' by name.
        If blnAlwaysSortEmployeeByCode = True Then
            StrSql &= " Order By EmpID"
        ElseIf blnSortEmployeeBySrNo = True Then
            StrSql &= " Order By SrNo"
        Else
            StrSql &= " Order By FirstName,MiddleName,LastName"
        End If

        ' Closes any reader left open by an earlier report before the shared reader variable is
        ' reassigned.
        If sqlReaderTPForms Is Nothing = False Then
            sqlReaderTPForms.Close()
        End If


        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
        ' A timeout of 0 lets the command run without a time limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.HasRows = True Then
            intLoop = 0
            Do While sqlReaderTPForms.Read = True
                ' Adds a row once the write index reaches the last row, so the 50 starting rows
                ' are only a minimum.
                If intLoop >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                ' Builds "EmpID - First Middle Last", with null parts as empty strings; the " - "
                ' prefix is left out when EmpID is blank.
                strName = IIf(sqlReaderTPForms("EmpId") Is DBNull.Value, "", sqlReaderTPForms("EmpID"))
                strName = IIf(Trim(strName) <> "", strName & " - ", strName)
                strName = strName & IIf(sqlReaderTPForms("FirstName") Is DBNull.Value, "", sqlReaderTPForms("FirstName")) & Space(1) & IIf(sqlReaderTPForms("MiddleName") Is DBNull.Value, "", sqlReaderTPForms("MiddleName"))

                strName = strName & Space(1) & IIf(sqlReaderTPForms("LastName") Is DBNull.Value, "", sqlReaderTPForms("LastName"))

                sprReport_Sheet1.Cells(intLoop, 0).Text = StanderdizeCapitalisation(strName)

                ' Total Days is the summed WorkingDays, shown as 0 when null.
                sprReport_Sheet1.Cells(intLoop, 1).Text = IIf(sqlReaderTPForms("TotalDays") Is DBNull.Value, 0, sqlReaderTPForms("TotalDays"))

                ' Week-off, present and unpaid-leave columns come from the attendance table; an
                ' employee with no attendance row keeps those three cells blank, not 0.
                If dtAttendance.Select("EmployeeID =" & IIf(sqlReaderTPForms("EmployeeID") Is DBNull.Value, "", sqlReaderTPForms("EmployeeID")).ToString()).Length > 0 Then
                    sprReport_Sheet1.Cells(intLoop, 2).Text = dtAttendance.Select("EmployeeID =" & IIf(sqlReaderTPForms("EmployeeID") Is DBNull.Value, "", sqlReaderTPForms("EmployeeID")).ToString())(0).Item("TotalWOff")
                End If
                If dtAttendance.Select("EmployeeID =" & IIf(sqlReaderTPForms("EmployeeID") Is DBNull.Value, "", sqlReaderTPForms("EmployeeID")).ToString()).Length > 0 Then
                    sprReport_Sheet1.Cells(intLoop, 3).Text = dtAttendance.Select("EmployeeID =" & IIf(sqlReaderTPForms("EmployeeID") Is DBNull.Value, "", sqlReaderTPForms("EmployeeID")).ToString())(0).Item("TotalPresent")
                End If
                If dtAttendance.Select("EmployeeID =" & IIf(sqlReaderTPForms("EmployeeID") Is DBNull.Value, "", sqlReaderTPForms("EmployeeID")).ToString()).Length > 0 Then
                    sprReport_Sheet1.Cells(intLoop, 4).Text = dtAttendance.Select("EmployeeID =" & IIf(sqlReaderTPForms("EmployeeID") Is DBNull.Value, "", sqlReaderTPForms("EmployeeID")).ToString())(0).Item("TotalUL")
                End If
                sprReport_Sheet1.Columns(4).Label = "Unpaid Leave"
                ' Salary Received for Days is the summed ActualWorkingDays.
                sprReport_Sheet1.Cells(intLoop, 5).Text = IIf(sqlReaderTPForms("SalReceivedDays") Is DBNull.Value, 0, sqlReaderTPForms("SalReceivedDays"))

                ' Covers the allowance columns, Gross Salary and the deduction columns; Gross
                ' Salary is skipped here and written below.
                For intColumnIndex = 6 To intPFIndex - 1
                    If intColumnIndex <> intGrossSalaryIndex Then
                        sprReport_Sheet1.Cells(intLoop, intColumnIndex).CellType = ctNumberCellType
                        ' The column label doubles as the reader column name, matching the alias
                        ' built when the column was labelled; null sums show as 0.
                        sprReport_Sheet1.Cells(intLoop, intColumnIndex).Text = IIf(sqlReaderTPForms(sprReport_Sheet1.Columns(intColumnIndex).Label) Is DBNull.Value, 0, sqlReaderTPForms(sprReport_Sheet1.Columns(intColumnIndex).Label))
                    End If
                Next

                sprReport_Sheet1.Cells(intLoop, intGrossSalaryIndex).Text = IIf(sqlReaderTPForms("GrossSalary") Is DBNull.Value, 0, sqlReaderTPForms("GrossSalary"))
                sprReport_Sheet1.Cells(intLoop, intGrossSalaryIndex).CellType = ctNumberCellType

                ' The tail columns follow at fixed offsets from intPFIndex, matching the order of
                ' the labels set above.
                sprReport_Sheet1.Cells(intLoop, intPFIndex).Text = IIf(sqlReaderTPForms("PF") Is DBNull.Value, 0, sqlReaderTPForms("PF"))
                sprReport_Sheet1.Cells(intLoop, intPFIndex).CellType = ctNumberCellType
                intColumnIndex = intPFIndex + 1
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).Text = IIf(sqlReaderTPForms("ESIC") Is DBNull.Value, 0, sqlReaderTPForms("ESIC"))
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).CellType = ctNumberCellType
                intColumnIndex = intPFIndex + 2
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).Text = IIf(sqlReaderTPForms("PT") Is DBNull.Value, 0, sqlReaderTPForms("PT"))
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).CellType = ctNumberCellType
                intColumnIndex = intPFIndex + 3
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).Text = IIf(sqlReaderTPForms("LoanInstallment") Is DBNull.Value, 0, sqlReaderTPForms("LoanInstallment"))
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).CellType = ctNumberCellType
                intColumnIndex = intPFIndex + 4
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).Text = IIf(sqlReaderTPForms("Advance") Is DBNull.Value, 0, sqlReaderTPForms("Advance"))
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).CellType = ctNumberCellType
                intColumnIndex = intPFIndex + 5
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).Text = IIf(sqlReaderTPForms("TDS") Is DBNull.Value, 0, sqlReaderTPForms("TDS"))
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).CellType = ctNumberCellType
                intColumnIndex = intPFIndex + 6
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).Text = IIf(sqlReaderTPForms("Overtime") Is DBNull.Value, 0, sqlReaderTPForms("Overtime"))
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).CellType = ctNumberCellType
                intColumnIndex = intPFIndex + 7
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).Text = IIf(sqlReaderTPForms("SpecialCommission") Is DBNull.Value, 0, sqlReaderTPForms("SpecialCommission"))
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).CellType = ctNumberCellType
                intColumnIndex = intPFIndex + 8
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).Text = IIf(sqlReaderTPForms("SalaryPayable") Is DBNull.Value, 0, sqlReaderTPForms("SalaryPayable"))
                sprReport_Sheet1.Cells(intLoop, intColumnIndex).CellType = ctNumberCellType
                sqlReaderTPForms("EmployeeID").ToString()
                intLoop = intLoop + 1
            Loop
        End If

        ' Drops the spare rows left from the starting 50 once all employees are written.
        sprReport_Sheet1.RowCount = sprReport_Sheet1.NonEmptyRowCount

        ' Runs after the data is in place and the row count is trimmed.
        CustomizeReportStructure()

        ' Closes the salary reader if still open; the wait cursor is reset to default right after.
        If sqlReaderTPForms.IsClosed = False Then
            sqlReaderTPForms.Close()
        End If

        Me.Cursor = Cursors.Default
    End Sub
End Class
