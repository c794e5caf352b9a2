' Builds an employee-wise yearly salary summary in the report sheet when its menu item is clicked,
' with one row per employee per salaried month and a bold total row after each employee. Headers
' are laid out first: fixed attendance columns, then the allowance heads of the newest configured
' year, a gross column, the deduction heads, and fixed statutory and payment columns. The
' allowance and deduction labels are also appended to the SQL column list, so each label doubles
' as the field name read back later. Rows then stream from one reader ordered so that each
' employee's months arrive together, and attendance and production-allowance figures are looked up
' in tables loaded beforehand. A total row is written whenever the employee changes, and once more
' after the last row, using form-level state such as the shared reader, command, StrSql and
' strName.
#Region "Imports"
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Drawing2D
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports Microsoft.Office.Interop
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Drawing.Printing
#End Region

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole report in this click, from column layout through data fill, and only then
    ''' restores the default cursor.
    ''' </summary>
    Private Sub EmployeeWiseYearlySalarySummaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeWiseYearlySalarySummaryToolStripMenuItem.Click
        Cursor = Cursors.WaitCursor

        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = EmployeeWiseYearlySalarySummaryToolStripMenuItem.Tag

        FormDisplaySetting()

        chkIncludeLeftEmployee.Visible = False

        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim c, d, ColumnCount, FirstGrossColumnNumber, PFColumn, intGrossColumn As Integer
        Dim strDeductions, strSelectedColumns As String

        Dim dtVarAllow As New DataTable

        ' Production Allowance rows for the selected year feed the Production Efficiency column,
        ' matched on employee and month.
        StrSql = "Select * From [Monthly Variable Allowance] Where DeductorAssesseeNo =" & intDeductorAssesseeNo.ToString & " And FY =@FY And AllowanceName='Production Allowance'"
        CheckDatabaseConnection()
        Dim daVarAllow As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        ' The year key is the first four characters of the financial-year text, so that text needs
        ' at least four characters or Substring throws.
        daVarAllow.SelectCommand.Parameters.AddWithValue("@FY", frmOrganisationIndex.cboFinancialYear.Text.Substring(0, 4).ToString)
        daVarAllow.Fill(ds, "VAllowance")
        dtVarAllow = ds.Tables("VAllowance")
        ' Attendance rows are keyed by employee and month name; the same four-character year is
        ' passed as AY, and they feed the weekly-off, present-day and unpaid-leave columns.
        strDeductions = "Select EmployeeId,MonthName,WorhinkDays,Unpaidleaves,PresentDays ,NoOfWeekDays From [Employee Attaindence Register] Where AY =@AY And DeductorId =" & intDeductorId.ToString
        Dim daName As New SqlClient.SqlDataAdapter
        Dim dsAttendance As New DataSet
        Dim dtAttendance As New DataTable
        CheckDatabaseConnection()
        Dim daAttendance As New SqlClient.SqlDataAdapter(strDeductions, cnTpForms)
        daAttendance.SelectCommand.Parameters.AddWithValue("@AY", frmOrganisationIndex.cboFinancialYear.Text.Substring(0, 4))
        daAttendance.Fill(dsAttendance, "Attendance")
        dtAttendance = dsAttendance.Tables("Attendance")


        ' Read-only mode stops edits to the computed monthly and total figures.
        sprReport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly

        ReportHeaderPanelSetting("Employeewise Yearly Salary Summary For F.Y. " & frmOrganisationIndex.cboFinancialYear.Text)

        ' Dropping the counts to zero before setting 50 discards the previous report's layout; 50
        ' rows and columns are preallocated and trimmed to the real size later.
        sprReport_Sheet1.ColumnCount = 0
        sprReport_Sheet1.ColumnCount = 50
        sprReport_Sheet1.RowCount = 0
        sprReport_Sheet1.RowCount = 50
        sprReport_Sheet1.ColumnHeader.RowCount = 1
        sprReport_Sheet1.ColumnHeader.Visible = True
        sprReport_Sheet1.RowHeader.Visible = False

        ' These fixed fields are always read from the salary table; each allowance and deduction
        ' head found below is appended as a bracketed column name.
        strSelectedColumns = "SalMonth,WorkingDays,ActualWorkingDays,PF,NetSalary,GrossSalary,ESIC,Advance,TDS,SalaryPayable,SpecialCommission,Overtime,PT,LoanInstallment "

        sprReport_Sheet1.Columns(0).Label = "Employee"
        sprReport_Sheet1.Columns(1).Label = "Month"
        sprReport_Sheet1.Columns(2).Label = "Total Days"
        sprReport_Sheet1.Columns(3).Label = "Weekly Off Day"
        sprReport_Sheet1.Columns(4).Label = "Present Days"
        sprReport_Sheet1.Columns(5).Label = "Unpaid Leave"
        sprReport_Sheet1.Columns(6).Label = "Salary Received for Days"
        ' Production Efficiency appears only when the feature lookup matches, so allowance columns
        ' start at index 8 or 7.
        If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(24) & "'").Length > 0 Then
            sprReport_Sheet1.Columns(7).Label = "Production Efficiency"
            sprReport_Sheet1.Columns(7).Width = sprReport_Sheet1.Columns(7).GetPreferredWidth
            ColumnCount = 8
        Else
            ColumnCount = 7
        End If
        ' Always-merge joins adjacent cells with the same text, so the name repeated on each month
        ' row and the total row shows as one tall cell.
        sprReport_Sheet1.Columns(0).MergePolicy = FarPoint.Win.Spread.Model.MergePolicy.Always
        sprReport_Sheet1.Columns(0).AllowAutoFilter = True

        FirstGrossColumnNumber = ColumnCount

        Dim strYear As String = "-1"
        Dim nct As New FarPoint.Win.Spread.CellType.NumberCellType
        ' One number cell type is shared by all amount columns: 0 decimals when fractions are
        ' excluded, otherwise 2.
        If blnExcludeFraction Then
            nct.DecimalPlaces = 0
        Else
            nct.DecimalPlaces = 2
        End If

        LoadAllowancesAndDeductions()

        ' Rows for years up to the selected one are sorted newest first, and only the newest
        ' year's rows are used. Example: rows for 2023, 2023 and 2021 with 2024 selected; strYear
        ' becomes 2023, both 2023 rows are taken, and the loop exits at 2021.
        For c = 0 To dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC").Length - 1
            If strYear = "-1" Then
                strYear = dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(c).Item("FinancialYear")
            End If
            If strYear <> dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(c).Item("FinancialYear") Then
                Exit For
            End If
            ' A row whose SalaryDetails is null or blank adds no column.
            If Trim(IIf(IsDBNull(dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(c).Item("SalaryDetails")), "", dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(c).Item("SalaryDetails"))) <> "" Then
                ' The sheet grows by one whenever ColumnCount already lies inside it; any surplus
                ' is removed when the count is set to the exact total after the last fixed column.
                If ColumnCount <= (sprReport_Sheet1.ColumnCount - 1) Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                End If
                sprReport_Sheet1.Columns(ColumnCount).Label = IIf(IsDBNull(dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(c).Item("SalaryDetails")), "", dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(c).Item("SalaryDetails"))
                sprReport_Sheet1.Columns(ColumnCount).CellType = nct
                ' Brackets with any ] doubled make heads containing spaces or brackets valid SQL
                ' identifiers. The unquoted label later names the reader field, so the label must
                ' match the salary column exactly.
                strSelectedColumns = strSelectedColumns & ",[" & sprReport_Sheet1.Columns(ColumnCount).Label.Replace("]", "]]") & "]"
                ColumnCount = ColumnCount + 1
            End If
        Next
        ' Keeps at least one column beyond the index about to be labelled.
        If ColumnCount >= (sprReport_Sheet1.ColumnCount - 1) Then
            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        End If
        sprReport_Sheet1.Columns(ColumnCount).Label = "Gross Salary"
        sprReport_Sheet1.Columns(ColumnCount).CellType = nct
        ' The gross index separates allowance columns, which come before it, from deduction
        ' columns, which come after it; the fill loop skips it and fills it from GrossSalary
        ' instead.
        intGrossColumn = ColumnCount

        ColumnCount = ColumnCount + 1
        strYear = "-1"

        ' Same newest-year scan as above, now for DeductionDetails; these columns sit between
        ' Gross Salary and PF.
        For c = 0 To dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC").Length - 1
            If strYear = "-1" Then
                strYear = dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(c).Item("FinancialYear")
            End If
            If strYear <> dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(c).Item("FinancialYear") Then
                Exit For
            End If
            If Trim(IIf(IsDBNull(dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(c).Item("DeductionDetails")), "", dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(c).Item("DeductionDetails"))) <> "" Then
                If ColumnCount <= (sprReport_Sheet1.ColumnCount - 1) Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                End If
                sprReport_Sheet1.Columns(ColumnCount).Label = IIf(IsDBNull(dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(c).Item("DeductionDetails")), "", dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(c).Item("DeductionDetails"))
                sprReport_Sheet1.Columns(ColumnCount).CellType = nct
                strSelectedColumns = strSelectedColumns & ",[" & sprReport_Sheet1.Columns(ColumnCount).Label.Replace("]", "]]") & "]"
                ColumnCount = ColumnCount + 1
            End If
        Next

        If ColumnCount >= (sprReport_Sheet1.ColumnCount - 1) Then
            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        End If
        sprReport_Sheet1.Columns(ColumnCount).Label = "PF"
        sprReport_Sheet1.Columns(ColumnCount).CellType = nct
        ' PFColumn anchors the fixed columns. The fill code writes ESIC, PT, Loan Installment,
        ' Advance, TDS, Overtime, Special Commission and Salary Payable at offsets +1 to +8 from
        ' it, so this header order must stay in step with those offsets.
        PFColumn = ColumnCount
        ColumnCount = ColumnCount + 1
        If ColumnCount >= (sprReport_Sheet1.ColumnCount - 1) Then
            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        End If
        sprReport_Sheet1.Columns(ColumnCount).Label = "ESIC Fund"
        sprReport_Sheet1.Columns(ColumnCount).CellType = nct
        ColumnCount = ColumnCount + 1

        If ColumnCount >= (sprReport_Sheet1.ColumnCount - 1) Then
            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        End If
        sprReport_Sheet1.Columns(ColumnCount).Label = "PT"
        sprReport_Sheet1.Columns(ColumnCount).CellType = nct
        ColumnCount = ColumnCount + 1

        If ColumnCount >= (sprReport_Sheet1.ColumnCount - 1) Then
            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        End If
        sprReport_Sheet1.Columns(ColumnCount).Label = "Loan Installment"
        sprReport_Sheet1.Columns(ColumnCount).CellType = nct
        ColumnCount = ColumnCount + 1
        If ColumnCount >= (sprReport_Sheet1.ColumnCount - 1) Then
            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        End If
        sprReport_Sheet1.Columns(ColumnCount).Label = "Advance"
        sprReport_Sheet1.Columns(ColumnCount).CellType = nct
        ColumnCount = ColumnCount + 1
        If ColumnCount >= (sprReport_Sheet1.ColumnCount - 1) Then
            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        End If
        sprReport_Sheet1.Columns(ColumnCount).Label = "TDS"
        sprReport_Sheet1.Columns(ColumnCount).CellType = nct
        ColumnCount = ColumnCount + 1
        If ColumnCount >= (sprReport_Sheet1.ColumnCount - 1) Then
            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        End If
        sprReport_Sheet1.Columns(ColumnCount).Label = "Overtime"
        sprReport_Sheet1.Columns(ColumnCount).CellType = nct
        ColumnCount = ColumnCount + 1
        If ColumnCount >= (sprReport_Sheet1.ColumnCount - 1) Then
            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        End If
        sprReport_Sheet1.Columns(ColumnCount).Label = "Special Commission"
        sprReport_Sheet1.Columns(ColumnCount).CellType = nct
        ColumnCount = ColumnCount + 1
        If ColumnCount >= (sprReport_Sheet1.ColumnCount - 1) Then
            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        End If
        sprReport_Sheet1.Columns(ColumnCount).Label = "Salary Payable"
        sprReport_Sheet1.Columns(ColumnCount).CellType = nct
        ColumnCount = ColumnCount + 1

        ' Sets the sheet to exactly the labelled columns, dropping preallocated and surplus ones.
        sprReport_Sheet1.ColumnCount = ColumnCount

        ' The inner query renames the salary EmployeeID to AttEmpID for the join; B.* returns the
        ' selected salary fields plus MonthID for ordering.
        StrSql = "Select EmpID,FirstName,MiddleName,LastName,EmployeeId  ,SrNo, Department,Designation,B.* From [EmployeeInfo] INNER JOIN " & _
           " (Select " & strSelectedColumns & ",EmployeeID As AttEmpID,MonthID From [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY) B " & _
           " On EmployeeId=B.AttEmpID Where EmployeeID Is Not Null "

        ' Show_R keeps ERUA 1 or null, and Show_U keeps ERUA 0; any other setting adds no filter.
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                StrSql = StrSql & " And ERUA=0"
        End Select


        ' Every ordering ends with MonthID, so months come in order. The total-row logic below
        ' assumes each employee's rows arrive consecutively.
        If blnAlwaysSortEmployeeByCode Then
            StrSql = StrSql & " Order By EmpID,MonthID"
        ElseIf blnSortEmployeeBySrNo Then
            StrSql = StrSql & " Order By SrNo,MonthID"
        Else
            StrSql = StrSql & " Order By FirstName,MiddleName, LastName, MonthID"
        End If

        ' A reader still open on the shared field is closed first, because a connection without
        ' multiple active result sets cannot run a new command while a reader is open.
        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
        ' A timeout of zero lets the query run without a limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        ' intEmpCounter marks the first row of the current employee's block and strEmployee holds
        ' that employee's ID; -1 means no employee has been seen yet.
        Dim intEmpCounter As Integer = 0
        Dim strEmployee As String = "-1"
        If sqlReaderTPForms.HasRows Then
            c = 0
            While sqlReaderTPForms.Read
                ' Growing whenever c reaches the last row keeps a spare row after c, which a total
                ' row may need.
                If c >= (sprReport_Sheet1.RowCount - 1) Then
                    sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                End If
                If strEmployee = "-1" Then
                    strEmployee = sqlReaderTPForms("EmployeeID").ToString
                End If
                ' A new EmployeeID closes the previous block: rows intEmpCounter to c-1 are summed
                ' into row c before the new employee's first month is written.
                If strEmployee <> sqlReaderTPForms("EmployeeID").ToString Then
                    Dim intCounter As Integer = 0
                    ' Each cell from column 2 on is accumulated with Val, so blank or non-numeric
                    ' text counts as 0. Example: months in rows 0 to 11 and c at 12 give
                    ' twelve-row sums in row 12, with intCounter at 12.
                    For intEmpCounter = intEmpCounter To c - 1
                        intCounter = intCounter + 1
                        For d = 2 To sprReport_Sheet1.ColumnCount - 1
                            sprReport_Sheet1.Cells(c, d).Text = Val(sprReport_Sheet1.Cells(c, d).Text) + Val(sprReport_Sheet1.Cells(intEmpCounter, d).Text)
                            sprReport_Sheet1.Cells(c, d).CellType = nct
                        Next
                    Next

                    ' strName still holds the previous employee's name here, because it is rebuilt
                    ' only after this block.
                    sprReport_Sheet1.Cells(c, 0).Text = StanderdizeCapitalisation(strName)
                    ' The total row's month column shows how many months were summed.
                    sprReport_Sheet1.Cells(c, 1).Text = intCounter

                    Dim bdr As New FarPoint.Win.LineBorder(Color.Black, 1, False, True, False, False)
                    ' A top border from column 1 to the last column, plus bold text, sets the
                    ' total row apart.
                    sprReport_Sheet1.Cells(c, 1, c, sprReport_Sheet1.ColumnCount - 1).Border = bdr
                    sprReport_Sheet1.Rows(c).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    ' The new employee's first month goes to the row after the total, which also
                    ' starts the new block.
                    c = c + 1
                    If c >= (sprReport_Sheet1.RowCount - 1) Then
                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                    End If
                    intEmpCounter = c
                End If

                ' The name reads as code, " - ", then first, middle and last names. The code and
                ' separator are omitted when the code is blank, and the designation goes on a
                ' second line when present.
                strName = IIf(IsDBNull(sqlReaderTPForms("EmpId")), "", sqlReaderTPForms("EmpID"))
                strName = IIf(Trim(strName) <> "", strName & " - ", strName)
                strName = strName + IIf(IsDBNull(sqlReaderTPForms("FirstName")), "", sqlReaderTPForms("FirstName")) + Space(1) + IIf(IsDBNull(sqlReaderTPForms("MiddleName")), "", sqlReaderTPForms("MiddleName"))
                strName = strName + Space(1) + IIf(IsDBNull(sqlReaderTPForms("LastName")), "", sqlReaderTPForms("LastName"))


                If IIf(IsDBNull(sqlReaderTPForms("Designation")), "", sqlReaderTPForms("Designation")) <> "" Then
                    strName = strName + vbCrLf + sqlReaderTPForms("Designation")
                End If


                ' Every month row repeats the full name so the merge policy can join it with the
                ' total row.
                sprReport_Sheet1.Cells(c, 0).Text = StanderdizeCapitalisation(strName)
                sprReport_Sheet1.Cells(c, 1).Text = sqlReaderTPForms("SalMonth")
                sprReport_Sheet1.Cells(c, 2).Text = sqlReaderTPForms("WorkingDays")
                ' Each attendance value comes from the first register row matching this employee
                ' and month name; columns 3 to 5 stay empty when none matches.
                If dtAttendance.Select("EmployeeID =" & IIf(IsDBNull(sqlReaderTPForms("EmployeeID")), "", sqlReaderTPForms("EmployeeID")).ToString & " And MonthName='" & sqlReaderTPForms("SalMonth") & "'").Length > 0 Then
                    sprReport_Sheet1.Cells(c, 3).Text = dtAttendance.Select("EmployeeID =" & IIf(IsDBNull(sqlReaderTPForms("EmployeeID")), "", sqlReaderTPForms("EmployeeID")).ToString & " And MonthName='" & sqlReaderTPForms("SalMonth") & "'")(0).Item("NoOfWeekDays")
                End If
                If dtAttendance.Select("EmployeeID =" & IIf(IsDBNull(sqlReaderTPForms("EmployeeID")), "", sqlReaderTPForms("EmployeeID")).ToString & " And MonthName='" & sqlReaderTPForms("SalMonth") & "'").Length > 0 Then
                    sprReport_Sheet1.Cells(c, 4).Text = dtAttendance.Select("EmployeeID =" & IIf(IsDBNull(sqlReaderTPForms("EmployeeID")), "", sqlReaderTPForms("EmployeeID")).ToString & " And MonthName='" & sqlReaderTPForms("SalMonth") & "'")(0).Item("PresentDays")
                End If
                If dtAttendance.Select("EmployeeID =" & IIf(IsDBNull(sqlReaderTPForms("EmployeeID")), "", sqlReaderTPForms("EmployeeID")).ToString & " And MonthName='" & sqlReaderTPForms("SalMonth") & "'").Length > 0 Then
                    sprReport_Sheet1.Cells(c, 5).Text = dtAttendance.Select("EmployeeID =" & IIf(IsDBNull(sqlReaderTPForms("EmployeeID")), "", sqlReaderTPForms("EmployeeID")).ToString & " And MonthName='" & sqlReaderTPForms("SalMonth") & "'")(0).Item("Unpaidleaves")
                End If
                ' Column 6 takes ActualWorkingDays from the salary row, not from the attendance
                ' table.
                sprReport_Sheet1.Cells(c, 6).Text = sqlReaderTPForms("ActualWorkingDays")
                ' Only the first matching Production Allowance row is used, compared against the
                ' upper-cased month; with no match the cell is blanked.
                If FeaturesCollection.Tables(0).Select("FeatureID='" & EncryptString(24) & "'").Length > 0 Then
                    'Production Efficiency
                    If dtVarAllow.Select("EmployeeID=" & sqlReaderTPForms("EmployeeID").ToString & " And SalMonth='" & sprReport_Sheet1.Cells(c, 1).Text.ToUpper & "'").Length > 0 Then
                        sprReport_Sheet1.Cells(c, 7).Text = dtVarAllow.Select("EmployeeID=" & sqlReaderTPForms("EmployeeID").ToString & " And SalMonth='" & sprReport_Sheet1.Cells(c, 1).Text.ToUpper & "'")(0).Item("VariableAllowance").ToString
                    Else
                        sprReport_Sheet1.Cells(c, 7).Text = ""
                    End If
                    ' ColumnCount is reused here as the first allowance column index; the sheet's
                    ' own column count is already fixed.
                    ColumnCount = 8
                Else
                    ColumnCount = 7
                End If
                ' Allowance and deduction cells read the reader field named by their column label,
                ' with nulls shown as 0; Gross Salary lies in this range and is skipped.
                For d = ColumnCount To PFColumn - 1
                    If d <> intGrossColumn Then
                        sprReport_Sheet1.Cells(c, d).CellType = nct
                        sprReport_Sheet1.Cells(c, d).Text = IIf(IsDBNull(sqlReaderTPForms(sprReport_Sheet1.Columns(d).Label)), 0, sqlReaderTPForms(sprReport_Sheet1.Columns(d).Label))
                    End If
                Next
                ' Gross and PF come from their named fields rather than from the label lookup.
                sprReport_Sheet1.Cells(c, intGrossColumn).Text = IIf(IsDBNull(sqlReaderTPForms("GrossSalary")), 0, sqlReaderTPForms("GrossSalary"))
                sprReport_Sheet1.Cells(c, intGrossColumn).CellType = nct
                sprReport_Sheet1.Cells(c, PFColumn).Text = IIf(IsDBNull(sqlReaderTPForms("PF")), 0, sqlReaderTPForms("PF"))
                sprReport_Sheet1.Cells(c, PFColumn).CellType = nct
                ' These offsets from PFColumn follow the header order built earlier.
                d = PFColumn + 1
                sprReport_Sheet1.Cells(c, d).Text = IIf(IsDBNull(sqlReaderTPForms("ESIC")), 0, sqlReaderTPForms("ESIC"))
                sprReport_Sheet1.Cells(c, d).CellType = nct
                d = PFColumn + 2
                sprReport_Sheet1.Cells(c, d).Text = IIf(IsDBNull(sqlReaderTPForms("PT")), 0, sqlReaderTPForms("PT"))
                sprReport_Sheet1.Cells(c, d).CellType = nct
                d = PFColumn + 3
                sprReport_Sheet1.Cells(c, d).Text = IIf(IsDBNull(sqlReaderTPForms("LoanInstallment")), 0, sqlReaderTPForms("LoanInstallment"))
                sprReport_Sheet1.Cells(c, d).CellType = nct
                d = PFColumn + 4
                sprReport_Sheet1.Cells(c, d).Text = IIf(IsDBNull(sqlReaderTPForms("Advance")), 0, sqlReaderTPForms("Advance"))
                sprReport_Sheet1.Cells(c, d).CellType = nct
                d = PFColumn + 5
                sprReport_Sheet1.Cells(c, d).Text = IIf(IsDBNull(sqlReaderTPForms("TDS")), 0, sqlReaderTPForms("TDS"))
                sprReport_Sheet1.Cells(c, d).CellType = nct
                d = PFColumn + 6
                sprReport_Sheet1.Cells(c, d).Text = IIf(IsDBNull(sqlReaderTPForms("Overtime")), 0, sqlReaderTPForms("Overtime"))
                sprReport_Sheet1.Cells(c, d).CellType = nct
                d = PFColumn + 7
                sprReport_Sheet1.Cells(c, d).Text = IIf(IsDBNull(sqlReaderTPForms("SpecialCommission")), 0, sqlReaderTPForms("SpecialCommission"))
                sprReport_Sheet1.Cells(c, d).CellType = nct
                d = PFColumn + 8
                sprReport_Sheet1.Cells(c, d).Text = IIf(IsDBNull(sqlReaderTPForms("SalaryPayable")), 0, sqlReaderTPForms("SalaryPayable"))
                sprReport_Sheet1.Cells(c, d).CellType = nct
                ' Recording the ID after the row is written lets the next iteration detect a
                ' change of employee.
                strEmployee = sqlReaderTPForms("EmployeeID").ToString
                c = c + 1
            End While
        End If
        ' The last employee never meets a following one, so its total row is written here after
        ' the reader ends; c already points past the last month row.
        If sprReport_Sheet1.NonEmptyRowCount <> 0 Then
            Dim intCounter As Integer = 0
            For intEmpCounter = intEmpCounter To c - 1
                intCounter = intCounter + 1
                For d = 2 To sprReport_Sheet1.ColumnCount - 1
                    sprReport_Sheet1.Cells(c, d).Text = Val(sprReport_Sheet1.Cells(c, d).Text) + Val(sprReport_Sheet1.Cells(intEmpCounter, d).Text)
                    sprReport_Sheet1.Cells(c, d).CellType = nct
                Next
            Next
            sprReport_Sheet1.Cells(c, 0).Text = StanderdizeCapitalisation(strName)
            sprReport_Sheet1.Cells(c, 1).Text = intCounter


            Dim bdr As New FarPoint.Win.LineBorder(Color.Black, 1, False, True, False, False)
            sprReport_Sheet1.Cells(c, 1, c, sprReport_Sheet1.ColumnCount - 1).Border = bdr
            sprReport_Sheet1.Rows(c).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

        End If
        ' Cuts the preallocated rows down to the non-empty count, removing spare rows left by the
        ' growth checks.
        sprReport_Sheet1.RowCount = sprReport_Sheet1.NonEmptyRowCount

        ' Final layout adjustments run on the finished sheet before the shared reader is closed.
        CustomizeReportStructure()
        sqlReaderTPForms.Close()
        Cursor = Cursors.Default
    End Sub

End Class
