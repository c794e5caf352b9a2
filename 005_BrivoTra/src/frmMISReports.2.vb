Imports BrivoTra.TPFormMain

Partial Public Class frmMISReports
    Inherits Form

    ''' <summary>
    ''' Fills the report grid for the node selected in TreeView1. It builds one SQL query for that
    ''' node and writes one row per employee. A bold heading row opens each new value of the
    ''' grouping column, and a total row ends the list. The saved column visibility and widths are
    ''' applied last. The employer-transfer node fills sprSalaryIncrementDetails instead and returns
    ''' early.
    ''' </summary>
    Private Sub FilterEmployee()
        ' Any error here jumps to L1, which logs it and resumes at L0 to release the command and
        ' close the reader. The exception is not passed on to the caller.
        On Error GoTo L1
        ' Row cursor for sprResult. It counts heading and employee rows together, and it ends on
        ' the row after the last one written, which is where the total row goes. Case 9 reuses it
        ' as the index of its sort-column loop. That case returns before the read loop, so the two
        ' uses never meet.
        Dim i As Integer
        ' Row index for the transfer grid in case 9. Each transfer record goes to row k of
        ' sprSalaryIncrementDetails, with no heading rows between records.
        Dim k As Integer
        ' Group value of the last employee written. The read loop compares it with
        ' strEndingRecord, and a difference opens a new heading row while headings are on.
        Dim strStartingRecord As String
        ' Group value read from the current record before that record is written. When OrderBy is
        ' -1, no branch of the read loop assigns it and it stays Nothing. That is harmless,
        ' because headings are off in those cases.
        Dim strEndingRecord As String
        ' Chooses which result column the read loop treats as the group value. Cases 0 to 5, 15
        ' and 22 set a named member. Cases 10 and 11 set -1, which matches none of the read loop's
        ' branches.
        Dim OrderBy As OrderByCheck
        ' True only for the grouped reports, cases 0 to 5, 15 and 22. Heading rows are written
        ' only while it is True, so the date-based lists in cases 10 and 11 come out as one flat
        ' list.
        Dim blnShowingReportHeading As Boolean
        ' Counts the employee records read, leaving out heading rows. The total row is written
        ' only when this ends above zero, so an empty result leaves the sheet with no total.
        Dim lngTotalRows As Long
        ' Collects an Order By clause from the configured sort columns in cases 9, 10 and 11,
        ' where no fixed grouping column leads the sort. Empty means no usable column was
        ' configured, and the default key is used instead.
        Dim dsFilterRecords As String

        ' Setting RowCount to 0 first drops every row of the previous report, including its
        ' heading and total rows. The sheet is then reopened with 30 blank rows that the read loop
        ' grows as needed.
        sprResult_Sheet1.RowCount = 0
        sprResult_Sheet1.RowCount = 30
        ' The transfer grid is emptied the same way. Case 9 therefore always writes into a cleared
        ' sheet, and an earlier, longer transfer list cannot show through when fewer rows come
        ' back.
        sprSalaryIncrementDetails_Sheet1.RowCount = 0
        sprSalaryIncrementDetails_Sheet1.RowCount = 30

        ' The heading label is made visible on every run. Each case sets its own text, but Case
        ' Else sets none, so the label then keeps the text of the previous report.
        lblReportHeading.Visible = True

        ' Every list is scoped to the current deductor. Cases 9, 10, 11, 15 and 22 replace this
        ' string with their own query and add the filters they use.
        StrSql = "Select * From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & ""

        ''''Validating Employee
        Select Case frmOrganisationIndex.varRUSDA
            ' Show_R also takes rows with a null ERUA. Any other varRUSDA value adds no ERUA
            ' condition.
            Case frmOrganisationIndex.RUSDA.Show_R
                StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                ' Show_U keeps only rows whose ERUA equals 0. A null ERUA fails this comparison in
                ' SQL, so such rows appear only under Show_R or when no ERUA condition is added.
                StrSql = StrSql & " And ERUA=0"
        End Select

        '''Hiding EmployeeCode Field
        sprResult_Sheet1.Columns(1).Visible = False

        '''Hiding EmployeeID Field
        sprResult_Sheet1.Columns(sprResult_Sheet1.ColumnCount - 1).Visible = False

        ' SelectedNode.Index is the node's position under its parent, so these case numbers follow
        ' the order of child nodes in TreeView1. A node must be selected and must have a parent,
        ' because Parent.Index is read throughout. Otherwise the error handler takes over and no
        ' query runs.
        Select Case TreeView1.SelectedNode.Index
            ' Cases 0 to 5 follow one pattern. They add an optional leaving-date filter, the
            ' branch permission filter and a not-null condition on the grouping column. They order
            ' by that column first, then by configured or default secondary columns. Finally they
            ' set the heading text and the OrderBy member that the read loop uses to detect group
            ' changes.
            Case 0 '''By Branch
                If chkIncludeLeftEmployee.Checked = True Then
                    ' With the box ticked, no leaving-date condition is added. Left employees stay
                    ' in the list, and the read loop still shows their leaving date in column 12.
                    StrSql = StrSql
                Else
                    ' LeavingDate is text in dd/mm/yyyy form. This expression reorders it to
                    ' mm/dd/yyyy before ISDATE, e.g. '15/06/2020' becomes '06/15/2020'. Rows whose
                    ' leaving date forms a valid date are dropped, so blank leaving dates count as
                    ' still employed. ISDATE judges the string under the session's date format
                    ' setting.
                    StrSql = StrSql & " And Isdate(Right(Left(LeavingDate,5),2)+'/'+Left(leavingdate,2)+'/'+Right(leavingdate,4)) <> 1 "
                End If
                ' The permission filter is skipped for the ADMIN login and when office type index
                ' 2 is selected. The login is compared upper-cased, so any letter case of ADMIN
                ' matches.
                If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                    ' Limits rows to branches listed for this user in UserBranchPermission under
                    ' the current deductor's assessee number. A row whose Branch is null never
                    ' satisfies In, so for a restricted user such rows drop out of every report
                    ' that uses this filter. The user name arrives through the @LoginUserName
                    ' parameter, which is added just before the command runs.
                    StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                End If

                ' The read loop assigns the grouping column straight to a String. A DBNull there
                ' would raise a conversion error, and the handler would end the run, so null
                ' branches must be kept out. Ordering by Branch first keeps each branch's
                ' employees together, so each branch gets exactly one heading row.
                StrSql = StrSql & " And Branch Is Not Null Order By Branch "
                ' Extra sort columns come from dsReportStructure rows for this report (parent node
                ' index and node index) with SortOn = 1, appended in ascending SortingOrder after
                ' the grouping column. For example, rows EmpID (1) and FirstName (2) give "Order
                ' By Branch , EmpID , FirstName".
                If dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                    & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And SortOn = " & 1).Length > 0 Then
                    ' The same Select filter is re-run for every access inside the loop. The table
                    ' is not changed while the loop runs, so each call returns the same rows in
                    ' the same SortingOrder sequence, and k1 keeps pointing at one row. The loop
                    ' bound is evaluated once, on entry.
                    For k1 = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                            & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                            & " And SortOn = " & 1, "SortingOrder ASC").Length - 1
                        ' Null, blank and BRANCH entries, compared upper-cased, are skipped so the
                        ' grouping column is not listed twice.
                        If Not IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                        & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                        & " And SortOn = " & 1, "SortingOrder ASC")(k1)("DBColumnName")) _
                                        And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                              & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                              & " And SortOn = " & 1, "SortingOrder ASC")(k1)("DBColumnName")) = True, "",
                                                                                         dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                              & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                              & " And SortOn = " & 1, "SortingOrder ASC")(k1)("DBColumnName"))) <> "" _
                                        And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                              & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                              & " And SortOn = " & 1, "SortingOrder ASC")(k1)("DBColumnName")) = True, "",
                                                                                         dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                              & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                              & " And SortOn = " & 1, "SortingOrder ASC")(k1)("DBColumnName"))) <> "BRANCH" Then
                            ' The configured name is copied into the statement as written. It must
                            ' therefore be a column of EmployeeInfo that SQL Server accepts in
                            ' Order By, or ExecuteReader fails and the handler logs the error.
                            StrSql = StrSql & " , " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                            & " And SortOn = " & 1, "SortingOrder ASC")(k1)("DBColumnName")
                        End If
                    Next
                Else
                    ' With no configured sort, the secondary key is EmpID when
                    ' blnAlwaysSortEmployeeByCode is set, else SrNo when blnSortEmployeeBySrNo is
                    ' set, else FirstName. The code setting wins when both flags are on.
                    If blnAlwaysSortEmployeeByCode = True Then
                        ' Default secondary key when nothing is configured. Within each branch,
                        ' rows follow EmpID, so EmpID 3 is listed before EmpID 7 under the same
                        ' branch heading.
                        StrSql = StrSql & " ,EmpID"
                    Else
                        ' SrNo is the second choice, used only when the code setting is off.
                        ' FirstName is the last resort when both flags are off.
                        If blnSortEmployeeBySrNo = True Then
                            StrSql = StrSql & " , SrNo"
                        Else
                            StrSql = StrSql & " , FirstName"
                        End If
                    End If
                End If
                lblReportHeading.Text = "Branchwise Employees List"
                blnShowingReportHeading = True
                ' Tells the read loop to read the Branch column as each record's group value,
                ' which drives the heading rows.
                OrderBy = OrderByCheck.Branch
            Case 1 '''By Department
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    StrSql = StrSql & " And Isdate(Right(Left(LeavingDate,5),2)+'/'+Left(leavingdate,2)+'/'+Right(leavingdate,4)) <> 1 "
                End If
                If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                    StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                End If
                ' Same rule as for Branch. Null departments are kept out so the read loop never
                ' converts DBNull to String, and sorting by Department first puts each department
                ' under one heading.
                StrSql = StrSql & " And Department Is Not Null  Order By Department "
                If dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                    & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                    & " And SortOn = " & 1).Length > 0 Then
                    For k2 = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                            & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                            & " And SortOn = " & 1, "SortingOrder ASC").Length - 1
                        ' The configured list is filtered the same way as for Branch. The entry
                        ' skipped here, to avoid a duplicate key, is DEPARTMENT.
                        If Not IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                       & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName")) _
                                       And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                              & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                              & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName")) = True, "",
                                                                                             dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                              & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                              & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName"))) <> "" _
                                       And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName")) = True, "",
                                                                                        dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName"))) <> "DEPARTMENT" Then
                            StrSql = StrSql & " , " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                            & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName")
                        End If
                    Next
                Else
                    If blnAlwaysSortEmployeeByCode = True Then
                        StrSql = StrSql & " , EmpID"
                    Else
                        If blnSortEmployeeBySrNo = True Then
                            StrSql = StrSql & " , SrNo"
                        Else
                            StrSql = StrSql & ", FirstName"
                        End If
                    End If
                End If
                blnShowingReportHeading = True
                lblReportHeading.Text = "Departmentwise Employee List"
                blnShowingReportHeading = True
                ' The read loop maps this member to the Department column, both for the current
                ' group value and for the remembered one.
                OrderBy = OrderByCheck.Deparetment

            Case 2 '''By Designation
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    StrSql = StrSql & " And Isdate(Right(Left(LeavingDate,5),2)+'/'+Left(leavingdate,2)+'/'+Right(leavingdate,4)) <> 1 "
                End If
                If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                    StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                End If
                ' Designation is the grouping column here. Nulls are excluded for the same
                ' conversion reason as in the Branch case.
                StrSql = StrSql & " And Designation Is Not Null Order By Designation "
                If dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                    & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                    & " And SortOn = " & 1).Length > 0 Then
                    For k3 = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                            & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                            & " And SortOn = " & 1, "SortingOrder ASC").Length - 1
                        ' DESIGNATION is the entry skipped here, because it already leads the
                        ' Order By.
                        If Not IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                      & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                      & " And SortOn = " & 1, "SortingOrder ASC")(k3)("DBColumnName")) _
                                        And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k3)("DBColumnName")) = True, "",
                                                                                               dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k3)("DBColumnName"))) <> "" _
                                        And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k3)("DBColumnName")) = True, "",
                                                                                        dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k3)("DBColumnName"))) <> "DESIGNATION" Then
                            StrSql = StrSql & " , " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                            & " And SortOn = " & 1, "SortingOrder ASC")(k3)("DBColumnName")
                        End If
                    Next
                Else
                    If blnAlwaysSortEmployeeByCode = True Then
                        StrSql = StrSql & " ,EmpID"
                    Else
                        If blnSortEmployeeBySrNo = True Then
                            StrSql = StrSql & " , SrNo"
                        Else
                            StrSql = StrSql & " , FirstName"
                        End If
                    End If
                End If
                lblReportHeading.Text = "Designationwise Employee List"
                blnShowingReportHeading = True
                OrderBy = OrderByCheck.Designation

            ' The Level report groups by the Class column. The query filters and sorts on Class,
            ' and the read loop maps OrderByCheck.Level to Class.
            Case 3 '''By Level
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    StrSql = StrSql & " And Isdate(Right(Left(LeavingDate,5),2)+'/'+Left(leavingdate,2)+'/'+Right(leavingdate,4)) <> 1 "
                End If
                If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                    StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                End If
                StrSql = StrSql & " And Class Is Not Null Order By Class "
                If dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                    & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                    & " And SortOn = " & 1).Length > 0 Then
                    For k4 = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                           & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                           & " And SortOn = " & 1, "SortingOrder ASC").Length - 1
                        ' CLASS is skipped so the grouping column is not named twice in the sort
                        ' list.
                        If Not IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                           & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                                           & " And SortOn = " & 1, "SortingOrder ASC")(k4)("DBColumnName")) _
                                        And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k4)("DBColumnName")) = True, "",
                                                                                      dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k4)("DBColumnName"))) <> "" _
                                        And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k4)("DBColumnName")) = True, "",
                                                                                      dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k4)("DBColumnName"))) <> "CLASS" Then
                            StrSql = StrSql & " , " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                            & " And SortOn = " & 1, "SortingOrder ASC")(k4)("DBColumnName")
                        End If
                    Next
                Else
                    If blnAlwaysSortEmployeeByCode = True Then
                        StrSql = StrSql & " , EmpID"
                    Else
                        If blnSortEmployeeBySrNo = True Then
                            StrSql = StrSql & " , SrNo"
                        Else
                            StrSql = StrSql & " ,FirstName"
                        End If
                    End If
                End If

                lblReportHeading.Text = "Classwise Employee List"
                blnShowingReportHeading = True
                OrderBy = OrderByCheck.Level

            ' City works like the cases above, with City as the grouping and leading sort column.
            Case 4 '''By City
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    StrSql = StrSql & " And Isdate(Right(Left(LeavingDate,5),2)+'/'+Left(leavingdate,2)+'/'+Right(leavingdate,4)) <> 1 "
                End If
                If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                    StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                End If
                StrSql = StrSql & " And City Is Not Null Order By City "
                If dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                    & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                    & " And SortOn = " & 1).Length > 0 Then
                    For k5 = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                           & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                           & " And SortOn = " & 1, "SortingOrder ASC").Length - 1
                        ' CITY is the configured entry skipped here.
                        If Not IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                           & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                                           & " And SortOn = " & 1, "SortingOrder ASC")(k5)("DBColumnName")) _
                                        And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k5)("DBColumnName")) = True, "",
                                                                               dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k5)("DBColumnName"))) <> "" _
                                        And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k5)("DBColumnName")) = True, "",
                                                                               dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k5)("DBColumnName"))) <> "CITY" Then
                            StrSql = StrSql & " , " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                            & " And SortOn = " & 1, "SortingOrder ASC")(k5)("DBColumnName")
                        End If
                    Next
                Else
                    If blnAlwaysSortEmployeeByCode = True Then
                        StrSql = StrSql & " , EmpID"
                    Else
                        If blnSortEmployeeBySrNo = True Then
                            StrSql = StrSql & " , SrNo"
                        Else
                            StrSql = StrSql & " , FirstName"
                        End If
                    End If
                End If
                lblReportHeading.Text = "Citywise Employee List"
                blnShowingReportHeading = True
                OrderBy = OrderByCheck.City

            ' State works like the cases above, with State as the grouping and leading sort
            ' column.
            Case 5 '''By State
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    StrSql = StrSql & " And Isdate(Right(Left(LeavingDate,5),2)+'/'+Left(leavingdate,2)+'/'+Right(leavingdate,4)) <> 1 "
                End If
                If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                    StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                End If
                StrSql = StrSql & " And State Is Not Null Order By State "

                If dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                    & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                    & " And SortOn = " & 1).Length > 0 Then
                    For k6 = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                            & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                            & " And SortOn = " & 1, "SortingOrder ASC").Length - 1
                        ' STATE is the configured entry skipped here.
                        If Not IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                           & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                                           & " And SortOn = " & 1, "SortingOrder ASC")(k6)("DBColumnName")) _
                                        And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k6)("DBColumnName")) = True, "",
                                                                                        dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k6)("DBColumnName"))) <> "" _
                                        And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k6)("DBColumnName")) = True, "",
                                                                                        dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC")(k6)("DBColumnName"))) <> "STATE" Then
                            StrSql = StrSql & " , " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                            & " And SortOn = " & 1, "SortingOrder ASC")(k6)("DBColumnName")
                        End If
                    Next
                Else
                    If blnAlwaysSortEmployeeByCode = True Then
                        StrSql = StrSql & " , EmpID"
                    Else
                        If blnSortEmployeeBySrNo = True Then
                            StrSql = StrSql & " , SrNo"
                        Else
                            StrSql = StrSql & " , FirstName"
                        End If
                    End If
                End If
                lblReportHeading.Text = "Statewise Employee List"
                blnShowingReportHeading = True
                OrderBy = OrderByCheck.State


            ' Transfers are shown in sprSalaryIncrementDetails with their own columns, query and
            ' column settings. sprResult is hidden while this report is shown.
            Case 9 '''By Employer Transfer
                ' These data sets and adapters are local to this case. The transfer data is read
                ' fully into memory with Fill rather than through the shared reader, so the shared
                ' read loop further down plays no part in this report.
                Dim dtsEmployeetransfer As New DataSet
                Dim dtsEmployer As New DataSet
                Dim adpEmployeetransfer As New SqlClient.SqlDataAdapter
                Dim adpEmployer As New SqlClient.SqlDataAdapter
                lblReportHeading.Text = "List Of Employees who joinied from other Employer"
                sprResult_Sheet1.Columns(1).Visible = True
                ' Within this method, only this case changes the Visible state of the two grids.
                ' sprResult is hidden and the transfer grid shown before any data loads, so the
                ' transfer grid is on screen even if the query later fails.
                sprResult.Visible = False
                sprSalaryIncrementDetails.Visible = True
                ' Twenty columns are opened so that every index up to 16 can be labeled. The count
                ' is reduced again once labeling is done.
                sprSalaryIncrementDetails_Sheet1.ColumnCount = 20
                ' The label text is the key used to look up saved settings, because the settings
                ' loop at the end matches ColumnName against each label. Renaming a label makes
                ' its saved visibility and width stop applying, and the column is then shown at
                ' its preferred width.
                sprSalaryIncrementDetails_Sheet1.Columns(0).Label = "Employee ID."
                ' Each Tag carries the matching field name. Column 2 is filled from a lookup and
                ' gets none.
                sprSalaryIncrementDetails_Sheet1.Columns(0).Tag = "EmpID"

                sprSalaryIncrementDetails_Sheet1.Columns(1).Label = "Employee Name"
                sprSalaryIncrementDetails_Sheet1.Columns(1).Tag = "FirstName"

                sprSalaryIncrementDetails_Sheet1.Columns(2).Label = "Previous Employer"
                ' AllowAutoFilter turns on the grid's value filter for this column. It is set on
                ' the previous employer, both branch columns, department, designation, class,
                ' city, district and state. It is not set on ID, name, dates, address lines or
                ' phone.
                sprSalaryIncrementDetails_Sheet1.Columns(2).AllowAutoFilter = True

                sprSalaryIncrementDetails_Sheet1.Columns(3).Label = "Previous Branch"
                sprSalaryIncrementDetails_Sheet1.Columns(3).AllowAutoFilter = True
                sprSalaryIncrementDetails_Sheet1.Columns(3).Tag = "PreviousBranch"


                sprSalaryIncrementDetails_Sheet1.Columns(4).Label = "Transfer Date"
                sprSalaryIncrementDetails_Sheet1.Columns(4).Tag = "TransferDate"

                sprSalaryIncrementDetails_Sheet1.Columns(5).Label = "Transfered To"
                sprSalaryIncrementDetails_Sheet1.Columns(5).AllowAutoFilter = True
                sprSalaryIncrementDetails_Sheet1.Columns(5).Tag = "Branch"

                sprSalaryIncrementDetails_Sheet1.Columns(6).Label = "Department"
                sprSalaryIncrementDetails_Sheet1.Columns(6).Tag = "Department"
                sprSalaryIncrementDetails_Sheet1.Columns(6).AllowAutoFilter = True

                sprSalaryIncrementDetails_Sheet1.Columns(7).Label = "Designation"
                sprSalaryIncrementDetails_Sheet1.Columns(7).AllowAutoFilter = True
                sprSalaryIncrementDetails_Sheet1.Columns(7).Tag = "Designation"

                sprSalaryIncrementDetails_Sheet1.Columns(8).Label = "Class"
                sprSalaryIncrementDetails_Sheet1.Columns(8).AllowAutoFilter = True
                sprSalaryIncrementDetails_Sheet1.Columns(8).Tag = "Class"

                sprSalaryIncrementDetails_Sheet1.Columns(9).Label = "Joining Date"
                sprSalaryIncrementDetails_Sheet1.Columns(9).Tag = "JoinDate"

                sprSalaryIncrementDetails_Sheet1.Columns(10).Label = "Address 1"
                sprSalaryIncrementDetails_Sheet1.Columns(10).Tag = "Address1"

                sprSalaryIncrementDetails_Sheet1.Columns(11).Label = "Address 2"
                sprSalaryIncrementDetails_Sheet1.Columns(11).Tag = "Address2"

                sprSalaryIncrementDetails_Sheet1.Columns(12).Label = "Address 3"
                sprSalaryIncrementDetails_Sheet1.Columns(12).Tag = "Address3"

                sprSalaryIncrementDetails_Sheet1.Columns(13).Label = "City"
                sprSalaryIncrementDetails_Sheet1.Columns(13).Tag = "City"
                sprSalaryIncrementDetails_Sheet1.Columns(13).AllowAutoFilter = True

                sprSalaryIncrementDetails_Sheet1.Columns(14).Label = "District"
                sprSalaryIncrementDetails_Sheet1.Columns(14).AllowAutoFilter = True
                sprSalaryIncrementDetails_Sheet1.Columns(14).Tag = "District"

                sprSalaryIncrementDetails_Sheet1.Columns(15).Label = "State"
                sprSalaryIncrementDetails_Sheet1.Columns(15).AllowAutoFilter = True
                sprSalaryIncrementDetails_Sheet1.Columns(15).Tag = "State"

                ' Although tagged PhoneNo, this column's cell text is built from STDCode, PhoneNo
                ' and CellNo together when rows are filled.
                sprSalaryIncrementDetails_Sheet1.Columns(16).Label = "Ph. No"
                sprSalaryIncrementDetails_Sheet1.Columns(16).Tag = "PhoneNo"

                ' Only columns 0 to 16 were labeled, so the count is cut to 17. The settings loop
                ' at the end then walks exactly these labeled columns.
                sprSalaryIncrementDetails_Sheet1.ColumnCount = 17

                ' Cleared before the sort list is built, so the check after the loop can tell
                ' whether any configured column was usable.
                dsFilterRecords = ""
                ' TransferDate <> ' ' also rejects empty strings, since SQL Server ignores
                ' trailing spaces when comparing strings.
                StrSql = "Select A.*,B.* From [Employee Transfer Details] A,[EmployeeInfo] B Where A.EmployeeId=B.EmployeeId And  B.DeductorId=" & intDeductorId.ToString & " And A.TransferDate Is Not Null And A.TransferDate <> ' '  And A.TranssferMode=2 "
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    ' The same leaving-date test as elsewhere, qualified with B because
                    ' LeavingDate belongs to EmployeeInfo in this join.
                    StrSql = StrSql & " And Isdate(Right(Left(B.LeavingDate,5),2)+'/'+Left(B.leavingdate,2)+'/'+Right(B.leavingdate,4)) <> 1 "
                End If

                ' This query gets no varRUSDA condition and no branch permission filter, so it
                ' never references @LoginUserName. Configured sort columns are gathered next.
                If dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                 & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And SortOn = 1 ", "SortingOrder ASC").Length > 0 Then
                    For i = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                         & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And SortOn = 1 ", "SortingOrder ASC").Length - 1
                        ' An entry is used when it is not null, is not blank after upper-casing,
                        ' and is not equal to "Previous Employer". That last comparison uses the
                        ' text as written, without upper-casing, so only that exact spelling is
                        ' skipped.
                        If Not IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                        & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And  SortOn = 1 ", "SortingOrder ASC")(i)("DBColumnName")) _
                                                                        And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                            & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And  SortOn = 1 ", "SortingOrder ASC")(i)("DBColumnName")) = True, "",
                                                      dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                            & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And  SortOn = 1 ", "SortingOrder ASC")(i)("DBColumnName"))) <> "" _
                                                                        And IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                            & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And  SortOn = 1 ", "SortingOrder ASC")(i)("DBColumnName")) = True, "",
                                                      dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                            & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And  SortOn = 1 ", "SortingOrder ASC")(i)("DBColumnName")) <> "Previous Employer" Then
                            ' The first usable column opens the clause, and later ones are joined
                            ' with ", ". For example, TransferDate then FirstName give " Order By
                            ' TransferDate, FirstName".
                            If dsFilterRecords = "" Then
                                dsFilterRecords = " Order By " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                         & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And SortOn = 1 ", "SortingOrder ASC")(i)("DBColumnName")
                            Else
                                dsFilterRecords = dsFilterRecords & ", " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                   & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And SortOn = 1 ", "SortingOrder ASC")(i)("DBColumnName")
                            End If
                        End If

                    Next

                End If

                ' Without configured sort columns the employee key is followed by TransferDate, so
                ' several transfers of one employee are listed in TransferDate order.
                If dsFilterRecords <> "" Then
                    ' A configured clause replaces the default entirely, so TransferDate is part
                    ' of the order only if it was configured.
                    StrSql = StrSql & dsFilterRecords
                Else
                    If blnAlwaysSortEmployeeByCode = True Then
                        ' The default keys are qualified with B because they belong to
                        ' EmployeeInfo in the join, and TransferDate with A because it belongs to
                        ' the transfer table.
                        StrSql = StrSql & " Order By B.EmpID,A.TransferDate"
                    Else
                        If blnSortEmployeeBySrNo = True Then
                            StrSql = StrSql & " Order By B.SrNo,A.TransferDate"
                        Else
                            StrSql = StrSql & " Order By B.FirstName,A.TransferDate"
                        End If
                    End If
                End If
                ' Fill opens the connection if it is closed and returns it to that state
                ' afterwards. This case therefore works whether or not cnTpForms is already open.
                adpEmployeetransfer = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                ' The rows land in one table of dtsEmployeetransfer, which is read below as
                ' Tables(0). Each row carries both transfer and employee columns, from A.* and
                ' B.*.
                adpEmployeetransfer.Fill(dtsEmployeetransfer, "EmployeeDetails")
                ' The employer list is loaded once, and only when there are transfers to show.
                ' Each row's lookup then filters this in-memory copy.
                If dtsEmployeetransfer.Tables(0).Rows.Count > 0 Then
                    ' Every DeductorInfo row is loaded, unfiltered, because any deductor may be
                    ' the previous employer. The lookups below match on AssesseeNo.
                    StrSql = "Select FirstName,MIddleName,Lastname,AssesseeNo From [DeductorInfo]"
                    adpEmployer = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                    adpEmployer.Fill(dtsEmployer, "DeductorList")
                    ' One grid row per transfer record, in query order. An employee with several
                    ' transfers of this mode gets several rows.
                    For k = 0 To dtsEmployeetransfer.Tables(0).Rows.Count - 1
                        ' The cell tag keeps EmployeeID, while the text shows EmpID.
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 0).Tag = dtsEmployeetransfer.Tables(0).Rows(k)("EmployeeID")
                        ' Columns 0, 1 and 5 to 16 are copied with DBNull turned into empty text.
                        ' Columns 2, 3 and 4 are filled at the end of the same iteration.
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 0).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("EmpID")), "", dtsEmployeetransfer.Tables(0).Rows(k)("EmpID"))
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 1).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("FirstName")), "", dtsEmployeetransfer.Tables(0).Rows(k)("FirstName"))
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 1).Text = sprSalaryIncrementDetails_Sheet1.Cells(k, 1).Text & Space(1) & IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("MiddleName")), "", dtsEmployeetransfer.Tables(0).Rows(k)("MiddleName"))
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 1).Text = sprSalaryIncrementDetails_Sheet1.Cells(k, 1).Text & Space(1) & IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("LastName")), "", dtsEmployeetransfer.Tables(0).Rows(k)("LastName"))
                        ' Trim removes only the outer spaces, so a missing middle name leaves two
                        ' spaces between first and last name. For example, "X", null and "Y" give
                        ' "X  Y".
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 1).Text = Trim(sprSalaryIncrementDetails_Sheet1.Cells(k, 1).Text)
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 5).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("Branch")), "", dtsEmployeetransfer.Tables(0).Rows(k)("Branch"))
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 6).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("Department")), "", dtsEmployeetransfer.Tables(0).Rows(k)("Department"))
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 7).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("Designation")), "", dtsEmployeetransfer.Tables(0).Rows(k)("Designation"))
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 8).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("Class")), "", dtsEmployeetransfer.Tables(0).Rows(k)("Class"))
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 9).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("JoinDate")), "", dtsEmployeetransfer.Tables(0).Rows(k)("JoinDate"))
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 10).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("Address1")), "", dtsEmployeetransfer.Tables(0).Rows(k)("Address1"))
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 11).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("Address2")), "", dtsEmployeetransfer.Tables(0).Rows(k)("Address2"))
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 12).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("Address3")), "", dtsEmployeetransfer.Tables(0).Rows(k)("Address3"))
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 13).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("City")), "", dtsEmployeetransfer.Tables(0).Rows(k)("City"))
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 14).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("District")), "", dtsEmployeetransfer.Tables(0).Rows(k)("District"))
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 15).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("State")), "", dtsEmployeetransfer.Tables(0).Rows(k)("State"))
                        ' Column 16 starts as the STD code alone. The next two statements extend
                        ' it with the phone and cell numbers.
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 16).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("STDCode")), "", dtsEmployeetransfer.Tables(0).Rows(k)("STDCode"))
                        ' The STD code, phone and cell numbers are joined into one cell. For
                        ' example, STDCode "022", PhoneNo "1234" and CellNo "98" give "022 - 1234
                        ' , 98". With all three empty the cell ends as a single space.
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 16).Text = IIf(Trim(sprSalaryIncrementDetails_Sheet1.Cells(k, 16).Text) <> "", sprSalaryIncrementDetails_Sheet1.Cells(k, 16).Text & " -", "") + Space(1) + IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("PhoneNo")), "", dtsEmployeetransfer.Tables(0).Rows(k)("PhoneNo"))
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 16).Text = IIf(Trim(sprSalaryIncrementDetails_Sheet1.Cells(k, 16).Text) <> "", sprSalaryIncrementDetails_Sheet1.Cells(k, 16).Text & " ,", "") + Space(1) + IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("CellNo")), "", dtsEmployeetransfer.Tables(0).Rows(k)("CellNo"))
                        ' PreviousDeductor holds the previous employer's AssesseeNo. It is
                        ' replaced by the DeductorInfo name when a match exists; otherwise the
                        ' number stays as shown.
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 2).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("PreviousDeductor")), "", dtsEmployeetransfer.Tables(0).Rows(k)("PreviousDeductor"))
                        ' A blank PreviousDeductor skips the lookup, and the cell is set to empty
                        ' text.
                        If Trim(sprSalaryIncrementDetails_Sheet1.Cells(k, 2).Text) <> "" Then
                            ' The value is placed in the filter without quotes, so Select reads it
                            ' as a number. Text that is not numeric makes Select raise an error,
                            ' which the handler at L1 logs, ending the run.
                            If dtsEmployer.Tables(0).Select("AssesseeNo=" & sprSalaryIncrementDetails_Sheet1.Cells(k, 2).Text.ToString & "").Length > 0 Then
                                ' When several DeductorInfo rows share the AssesseeNo, only the
                                ' first row returned by Select supplies the name.
                                strName = IIf(IsDBNull(dtsEmployer.Tables(0).Select("AssesseeNo=" & sprSalaryIncrementDetails_Sheet1.Cells(k, 2).Text.ToString & "")(0)("FirstName")), "", dtsEmployer.Tables(0).Select("AssesseeNo=" & sprSalaryIncrementDetails_Sheet1.Cells(k, 2).Text.ToString & "")(0)("FirstName"))
                                ' Each Trim before appending drops the space left by a missing
                                ' part. First name "X", middle null and last "Y" build "X", then
                                ' "X ", then "X Y".
                                strName = Trim(strName) & Space(1) & IIf(IsDBNull(dtsEmployer.Tables(0).Select("AssesseeNo=" & sprSalaryIncrementDetails_Sheet1.Cells(k, 2).Text.ToString & "")(0)("MiddleName")), "", dtsEmployer.Tables(0).Select("AssesseeNo=" & sprSalaryIncrementDetails_Sheet1.Cells(k, 2).Text.ToString & "")(0)("MiddleName"))
                                strName = Trim(strName) & Space(1) & IIf(IsDBNull(dtsEmployer.Tables(0).Select("AssesseeNo=" & sprSalaryIncrementDetails_Sheet1.Cells(k, 2).Text.ToString & "")(0)("LastName")), "", dtsEmployer.Tables(0).Select("AssesseeNo=" & sprSalaryIncrementDetails_Sheet1.Cells(k, 2).Text.ToString & "")(0)("LastName"))
                                sprSalaryIncrementDetails_Sheet1.Cells(k, 2).Text = strName
                            End If
                        Else
                            sprSalaryIncrementDetails_Sheet1.Cells(k, 2).Text = ""
                        End If
                        ' Previous branch and transfer date come from the transfer record and are
                        ' shown exactly as stored.
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 3).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("PreviousBranch")), "", dtsEmployeetransfer.Tables(0).Rows(k)("PreviousBranch"))
                        sprSalaryIncrementDetails_Sheet1.Cells(k, 4).Text = IIf(IsDBNull(dtsEmployeetransfer.Tables(0).Rows(k)("TransferDate")), "", dtsEmployeetransfer.Tables(0).Rows(k)("TransferDate"))
                    Next
                End If


                ' Applies the saved column settings to the transfer grid. A settings row whose
                ' ColumnName equals the label decides the column: visible at its ColumnWidth when
                ' ColumnVisibleValue is True, hidden when it is False or null. A column with no
                ' settings row is shown at its preferred width. For example, a row holding True
                ' and 150 shows the column 150 wide.
                For l = 0 To sprSalaryIncrementDetails_Sheet1.ColumnCount - 1
                    ' Settings are keyed by the node's parent index, its own index and the column
                    ' label. This is the same key the sort lookups use, with ColumnName in place
                    ' of SortOn.
                    If dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                             & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                             & " And ColumnName='" & sprSalaryIncrementDetails_Sheet1.Columns(l).Label & "'").Length > 0 Then
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                             & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                             & " And ColumnName='" & sprSalaryIncrementDetails_Sheet1.Columns(l).Label & "'")(0)("ColumnVisibleValue")),
                                False,
                                dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                             & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                             & " And ColumnName='" & sprSalaryIncrementDetails_Sheet1.Columns(l).Label & "'")(0)("ColumnVisibleValue")) = True Then
                            sprSalaryIncrementDetails_Sheet1.Columns(l).Visible = True
                            ' A null ColumnWidth gives 0, so such a column is set visible but has
                            ' no width.
                            sprSalaryIncrementDetails_Sheet1.Columns(l).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                    & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                             & " And ColumnName='" & sprSalaryIncrementDetails_Sheet1.Columns(l).Label & "'")(0)("ColumnWidth")), 0,
                                    dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                              & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                             & " And ColumnName='" & sprSalaryIncrementDetails_Sheet1.Columns(l).Label & "'")(0)("ColumnWidth"))
                        Else
                            sprSalaryIncrementDetails_Sheet1.Columns(l).Visible = False
                        End If
                    Else
                        sprSalaryIncrementDetails_Sheet1.Columns(l).Visible = True
                        sprSalaryIncrementDetails_Sheet1.Columns(l).Width = sprSalaryIncrementDetails_Sheet1.Columns(l).GetPreferredWidth
                    End If
                Next

                ' Returns before the shared reader, the total row and the sprResult settings loop,
                ' none of which apply to the transfer grid. Leaving here also skips L0, so StrSql
                ' keeps the last statement this case built.
                Exit Sub


            ' Case 10 lists joiners by date as one flat list with no heading rows. It uses either
            ' a typed date range or the financial year and month combo boxes. Each path replaces
            ' the base statement, so each re-adds the varRUSDA, permission and leaving-date
            ' conditions itself.
            Case 10 '''By Employees Joined in FY
                ' -1 matches none of the read loop's OrderBy branches, so no group column is read
                ' for these rows.
                OrderBy = -1
                dsFilterRecords = ""
                ' chkEmployeeJoinedRange switches between an explicit range from the two masked
                ' boxes and the financial-year/month choice.
                If chkEmployeeJoinedRange.Checked = True Then
                    ' The heading is set before the dates are checked. An invalid date therefore
                    ' still leaves this text on the label, over an empty grid.
                    lblReportHeading.Text = "Employees joined from " & mskFromJoiningDate.Text & " to " & mskToJoiningDate.Text
                    ' IsDate checks the text under the machine's date settings, while SQL reads it
                    ' with style 103 as dd/mm/yyyy. Input that passes here can still fail to
                    ' convert on the server, and the handler then logs that failure.
                    If Not IsDate(mskFromJoiningDate.Text) OrElse Not IsDate(mskToJoiningDate.Text) Then
                        ' Returning here skips the query, so both grids stay as cleared at the
                        ' start.
                        Exit Sub
                    End If
                    ' Style 103 reads both JoinDate and the typed bounds as dd/mm/yyyy. Both ends
                    ' are inclusive, so 01/04/2023 to 30/04/2023 takes any join date in April
                    ' 2023.
                    StrSql = "Select * From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Convert(DATETIME,JoinDate,103)>= Convert(Datetime,'" & mskFromJoiningDate.Text & "',103) And  Convert(DATETIME,JoinDate,103)<= Convert(DateTime,'" & mskToJoiningDate.Text & "',103) And JoinDate Is Not Null And JoinDate <> ''"
                    If chkIncludeLeftEmployee.Checked = True Then
                        StrSql = StrSql
                    Else
                        StrSql = StrSql & " And Isdate(Right(Left(LeavingDate,5),2)+'/'+Left(leavingdate,2)+'/'+Right(leavingdate,4)) <> 1 "
                    End If

                    '''Validating Employee
                    Select Case frmOrganisationIndex.varRUSDA
                        ' This path replaced StrSql, which removed the varRUSDA condition added at
                        ' the start, so it is applied again here.
                        Case frmOrganisationIndex.RUSDA.Show_R
                            StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            StrSql = StrSql & " And ERUA=0"
                    End Select
                    If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                        StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    End If
                    ' Configured sort columns are used as given. There is no grouping column to
                    ' skip here, so every non-blank name is taken.
                    If dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And SortOn = " & 1).Length > 0 Then
                        For k2 = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC").Length - 1
                            If Not IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                              & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                                              & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName")) _
                                                 And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                                       & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName")) = True, "",
                                                                                                dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                                       & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName"))) <> "" Then
                                ' A String that is still Nothing compares equal to "" in Visual
                                ' Basic. So the first usable column gets the " Order By " prefix
                                ' and later ones are joined with commas. For example, EmpID then
                                ' FirstName gives " Order By EmpID , FirstName". No grouping
                                ' column leads the sort in this case.
                                If dsFilterRecords = "" Then
                                    dsFilterRecords = " Order By " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                        & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                        & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName")
                                Else
                                    dsFilterRecords = dsFilterRecords & " , " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                        & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                        & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName")
                                End If
                            End If

                        Next
                    End If

                    ' Trim of a Nothing string gives "", so an untouched clause also falls back to
                    ' the default key.
                    If Trim(dsFilterRecords) <> "" Then
                        StrSql = StrSql & dsFilterRecords
                    Else
                        If blnAlwaysSortEmployeeByCode = True Then
                            ' The default order is a single key because there are no groups.
                            ' EmpID, SrNo or FirstName is chosen with the same precedence as in
                            ' the grouped reports.
                            StrSql = StrSql & " Order By EmpID"
                        Else
                            If blnSortEmployeeBySrNo = True Then
                                StrSql = StrSql & " Order By SrNo"
                            Else
                                StrSql = StrSql & " Order By FirstName"
                            End If
                        End If
                    End If

                    ' Headings stay off for joiner lists. Together with OrderBy at -1, this makes
                    ' the read loop write employee rows only.
                    blnShowingReportHeading = False

                Else
                    ' With no financial year chosen, the method returns after the grids have been
                    ' cleared.
                    If cboFY.SelectedIndex = -1 Then Exit Sub
                    StrSql = "Select * From [EmployeeInfo] Where DeductorId =" & intDeductorId.ToString & "" & ""

                    '''Validating Employee
                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            StrSql = StrSql & " And ERUA=0"
                    End Select


                    ' Index -1 or 0 means the whole financial year; any other index is a single
                    ' month.
                    Select Case cboFYMonth.SelectedIndex
                        Case -1, 0 '''For FY
                            ' For cboFY "2023", the heading reads "Employees Joined In F.Y. :
                            ' 2023-2024".
                            lblReportHeading.Text = "Employees Joined In F.Y. : " & cboFY.Text & "-" & (Val(cboFY.Text) + 1).ToString
                            ' The year runs from 1 April to 31 March inclusive, so cboFY "2023"
                            ' gives 01/04/2023 to 31/03/2024. Val reads the leading number of
                            ' cboFY.Text.
                            StrSql = StrSql & " And JoinDate Is Not Null And Convert(datetime,JoinDate ,103)>= convert(datetime,'01/04/" & cboFY.Text & "',103)  And Convert(datetime,JoinDate ,103)<= convert(datetime,'31/03/" & (Val(cboFY.Text) + 1).ToString & "',103)"
                        Case Else '''For FYMonth
                            ' For cboFY "2023" and month "Jun", the heading reads "Employees
                            ' Joined In Month Jun of F.Y. : 2023-2024".
                            lblReportHeading.Text = "Employees Joined In Month " & cboFYMonth.Text & " of F.Y. : " & cboFY.Text & "-" & (Val(cboFY.Text) + 1).ToString
                            ' The last entry has no following entry, so its upper bound wraps to
                            ' Items(1), the first entry after the whole-year entry at index 0.
                            If cboFYMonth.SelectedIndex = cboFYMonth.Items.Count - 1 Then
                                Select Case UCase(cboFYMonth.Text)
                                    ' Only a month shown as DEC moves the upper bound into the
                                    ' next calendar year. FY 2023 with Dec gives >= 01-Dec-2023
                                    ' and < the first day of Items(1) in 2024. All other months
                                    ' use the cboFY year on both bounds.
                                    Case "DEC"
                                        StrSql = StrSql & " And JoinDate Is Not Null And JoinDate <> '' And Convert(DATETIME,JoinDate,103)>= Convert(datetime,'01-" & cboFYMonth.Text & "-" & cboFY.Text & "',103) And Convert(DATETIME,JoinDate,103)< Convert(datetime,'01-" & cboFYMonth.Items(1).ToString & "-" & (Val(cboFY.Text) + 1).ToString & "',103)"

                                    Case Else
                                        StrSql = StrSql & " And JoinDate Is Not Null And JoinDate <> '' And Convert(DATETIME,JoinDate,103)>= Convert(datetime,'01-" & cboFYMonth.Text & "-" & cboFY.Text & "',103) And Convert(DATETIME,JoinDate,103)< Convert(datetime,'01-" & cboFYMonth.Items(1).ToString & "-" & cboFY.Text & "',103)"

                                End Select
                            Else
                                Select Case UCase(cboFYMonth.Text)
                                    Case "DEC"
                                        ' DEC takes Items(1) in cboFY + 1 as its upper bound even
                                        ' when it is not the last entry. This is the same bound as
                                        ' in the last-entry branch.
                                        StrSql = StrSql & " And JoinDate Is Not Null And JoinDate <> '' And Convert(DATETIME,JoinDate,103)>= Convert(datetime,'01-" & cboFYMonth.Text & "-" & cboFY.Text & "',103) And Convert(DATETIME,JoinDate,103)< Convert(datetime,'01-" & cboFYMonth.Items(1).ToString & "-" & (Val(cboFY.Text) + 1).ToString & "',103)"
                                    Case Else
                                        ' The upper bound is the first day of the next entry,
                                        ' giving a half-open range. The entries must be in
                                        ' calendar order for this to cover exactly the selected
                                        ' month.
                                        StrSql = StrSql & " And JoinDate Is Not Null And JoinDate <> '' And Convert(DATETIME,JoinDate,103)>= Convert(datetime,'01-" & cboFYMonth.Text & "-" & cboFY.Text & "',103) And Convert(DATETIME,JoinDate,103)< Convert(datetime,'01-" & cboFYMonth.Items(cboFYMonth.SelectedIndex + 1).ToString & "-" & cboFY.Text & "',103)"

                                End Select
                            End If
                    End Select

                    ' The permission and leaving-date conditions follow the date conditions. All
                    ' are joined with And, so their order does not change the result.
                    If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                        StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    End If
                    If chkIncludeLeftEmployee.Checked = True Then
                        StrSql = StrSql
                    Else
                        StrSql = StrSql & " And Isdate(Right(Left(LeavingDate,5),2)+'/'+Left(leavingdate,2)+'/'+Right(leavingdate,4)) <> 1 "
                    End If
                    ' Sort columns are gathered exactly as in the range path above.
                    If dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And SortOn = " & 1).Length > 0 Then
                        For k2 = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1, "SortingOrder ASC").Length - 1
                            If Not IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                              & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                                              & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName")) _
                                                 And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                                       & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName")) = True, "",
                                                                                                dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                                       & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName"))) <> "" Then
                                ' The first usable column opens the clause, and later ones are
                                ' joined with ", ". EmpID then SrNo give " Order By EmpID, SrNo".
                                If dsFilterRecords = "" Then
                                    dsFilterRecords = " Order By " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                        & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                        & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName")
                                Else
                                    dsFilterRecords = dsFilterRecords & ", " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                               & " And SortOn = " & 1, "SortingOrder ASC")(k2)("DBColumnName")
                                End If
                            End If

                        Next
                    End If

                    If Trim(dsFilterRecords) <> "" Then
                        StrSql = StrSql & dsFilterRecords
                    Else
                        If blnAlwaysSortEmployeeByCode = True Then
                            StrSql = StrSql & " Order By EmpID"
                        Else
                            If blnSortEmployeeBySrNo = True Then
                                StrSql = StrSql & " Order By SrNo"
                            Else
                                StrSql = StrSql & " Order By FirstName"
                            End If
                        End If
                    End If

                    blnShowingReportHeading = False
                End If
            ' Case 11 lists employees who left, either within the typed range or within a
            ' financial year or month. Like case 10, it builds a fresh statement, writes no
            ' heading rows and sets OrderBy to -1.
            Case 11 '''By Left Employees




                ' If the year path returns for lack of a financial year, this text stays on the
                ' label over the cleared grids. Otherwise both paths below replace it.
                lblReportHeading.Text = "List of Left Employees"
                ' The joining-date range controls are reused here for leaving dates.
                If chkEmployeeJoinedRange.Checked = True Then
                    lblReportHeading.Text = "Employees left between " & mskFromJoiningDate.Text & " to " & mskToJoiningDate.Text
                    ' Same date check as in case 10. Invalid dates end the run with empty grids
                    ' and the range heading shown.
                    If Not IsDate(mskFromJoiningDate.Text) OrElse Not IsDate(mskToJoiningDate.Text) Then
                        Exit Sub
                    End If
                    ' chkIncludeLeftEmployee is not applied in this case, since every row here
                    ' must have a leaving date. Empty and "  /  /" leaving dates are excluded, and
                    ' both ends of the range are inclusive under style 103.
                    StrSql = "Select * From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And " _
                                & " LeavingDate Is Not Null And LeavingDate <> '' And LeavingDate <> '  /  /' And Convert(DATETIME,LeavingDate,103)>= Convert(datetime,'" & mskFromJoiningDate.Text & "', 103) And  Convert(DATETIME,LeavingDate,103)<= Convert(datetime,'" & mskToJoiningDate.Text & "',103)"

                    ' varRUSDA is applied again because the base statement was replaced.
                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            StrSql = StrSql & " And ERUA=0"
                    End Select

                    If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                        StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    End If

                    ' The filter text ends with a space, which does not change which rows Select
                    ' returns.
                    If dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And SortOn = " & 1 & " ").Length > 0 Then
                        For k2 = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1 & " ", "SortingOrder ASC").Length - 1
                            If Not IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                              & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                                              & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k2)("DBColumnName")) _
                                                 And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                                       & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k2)("DBColumnName")) = True, "",
                                                                                                dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                                       & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k2)("DBColumnName"))) <> "" Then
                                ' dsFilterRecords is not set to "" in this branch. It starts as
                                ' Nothing, which equals "" here, so the first column still opens
                                ' the clause.
                                If dsFilterRecords = "" Then
                                    dsFilterRecords = " Order By " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                       & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k2)("DBColumnName")
                                Else
                                    dsFilterRecords = dsFilterRecords & " , " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                       & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k2)("DBColumnName")
                                End If
                            End If

                        Next
                    End If

                    ' Falls back to the single default key when nothing usable was configured.
                    If Trim(dsFilterRecords) <> "" Then
                        StrSql = StrSql & dsFilterRecords
                    Else
                        If blnAlwaysSortEmployeeByCode = True Then
                            StrSql = StrSql & " Order By EmpID"
                        Else
                            If blnSortEmployeeBySrNo = True Then
                                StrSql = StrSql & " Order By SrNo"
                            Else
                                StrSql = StrSql & " Order By FirstName"
                            End If
                        End If
                    End If
                    blnShowingReportHeading = False
                    ' -1 keeps the read loop from reading any group column.
                    OrderBy = -1
                Else
                    ' A missing financial year ends the run here, before any statement is built.
                    If cboFY.SelectedIndex = -1 Then Exit Sub
                    ' Cleared so the sort list built below starts empty.
                    dsFilterRecords = ""
                    lblReportHeading.Text = "Employees Left in Year - " & cboFY.Text
                    ' Rows without a leaving date, empty or "  /  /", are never listed in the year
                    ' view either.
                    StrSql = "Select * From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And LeavingDate Is Not Null And LeavingDate <> '' And LeavingDate <> '  /  /'"

                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            StrSql = StrSql & " And ERUA=0"
                    End Select

                    Select Case cboFYMonth.SelectedIndex
                        Case -1, 0 '''For FY
                            ' For cboFY "2023", the heading reads "Employees Left In Year -
                            ' 2023-2024".
                            lblReportHeading.Text = "Employees Left In Year - " & cboFY.Text & "-" & (Val(cboFY.Text) + 1).ToString
                            ' The same 1 April to 31 March window as for joiners, applied to
                            ' LeavingDate.
                            StrSql = StrSql & " And LeavingDate Is Not Null And Convert(datetime,LeavingDate ,103)>= convert(datetime,'01/04/" & cboFY.Text & "',103)  And Convert(datetime,LeavingDate ,103)<= convert(datetime,'31/03/" & (Val(cboFY.Text) + 1).ToString & "',103)"
                        Case Else '''For FYMonth
                            lblReportHeading.Text = "Employees Left In Month " & cboFYMonth.Text & " of Year - " & cboFY.Text & "-" & (Val(cboFY.Text) + 1).ToString
                            ' The last entry has no next entry, so its upper bound wraps to
                            ' Items(1), as in case 10.
                            If cboFYMonth.SelectedIndex = cboFYMonth.Items.Count - 1 Then
                                Select Case UCase(cboFYMonth.Text)
                                    ' JAN, FEB and MAR take both bounds in cboFY + 1, because
                                    ' those months fall in the second calendar year of the
                                    ' financial year. FY 2023 with Jan gives >= 01-Jan-2024. Other
                                    ' months use the cboFY year, except that DEC's upper bound is in cboFY + 1.
                                    Case "JAN", "FEB", "MAR"
                                        StrSql = StrSql & " And LeavingDate Is Not Null And LeavingDate <> '' And Convert(DATETIME,LeavingDate,103)>= Convert(datetime,'01-" & cboFYMonth.Text & "-" & (Val(cboFY.Text) + 1).ToString & "',103) And Convert(DATETIME,LeavingDate,103)< Convert(datetime,'01-" & cboFYMonth.Items(1).ToString & "-" & (Val(cboFY.Text) + 1).ToString & "',103)"

                                    Case "DEC"
                                        ' DEC keeps its lower bound in the cboFY year and places
                                        ' Items(1) in cboFY + 1.
                                        StrSql = StrSql & " And LeavingDate Is Not Null And LeavingDate <> '' And Convert(DATETIME,LeavingDate,103)>= Convert(datetime,'01-" & cboFYMonth.Text & "-" & cboFY.Text & "',103) And Convert(DATETIME,LeavingDate,103)< Convert(datetime,'01-" & cboFYMonth.Items(1).ToString & "-" & (Val(cboFY.Text) + 1).ToString & "',103)"

                                    Case Else
                                        ' Any other month in the last position uses the cboFY year
                                        ' on both bounds, with Items(1) as the exclusive upper
                                        ' bound.
                                        StrSql = StrSql & " And LeavingDate Is Not Null And LeavingDate <> '' And Convert(DATETIME,LeavingDate,103)>= Convert(datetime,'01-" & cboFYMonth.Text & "-" & cboFY.Text & "',103) And Convert(DATETIME,LeavingDate,103)< Convert(datetime,'01-" & cboFYMonth.Items(1).ToString & "-" & cboFY.Text & "',103)"

                                End Select
                            Else
                                Select Case UCase(cboFYMonth.Text)
                                    Case "JAN", "FEB", "MAR"
                                        ' When the month is not the last entry, both bounds lie in
                                        ' cboFY + 1 and the upper bound is the next entry. With FY
                                        ' 2023, Jan selected and Feb as the next entry, a row
                                        ' needs 01-Jan-2024 <= LeavingDate < 01-Feb-2024.
                                        StrSql = StrSql & " And LeavingDate Is Not Null And LeavingDate <> '' And Convert(DATETIME,LeavingDate,103)>= Convert(datetime,'01-" & cboFYMonth.Text & "-" & (Val(cboFY.Text) + 1).ToString & "',103) And Convert(DATETIME,LeavingDate,103)< Convert(datetime,'01-" & cboFYMonth.Items(cboFYMonth.SelectedIndex + 1).ToString & "-" & (Val(cboFY.Text) + 1).ToString & "',103)"
                                    Case Else
                                        ' Other months use the cboFY year on both bounds, with the
                                        ' next entry as the exclusive upper bound. With FY 2023,
                                        ' Jun selected and Jul next, LeavingDate must fall from
                                        ' 01-Jun-2023 up to, but not including, 01-Jul-2023.
                                        StrSql = StrSql & " And LeavingDate Is Not Null And LeavingDate <> '' And Convert(DATETIME,LeavingDate,103)>= Convert(datetime,'01-" & cboFYMonth.Text & "-" & cboFY.Text & "',103) And Convert(DATETIME,LeavingDate,103)< Convert(datetime,'01-" & cboFYMonth.Items(cboFYMonth.SelectedIndex + 1).ToString & "-" & cboFY.Text & "',103)"
                                End Select
                            End If
                    End Select

                    ' The permission filter is added after the date conditions and applied the
                    ' same way as in the other reports.
                    If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                        StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    End If

                    If dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                 & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And SortOn = " & 1 & " ").Length > 0 Then
                        For k2 = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                               & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                               & " And SortOn = " & 1 & " ", "SortingOrder ASC").Length - 1
                            If Not IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                              & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                                              & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k2)("DBColumnName")) _
                                                 And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                                       & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k2)("DBColumnName")) = True, "",
                                                                                                dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                                       & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k2)("DBColumnName"))) <> "" Then
                                If dsFilterRecords = "" Then
                                    dsFilterRecords = " Order By " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                       & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k2)("DBColumnName")
                                Else
                                    dsFilterRecords = dsFilterRecords & " , " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                       & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                       & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k2)("DBColumnName")
                                End If
                            End If

                        Next
                    End If
                    If Trim(dsFilterRecords) <> "" Then
                        StrSql = StrSql & dsFilterRecords
                    Else
                        If blnAlwaysSortEmployeeByCode = True Then
                            StrSql = StrSql & " Order By EmpID"
                        Else
                            If blnSortEmployeeBySrNo = True Then
                                StrSql = StrSql & " Order By SrNo"
                            Else
                                StrSql = StrSql & " Order By FirstName"
                            End If
                        End If
                    End If
                    blnShowingReportHeading = False
                    OrderBy = -1
                End If

            ' Case 15 groups by ResidentialAddress3. It rebuilds the base statement and re-applies
            ' the leaving-date, varRUSDA and permission conditions before adding its grouping
            ' column.
            Case 15 '''By Residential Area Wise
                StrSql = "Select * From [EmployeeInfo] Where DeductorId =" & intDeductorId.ToString & "" & ""
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    StrSql = StrSql & " And Isdate(Right(Left(LeavingDate,5),2)+'/'+Left(leavingdate,2)+'/'+Right(leavingdate,4)) <> 1 "
                End If

                '''Validating Employee
                Select Case frmOrganisationIndex.varRUSDA
                    Case frmOrganisationIndex.RUSDA.Show_R
                        StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
                    Case frmOrganisationIndex.RUSDA.Show_U
                        StrSql = StrSql & " And ERUA=0"
                End Select

                If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                    StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                End If
                ' The comparison with ' ' also rejects empty strings, since SQL Server ignores
                ' trailing spaces. Nulls are excluded so the read loop can assign this column to a
                ' String.
                StrSql = StrSql & " And ResidentialAddress3 Is Not Null And ResidentialAddress3 <> ' ' Order By ResidentialAddress3 "
                If dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                    & " And ReportID=" & TreeView1.SelectedNode.Index.ToString & " And SortOn = " & 1 & " ").Length > 0 Then
                    For k2 = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                        & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                        & " And SortOn = " & 1 & " ", "SortingOrder ASC").Length - 1
                        ' Unlike cases 0 to 5, every non-blank configured name is appended here,
                        ' and no grouping column name is skipped.
                        If Not IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                            & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                            & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k2)("DBColumnName")) _
                            And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                            & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                            & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k2)("DBColumnName")) = True, "",
                            dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                            & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                            & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k2)("DBColumnName"))) <> "" Then
                            StrSql = StrSql & " , " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k2)("DBColumnName")
                        End If
                    Next
                Else
                    If blnAlwaysSortEmployeeByCode = True Then
                        StrSql = StrSql & " , EmpID"
                    Else
                        If blnSortEmployeeBySrNo = True Then
                            StrSql = StrSql & " , SrNo"
                        Else
                            StrSql = StrSql & " , FirstName"
                        End If
                    End If
                End If

                lblReportHeading.Text = "Residential Areawise Employee List"
                blnShowingReportHeading = True
                ' The read loop maps this member to ResidentialAddress3 when it detects group
                ' changes.
                OrderBy = OrderByCheck.ResidentialAreaWise

            ' Case 22 joins EmployeeInfo with education records, so an employee with several
            ' degrees is listed once under each degree heading.
            Case 22 '''By Employee Qualification
                ' Education rows are scoped by DeductorAssesseeNo and employees by DeductorId.
                ' Rows with a null or empty DegereeName are left out, which also keeps the read
                ' loop from converting a DBNull DegereeName to String.
                StrSql = "Select B.DegereeName,A.* From [EmployeeInfo] A , [Employee Education Info] B Where A.DeductorId=" & intDeductorId & " And B.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "  And A.EmployeeID=B.EmployeeID And B.DegereeName Is Not Null And B.DegereeName <> ''"
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    ' The A prefix ties LeavingDate to EmployeeInfo in the join.
                    StrSql = StrSql & " And Isdate(Right(Left(A.LeavingDate,5),2)+'/'+Left(A.leavingdate,2)+'/'+Right(A.leavingdate,4)) <> 1 "
                End If

                '''Validating Employee
                Select Case frmOrganisationIndex.varRUSDA
                    Case frmOrganisationIndex.RUSDA.Show_R
                        StrSql = StrSql & " And (A.ERUA=1 Or A.ERUA Is Null)"
                    Case frmOrganisationIndex.RUSDA.Show_U
                        StrSql = StrSql & " And A.ERUA=0"
                End Select

                If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
                    ' The permission subquery is applied to A.Branch, the employee's branch.
                    StrSql = StrSql & " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                End If

                ' DegereeName leads the sort so each degree forms one heading group. Configured or
                ' default columns follow after a comma.
                StrSql = StrSql & " Order By B.DegereeName"

                If dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
      & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
      & " And SortOn = " & 1 & " ").Length > 0 Then
                    For k1 = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
          & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
          & " And SortOn = " & 1 & " ", "SortingOrder ASC").Length - 1
                        ' The skipped entry is "DegereeName", compared as written without
                        ' upper-casing, so only that exact spelling is left out.
                        If Not IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                        & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                        & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k1)("DBColumnName")) _
                            And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                        & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                        & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k1)("DBColumnName")) = True, "",
                        dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                        & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                        & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k1)("DBColumnName"))) <> "" _
                            And IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                        & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                        & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k1)("DBColumnName")) = True, "",
                        dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                        & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                        & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k1)("DBColumnName")) <> "DegereeName" Then
                            StrSql = StrSql & " , " & dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                         & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                         & " And SortOn = " & 1 & " ", "SortingOrder ASC")(k1)("DBColumnName")

                        End If

                    Next
                Else
                    If blnAlwaysSortEmployeeByCode = True Then
                        ' Default keys are qualified with A for the join.
                        StrSql = StrSql & " , A.EmpID"
                    Else
                        If blnSortEmployeeBySrNo = True Then
                            StrSql = StrSql & " , A.SrNo"
                        Else
                            StrSql = StrSql & " , A.FirstName"
                        End If

                    End If
                End If

                ' Column 1 is shown for this report because the read loop writes DegereeName into
                ' it. The settings loop at the end can still hide it.
                sprResult_Sheet1.Columns(1).Visible = True
                lblReportHeading.Text = "Employee Qualificationwise Report"
                blnShowingReportHeading = True
                OrderBy = OrderByCheck.Qualificationwise
            ' Covers node indexes 6, 7, 8, 12 to 14, 16 to 21, and 23 or more, for which no
            ' statement is built.
            Case Else
                ' Nodes without a case here run no query. The column settings below are still
                ' applied to the cleared sheet.
                StrSql = Nothing

        End Select
        ' A Nothing string compares equal to "" here, so an empty query is skipped as well.
        If StrSql <> Nothing Then
            ' "-1" stands in front of the first group value, so the first employee always opens a
            ' heading unless its group value is itself "-1".
            strStartingRecord = "-1"
            ' ExecuteReader, unlike Fill, does not open the connection, so cnTpForms must already
            ' be open here. Otherwise the handler logs the failure and nothing is read.
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' 0 means no timeout: the call waits until the server finishes, however long the query
            ' runs.
            sqlCmdTPForms.CommandTimeout = 0
            ' Added to every statement, whether or not a branch filter was appended. Statements
            ' that do not reference it ignore it. It is upper-cased to match Upper(UserName) in
            ' the subquery.
            sqlCmdTPForms.Parameters.AddWithValue("@LoginUserName", UCase(strLoginUserName))
            ' The reader is kept in a field that is not local, so L0 can close it after an error.
            ' While it is open, cnTpForms cannot run another command unless multiple active result
            ' sets are enabled.
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            If sqlReaderTPForms.HasRows = True Then
                ' Counters start at zero for this result. Row 0 is the first free row because the
                ' sheet was cleared at the start.
                lngTotalRows = 0
                i = 0
                Do While sqlReaderTPForms.Read
                    ' Keeps row i inside the sheet with one spare row after it. For example, with
                    ' 30 rows, reaching i = 29 grows the sheet to 31.
                    If i >= sprResult_Sheet1.RowCount - 1 Then sprResult_Sheet1.RowCount = sprResult_Sheet1.RowCount + 1
                    ' Reads the current record's group value. Each branch assigns the column
                    ' straight to a String, which is why the grouping queries above exclude nulls
                    ' in that column.
                    Select Case OrderBy
                        Case OrderByCheck.Branch : strEndingRecord = sqlReaderTPForms("Branch")
                        Case OrderByCheck.Deparetment : strEndingRecord = sqlReaderTPForms("Department")
                        Case OrderByCheck.Designation : strEndingRecord = sqlReaderTPForms("Designation")
                        Case OrderByCheck.Level : strEndingRecord = sqlReaderTPForms("Class")
                        Case OrderByCheck.City : strEndingRecord = sqlReaderTPForms("City")
                        Case OrderByCheck.State : strEndingRecord = sqlReaderTPForms("State")
                        Case OrderByCheck.SalaryIncrementMonth : strEndingRecord = sqlReaderTPForms("MonthName")
                        Case OrderByCheck.BranchTransfer : strEndingRecord = sqlReaderTPForms("Branch")
                        Case OrderByCheck.EmployerTransfer : strEndingRecord = sqlReaderTPForms("Branch")
                        Case OrderByCheck.FYWiseSalaryIncrement : strEndingRecord = sqlReaderTPForms("AY")
                        Case OrderByCheck.ResidentialAreaWise : strEndingRecord = sqlReaderTPForms("ResidentialAddress3")
                        Case OrderByCheck.Qualificationwise : strEndingRecord = sqlReaderTPForms("DegereeName")

                    End Select
                    ' Both values are trimmed before comparing, so group values that differ only
                    ' in outer spaces share one heading. For example, Branch values A, A and B
                    ' give headings before the first and third records, because the first differs
                    ' from "-1", the second matches A and the third differs.
                    If Trim(strStartingRecord) <> Trim(strEndingRecord) And blnShowingReportHeading = True Then
                        ' The heading cell spans from column 0 to the second-to-last column,
                        ' leaving the last column out of the span.
                        sprResult_Sheet1.Cells(i, 0).ColumnSpan = sprResult_Sheet1.ColumnCount - 1
                        ' The heading shows the group value untrimmed, as read.
                        sprResult_Sheet1.Cells(i, 0).Text = strEndingRecord
                        sprResult_Sheet1.Cells(i, 0).Border = SprCellBorder
                        sprResult_Sheet1.Cells(i, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                        sprResult_Sheet1.Cells(i, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        sprResult_Sheet1.Cells(i, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                        ' Moving i on places the employee in the row after its heading.
                        i = i + 1
                    End If

                    ' Checked again because a heading row may have moved i forward.
                    If i >= sprResult_Sheet1.RowCount - 1 Then sprResult_Sheet1.RowCount = sprResult_Sheet1.RowCount + 1
                    ' Remembers this record's group value, so the next record's value can be
                    ' compared with it.
                    Select Case OrderBy
                        Case OrderByCheck.Branch : strStartingRecord = sqlReaderTPForms("Branch")
                        Case OrderByCheck.Deparetment : strStartingRecord = sqlReaderTPForms("Department")
                        Case OrderByCheck.Designation : strStartingRecord = sqlReaderTPForms("Designation")
                        Case OrderByCheck.Level : strStartingRecord = sqlReaderTPForms("Class")
                        Case OrderByCheck.City : strStartingRecord = sqlReaderTPForms("City")
                        Case OrderByCheck.State : strStartingRecord = sqlReaderTPForms("State")
                        Case OrderByCheck.SalaryIncrementMonth : strStartingRecord = sqlReaderTPForms("MonthName")
                        ' BranchTransfer also tags column 1 of the row with "Expand".
                        Case OrderByCheck.BranchTransfer : strStartingRecord = sqlReaderTPForms("Branch") : sprResult_Sheet1.Cells(i, 1).Tag = "Expand"
                        Case OrderByCheck.EmployerTransfer : strStartingRecord = sqlReaderTPForms("Branch")
                        Case OrderByCheck.FYWiseSalaryIncrement : strStartingRecord = sqlReaderTPForms("AY")
                        Case OrderByCheck.ResidentialAreaWise : strStartingRecord = sqlReaderTPForms("ResidentialAddress3")
                        Case OrderByCheck.Qualificationwise : strStartingRecord = sqlReaderTPForms("DegereeName")
                    End Select
                    ' Column 0 shows EmpID, while column 23 keeps the EmployeeID key.
                    sprResult_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(sqlReaderTPForms("EmpID")), "", sqlReaderTPForms("EmpID"))

                    If OrderBy = OrderByCheck.Qualificationwise Then
                        ' DegereeName is read without a DBNull check, because the case 22 query
                        ' excludes null degree names.
                        sprResult_Sheet1.Cells(i, 1).Text = sqlReaderTPForms("DegereeName")
                    End If
                    ' Missing name parts become empty strings joined by single spaces, so a name
                    ' with no middle part has two spaces before the last name. The joined text is
                    ' passed to StanderdizeCapitalisation, and its result is what column 2 shows.
                    strName = IIf(IsDBNull(sqlReaderTPForms("FirstName")), "", sqlReaderTPForms("FirstName"))
                    strName = strName & " " & IIf(IsDBNull(sqlReaderTPForms("MiddleName")), "", sqlReaderTPForms("MiddleName"))
                    strName = strName & " " & IIf(IsDBNull(sqlReaderTPForms("LastName")), "", sqlReaderTPForms("LastName"))
                    sprResult_Sheet1.Cells(i, 2).Text = StanderdizeCapitalisation(strName)
                    ' Columns 3 to 9 show father's name, sex, branch, WorkingAT, department,
                    ' designation and class, each with DBNull shown as empty text.
                    sprResult_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms("FatherName")), "", sqlReaderTPForms("FatherName"))
                    sprResult_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Sex")), "", sqlReaderTPForms("Sex"))
                    sprResult_Sheet1.Cells(i, 5).Text = IIf(IsDBNull(sqlReaderTPForms("Branch")), "", sqlReaderTPForms("Branch"))
                    sprResult_Sheet1.Cells(i, 6).Text = IIf(IsDBNull(sqlReaderTPForms("WorkingAT")), "", sqlReaderTPForms("WorkingAT"))
                    sprResult_Sheet1.Cells(i, 7).Text = IIf(IsDBNull(sqlReaderTPForms("Department")), "", sqlReaderTPForms("Department"))
                    sprResult_Sheet1.Cells(i, 8).Text = IIf(IsDBNull(sqlReaderTPForms("Designation")), "", sqlReaderTPForms("Designation"))
                    sprResult_Sheet1.Cells(i, 9).Text = IIf(IsDBNull(sqlReaderTPForms("Class")), "", sqlReaderTPForms("Class"))
                    sprResult_Sheet1.Cells(i, 10).Text = IIf(Trim(IIf(IsDBNull(sqlReaderTPForms("DOB")), "", sqlReaderTPForms("DOB"))) = "  /  /", "", IIf(IsDBNull(sqlReaderTPForms("DOB")), "", sqlReaderTPForms("DOB")))
                    sprResult_Sheet1.Cells(i, 11).Text = IIf(Trim(IIf(IsDBNull(sqlReaderTPForms("JoinDate")), "", sqlReaderTPForms("JoinDate"))) = "  /  /", "", IIf(IsDBNull(sqlReaderTPForms("JoinDate")), "", sqlReaderTPForms("JoinDate")))
                    ' LeavingDate is shown as stored, so left employees included through the
                    ' checkbox show their leaving date here.
                    sprResult_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(sqlReaderTPForms("LeavingDate")), "", sqlReaderTPForms("LeavingDate"))
                    ' Columns 13 to 22 copy Group, the three address lines, city, district, state,
                    ' PINCode, phone and cell, with DBNull shown as empty text.
                    sprResult_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(sqlReaderTPForms("Group")), "", sqlReaderTPForms("Group"))
                    sprResult_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(sqlReaderTPForms("Address1")), "", sqlReaderTPForms("Address1"))
                    sprResult_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(sqlReaderTPForms("Address2")), "", sqlReaderTPForms("Address2"))
                    sprResult_Sheet1.Cells(i, 16).Text = IIf(IsDBNull(sqlReaderTPForms("Address3")), "", sqlReaderTPForms("Address3"))
                    sprResult_Sheet1.Cells(i, 17).Text = IIf(IsDBNull(sqlReaderTPForms("City")), "", sqlReaderTPForms("City"))
                    sprResult_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(sqlReaderTPForms("District")), "", sqlReaderTPForms("District"))
                    sprResult_Sheet1.Cells(i, 19).Text = IIf(IsDBNull(sqlReaderTPForms("State")), "", sqlReaderTPForms("State"))
                    sprResult_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(sqlReaderTPForms("PINCode")), "", sqlReaderTPForms("PINCode"))
                    sprResult_Sheet1.Cells(i, 21).Text = IIf(IsDBNull(sqlReaderTPForms("PhoneNo")), "", sqlReaderTPForms("PhoneNo"))
                    sprResult_Sheet1.Cells(i, 22).Text = IIf(IsDBNull(sqlReaderTPForms("CellNo")), "", sqlReaderTPForms("CellNo"))
                    ' Column 23 keeps the EmployeeID key for each employee row. It is read without
                    ' a DBNull check, so every row is expected to carry one. Heading and total
                    ' rows leave this column empty.
                    sprResult_Sheet1.Cells(i, 23).Text = sqlReaderTPForms("EmployeeID")

                    i = i + 1
                    ' lngTotalRows counts employee rows only, while i also counts heading rows.
                    lngTotalRows = lngTotalRows + 1
                Loop
            End If


            ' The reader is closed before the total row is written. L0 checks IsClosed, so this
            ' close is not repeated there.
            sqlReaderTPForms.Close()
            ' Written only when at least one employee was read. For example, two branches with 3
            ' and 2 employees use 7 rows (2 headings and 5 employees), the total row goes in row 7
            ' and shows 5.
            If lngTotalRows > 0 Then
                ' Grows the sheet if i has reached the last row, so the total row always has a row
                ' to go into.
                If i >= sprResult_Sheet1.RowCount - 1 Then sprResult_Sheet1.RowCount = sprResult_Sheet1.RowCount + 1
                ' The label spans columns 0 and 1, and the count goes in column 2, the name
                ' column.
                sprResult_Sheet1.Cells(i, 0).ColumnSpan = 2
                sprResult_Sheet1.Cells(i, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                sprResult_Sheet1.Cells(i, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                sprResult_Sheet1.Cells(i, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                ' The label in column 0 and the count in column 2, both bold, form the last row of
                ' the report.
                sprResult_Sheet1.Cells(i, 0).Text = "Total Employees :"
                sprResult_Sheet1.Cells(i, 2).Text = lngTotalRows.ToString
            End If

        End If
        ' Applies saved column settings to sprResult under the same rules as for the transfer
        ' grid. The loop stops one short of the last column, so that column stays hidden whatever
        ' the settings say. Column 1, hidden at the start, shows again at its preferred width when
        ' no settings row names its label. This loop also runs when no query ran or nothing came
        ' back.
        For l = 0 To sprResult_Sheet1.ColumnCount - 2
            ' The lookup key is the node's parent index, its own index and the column label.
            ' Renaming a column label therefore detaches it from its saved row.
            If dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                     & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                     & " And ColumnName='" & sprResult_Sheet1.Columns(l).Label & "'").Length > 0 Then
                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                     & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                     & " And ColumnName='" & sprResult_Sheet1.Columns(l).Label & "'")(0)("ColumnVisibleValue")),
                        False,
                        dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                     & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                     & " And ColumnName='" & sprResult_Sheet1.Columns(l).Label & "'")(0)("ColumnVisibleValue")) = True Then
                    sprResult_Sheet1.Columns(l).Visible = True
                    ' A null width gives 0, so the column is made visible but has no width.
                    sprResult_Sheet1.Columns(l).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                             & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                             & " And ColumnName='" & sprResult_Sheet1.Columns(l).Label & "'")(0)("ColumnWidth")), 0,
                            dsReportStructure.Tables(0).Select("ReportParentID=" & TreeView1.SelectedNode.Parent.Index.ToString _
                                                             & " And ReportID=" & TreeView1.SelectedNode.Index.ToString _
                                                             & " And ColumnName='" & sprResult_Sheet1.Columns(l).Label & "'")(0)("ColumnWidth"))
                Else
                    sprResult_Sheet1.Columns(l).Visible = False
                End If
            Else
                ' Columns with no saved settings are sized after the data is written, and then
                ' shown.
                sprResult_Sheet1.Columns(l).Width = sprResult_Sheet1.Columns(l).GetPreferredWidth
                sprResult_Sheet1.Columns(l).Visible = True
            End If

        Next
        blnShowingReportHeading = False
' Reached after a normal run and after any error through Resume L0. Cases that leave by Exit Sub
' earlier skip it.
L0:
        ' StrSql and sqlCmdTPForms are not locals of this method. Clearing them here drops this
        ' run's statement and command on both the normal path and the error path.
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        ' After a normal run the reader is already closed, and this does nothing. After an error,
        ' it closes a reader left open partway through the loop, which frees cnTpForms for the
        ' next command.
        If sqlReaderTPForms IsNot Nothing AndAlso sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()

        ' Keeps control from falling into the error handler below.
        Exit Sub
L1:
        ' The error is logged and not rethrown, so the method simply ends with whatever the grid
        ' held at that point.
        LogError(Err.Description, "frmMISReport - FilterEmployee", True)
        ' Resume clears the error and continues at L0, so cleanup runs before the method returns.
        Resume L0
    End Sub


End Class
