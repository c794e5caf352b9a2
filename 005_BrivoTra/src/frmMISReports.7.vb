' Builds a salary projection grid on sprSalaryIncrementDetails. It lays out columns from the
' deductor's latest salary structure, reads each employee's latest salary detail row, scales each
' monthly amount by the months left in the financial year, and inserts a subtotal row whenever the
' grouping value changes. The work runs through shared fields of the form: StrSql, sqlCmdTPForms
' and sqlReaderTPForms on the single connection cnTpForms, plus the deductor keys, the sort flags,
' and the selections held by frmOrganisationIndex and TreeView1. The two queries run one after the
' other on that connection, so the first reader is closed before the second command executes.
' Column labels set in the first pass double as field names in the second, and column visibility
' and widths are applied only after all rows are written.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win

Partial Public Class frmMISReports
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Numeric columns run from index 4 to the end: earnings, All.Total, optional deductions with
    ''' Ded.Total, then Net Pay. The running sums take each target cell's current text as their
    ''' starting value, so they rely on those cells being blank when reached. TreeView1.SelectedNode
    ''' must have a parent, since Parent.Index is read for the grouping and structure lookups.
    ''' </summary>
    Private Sub SalaryProjectionReport()
        ' **************************************************************************************************
        ' Description   :   This function will display the employee payroll information to be projected for 
        '                   the entered no of years
        ' Date          :   18/02/2009
        ' *************************************************************************************************
        Try
            ' Only the salary increment grid is shown for this report; the general result grid and
            ' both condition panels are hidden.
            sprResult.Visible = False
            pnlEmployeeConditions.Visible = False
            pnlTransferCondition.Visible = False
            sprSalaryIncrementDetails.Visible = True

            Dim DateString As String
            ' The financial year label comes from the last four characters of the combo text. A
            ' selection ending in "2009" gives DateString "2009", ReportYear 2010 and Year
            ' "2009-2010", and the first four characters of Year later become @FY.
            DateString = CStr(Microsoft.VisualBasic.Right(frmOrganisationIndex.cboFinancialYear.Text, 4))
            Dim Sep As String
            Sep = "-"
            Dim ReportYear As Long
            ' Convert.ToInt64 throws if those four characters are not digits; the exception goes
            ' to the Catch block, so no query runs.
            ReportYear = Convert.ToInt64(Microsoft.VisualBasic.Right(frmOrganisationIndex.cboFinancialYear.Text, 4)) + 1
            Dim Year As String
            Year = DateString + Sep + ReportYear.ToString

            ' The heading uses the derived Year, for example "Salary Projection Report For
            ' F.Y.2009-2010".
            lblReportHeading.Text = "Salary Projection Report For F.Y." & Year

            ' strBranchName holds the grouping value of the previous employee row, not a branch.
            ' Starting it at "-1" makes the first row always register as a change, which only
            ' records where the first group starts because no row has been written yet.
            Dim strBranchName As String = "-1"
            ' Deduction headings are collected here while earnings headings go straight into
            ' columns. As a result, all earnings end up before All.Total and all deductions after
            ' it, whatever order the structure rows come back in.
            Dim arrDeductions As New ArrayList
            Dim intColumn As Integer
            ' intTotalEarningsColumn records the All.Total index that splits earnings from
            ' deductions; intTotalRowNo is the next sheet row to write, data or subtotal;
            ' intTotalRowNoStartingPos is the first row of the group being summed.
            Dim intTotalEarningsColumn As Integer
            Dim intTotalRowNo As Integer
            Dim intTotalRowNoStartingPos As Integer
            With sprSalaryIncrementDetails_Sheet1
                ' Dropping to zero columns and a single header row discards the previous run's
                ' columns and labels before the four fixed columns are relabelled. ColumnCount 10
                ' is only a starting size and is trimmed later to the exact count.
                .ColumnCount = 0
                .ColumnHeader.RowCount = 0
                .ColumnHeader.RowCount = 1
                .ColumnCount = 10
                .Columns(0).Label = "Branch"
                .Columns(1).Label = "Department"
                .Columns(2).Label = "Emp.ID"
                .Columns(3).Label = "Employee Name"
                intColumn = 4
            End With
            ' Picks the deductor's salary structure rows for the latest financial year not after
            ' @FY. Each row may carry an earnings heading (SalaryDetails), a deduction heading
            ' (DeductionDetails) or both, and blank values are skipped. These headings must match
            ' column names of the detail table, because the employee query reads amounts by the
            ' same labels.
            StrSql = "Select * From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And FinancialYear =(Select Max(FinancialYear) From  [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And FinancialYear<=@FY)"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' A CommandTimeout of 0 lets the query run without a time limit.
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(Year, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            If sqlReaderTPForms.HasRows = True Then
                While sqlReaderTPForms.Read()
                    If sqlReaderTPForms("SalaryDetails") <> "" Then
                        ' The column count grows whenever intColumn reaches the last index, so one
                        ' spare column always remains past the next write; for example, at
                        ' ColumnCount 10 the write to index 9 first raises the count to 11.
                        If intColumn >= (sprSalaryIncrementDetails_Sheet1.ColumnCount - 1) Then
                            sprSalaryIncrementDetails_Sheet1.ColumnCount += 1
                        End If
                        sprSalaryIncrementDetails_Sheet1.Columns(intColumn).Label = sqlReaderTPForms("SalaryDetails")
                        intColumn += 1
                    End If
                    If sqlReaderTPForms("DeductionDetails") <> "" Then
                        arrDeductions.Add(sqlReaderTPForms("DeductionDetails"))
                    End If
                End While
            End If
            ' The reader is closed here because the employee query reuses cnTpForms, and an open
            ' reader blocks further commands on the same connection unless multiple active result
            ' sets are enabled.
            sqlReaderTPForms.Close()
            If intColumn >= (sprSalaryIncrementDetails_Sheet1.ColumnCount - 1) Then
                sprSalaryIncrementDetails_Sheet1.ColumnCount += 1
            End If
            sprSalaryIncrementDetails_Sheet1.Columns(intColumn).Label = "All.Total"
            ' Worked layout: three earnings and two deductions put earnings in columns 4-6,
            ' All.Total in 7, deductions in 8-9, Ded.Total in 10 and Net Pay in 11, for
            ' ColumnCount 12. With no deductions, Net Pay follows All.Total at 8 and ColumnCount
            ' becomes 9.
            intTotalEarningsColumn = intColumn
            intColumn = intColumn + 1
            ' Ded.Total is added only when at least one deduction heading exists, so code that
            ' addresses ColumnCount - 2 as Ded.Total must check arrDeductions.Count first.
            If arrDeductions.Count > 0 Then
                Dim i As Integer
                For i = 0 To arrDeductions.Count - 1
                    If intColumn >= (sprSalaryIncrementDetails_Sheet1.ColumnCount - 1) Then
                        sprSalaryIncrementDetails_Sheet1.ColumnCount += 1
                    End If
                    sprSalaryIncrementDetails_Sheet1.Columns(intColumn).Label = arrDeductions(i)
                    intColumn = intColumn + 1
                Next
                If intColumn >= (sprSalaryIncrementDetails_Sheet1.ColumnCount - 1) Then
                    sprSalaryIncrementDetails_Sheet1.ColumnCount += 1
                End If
                sprSalaryIncrementDetails_Sheet1.Columns(intColumn).Label = "Ded.Total"
                intColumn = intColumn + 1
            End If
            If intColumn >= (sprSalaryIncrementDetails_Sheet1.ColumnCount - 1) Then
                sprSalaryIncrementDetails_Sheet1.ColumnCount += 1
            End If
            sprSalaryIncrementDetails_Sheet1.Columns(intColumn).Label = "Net Pay"
            intColumn = intColumn + 1
            ' Setting ColumnCount to intColumn drops the spare column left by the growth checks,
            ' so Net Pay is the last column and Ded.Total, when present, is the one before it.
            sprSalaryIncrementDetails_Sheet1.ColumnCount = intColumn
            ' Columns 0 and 1 merge adjacent cells with equal text, so consecutive rows of one
            ' branch or group show as one block; auto filter is enabled on both.
            sprSalaryIncrementDetails_Sheet1.Columns(1).MergePolicy = Model.MergePolicy.Always
            sprSalaryIncrementDetails_Sheet1.Columns(0).MergePolicy = Model.MergePolicy.Always
            sprSalaryIncrementDetails_Sheet1.Columns(0, 1).AllowAutoFilter = True

            ' Each employee of the deductor is joined to the detail row from the latest AY not
            ' after @FY and, within that AY, the highest MonthNo. The LEFT JOIN keeps employees
            ' without such a row; their amount, AY and MonthNo fields come back null and are
            ' handled as zero amounts and a full twelve months below.
            StrSql = "Select A.EmployeeID,(A.FirstName+' '+" & _
                   "Isnull(A.MiddleName,'')+' '+Isnull(A.LastName ,'') ) As EmpName , " & _
                   "A.EmpID,A.Branch,A.Department, A.Designation,A.[Group],A.Class," & _
                   "A.EmployementType,A.WorkingAt,Y.* From [EmployeeInfo] A LEFT JOIN " & _
                   " (Select X.* From [Deductor Salray Detail] X Where X.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And X.DeductorID=" & intDeductorId.ToString & " And X.AY = (Select Max(AY) From  [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And DeductorID=" & intDeductorId.ToString & " And EmployeeID=X.EmployeeID And AY<=@FY) And  X.MonthNo =(Select Max(MonthNo) From  [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And DeductorID=" & intDeductorId.ToString & " And EmployeeID=X.EmployeeID And AY=X.AY)) Y On A.EmployeeID=Y.EmployeeID" & _
                   " Where A.DeductorID=" & intDeductorId.ToString & " "
            ' When left employees are excluded, LeavingDate is reassembled from characters 4-5,
            ' 1-2 and the last four, so "15/03/2008" becomes "03/15/2008". Rows where that string
            ' forms a valid date are dropped, while a null, empty or unparsable leaving date keeps
            ' the employee.
            If chkIncludeLeftEmployee.Checked = True Then
                StrSql += ""
            Else
                StrSql += " And Isdate(Right(Left(A.LeavingDate,5),2)+'/'+Left(A.leavingdate,2)+'/'+Right(A.leavingdate,4)) <> 1 "
            End If

            ' ERUA filter per frmOrganisationIndex.varRUSDA: Show_R keeps rows with ERUA 1 or
            ' null, Show_U keeps only ERUA 0, and any other value adds no condition.
            Select Case frmOrganisationIndex.varRUSDA
                Case frmOrganisationIndex.RUSDA.Show_R
                    strSql &= " And (A.ERUA=1 Or A.ERUA Is Null)"
                Case frmOrganisationIndex.RUSDA.Show_U
                    strSql &= " And A.ERUA=0"
                Case Else
                    'do nothing
            End Select
            ' Users other than ADMIN, compared case-insensitively, are limited to the branches
            ' listed for them in UserBranchPermission for this assessee, unless the office type
            ' combo is at index 2. The user name is bound as the uppercased @UserName to match
            ' Upper(UserName).
            If UCase(strLoginUserName) <> "ADMIN" And _
      frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                strSql &= " And A.Branch In " & _
                      "(Select Branchpermitted From UserBranchPermission " & _
                      "Where Upper(UserName)=@UserName And " & _
                      "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
            End If

            ' The grouping defaults to 1 and is replaced by intGroupingOrder from the
            ' dsReportGrouping row keyed by the selected node's parent index and its own index; a
            ' stored null falls back to DeprtmentWise. The choice decides the WHERE tail, the
            ' ORDER BY, the heading of column 1 and which field starts a new subtotal.
            intGroupingOrder = 1
            If dsReportGrouping.Tables(0).Select("ReportParentID=" & _
                 TreeView1.SelectedNode.Parent.Index & " And ReportID=" & _
                 TreeView1.SelectedNode.Index).Length > 0 Then
                intGroupingOrder = IIf(IsDBNull(dsReportGrouping.Tables(0).Select("ReportParentID=" & _
                        TreeView1.SelectedNode.Parent.Index & " And ReportID=" & _
                        TreeView1.SelectedNode.Index)(0)("intGroupingOrder")), _
                        ReportGrouping.DeprtmentWise, dsReportGrouping.Tables(0).Select( _
                        "ReportParentID=" & TreeView1.SelectedNode.Parent.Index & _
                        " And ReportID=" & TreeView1.SelectedNode.Index)(0)("intGroupingOrder"))
            End If
            ' Each named grouping drops employees whose grouping field is null and sorts by Branch
            ' then that field, so rows of one group arrive together and a subtotal can be closed
            ' on the first change. Any other value, such as AlphabetWise, sorts by Branch and
            ' Department with no null filter.
            Select Case intGroupingOrder
                Case ReportGrouping.DeprtmentWise
                    StrSql += "  And A.DEpartment Is Not Null  Order By A.Branch,A.Department "
                    sprSalaryIncrementDetails_Sheet1.Columns(1).Label = "Department"
                Case ReportGrouping.DesignationWise
                    StrSql += " And A.Designation Is Not Null  Order By A.Branch,A.Designation "
                    sprSalaryIncrementDetails_Sheet1.Columns(1).Label = "Designation"
                Case ReportGrouping.ClassWise
                    StrSql += " And A.Class Is Not Null   Order By A.Branch,A.Class "
                    sprSalaryIncrementDetails_Sheet1.Columns(1).Label = "Class"
                Case ReportGrouping.EmployementTypeWise
                    StrSql += " And A.EmployementType Is Not Null   Order By A.Branch,A.EmployementType "
                    sprSalaryIncrementDetails_Sheet1.Columns(1).Label = "Employement Type"
                Case ReportGrouping.WorkingAtWise
                    StrSql += " And A.WorkingAT Is Not Null  Order By A.Branch,A.WorkingAT "
                    sprSalaryIncrementDetails_Sheet1.Columns(1).Label = "Working AT"
                Case ReportGrouping.GroupWise
                    StrSql += " And A.[Group] Is Not Null  Order By A.Branch,A.[Group] "
                    sprSalaryIncrementDetails_Sheet1.Columns(1).Label = "Group"
                Case Else
                    sprSalaryIncrementDetails_Sheet1.Columns(1).Label = "Department"
                    StrSql += " Order By A.Branch,A.Department "
            End Select
            ' Within a group, employees are ordered by EmpID if blnAlwaysSortEmployeeByCode is
            ' set, otherwise by SrNo if blnSortEmployeeBySrNo is set, otherwise by first, middle
            ' and last name.
            If blnAlwaysSortEmployeeByCode = True Then
                StrSql += " , A.EmpID"
            ElseIf blnSortEmployeeBySrNo = True Then
                strSql += " , A.SrNo"
            Else
                StrSql += " , A.FirstName,A.MiddleName,A.LastName"
            End If
            ' The employee command takes the same four-character @FY as the structure query, so
            ' headings and amounts are cut off at the same year.
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(Year, 4))
            ' @UserName is bound even when the permission clause was not appended; the query then
            ' simply does not reference it.
            sqlCmdTPForms.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            If sqlReaderTPForms.HasRows = True Then
                While sqlReaderTPForms.Read()
                    'CHECK IF TOTAL HAS TO BE GIVEN ACCORDING TO GROUP
                    Select Case intGroupingOrder
                        ' Department and AlphabetWise grouping compares against Department and
                        ' also closes the group when column 0 of the last written row differs from
                        ' this employee's Branch; the other groupings test only their own field.
                        Case ReportGrouping.DeprtmentWise, ReportGrouping.AlphabetWise
                            ' A change in the grouping value or in Branch closes the previous
                            ' group with a total row. The
                            ' other grouping cases below repeat these steps on their own
                            ' column.
                            If strBranchName <> sqlReaderTPForms("Department") OrElse (intTotalRowNo <> 0 AndAlso Trim(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo - 1, 0).Text) <> Trim(CStr(IIf(IsDBNull(sqlReaderTPForms("Branch")), "", sqlReaderTPForms("Branch"))))) Then
                                ' With intTotalRowNo at 0 nothing has been written yet, so no
                                ' subtotal is emitted and only the start position is recorded.
                                If intTotalRowNo <> 0 Then

                                    ' The subtotal row copies branch and group text from the
                                    ' group's last row, so it falls in the same merged block of
                                    ' columns 0 and 1. It gets a bottom border, an Emp.ID cell
                                    ' spanning the name column, and bold numeric cells.
                                    If intTotalRowNo >= sprSalaryIncrementDetails_Sheet1.RowCount - 1 Then
                                        sprSalaryIncrementDetails_Sheet1.RowCount += 1
                                    End If
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 0).Text = _
                                        sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo - 1, 0).Text
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1).Text = _
                                        sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo - 1, 1).Text
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1, intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 2).ColumnSpan = 2
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 4, intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Sarif", 9, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
                                    Dim j, k As Integer
                                    ' Each numeric column of the subtotal is the Val sum of that
                                    ' column over rows intTotalRowNoStartingPos to intTotalRowNo -
                                    ' 1, including All.Total, Ded.Total and Net Pay; for example,
                                    ' Net Pay rows of 102400 and 50000 give 152400.
                                    For k = intTotalRowNoStartingPos To intTotalRowNo - 1
                                        For j = 4 To sprSalaryIncrementDetails_Sheet1.ColumnCount - 1
                                            sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, j).Text = Val(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, j).Text) + _
                                                    Val(sprSalaryIncrementDetails_Sheet1.Cells(k, j).Text)
                                        Next
                                    Next
                                    ' The subtotal takes up a row, so the next employee goes below
                                    ' it, and intTotalRowNoStartingPos then marks that row as the
                                    ' new group's first.
                                    intTotalRowNo += 1
                                End If
                                intTotalRowNoStartingPos = intTotalRowNo
                            End If
                        ' Here and in the later cases a branch change alone does not close the
                        ' group. If the last designation of one branch equals the first of the
                        ' next, both fall under one subtotal.
                        Case ReportGrouping.DesignationWise
                            If strBranchName <> sqlReaderTPForms("Designation") Then
                                If intTotalRowNo <> 0 Then
                                    If intTotalRowNo >= sprSalaryIncrementDetails_Sheet1.RowCount - 1 Then
                                        sprSalaryIncrementDetails_Sheet1.RowCount += 1
                                    End If
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 0).Text = _
                                        sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo - 1, 0).Text
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1).Text = _
                                      sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo - 1, 1).Text
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1, intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 2).ColumnSpan = 2
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 4, intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Sarif", 9, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
                                    Dim j, k As Integer
                                    For k = intTotalRowNoStartingPos To intTotalRowNo - 1
                                        For j = 4 To sprSalaryIncrementDetails_Sheet1.ColumnCount - 1
                                            sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, j).Text = Val(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, j).Text) + _
                                                    Val(sprSalaryIncrementDetails_Sheet1.Cells(k, j).Text)
                                        Next
                                    Next

                                    intTotalRowNo += 1
                                End If
                                intTotalRowNoStartingPos = intTotalRowNo
                            End If
                        Case ReportGrouping.ClassWise
                            If strBranchName <> sqlReaderTPForms("Class") Then
                                If intTotalRowNo <> 0 Then
                                    If intTotalRowNo >= sprSalaryIncrementDetails_Sheet1.RowCount - 1 Then
                                        sprSalaryIncrementDetails_Sheet1.RowCount += 1
                                    End If
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 0).Text = _
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo - 1, 0).Text
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1).Text = _
                                      sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo - 1, 1).Text
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1, intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 2).ColumnSpan = 2
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 4, intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Sarif", 9, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
                                    Dim j, k As Integer
                                    For k = intTotalRowNoStartingPos To intTotalRowNo - 1
                                        For j = 4 To sprSalaryIncrementDetails_Sheet1.ColumnCount - 1
                                            sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, j).Text = Val(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, j).Text) + _
                                                    Val(sprSalaryIncrementDetails_Sheet1.Cells(k, j).Text)
                                        Next
                                    Next

                                    intTotalRowNo += 1
                                End If
                                intTotalRowNoStartingPos = intTotalRowNo
                            End If
                        Case ReportGrouping.EmployementTypeWise
                            If strBranchName <> sqlReaderTPForms("EmployementType") Then
                                If intTotalRowNo <> 0 Then
                                    If intTotalRowNo >= sprSalaryIncrementDetails_Sheet1.RowCount - 1 Then
                                        sprSalaryIncrementDetails_Sheet1.RowCount += 1
                                    End If
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 0).Text = _
                                   sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo - 1, 0).Text
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1).Text = _
                                       sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo - 1, 1).Text
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1, intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 2).ColumnSpan = 2
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 4, intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Sarif", 9, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
                                    Dim j, k As Integer
                                    For k = intTotalRowNoStartingPos To intTotalRowNo - 1
                                        For j = 4 To sprSalaryIncrementDetails_Sheet1.ColumnCount - 1
                                            sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, j).Text = Val(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, j).Text) + _
                                                    Val(sprSalaryIncrementDetails_Sheet1.Cells(k, j).Text)
                                        Next
                                    Next

                                    intTotalRowNo += 1
                                End If
                                intTotalRowNoStartingPos = intTotalRowNo
                            End If
                        Case ReportGrouping.GroupWise
                            If strBranchName <> sqlReaderTPForms("Group") Then
                                If intTotalRowNo <> 0 Then
                                    If intTotalRowNo >= sprSalaryIncrementDetails_Sheet1.RowCount - 1 Then
                                        sprSalaryIncrementDetails_Sheet1.RowCount += 1
                                    End If
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 0).Text = _
                                       sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo - 1, 0).Text
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1).Text = _
                                       sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo - 1, 1).Text
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1, intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 2).ColumnSpan = 2
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 4, intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Sarif", 9, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
                                    Dim j, k As Integer
                                    For k = intTotalRowNoStartingPos To intTotalRowNo - 1
                                        For j = 4 To sprSalaryIncrementDetails_Sheet1.ColumnCount - 1
                                            sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, j).Text = Val(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, j).Text) + _
                                                    Val(sprSalaryIncrementDetails_Sheet1.Cells(k, j).Text)
                                        Next
                                    Next

                                    intTotalRowNo += 1
                                End If
                                intTotalRowNoStartingPos = intTotalRowNo
                            End If
                        Case ReportGrouping.WorkingAtWise
                            If strBranchName <> sqlReaderTPForms("WorkingAT") Then
                                If intTotalRowNo <> 0 Then
                                    If intTotalRowNo >= sprSalaryIncrementDetails_Sheet1.RowCount - 1 Then
                                        sprSalaryIncrementDetails_Sheet1.RowCount += 1
                                    End If
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 0).Text = _
                                       sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo - 1, 0).Text
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1).Text = _
                                       sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo - 1, 1).Text
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1, intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 2).ColumnSpan = 2
                                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 4, intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Sarif", 9, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
                                    Dim j, k As Integer

                                    For k = intTotalRowNoStartingPos To intTotalRowNo - 1
                                        For j = 4 To sprSalaryIncrementDetails_Sheet1.ColumnCount - 1
                                            sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, j).Text = Val(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, j).Text) + _
                                                    Val(sprSalaryIncrementDetails_Sheet1.Cells(k, j).Text)
                                        Next
                                    Next

                                    intTotalRowNo += 1
                                End If
                                intTotalRowNoStartingPos = intTotalRowNo
                            End If
                    End Select

                    ' Rows are grown one ahead, as with columns, so intTotalRowNo always stays
                    ' inside RowCount.
                    If intTotalRowNo >= sprSalaryIncrementDetails_Sheet1.RowCount - 1 Then
                        sprSalaryIncrementDetails_Sheet1.RowCount += 1
                    End If
                    ' Null text fields become empty strings; column 1 briefly holds Department and
                    ' is overwritten below with the active grouping value.
                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 0).Text = IIf(IsDBNull(sqlReaderTPForms("Branch")), "", sqlReaderTPForms("Branch"))
                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1).Text = IIf(IsDBNull(sqlReaderTPForms("Department")), "", sqlReaderTPForms("Department"))
                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 2).Text = IIf(IsDBNull(sqlReaderTPForms("EmpID")), "", sqlReaderTPForms("EmpID"))
                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 3).Text = IIf(IsDBNull(sqlReaderTPForms("EmpName")), "", sqlReaderTPForms("EmpName"))

                    'month
                    Dim intMonthNo As Integer = IIf(IsDBNull(sqlReaderTPForms("MonthNo")), 0, sqlReaderTPForms("MonthNo"))
                    'last year condition
                    If IIf(IsDBNull(sqlReaderTPForms("AY")), "", sqlReaderTPForms("AY")) = Microsoft.VisualBasic.Left(Year, 4) Then
                        ' When the latest detail row lies in the report year itself, only the
                        ' months after MonthNo are projected, so MonthNo 4 gives 8. An older AY,
                        ' or no detail row at all, projects twelve months.
                        intMonthNo = 12 - intMonthNo
                    Else
                        intMonthNo = 12
                    End If
                    'Earnings
                    For intColumn = 4 To intTotalEarningsColumn - 1
                        ' Each earnings amount is read from the field named by the column label,
                        ' with null taken as 0, and multiplied by the months. Basic 10000 and HRA
                        ' 4000 over 8 months give 80000 and 32000, and All.Total accumulates to
                        ' 112000.
                        sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, intColumn).Text = IIf(IsDBNull(sqlReaderTPForms(sprSalaryIncrementDetails_Sheet1.Columns(intColumn).Label)), 0, sqlReaderTPForms(sprSalaryIncrementDetails_Sheet1.Columns(intColumn).Label)) * intMonthNo
                        sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, intTotalEarningsColumn).Text = Val(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, intTotalEarningsColumn).Text) + Val(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, intColumn).Text)
                    Next
                    'Deductions
                    For intColumn = intTotalEarningsColumn + 1 To sprSalaryIncrementDetails_Sheet1.ColumnCount - 3
                        ' Deductions run from just after All.Total to ColumnCount - 3, the column
                        ' before Ded.Total; with no deductions this range is empty. PF 1200 over 8
                        ' months gives 9600 into Ded.Total, and Net Pay becomes 112000 - 9600 =
                        ' 102400. Without deductions, ColumnCount - 2 is All.Total itself, so
                        ' nothing is subtracted.
                        sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, intColumn).Text = IIf(IsDBNull(sqlReaderTPForms(sprSalaryIncrementDetails_Sheet1.Columns(intColumn).Label)), 0, sqlReaderTPForms(sprSalaryIncrementDetails_Sheet1.Columns(intColumn).Label)) * intMonthNo
                        sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 2).Text = Val(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 2).Text) + Val(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, intColumn).Text)
                    Next
                    'Total Net Pay
                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Text = Val(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, intTotalEarningsColumn).Text) - IIf(arrDeductions.Count > 0, Val(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 2).Text), 0)

                    ' This row's grouping value is what the change tests compare the next row
                    ' against; it is also written into column 1 so that column shows the active
                    ' grouping field.
                    Select Case intGroupingOrder
                        Case ReportGrouping.ClassWise
                            strBranchName = sqlReaderTPForms("Class")
                        Case ReportGrouping.DeprtmentWise, ReportGrouping.AlphabetWise
                            strBranchName = sqlReaderTPForms("Department")
                        Case ReportGrouping.DesignationWise
                            strBranchName = sqlReaderTPForms("Designation")
                        Case ReportGrouping.EmployementTypeWise
                            strBranchName = sqlReaderTPForms("EmployementType")
                        Case ReportGrouping.GroupWise
                            strBranchName = sqlReaderTPForms("Group")
                        Case ReportGrouping.WorkingAtWise
                            strBranchName = sqlReaderTPForms("WorkingAt")
                    End Select
                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1).Text = strBranchName
                    ' An empty group or branch is stored as three spaces, so those cells always
                    ' carry text that the next subtotal copies and the merge compares.
                    If Trim(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1).Text) = "" Then
                        sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1).Text = "   "
                    End If
                    If Trim(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 0).Text) = "" Then
                        sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 0).Text = "   "
                    End If
                    intTotalRowNo = intTotalRowNo + 1
                End While
                ' The last group has no following change to close it, so its subtotal is written
                ' here the same way, guarded by NonEmptyRowCount.
                If sprSalaryIncrementDetails_Sheet1.NonEmptyRowCount > 0 Then
                    If intTotalRowNo >= sprSalaryIncrementDetails_Sheet1.RowCount - 1 Then
                        sprSalaryIncrementDetails_Sheet1.RowCount += 1
                    End If
                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 0).Text = sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo - 1, 0).Text
                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1).Text = sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo - 1, 1).Text
                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 1, intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 2).ColumnSpan = 2
                    sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, 4, intTotalRowNo, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Font = New System.Drawing.Font("Microsoft Sans Sarif", 9, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))
                    Dim j, k As Integer
                    For k = intTotalRowNoStartingPos To intTotalRowNo - 1
                        For j = 4 To sprSalaryIncrementDetails_Sheet1.ColumnCount - 1
                            sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, j).Text = Val(sprSalaryIncrementDetails_Sheet1.Cells(intTotalRowNo, j).Text) + _
                                    Val(sprSalaryIncrementDetails_Sheet1.Cells(k, j).Text)
                        Next
                    Next
                    intTotalRowNo += 1
                End If
            End If
            ' The employee reader is closed before the column settings are applied; the Finally
            ' block closes it again if an exception skipped this line.
            sqlReaderTPForms.Close()

            ' When dsReportStructure has rows for the selected report, each column label is first
            ' mapped to its AlternativeName from dsAlternativeName and then looked up by
            ' ColumnName. Only the lookup uses the alternative name; the label shown stays
            ' unchanged.
            If dsReportStructure.Tables(0).Select("ReportParentID=" & _
                     TreeView1.SelectedNode.Parent.Index & " And ReportID=" & _
                     TreeView1.SelectedNode.Index).Length > 0 Then

                Dim strColumnHeading As String
                Dim j As Integer
                For j = 0 To sprSalaryIncrementDetails_Sheet1.ColumnCount - 1
                    strColumnHeading = sprSalaryIncrementDetails_Sheet1.Columns(j).Label
                    If frmOrganisationIndex.dsAlternativeName.Tables(0).Select( _
                    "EarningsandDeductions='" & strColumnHeading & "'").Length > 0 Then
                        strColumnHeading = _
                        frmOrganisationIndex.dsAlternativeName.Tables(0).Select( _
                        "EarningsandDeductions='" & strColumnHeading & "'")(0) _
                        ("AlternativeName")

                    End If
                    If dsReportStructure.Tables(0).Select( _
                    "ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & _
                     " And ReportID=" & TreeView1.SelectedNode.Index.ToString & _
                    " And ColumnName='" & strColumnHeading & "'").Length > 0 Then
                        ' A matching row shows the column only when ColumnVisibleValue is true,
                        ' with null counted as false, and sets its width from ColumnWidth, with
                        ' null giving 0. Columns with no matching row keep their current
                        ' visibility and width.
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select( _
                    "ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & _
                     " And ReportID=" & TreeView1.SelectedNode.Index.ToString & _
                    " And ColumnName='" & strColumnHeading & "'")(0) _
                    ("ColumnVisibleValue")), False, dsReportStructure.Tables(0) _
                    .Select("ReportParentID=" & _
                            TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & _
                            TreeView1.SelectedNode.Index.ToString & " And ColumnName='" & _
                     strColumnHeading & "'")(0)("ColumnVisibleValue")) = True Then
                            sprSalaryIncrementDetails_Sheet1.Columns(j).Visible = True
                            sprSalaryIncrementDetails_Sheet1.Columns(j).Width = _
            IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & _
            TreeView1.SelectedNode.Parent.Index.ToString & " And ReportID=" & _
            TreeView1.SelectedNode.Index.ToString & " And ColumnName='" & _
           strColumnHeading & "'")(0)("ColumnWidth")), 0, dsReportStructure.Tables(0).Select( _
            "ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString & _
            " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And ColumnName='" & _
            strColumnHeading & "'")(0)("ColumnWidth"))
                        Else
                            sprSalaryIncrementDetails_Sheet1.Columns(j).Visible = False
                        End If
                    End If

                Next

            Else
                ' Without stored settings for the report, every column is sized to its preferred
                ' width.
                sprSalaryIncrementDetails_Sheet1.Columns(0, _
                sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).Width _
                           = sprSalaryIncrementDetails_Sheet1.Columns(0, sprSalaryIncrementDetails_Sheet1.ColumnCount - 1).GetPreferredWidth
            End If
        Catch ex As Exception
            ' Any failure, such as a node without a parent, a column label missing from the
            ' reader's fields or a non-numeric year, goes to LogError with the method name instead
            ' of propagating.
            LogError(ex.Message, "SalaryProjectionReport", True)
        Finally
            ' **************************************************************************************************
            ' Releasing resources 
            ' **************************************************************************************************
            StrSql = Nothing
            ' The shared command and SQL text are cleared and the reader is closed whatever the
            ' outcome, so an exception mid-read does not leave a reader open on cnTpForms. The
            ' cursor is reset to the default.
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then
                sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
