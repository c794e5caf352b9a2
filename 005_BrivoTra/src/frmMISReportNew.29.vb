' Builds a salary projection grid on sprReport_Sheet1 for the financial year chosen on
' frmOrganisationIndex. SalaryProjectionReport works in a fixed order. It lays out columns from
' the latest salary structure heads, then reads each employee's most recent monthly salary row and
' scales every head by the months left in the year. It inserts a bold subtotal row whenever the
' branch or the grouping value changes, and finally applies any saved column visibility and width
' for this report, or autofits. All database work uses the form-level StrSql, sqlCmdTPForms,
' sqlReaderTPForms and cnTpForms fields, so one reader is closed before the next command runs.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports System.Data.SqlClient


Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

#Region "SalaryProjectionReport"
    ''' <summary>
    ''' Fills the sheet in place and logs errors rather than raising them. intGroupStartRowNo is the
    ''' next sheet row to write, whether detail or subtotal. intGroupEndRowNo is the first row of
    ''' the current group, so together they bracket the rows a subtotal adds up.
    ''' </summary>
    Private Sub SalaryProjectionReport()
        Dim intGroupStartRowNo As Integer
        Dim intGroupEndRowNo As Integer
        Try
            ' The label joins the last four characters of the financial year text and that number
            ' plus one, so a text ending in a four-digit year Y gives "Y-(Y+1)". Convert.ToInt64
            ' throws if those characters are not digits, which lands in the Catch.
            Dim strFinancialYear As String = Microsoft.VisualBasic.Right(frmOrganisationIndex.cboFinancialYear.Text, 4) & "-" & (Convert.ToInt64(Microsoft.VisualBasic.Right(frmOrganisationIndex.cboFinancialYear.Text, 4)) + 1).ToString
            ReportHeaderPanelSetting("Salary Projection Report For F.Y." & strFinancialYear)
            Dim intRowNum As Integer
            Dim intTotalColumnNo As Integer
            Dim intMonthlyRecords As Integer
            ' strDepartmentName holds the previous employee's grouping value and strBranchName the
            ' previous branch. Starting them at "-1" makes the first employee count as a group
            ' change, but with intGroupStartRowNo still 0 no subtotal is written for it.
            Dim strDepartmentName As String = "-1"
            Dim strBranchName As String = "-1"
            Dim arrDedList As New ArrayList()
            sprReport_Sheet1.ColumnHeader.Visible = True
            sprReport_Sheet1.RowHeader.Visible = False
            sprReport_Sheet1.ColumnHeader.Rows(0).Height = 30
            ' Clearing columns and header rows first drops the layout left by any earlier report
            ' on this sheet. Ten columns is only a starting size, trimmed once the real count is
            ' known.
            sprReport_Sheet1.ColumnCount = 0
            sprReport_Sheet1.ColumnHeader.RowCount = 0
            sprReport_Sheet1.ColumnHeader.RowCount = 1
            sprReport_Sheet1.ColumnCount = 10
            sprReport_Sheet1.Columns(0).Label = "Branch"
            sprReport_Sheet1.Columns(1).Label = "Department"
            sprReport_Sheet1.Columns(2).Label = "Emp.ID"
            sprReport_Sheet1.ColumnHeader.Columns.Get(2).HorizontalAlignment = CellHorizontalAlignment.Center
            sprReport_Sheet1.Columns(2).HorizontalAlignment = CellHorizontalAlignment.Center
            sprReport_Sheet1.Columns(3).Label = "Employee Name"
            sprReport_Sheet1.ColumnHeader.Columns.Get(3).Width = 200
            ' intRowNum serves here as a column index. Earnings heads start at column 4, after
            ' Branch, group, Emp.ID and name.
            intRowNum = 4
            ' Reads the salary structure of the latest financial year not after the selected
            ' starting year, so a deductor with no structure for this year reuses its most recent
            ' earlier one. Each row may name an earnings head (SalaryDetails), a deduction head
            ' (DeductionDetails) or both.
            StrSql = "Select * From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And FinancialYear =(Select Max(FinancialYear) From  [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And FinancialYear<=@FinancialYear)"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' @FinancialYear is the starting year text, which is the first four characters of
            ' strFinancialYear.
            sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(strFinancialYear, 4))
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If (sqlReaderTPForms.HasRows = True) Then
                Do While sqlReaderTPForms.Read
                    ' Earnings heads become column labels in reading order. Each label is later
                    ' used as a column name when reading salary amounts, so every head must exist
                    ' as a column in the detail query's result, or the lookup throws and the
                    ' report stops in the Catch.
                    If sqlReaderTPForms.Item("SalaryDetails") <> "" Then
                        ' Growing the sheet when the write index reaches the last column keeps one
                        ' spare column beyond it. For example, with 10 columns, writing column 9
                        ' first raises the count to 11.
                        If intRowNum >= (sprReport_Sheet1.ColumnCount - 1) Then
                            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                        End If
                        sprReport_Sheet1.Columns(intRowNum).Label = sqlReaderTPForms.Item("SalaryDetails")
                        intRowNum += 1
                    End If
                    If sqlReaderTPForms.Item("DeductionDetails") <> "" Then
                        ' Deduction heads are held back so they can be placed after All.Total.
                        arrDedList.Add(sqlReaderTPForms.Item("DeductionDetails"))
                    End If
                Loop
            End If
            sqlReaderTPForms.Close()
            If intRowNum >= (sprReport_Sheet1.ColumnCount - 1) Then
                sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
            End If
            ' All.Total sits right after the last earnings head. intTotalColumnNo remembers its
            ' position because later loops sum earnings into it and use it to split earnings from
            ' deductions.
            sprReport_Sheet1.Columns(intRowNum).Label = "All.Total"
            intTotalColumnNo = intRowNum
            intRowNum = intRowNum + 1
            ' Ded.Total is added only when at least one deduction head exists. The layout is
            ' therefore either earnings, All.Total, deductions, Ded.Total, Net Pay, or earnings,
            ' All.Total, Net Pay. Later code relies on Net Pay being the last column and Ded.Total
            ' the one before it.
            If arrDedList.Count > 0 Then
                For intDedCount As Integer = 0 To arrDedList.Count - 1
                    If intRowNum >= (sprReport_Sheet1.ColumnCount - 1) Then
                        sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                    End If
                    sprReport_Sheet1.Columns(intRowNum).Label = arrDedList(intDedCount)
                    intRowNum = intRowNum + 1
                Next
                If intRowNum >= (sprReport_Sheet1.ColumnCount - 1) Then
                    sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                End If
                sprReport_Sheet1.Columns(intRowNum).Label = "Ded.Total"
                intRowNum = intRowNum + 1
            End If
            If intRowNum >= (sprReport_Sheet1.ColumnCount - 1) Then
                sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
            End If
            sprReport_Sheet1.Columns(intRowNum).Label = "Net Pay"
            intRowNum = intRowNum + 1
            ' Sets the exact column count, dropping the spare column and any of the initial ten
            ' left unused. For example, three earnings and two deductions give earnings in 4-6,
            ' All.Total in 7, deductions in 8-9, Ded.Total in 10 and Net Pay in 11, for a count of
            ' 12.
            sprReport_Sheet1.ColumnCount = intRowNum
            ' Always-merge on the Branch and group columns joins identical adjacent cells. Each
            ' label then spans its rows, subtotal rows included, since those copy the labels.
            sprReport_Sheet1.Columns(1).MergePolicy = MergePolicy.Always
            sprReport_Sheet1.Columns(0).MergePolicy = MergePolicy.Always
            sprReport_Sheet1.Columns(0, 1).AllowAutoFilter = True
            ' Lists this deductor's employees with, through the left join, their single latest
            ' salary detail row: the highest AY not after @AY, then the highest MonthNo within
            ' that AY. Employees with no such row still appear, with null salary columns.
            StrSql = "Select A.EmployeeID,(A.FirstName+' '+Isnull(A.MiddleName,'')+' '+Isnull(A.LastName ,'') ) As EmpName , A.EmpID,A.Branch,A.Department, A.Designation,A.[Group],A.Class,A.EmployementType,A.WorkingAt,Y.* From [EmployeeInfo] A LEFT JOIN  (Select X.* From [Deductor Salray Detail] X Where X.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And X.DeductorID=" & intDeductorId.ToString & " And X.AY = (Select Max(AY) From  [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorID=" & intDeductorId.ToString & " And EmployeeID=X.EmployeeID And AY<=@AY) And  X.MonthNo =(Select Max(MonthNo) From  [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorID=" & intDeductorId.ToString & " And EmployeeID=X.EmployeeID And AY=X.AY)) Y On A.EmployeeID=Y.EmployeeID Where A.DeductorID=" & intDeductorId.ToString & " "
            If chkIncludeLeftEmployee.Checked = True Then
                ' Including left employees adds no filter. Otherwise only employees whose
                ' LeavingDate is null, empty or the blank masked-date text are kept.
                StrSql = StrSql
            Else
                StrSql = StrSql & " And (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ')"
            End If
            ' Narrows employees by the ERUA flag according to varRUSDA. Show_R also keeps null
            ' ERUA, and any other value adds no condition.
            Select Case frmOrganisationIndex.varRUSDA
                Case frmOrganisationIndex.RUSDA.Show_R
                    StrSql = StrSql & " And (A.ERUA=1 Or A.ERUA Is Null)"
                Case frmOrganisationIndex.RUSDA.Show_U
                    StrSql = StrSql & " And A.ERUA=0"
            End Select
            ' Non-admin users, with the name compared in upper case, see only branches listed for
            ' them in UserBranchPermission. The restriction is skipped when office type index 2 is
            ' selected.
            If UCase(strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                StrSql = StrSql & " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
            End If

            ' Starts at 1 and takes the grouping saved for this report (ParentTag, ChildTag) when
            ' one exists, falling back to DeprtmentWise if the saved value is null.
            intGroupingOrder = 1
            If dsReportGrouping.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "").Length > 0 Then
                intGroupingOrder = IIf(IsDBNull(dsReportGrouping.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("intGroupingOrder")), ReportGrouping.DeprtmentWise, dsReportGrouping.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "")(0)("intGroupingOrder"))
            End If
            ' Each grouping drops null values of its field and orders by Branch, then that field,
            ' so equal values arrive together and a change in either marks a group boundary.
            ' Column 1 is relabelled to match. Any other value, BranchWise included, orders by
            ' Branch and Department.
            Select Case intGroupingOrder
                Case ReportGrouping.DeprtmentWise
                    StrSql = StrSql & "  And A.DEpartment Is Not Null  Order By A.Branch,A.Department "
                    sprReport_Sheet1.Columns(1).Label = "Department"
                Case ReportGrouping.DesignationWise
                    StrSql = StrSql & " And A.Designation Is Not Null  Order By A.Branch,A.Designation "
                    sprReport_Sheet1.Columns(1).Label = "Designation"
                Case ReportGrouping.ClassWise
                    StrSql = StrSql & " And A.Class Is Not Null   Order By A.Branch,A.Class "
                    sprReport_Sheet1.Columns(1).Label = "Class"
                Case ReportGrouping.EmployeementType
                    StrSql = StrSql & " And A.EmployementType Is Not Null   Order By A.Branch,A.EmployementType "
                    sprReport_Sheet1.Columns(1).Label = "Employement Type"
                Case ReportGrouping.WorkingAt
                    StrSql = StrSql & " And A.WorkingAT Is Not Null  Order By A.Branch,A.WorkingAT "
                    sprReport_Sheet1.Columns(1).Label = "Working AT"
                Case ReportGrouping.Group
                    StrSql = StrSql & " And A.[Group] Is Not Null  Order By A.Branch,A.[Group] "
                    sprReport_Sheet1.Columns(1).Label = "Group"
                Case Else
                    sprReport_Sheet1.Columns(1).Label = "Department"
                    StrSql = StrSql & " Order By A.Branch,A.Department "
            End Select
            ' Adds the order within a group: employee code, serial number, or name, in that
            ' priority.
            If blnAlwaysSortEmployeeByCode = True Then
                StrSql = StrSql & " , A.EmpID"
            ElseIf blnSortEmployeeBySrNo = True Then
                StrSql = StrSql & " , A.SrNo"
            Else
                StrSql = StrSql & " , A.FirstName,A.MiddleName,A.LastName"
            End If
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' @UserName is supplied even when the branch filter was not appended.
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(strFinancialYear, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If (sqlReaderTPForms.HasRows = True) Then
                Do While sqlReaderTPForms.Read
                    Select Case intGroupingOrder
                        Case ReportGrouping.DeprtmentWise, ReportGrouping.BranchWise
                            ' A change of department or branch since the previous employee closes
                            ' the old group. Once rows exist (intGroupStartRowNo <> 0), a subtotal
                            ' row is written at the current position and the new group starts on
                            ' the following row.
                            If strDepartmentName <> sqlReaderTPForms.Item("Department") OrElse strBranchName <> IIf(IsDBNull(sqlReaderTPForms.Item("Branch")) = True, "", sqlReaderTPForms.Item("Branch")) Then
                                If intGroupStartRowNo <> 0 Then
                                    ' Keeps one spare row past the one about to be written, the
                                    ' same growth rule used for columns.
                                    If intGroupStartRowNo >= sprReport_Sheet1.RowCount - 1 Then
                                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                                    End If
                                    ' The subtotal copies branch and group text from the group's
                                    ' last detail row, which lets the merge policy extend those
                                    ' labels over it.
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 0).Text = sprReport_Sheet1.Cells(intGroupStartRowNo - 1, 0).Text
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1).Text = sprReport_Sheet1.Cells(intGroupStartRowNo - 1, 1).Text
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1, intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 1).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)
                                    ' Emp.ID and name are merged into one blank span on the
                                    ' subtotal row.
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 2).ColumnSpan = 2
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 4, intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Sarif", 9.0!, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
                                    ' Adds every numeric column from 4 to Net Pay over rows
                                    ' intGroupEndRowNo to the row before the subtotal, using Val
                                    ' so empty cells count as 0. For example, a group in rows 0-2
                                    ' gets its subtotal in row 3, and the next group starts at row
                                    ' 4 with intGroupEndRowNo set to 4.
                                    For intRowCount As Integer = intGroupEndRowNo To intGroupStartRowNo - 1
                                        For intColumnCount As Integer = 4 To sprReport_Sheet1.ColumnCount - 1
                                            sprReport_Sheet1.Cells(intGroupStartRowNo, intColumnCount).Text = (Val(sprReport_Sheet1.Cells(intGroupStartRowNo, intColumnCount).Text) + Val(sprReport_Sheet1.Cells(intRowCount, intColumnCount).Text))
                                        Next
                                    Next
                                    intGroupStartRowNo = intGroupStartRowNo + 1
                                End If
                                ' Marks where the new group's detail rows begin. On the first
                                ' employee both positions stay 0.
                                intGroupEndRowNo = intGroupStartRowNo
                            End If
                        Case ReportGrouping.DesignationWise
                            ' Same group-break and subtotal step as the department case, keyed on
                            ' Designation.
                            If strDepartmentName <> sqlReaderTPForms.Item("Designation") OrElse strBranchName <> IIf(IsDBNull(sqlReaderTPForms.Item("Branch")) = True, "", sqlReaderTPForms.Item("Branch")) Then
                                If intGroupStartRowNo <> 0 Then
                                    If intGroupStartRowNo >= sprReport_Sheet1.RowCount - 1 Then
                                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                                    End If
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 0).Text = sprReport_Sheet1.Cells(intGroupStartRowNo - 1, 0).Text
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1).Text = sprReport_Sheet1.Cells(intGroupStartRowNo - 1, 1).Text
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1, intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 1).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 2).ColumnSpan = 2
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 4, intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Sarif", 9.0!, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
                                    For intRowCount As Integer = intGroupEndRowNo To intGroupStartRowNo - 1
                                        For intColumnCount As Integer = 4 To sprReport_Sheet1.ColumnCount - 1
                                            sprReport_Sheet1.Cells(intGroupStartRowNo, intColumnCount).Text = (Val(sprReport_Sheet1.Cells(intGroupStartRowNo, intColumnCount).Text) + Val(sprReport_Sheet1.Cells(intRowCount, intColumnCount).Text))
                                        Next
                                    Next
                                    intGroupStartRowNo = intGroupStartRowNo + 1
                                End If
                                intGroupEndRowNo = intGroupStartRowNo
                            End If
                        Case ReportGrouping.ClassWise
                            ' Same group-break and subtotal step, keyed on Class.
                            If strDepartmentName <> sqlReaderTPForms.Item("Class") OrElse strBranchName <> IIf(IsDBNull(sqlReaderTPForms.Item("Branch")) = True, "", sqlReaderTPForms.Item("Branch")) Then
                                If intGroupStartRowNo <> 0 Then
                                    If intGroupStartRowNo >= sprReport_Sheet1.RowCount - 1 Then
                                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                                    End If
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 0).Text = sprReport_Sheet1.Cells(intGroupStartRowNo - 1, 0).Text
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1).Text = sprReport_Sheet1.Cells(intGroupStartRowNo - 1, 1).Text
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1, intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 1).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 2).ColumnSpan = 2
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 4, intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Sarif", 9.0!, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
                                    For intRowCount As Integer = intGroupEndRowNo To intGroupStartRowNo - 1
                                        For intColumnCount As Integer = 4 To sprReport_Sheet1.ColumnCount - 1
                                            sprReport_Sheet1.Cells(intGroupStartRowNo, intColumnCount).Text = (Val(sprReport_Sheet1.Cells(intGroupStartRowNo, intColumnCount).Text) + Val(sprReport_Sheet1.Cells(intRowCount, intColumnCount).Text))
                                        Next
                                    Next
                                    intGroupStartRowNo = intGroupStartRowNo + 1
                                End If
                                intGroupEndRowNo = intGroupStartRowNo
                            End If
                        Case ReportGrouping.EmployeementType
                            ' Same group-break and subtotal step, keyed on EmployementType.
                            If strDepartmentName <> sqlReaderTPForms.Item("EmployementType") OrElse strBranchName <> IIf(IsDBNull(sqlReaderTPForms.Item("Branch")) = True, "", sqlReaderTPForms.Item("Branch")) Then
                                If intGroupStartRowNo <> 0 Then
                                    If intGroupStartRowNo >= sprReport_Sheet1.RowCount - 1 Then
                                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                                    End If
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 0).Text = sprReport_Sheet1.Cells(intGroupStartRowNo - 1, 0).Text
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1).Text = sprReport_Sheet1.Cells(intGroupStartRowNo - 1, 1).Text
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1, intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 1).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 2).ColumnSpan = 2
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 4, intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Sarif", 9.0!, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
                                    For intRowCount As Integer = intGroupEndRowNo To intGroupStartRowNo - 1
                                        For intColumnCount As Integer = 4 To sprReport_Sheet1.ColumnCount - 1
                                            sprReport_Sheet1.Cells(intGroupStartRowNo, intColumnCount).Text = (Val(sprReport_Sheet1.Cells(intGroupStartRowNo, intColumnCount).Text) + Val(sprReport_Sheet1.Cells(intRowCount, intColumnCount).Text))
                                        Next
                                    Next
                                    intGroupStartRowNo = intGroupStartRowNo + 1
                                End If
                                intGroupEndRowNo = intGroupStartRowNo
                            End If
                        Case ReportGrouping.Group
                            ' Same group-break and subtotal step, keyed on Group.
                            If strDepartmentName <> sqlReaderTPForms.Item("Group") OrElse strBranchName <> IIf(IsDBNull(sqlReaderTPForms.Item("Branch")) = True, "", sqlReaderTPForms.Item("Branch")) Then
                                If intGroupStartRowNo <> 0 Then
                                    If intGroupStartRowNo >= sprReport_Sheet1.RowCount - 1 Then
                                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                                    End If
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 0).Text = sprReport_Sheet1.Cells(intGroupStartRowNo - 1, 0).Text
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1).Text = sprReport_Sheet1.Cells(intGroupStartRowNo - 1, 1).Text
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1, intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 1).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 2).ColumnSpan = 2
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 4, intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Sarif", 9.0!, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
                                    For intRowCount As Integer = intGroupEndRowNo To intGroupStartRowNo - 1
                                        For intColumnCount As Integer = 4 To sprReport_Sheet1.ColumnCount - 1
                                            sprReport_Sheet1.Cells(intGroupStartRowNo, intColumnCount).Text = (Val(sprReport_Sheet1.Cells(intGroupStartRowNo, intColumnCount).Text) + Val(sprReport_Sheet1.Cells(intRowCount, intColumnCount).Text))
                                        Next
                                    Next
                                    intGroupStartRowNo = intGroupStartRowNo + 1
                                End If
                                intGroupEndRowNo = intGroupStartRowNo
                            End If
                        Case ReportGrouping.WorkingAt
                            ' Same group-break and subtotal step, keyed on WorkingAT.
                            If strDepartmentName <> sqlReaderTPForms.Item("WorkingAT") OrElse strBranchName <> IIf(IsDBNull(sqlReaderTPForms.Item("Branch")) = True, "", sqlReaderTPForms.Item("Branch")) Then
                                If intGroupStartRowNo <> 0 Then
                                    If intGroupStartRowNo >= sprReport_Sheet1.RowCount - 1 Then
                                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                                    End If
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 0).Text = sprReport_Sheet1.Cells(intGroupStartRowNo - 1, 0).Text
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1).Text = sprReport_Sheet1.Cells(intGroupStartRowNo - 1, 1).Text
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1, intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 1).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 2).ColumnSpan = 2
                                    sprReport_Sheet1.Cells(intGroupStartRowNo, 4, intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Sarif", 9.0!, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
                                    For intRowCount As Integer = intGroupEndRowNo To intGroupStartRowNo - 1
                                        For intColumnCount As Integer = 4 To sprReport_Sheet1.ColumnCount - 1
                                            sprReport_Sheet1.Cells(intGroupStartRowNo, intColumnCount).Text = (Val(sprReport_Sheet1.Cells(intGroupStartRowNo, intColumnCount).Text) + Val(sprReport_Sheet1.Cells(intRowCount, intColumnCount).Text))
                                        Next
                                    Next
                                    intGroupStartRowNo = intGroupStartRowNo + 1
                                End If
                                intGroupEndRowNo = intGroupStartRowNo
                            End If
                    End Select
                    ' The current employee's detail row is written at intGroupStartRowNo, growing
                    ' the sheet first if needed.
                    If intGroupStartRowNo >= sprReport_Sheet1.RowCount - 1 Then
                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                    End If
                    sprReport_Sheet1.Cells(intGroupStartRowNo, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Branch")) = True, "", sqlReaderTPForms.Item("Branch"))
                    strBranchName = IIf(IsDBNull(sqlReaderTPForms.Item("Branch")) = True, "", sqlReaderTPForms.Item("Branch"))
                    ' Column 1 gets Department here, but further down it is overwritten with the
                    ' value of the active grouping field.
                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Department")) = True, "", sqlReaderTPForms.Item("Department"))
                    sprReport_Sheet1.Cells(intGroupStartRowNo, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmpID")) = True, "", sqlReaderTPForms.Item("EmpID"))
                    sprReport_Sheet1.Cells(intGroupStartRowNo, 3).Text = StanderdizeCapitalisation(IIf(IsDBNull(sqlReaderTPForms.Item("EmpName")) = True, "", sqlReaderTPForms.Item("EmpName")))
                    ' Projects the remaining months. If the latest salary row belongs to the
                    ' selected starting year, only the months after its MonthNo are counted;
                    ' otherwise a full 12 is used. For example, MonthNo 4 in that year gives 8,
                    ' while a row from an earlier year, or no row at all (null AY compared as ""),
                    ' gives 12.
                    intMonthlyRecords = IIf(IsDBNull(sqlReaderTPForms.Item("MonthNo")) = True, 0, sqlReaderTPForms.Item("MonthNo"))
                    If IIf(IsDBNull(sqlReaderTPForms.Item("AY")) = True, "", sqlReaderTPForms.Item("AY")) = Microsoft.VisualBasic.Left(strFinancialYear, 4) Then
                        intMonthlyRecords = 12 - intMonthlyRecords
                    Else
                        intMonthlyRecords = 12
                    End If

                    ' Each earnings cell is the monthly amount from the result column named by its
                    ' label, times the months, with null treated as 0. Each value is added to
                    ' All.Total on the same row. For example, Basic 10000 and HRA 4000 over 8
                    ' months give 80000 and 32000, so All.Total reads 112000.
                    For intRowNum = 4 To intTotalColumnNo - 1
                        sprReport_Sheet1.Cells(intGroupStartRowNo, intRowNum).Text = IIf(IsDBNull(sqlReaderTPForms.Item(sprReport_Sheet1.Columns(intRowNum).Label)) = True, 0, sqlReaderTPForms.Item(sprReport_Sheet1.Columns(intRowNum).Label)) * intMonthlyRecords
                        sprReport_Sheet1.Cells(intGroupStartRowNo, intTotalColumnNo).Text = Val(sprReport_Sheet1.Cells(intGroupStartRowNo, intTotalColumnNo).Text) + Val(sprReport_Sheet1.Cells(intGroupStartRowNo, intRowNum).Text)
                    Next

                    ' Deduction columns run from just after All.Total to three before the end,
                    ' because the last two are Ded.Total and Net Pay. Each scaled amount is added
                    ' to Ded.Total. With no deductions the range starts past its end and the loop
                    ' does not run.
                    For intRowNum = intTotalColumnNo + 1 To sprReport_Sheet1.ColumnCount - 3
                        sprReport_Sheet1.Cells(intGroupStartRowNo, intRowNum).Text = IIf(IsDBNull(sqlReaderTPForms.Item(sprReport_Sheet1.Columns(intRowNum).Label)) = True, 0, sqlReaderTPForms.Item(sprReport_Sheet1.Columns(intRowNum).Label)) * intMonthlyRecords
                        sprReport_Sheet1.Cells(intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 2).Text = Val(sprReport_Sheet1.Cells(intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 2).Text) + Val(sprReport_Sheet1.Cells(intGroupStartRowNo, intRowNum).Text)
                    Next
                    ' Net Pay is All.Total minus Ded.Total. The deduction test matters because
                    ' without deductions the column before Net Pay is All.Total itself, and
                    ' subtracting it would give 0. For example, 112000 earnings with PF of 1200 a
                    ' month over 8 months gives 9600 deductions and 102400 net.
                    sprReport_Sheet1.Cells(intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 1).Text = Val(sprReport_Sheet1.Cells(intGroupStartRowNo, intTotalColumnNo).Text) - IIf(arrDedList.Count > 0, Val(sprReport_Sheet1.Cells(intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 2).Text), 0)

                    ' Stores this employee's grouping value for the next row's group-break test
                    ' and shows it in column 1. BranchWise reads Department, matching its break
                    ' test.
                    Select Case intGroupingOrder
                        Case ReportGrouping.ClassWise
                            strDepartmentName = sqlReaderTPForms.Item("Class")
                        Case ReportGrouping.DeprtmentWise, ReportGrouping.BranchWise
                            strDepartmentName = sqlReaderTPForms.Item("Department")
                        Case ReportGrouping.DesignationWise
                            strDepartmentName = sqlReaderTPForms.Item("Designation")
                        Case ReportGrouping.EmployeementType
                            strDepartmentName = sqlReaderTPForms.Item("EmployementType")
                        Case ReportGrouping.Group
                            strDepartmentName = sqlReaderTPForms.Item("Group")
                        Case ReportGrouping.WorkingAt
                            strDepartmentName = sqlReaderTPForms.Item("WorkingAt")
                    End Select
                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1).Text = strDepartmentName
                    ' Blank group or branch text is replaced by three spaces. The next subtotal
                    ' copies whatever text these cells hold.
                    If Trim(sprReport_Sheet1.Cells(intGroupStartRowNo, 1).Text) = "" Then
                        sprReport_Sheet1.Cells(intGroupStartRowNo, 1).Text = "   "
                    End If
                    If Trim(sprReport_Sheet1.Cells(intGroupStartRowNo, 0).Text) = "" Then
                        sprReport_Sheet1.Cells(intGroupStartRowNo, 0).Text = "   "
                    End If
                    ' Moves to the next free row. After the loop it points just past the last
                    ' detail row.
                    intGroupStartRowNo = intGroupStartRowNo + 1
                Loop
                ' Closes the final group with the same subtotal step, since no later change of
                ' value triggers it. NonEmptyRowCount is 0 when no employee row was written.
                If sprReport_Sheet1.NonEmptyRowCount > 0 Then
                    If intGroupStartRowNo >= sprReport_Sheet1.RowCount - 1 Then
                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                    End If
                    sprReport_Sheet1.Cells(intGroupStartRowNo, 0).Text = sprReport_Sheet1.Cells(intGroupStartRowNo - 1, 0).Text
                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1).Text = sprReport_Sheet1.Cells(intGroupStartRowNo - 1, 1).Text
                    sprReport_Sheet1.Cells(intGroupStartRowNo, 1, intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 1).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)
                    sprReport_Sheet1.Cells(intGroupStartRowNo, 2).ColumnSpan = 2
                    sprReport_Sheet1.Cells(intGroupStartRowNo, 4, intGroupStartRowNo, sprReport_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Sarif", 9.0!, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
                    For intRowCount As Integer = intGroupEndRowNo To intGroupStartRowNo - 1
                        For intColumnCount As Integer = 4 To sprReport_Sheet1.ColumnCount - 1
                            sprReport_Sheet1.Cells(intGroupStartRowNo, intColumnCount).Text = (Val(sprReport_Sheet1.Cells(intGroupStartRowNo, intColumnCount).Text) + Val(sprReport_Sheet1.Cells(intRowCount, intColumnCount).Text))
                        Next
                    Next
                    intGroupStartRowNo = intGroupStartRowNo + 1
                End If
            End If
            sqlReaderTPForms.Close()
            ' When a column layout is saved for this report, each column is matched by its label,
            ' or by the alternative name mapped to that label in dsAlternativeName. Single quotes
            ' are doubled so the label can sit inside a DataTable.Select filter.
            If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "").Length > 0 Then
                Dim strColumnName As String
                For intColumnCount As Integer = 0 To sprReport_Sheet1.ColumnCount - 1
                    strColumnName = Replace(sprReport_Sheet1.Columns(intColumnCount).Label, "'", "''")
                    If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & strColumnName & "'").Length > 0 Then
                        strColumnName = Replace(frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & strColumnName & "'")(0)("AlternativeName"), "'", "''")
                    End If
                    ' A matching entry shows the column at its saved width (0 if null) when
                    ' ColumnVisibleValue is true, and hides it when that value is false or null.
                    ' Columns without an entry keep their current state.
                    If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnName & "'").Length > 0 Then
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnName & "'")(0)("ColumnVisibleValue")) = True, False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnName & "'")(0)("ColumnVisibleValue")) = True Then
                            sprReport_Sheet1.Columns(intColumnCount).Visible = True
                            sprReport_Sheet1.Columns(intColumnCount).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnName & "'")(0)("ColumnWidth")) = True, 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnName & "'")(0)("ColumnWidth"))
                        Else
                            sprReport_Sheet1.Columns(intColumnCount).Visible = False
                        End If
                    End If
                Next
            Else
                ' Without a saved layout, every column is sized to its preferred width.
                sprReport_Sheet1.Columns(0, sprReport_Sheet1.ColumnCount - 1).Width = sprReport_Sheet1.Columns(0, sprReport_Sheet1.ColumnCount - 1).GetPreferredWidth()
            End If
        Catch ex As Exception
            ' Any failure, including a salary head missing from the detail query, ends the report
            ' here and leaves whatever was filled so far on the sheet.
            LogError(ex.Message, "SalaryProjectionReport", True)
        Finally
            ' Clearing the shared fields and closing the reader here also covers an exception
            ' thrown while a reader was still open on cnTpForms.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If
            ' Restores the default cursor on both success and failure.
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region


End Class
