Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports ErrorHandling

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills sprReport with the employee list chosen by ChildTag. It builds one EmployeeInfo
    ''' query, writes a bold header row whenever the grouping value changes, adds bank details
    ''' from DeductorBankDetails and ends with a "Total Employees" row. Report IDs not handled
    ''' below leave the grid blank.
    ''' </summary>
    Private Sub FilterEmployee()
        ' Any runtime error is logged and execution resumes at EndPoint, so a failure part-way
        ' leaves whatever rows were already written.
        On Error GoTo ErrPart
        ' intRowIndex is the sheet row that the next cell writes go to. It starts at 0 inside the
        ' read loop and moves on after each header and each employee. After the loop it points at
        ' the first free row, which is both the upper bound for the bank-details pass and the row
        ' that receives the total line.
        Dim intRowIndex As Integer
        ' strNewValue holds the grouping value of the record just read. For an ungrouped list no
        ' case in the read loop assigns it, so it stays Nothing, and Trim of Nothing gives an
        ' empty string. blnHaslineBreak is False for those lists, so no header is written anyway.
        Dim strNewValue As String
        ' Despite its name, lngColumnIndex counts employee records, not columns. It is reset to 0
        ' only when the reader has rows, and it stays 0 otherwise. A value of 0 after the loop
        ' means no total line is written.
        Dim lngColumnIndex As Long
        ' This local starts False, so only report cases that set it to True get group header rows.
        ' The joined and left lists set it False explicitly, and Case Else leaves it False.
        Dim blnHaslineBreak As Boolean
        ' Only the grouped reports and the left list use this local. The joining list declares
        ' RowsSort for the same job inside its own If blocks.
        Dim RowCount As Integer
        ' Zero-based position in the selected sort-configuration rows. Each loop resets it to 0
        ' before starting, so one loop never continues from a position left by another.
        Dim intDBIndex As Integer
        ' Chosen once per report in the switch below and not changed while records are read. The
        ' joined and left lists assign -1 to it.
        Dim strOrderByValue As OrderByCheck
        ' Called first, so the RowCount reset and the column visibility settings that follow are
        ' applied after it and take effect whatever it does to those same properties.
        DesignEmployeeReport()
        ' Setting RowCount to 0 first drops the previous report's rows. Thirty blank rows are
        ' then ready, more are added while reading, and the extras are trimmed at 782.
        sprReport_Sheet1.RowCount = 0
        sprReport_Sheet1.RowCount = 30
        ' Only the joining and left lists use strAppend. The grouped reports add secondary keys
        ' straight onto StrSql, because their fixed group column has already opened the Order By.
        Dim strAppend As String
        strAppend = ""
        ' The Branch- to State-wise reports build on this base query; the other reports
        ' replace it. Show_R takes ERUA = 1 or null, Show_U takes only 0, and any other
        ' varRUSDA value adds no condition.
        StrSql = "Select * From [EmployeeInfo] Where DeductorId=" & TPFormMain.intDeductorId.ToString & ""
        ' The ERUA condition added here survives only for the Branch- to State-wise reports. The
        ' joining, left, residential-area and qualification reports assign StrSql afresh, so each
        ' repeats this switch on its own text, with the A. alias in the joined qualification
        ' query.
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                StrSql = StrSql & " And ERUA=0"
        End Select

        ' Column 1 (degree) and the last column start hidden; only QualificationWise shows
        ' column 1 again.
        sprReport_Sheet1.Columns(1).Visible = False
        sprReport_Sheet1.Columns(sprReport_Sheet1.ColumnCount - 1).Visible = False
        ' ChildTag chooses the report, and together with ParentTag it selects that report's
        ' rows in dsReportStructure.
        Select Case CInt(ChildTag)
            ' Each of the Branch- to State-wise cases builds its text in the same order:
            ' left-employee filter, branch-permission filter, the group column's Is Not Null test
            ' with its Order By, secondary sort keys, then the two grouping flags. A change to one
            ' of these cases usually has to be made to all of them in step.
            Case ReportChild.Branchwise
                ' When checked, the text is left as it was, so employees with any LeavingDate
                ' value are listed and counted as well. Only the Else branch narrows the list to
                ' employees still in service.
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    ' Keeps only employees still in service, meaning a null, empty or
                    ' masked-blank LeavingDate. SQL Server ignores trailing spaces in "=", so
                    ' '  /  /    ' also matches '  /  /', and '' matches an all-space value.
                    StrSql = StrSql & " And (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ') "
                End If
                ' The branch restriction applies to every user except ADMIN (compared
                ' case-insensitively), and not when office type index 2 is selected. Those
                ' users see all branches of the deductor.
                If UCase(TPFormMain.strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                    ' Only the user name travels as a parameter; the deductor assessee number is
                    ' written into the text as a number. The In subquery limits rows to the
                    ' branches granted to this user for this deductor, so a user with no
                    ' UserBranchPermission rows gets an empty report.
                    StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName" & " And DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
                End If
                ' Order By starts here, so every filter for this report must be added above
                ' this line. Branch is the first sort key so that all employees of one branch
                ' arrive together under a single header row. The loop below only appends
                ' secondary keys after a comma.
                StrSql = StrSql & " And Branch Is Not Null Order By Branch "
                ' Insert New Code For Field Populations
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1").Length > 0 Then
                    ' RowCount here is the last index into the configured sort rows, not a
                    ' grid row count.
                    RowCount = dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC").Length - 1
                    intDBIndex = 0
                    ' The configuration table is filtered and sorted again on every access inside
                    ' the loop. Positions therefore line up with the count taken above only while
                    ' dsReportStructure is unchanged. With three configured columns RowCount is 2,
                    ' and the loop visits indexes 0, 1 and 2.
                    Do While intDBIndex <= RowCount
                        ' Configured sort columns (SortOn = 1, taken in SortingOrder) become
                        ' secondary keys. Null or empty names are skipped. Branch is skipped
                        ' because it already leads the Order By.
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")) <> "" And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName"))) <> "BRANCH" Then
                            ' Column names are written into the Order By exactly as configured.
                            ' With EmpID then FirstName configured, the tail becomes 'Order By
                            ' Branch  , EmpID , FirstName'. A name that EmployeeInfo lacks makes
                            ' the query fail at ExecuteReader, which goes to ErrPart before any
                            ' report row is written.
                            StrSql = StrSql + " , " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                        End If
                        intDBIndex = intDBIndex + 1
                    Loop
                Else
                    ' Without configured sort columns, the secondary key is EmpID when
                    ' blnAlwaysSortEmployeeByCode is set, else SrNo when blnSortEmployeeBySrNo
                    ' is set, else FirstName.
                    If blnAlwaysSortEmployeeByCode = True Then
                        StrSql = StrSql & " ,EmpID"
                    Else
                        ' blnAlwaysSortEmployeeByCode wins when both flags are set, because the
                        ' SrNo test sits in its Else branch.
                        If blnSortEmployeeBySrNo = True Then
                            StrSql = StrSql & " , SrNo"
                        Else
                            StrSql = StrSql & " , FirstName"
                        End If
                    End If
                End If
                ' blnHaslineBreak turns on group header rows, and strOrderByValue names the
                ' column whose change of value starts a new group.
                blnHaslineBreak = True
                strOrderByValue = OrderByCheck.Branch
            ' Built the same way as Branchwise, with Department as the group column. A configured
            ' sort column named Department, in any letter case, is skipped because it already
            ' leads the Order By.
            Case ReportChild.DepartmentWise
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    StrSql = StrSql & " And (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ') "
                End If
                If UCase(TPFormMain.strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                    StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName" & " And DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
                End If
                ' Employees whose Department is null are left out of this report and its total. An
                ' empty-string Department passes the test and forms its own group under a blank
                ' header row, because '' differs from the starting '-1'.
                StrSql = StrSql & " And Department Is Not Null  Order By Department "
                ' Insert New Code For Field Populations
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1").Length > 0 Then
                    RowCount = dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC").Length - 1
                    intDBIndex = 0
                    Do While intDBIndex <= RowCount
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")) <> "" And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName"))) <> "DEPARTMENT" Then
                            StrSql = StrSql + " , " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                        End If
                        intDBIndex = intDBIndex + 1
                    Loop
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
                blnHaslineBreak = True
                blnHaslineBreak = True
                ' Deparetment is the enumeration member's own spelling. The read loop maps it to
                ' the Department column in both of its Select Case blocks.
                strOrderByValue = OrderByCheck.Deparetment

            ' Same pattern again, grouping on Designation and skipping a configured Designation
            ' sort column.
            Case ReportChild.DesignationWise
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    StrSql = StrSql & " And (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ') "
                End If
                If UCase(TPFormMain.strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                    StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName" & " And DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
                End If
                ' Null designations are dropped here, so those employees appear in none of this
                ' report's groups and are not counted in its total.
                StrSql = StrSql & " And Designation Is Not Null Order By Designation "
                ' Insert New Code For Field Populations
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1").Length > 0 Then
                    RowCount = dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC").Length - 1
                    intDBIndex = 0
                    Do While intDBIndex <= RowCount
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")) <> "" And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName"))) <> "DESIGNATION" Then
                            StrSql = StrSql + " , " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                        End If
                        intDBIndex = intDBIndex + 1
                    Loop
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
                blnHaslineBreak = True
                strOrderByValue = OrderByCheck.Designation
            ' Groups on the Class column. The header shows the Class value as stored, while the
            ' change test compares trimmed values, so neighbouring rows holding 'A ' and 'A' share
            ' one header.
            Case ReportChild.LevelWise
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    StrSql = StrSql & " And (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ') "
                End If
                If UCase(TPFormMain.strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                    StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName" & " And DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
                End If
                StrSql = StrSql & " And Class Is Not Null Order By Class "
                ' Insert New Code For Field Populations
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1").Length > 0 Then
                    RowCount = dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC").Length - 1
                    intDBIndex = 0
                    Do While intDBIndex <= RowCount
                        ' A configured sort column named Class, in any letter case, is skipped, so
                        ' the Order By never lists Class twice.
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")) <> "" And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName"))) <> "CLASS" Then
                            StrSql = StrSql + " , " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                        End If
                        intDBIndex = intDBIndex + 1
                    Loop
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
                blnHaslineBreak = True
                strOrderByValue = OrderByCheck.Level
            ' City groups are ordered by the raw City column in SQL, but the change test compares
            ' the trimmed, recapitalised value. Two stored spellings that come out the same after
            ' StanderdizeCapitalisation share one header only when the sort places them next to
            ' each other.
            Case ReportChild.CityWise
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    StrSql = StrSql & " And (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ') "
                End If
                If UCase(TPFormMain.strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                    StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName" & " And DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
                End If
                StrSql = StrSql & " And City Is Not Null Order By City "
                ' Insert New Code For Field Populations
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1").Length > 0 Then
                    RowCount = dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC").Length - 1
                    intDBIndex = 0
                    Do While intDBIndex <= RowCount
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")) <> "" And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName"))) <> "CITY" Then
                            StrSql = StrSql + " , " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                        End If
                        intDBIndex = intDBIndex + 1
                    Loop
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
                blnHaslineBreak = True
                strOrderByValue = OrderByCheck.City
            ' Grouped on State, with the same trimming and recapitalisation as City in the read
            ' loop. A configured State sort column is skipped.
            Case ReportChild.StateWise
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    StrSql = StrSql & " And (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ')"
                End If
                If UCase(TPFormMain.strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                    StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName" & " And DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
                End If
                StrSql = StrSql & " And State Is Not Null Order By State "
                ' Insert New Code For Field Populations
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1").Length > 0 Then
                    RowCount = dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC").Length - 1
                    intDBIndex = 0
                    Do While intDBIndex <= RowCount
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")) <> "" And UCase(IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName"))) <> "STATE" Then
                            StrSql = StrSql + " , " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                        End If
                        intDBIndex = intDBIndex + 1
                    Loop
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
                blnHaslineBreak = True
                strOrderByValue = OrderByCheck.State
            ' -1 matches no OrderByCheck case at 591 or 632, so no grouping value is read.
            ' With blnHaslineBreak False, no header rows are written.
            Case ReportChild.EmployeeJoinedLeftDetails
                strOrderByValue = -1
                ' strAppend collects " Order By " plus the configured columns. It must start
                ' empty because any text in it is treated as an Order By already opened.
                strAppend = ""
                ' The range check box is shared with the left-employee list; its caption tells
                ' the user which date it filters.
                chkEmployeeJoinedRange.Text = "Employees Joined from"
                ' The plain title is set first. In range mode it is replaced at once by the title
                ' with the dates, and in year mode by the F.Y. or month title. This text therefore
                ' stays only when year mode returns early because no year is selected.
                ReportHeaderPanelSetting("Employees Joining Details")
                ' Checked means the From/To masked dates decide the window; unchecked means the
                ' year and month combos decide it. The two branches build entirely separate
                ' queries.
                If chkEmployeeJoinedRange.Checked = True Then
                    ReportHeaderPanelSetting("Employees joined from " & mskFromDate.Text & " to " & mskToDate.Text)
                    ' The header text is already set when an invalid date stops the run. The
                    ' grid stays cleared, and the EndPoint cleanup is bypassed.
                    If Not IsDate(mskFromDate.Text) Or Not IsDate(mskToDate.Text) Then
                        Exit Sub
                    End If
                    ' Both bounds are inclusive, and all three values are read with style 103, day
                    ' first. For From 01/04/2023 and To 30/04/2023, a JoinDate of 30/04/2023 is
                    ' listed and one of 01/05/2023 is not. This is a fresh StrSql, so the base
                    ' query's conditions are gone and are added again below.
                    StrSql = "Select * From [EmployeeInfo] Where DeductorId=" & TPFormMain.intDeductorId.ToString & " And Convert(DATETIME,JoinDate,103)>= Convert(Datetime,@FromDate,103) And  Convert(DATETIME,JoinDate,103)<= Convert(DateTime,@ToDate,103) And JoinDate Is Not Null And JoinDate <> ''"
                    If chkIncludeLeftEmployee.Checked = True Then
                        StrSql = StrSql
                    Else
                        StrSql = StrSql & " And (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ')"
                    End If
                    ' Re-applied because StrSql was rebuilt above. Without it this list would
                    ' ignore the varRUSDA selection.
                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            StrSql = StrSql & " And ERUA=0"
                    End Select

                    ' Appended after the ERUA condition and before any Order By, since strAppend
                    ' or the default order must come last in the text.
                    If UCase(TPFormMain.strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                        StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName" & " And DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
                    End If
                    ' RowsSort is declared inside this If and exists only there. The year branch
                    ' below declares its own RowsSort in the same way.
                    If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1").Length > 0 Then
                        Dim RowsSort As Integer
                        RowsSort = dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC").Length - 1
                        intDBIndex = 0
                        Do While intDBIndex <= RowsSort
                            If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")) <> "" Then
                                ' Joined and left lists have no group column, so the first
                                ' configured column opens the Order By and later ones follow
                                ' after commas. When none is configured, strAppend stays empty
                                ' and the default order below is used.
                                If strAppend = "" Then
                                    ' With Department then EmpID configured, strAppend becomes '
                                    ' Order By Department , EmpID'.
                                    strAppend = " Order By " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                                Else
                                    strAppend = strAppend + " , " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                                End If
                            End If
                            intDBIndex = intDBIndex + 1
                        Loop
                    End If
                    ' strAppend is either empty or starts with ' Order By', so a non-blank value
                    ' means at least one configured column was found.
                    If Trim(strAppend) <> "" Then
                        StrSql = StrSql & strAppend
                    Else
                        ' The fallback order follows the grouped reports, but here each key opens
                        ' the Order By itself instead of following a comma.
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
                    ' No header rows are written for this list. Records go one after another from
                    ' row 0, and the total row follows the last employee.
                    blnHaslineBreak = False
                Else
                    ' Year mode needs a financial year; without one the method returns before
                    ' any query runs.
                    If cboYear.SelectedIndex = -1 Then
                        Exit Sub
                    End If
                    ' Year mode starts again from a bare query on the deductor. It then adds ERUA,
                    ' the date window, branch permission and the left-employee filter, in that
                    ' order.
                    StrSql = "Select * From [EmployeeInfo] Where DeductorId =" & TPFormMain.intDeductorId.ToString & ""
                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            StrSql = StrSql & " And ERUA=0"

                    End Select

                    ' Index 0 means the whole financial year, which is always 1 April to 31
                    ' March whatever strFYStartMonth holds. For cboYear "2023" the window is
                    ' 01/04/2023 to 31/03/2024, and the header reads "2023-2024".
                    If cboMonth.SelectedIndex = 0 Then
                        ReportHeaderPanelSetting("Employees Joined In F.Y. : " & cboYear.Text & "-" & (Val(cboYear.Text) + 1).ToString)
                        ' @Year is joined to '01/04/' inside SQL, while the end year is worked
                        ' out in code as Val(cboYear.Text) + 1.
                        StrSql = StrSql & " And JoinDate Is Not Null And Convert(datetime,JoinDate ,103)>= convert(datetime,'01/04/' + @Year,103) " & " And Convert(datetime,JoinDate ,103)<= convert(datetime,'31/03/" & (Val(cboYear.Text) + 1).ToString & "',103)"
                    Else
                        ' For a single month the title still names the financial-year span, e.g.
                        ' 'Employees Joined In Month MAY of F.Y. : 2023-2024'.
                        ReportHeaderPanelSetting("Employees Joined In Month " & cboMonth.Text & " of F.Y. : " & cboYear.Text & "-" & (Val(cboYear.Text) + 1).ToString)
                        ' Month lists differ by strFYStartMonth. With "MAR", index 1 is March,
                        ' so SelectedIndex + 2 gives the month number. JAN and FEB sit at 11
                        ' and 12, map back with -10 and fall in cboYear + 1. Any other
                        ' strFYStartMonth value adds no date condition here.
                        If strFYStartMonth = "MAR" Then
                            ' With MAR, JAN and FEB belong to the closing calendar year. For
                            ' cboYear 2023 and FEB, SelectedIndex is 12, and 12 - 10 gives month
                            ' 2. DaysInMonth(2024, 2) is 29, so the window runs from 01-FEB-2024
                            ' to the 29th.
                            If Trim(cboMonth.Text) = "JAN" Or Trim(cboMonth.Text) = "FEB" Then
                                StrSql = StrSql & " And JoinDate Is Not Null And JoinDate <> '' And Convert(DATETIME,JoinDate,103)>= Convert(datetime,'01-' + @Month + '-" & (Val(cboYear.Text) + 1).ToString & "',103) And Convert(DATETIME,JoinDate,103)<= Convert(datetime,'" & DateTime.DaysInMonth(Val(cboYear.Text) + 1, (cboMonth.SelectedIndex - 10)).ToString & " - " & cboMonth.Items(cboMonth.SelectedIndex).ToString & " - " & (Val(cboYear.Text) + 1).ToString & " ',103)"
                            Else
                                ' Other months stay in the selected year. For cboYear 2023 and
                                ' DEC, index 10 plus 2 gives month 12, and DaysInMonth(2023, 12)
                                ' is 31. The window is therefore 01-DEC-2023 to 31-DEC-2023. The
                                ' lower bound takes the month from @Month, the upper bound from
                                ' the combo item text.
                                StrSql = StrSql & " And JoinDate Is Not Null And JoinDate <> '' And Convert(DATETIME,JoinDate,103)>= Convert(datetime,'01-' + @Month + '-" & Val(cboYear.Text).ToString & "',103) And Convert(DATETIME,JoinDate,103)<= Convert(datetime,'" & DateTime.DaysInMonth(Val(cboYear.Text), (cboMonth.SelectedIndex + 2)).ToString & "-" & cboMonth.Items(cboMonth.SelectedIndex).ToString & "-" & Val(cboYear.Text).ToString & "',103)"
                            End If
                        ElseIf strFYStartMonth = "APR" Then
                            ' With "APR", index 1 is April, so SelectedIndex + 3 gives the
                            ' month number. JAN to MAR sit at 10 to 12, map with -9 and fall
                            ' in cboYear + 1. For example, cboYear 2023 with FEB gives index
                            ' 11 and DaysInMonth(2024, 2) = 29, so the window is 01-FEB-2024
                            ' to 29-FEB-2024.
                            If Trim(cboMonth.Text) = "JAN" Or Trim(cboMonth.Text) = "FEB" Or Trim(cboMonth.Text) = "MAR" Then
                                StrSql = StrSql & " And JoinDate Is Not Null And JoinDate <> '' And Convert(DATETIME,JoinDate,103)>= Convert(datetime,'01-' + @Month + '-" & (Val(cboYear.Text) + 1).ToString & "',103) And Convert(DATETIME,JoinDate,103)<= Convert(datetime,'" & DateTime.DaysInMonth(Val(cboYear.Text) + 1, (cboMonth.SelectedIndex - 9)).ToString & "-" & cboMonth.Items(cboMonth.SelectedIndex).ToString & "-" & (Val(cboYear.Text) + 1).ToString & "',103)"
                            Else
                                ' For cboYear 2023 and JUN under APR, index 3 plus 3 gives month
                                ' 6, and DaysInMonth(2023, 6) is 30. The window is therefore
                                ' 01-JUN-2023 to 30-JUN-2023.
                                StrSql = StrSql & " And JoinDate Is Not Null And JoinDate <> '' And Convert(DATETIME,JoinDate,103)>= Convert(datetime,'01-' + @Month + '-" & Val(cboYear.Text).ToString & "',103) And Convert(DATETIME,JoinDate,103)<= Convert(datetime,'" & DateTime.DaysInMonth(Val(cboYear.Text), (cboMonth.SelectedIndex + 3)).ToString & "-" & cboMonth.Items(cboMonth.SelectedIndex).ToString & "-" & Val(cboYear.Text).ToString & "',103)"
                            End If
                        End If
                    End If
                    ' Here branch permission follows the date window, and the left-employee filter
                    ' comes after it. All Where conditions must be in place before the Order By is
                    ' added below.
                    If UCase(TPFormMain.strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                        StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName" & " And DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
                    End If
                    If chkIncludeLeftEmployee.Checked = True Then
                        StrSql = StrSql
                    Else
                        StrSql = StrSql & " And (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ') "
                    End If
                    ' Same configured-column Order By builder as the range branch. strAppend is
                    ' still empty at this point, because only one of the two branches runs.
                    If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1").Length > 0 Then
                        Dim RowsSort As Integer
                        RowsSort = dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC").Length - 1
                        intDBIndex = 0
                        Do While intDBIndex <= RowsSort
                            If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")) <> "" Then
                                If strAppend = "" Then
                                    strAppend = " Order By " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                                Else
                                    strAppend = strAppend + ", " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                                End If
                            End If
                            intDBIndex = intDBIndex + 1
                        Loop
                    End If

                    If Trim(strAppend) <> "" Then
                        StrSql = StrSql & strAppend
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
                    blnHaslineBreak = False
                End If
            ' Same check box as the joining list, relabelled so the range reads as leaving
            ' dates.
            Case ReportChild.ListOfLeftEmployees
                chkEmployeeJoinedRange.Text = "Employees Left From"

                ' Plain title. It is replaced at once in range mode, and stays only when year mode
                ' returns early because no year or month is selected.
                ReportHeaderPanelSetting("List of Left Employees")
                If chkEmployeeJoinedRange.Checked = True Then
                    ReportHeaderPanelSetting("Employees left between " & mskFromDate.Text & " to " & mskToDate.Text)
                    If Not IsDate(mskFromDate.Text) Or Not IsDate(mskToDate.Text) Then
                        Exit Sub
                    End If
                    ' The range is checked against LeavingDate only. Blank or masked
                    ' LeavingDate values are excluded by the same Where.
                    StrSql = "Select * From [EmployeeInfo] Where DeductorId=" & TPFormMain.intDeductorId.ToString & " And  LeavingDate Is Not Null And LeavingDate <> '' And LeavingDate <> '  /  /' And Convert(DATETIME,LeavingDate,103)>= Convert(datetime,@FromDate, 103) And  Convert(DATETIME,LeavingDate,103)<= Convert(datetime,@ToDate,103)"

                    ' Re-applied on the rebuilt text, as in the joining list, so the varRUSDA
                    ' choice still narrows the left list.
                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            StrSql = StrSql & " And ERUA=0"

                    End Select

                    If UCase(TPFormMain.strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                        StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName" & " And DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
                    End If
                    ' The trailing space inside 'SortOn = 1 ' makes no difference to
                    ' DataTable.Select, so the same configuration rows are picked as in the other
                    ' reports.
                    If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ").Length > 0 Then
                        RowCount = dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC").Length - 1
                        intDBIndex = 0
                        Do While intDBIndex <= RowCount
                            If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")) <> "" Then
                                If strAppend = "" Then
                                    strAppend = " Order By " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                                Else
                                    strAppend = strAppend + " , " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                                End If
                            End If
                            intDBIndex = intDBIndex + 1
                        Loop
                    End If
                    If Trim(strAppend) <> "" Then
                        StrSql = StrSql & strAppend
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
                    blnHaslineBreak = False
                    strOrderByValue = -1
                Else
                    ' Unlike the joining list, the left list also needs a month selection
                    ' (index 0 for the whole year) before it runs.
                    If cboYear.SelectedIndex = -1 Or cboMonth.SelectedIndex = -1 Then
                        Exit Sub
                    End If
                    ' Nothing in this report has written strAppend yet. Clearing it makes the
                    ' builder below open a fresh Order By.
                    strAppend = ""
                    ' This title is always replaced below: by the whole-year title when index 0 is
                    ' selected, and by the month title otherwise.
                    ReportHeaderPanelSetting("Employees Left in Year - " & cboYear.Text)
                    ' An employee counts as left only when LeavingDate holds something other
                    ' than null, empty or the blank date mask.
                    StrSql = "Select * From [EmployeeInfo] Where DeductorId=" & TPFormMain.intDeductorId.ToString & " And LeavingDate Is Not Null And LeavingDate <> '' And LeavingDate <> '  /  /' And LeavingDate <> '  /  /    '"

                    Select Case frmOrganisationIndex.varRUSDA
                        Case frmOrganisationIndex.RUSDA.Show_R
                            StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
                        Case frmOrganisationIndex.RUSDA.Show_U
                            StrSql = StrSql & " And ERUA=0"

                    End Select

                    ' Index 0 is the first combo entry and means the whole year; any other index
                    ' selects one month.
                    If cboMonth.SelectedIndex = 0 Then
                        ReportHeaderPanelSetting("Employees Left In Year - " & cboYear.Text & "-" & (Val(cboYear.Text) + 1).ToString)
                        ' Same April-to-March window as the joining list, keyed on
                        ' LeavingDate.
                        StrSql = StrSql & " And LeavingDate Is Not Null And Convert(datetime,LeavingDate ,103)>= convert(datetime,'01/04/' + @Year,103) " & " And Convert(datetime,LeavingDate ,103)<= convert(datetime,'31/03/" & (Val(cboYear.Text) + 1).ToString & "',103)"
                    Else
                        ' Month titles name both years, e.g. 'Employees Left In Month JAN of Year
                        ' - 2023-2024', even though JAN itself falls in 2024.
                        ReportHeaderPanelSetting("Employees Left In Month " & cboMonth.Text & " of Year - " & cboYear.Text & "-" & (Val(cboYear.Text) + 1).ToString)
                        ' Here both bounds take the month text from @Month inside SQL. The joining
                        ' list instead builds its upper bound from the combo item in code, so in
                        ' both lists cboMonth supplies the text.
                        If strFYStartMonth = "MAR" Then
                            If Trim(cboMonth.Text) = "JAN" Or Trim(cboMonth.Text) = "FEB" Then
                                ' Under MAR, JAN at index 11 gives 11 - 10 = 1. For cboYear 2023
                                ' the window is therefore 01-JAN-2024 to 31-JAN-2024.
                                StrSql = StrSql & " And LeavingDate Is Not Null And LeavingDate <> '' And Convert(DATETIME,LeavingDate,103)>= Convert(datetime,'01-' + @Month + '-" & (Val(cboYear.Text) + 1).ToString & "',103) And Convert(DATETIME,LeavingDate,103)<= Convert(datetime,'" & DateTime.DaysInMonth(Val(cboYear.Text) + 1, (cboMonth.SelectedIndex - 10)).ToString & "-' + @Month + '-" & (Val(cboYear.Text) + 1).ToString & "',103)"
                            Else
                                StrSql = StrSql & " And LeavingDate Is Not Null And LeavingDate <> '' And Convert(DATETIME,LeavingDate,103)>= Convert(datetime,'01-' + @Month + '-" & Val(cboYear.Text).ToString & "',103) And Convert(DATETIME,LeavingDate,103)<= Convert(datetime,'" & DateTime.DaysInMonth(Val(cboYear.Text), (cboMonth.SelectedIndex + 2)).ToString & "-' + @Month + '-" & Val(cboYear.Text).ToString & "',103)"
                            End If
                        ElseIf strFYStartMonth = "APR" Then
                            If Trim(cboMonth.Text) = "JAN" Or Trim(cboMonth.Text) = "FEB" Or Trim(cboMonth.Text) = "MAR" Then
                                ' Under APR, MAR at index 12 gives 12 - 9 = 3. For cboYear 2023
                                ' the window is therefore 01-MAR-2024 to 31-MAR-2024.
                                StrSql = StrSql & " And LeavingDate Is Not Null And LeavingDate <> '' And Convert(DATETIME,LeavingDate,103)>= Convert(datetime,'01-' + @Month + '-" & (Val(cboYear.Text) + 1).ToString & "',103) And Convert(DATETIME,LeavingDate,103)<= Convert(datetime,'" & DateTime.DaysInMonth(Val(cboYear.Text) + 1, (cboMonth.SelectedIndex - 9)).ToString & "-' + @Month + '-" & (Val(cboYear.Text) + 1).ToString & "',103)"
                            Else
                                ' Under APR, APR at index 1 gives 1 + 3 = 4. For cboYear 2023 the
                                ' window is therefore 01-APR-2023 to 30-APR-2023.
                                StrSql = StrSql & " And LeavingDate Is Not Null And LeavingDate <> '' And Convert(DATETIME,LeavingDate,103)>= Convert(datetime,'01-' + @Month + '-" & Val(cboYear.Text).ToString & "',103) And Convert(DATETIME,LeavingDate,103)<= Convert(datetime,'" & DateTime.DaysInMonth(Val(cboYear.Text), (cboMonth.SelectedIndex + 3)).ToString & "-' + @Month + '-" & Val(cboYear.Text).ToString & "',103)"
                            End If
                        End If
                    End If
                    ' No chkIncludeLeftEmployee test is applied in this report, since every row it
                    ' selects already has a leaving date.
                    If UCase(TPFormMain.strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                        StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName" & " And DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
                    End If
                    If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ").Length > 0 Then
                        RowCount = dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC").Length - 1
                        intDBIndex = 0
                        Do While intDBIndex <= RowCount
                            If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")) <> "" Then
                                If strAppend = "" Then
                                    strAppend = " Order By " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                                Else
                                    strAppend = strAppend + " , " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                                End If
                            End If
                            intDBIndex = intDBIndex + 1
                        Loop
                    End If

                    If Trim(strAppend) <> "" Then
                        StrSql = StrSql & strAppend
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
                    blnHaslineBreak = False

                    strOrderByValue = -1
                End If
            ' Rebuilds the query from scratch on EmployeeInfo, so the left-employee, ERUA and
            ' branch filters are all added again here. It then groups on ResidentialAddress3.
            Case ReportChild.ResidentialAreaWise

                StrSql = "Select * From [EmployeeInfo] Where DeductorId =" & TPFormMain.intDeductorId.ToString & ""
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    StrSql = StrSql & " And (LeavingDate Is Null Or LeavingDate = '' Or   LeavingDate = '  /  /    ')"
                End If
                Select Case frmOrganisationIndex.varRUSDA
                    Case frmOrganisationIndex.RUSDA.Show_R
                        StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
                    Case frmOrganisationIndex.RUSDA.Show_U
                        StrSql = StrSql & " And ERUA=0"

                End Select

                If UCase(TPFormMain.strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                    StrSql = StrSql & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName" & " And DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
                End If
                ' SQL Server ignores trailing spaces when comparing, so "<> ' '" also drops
                ' empty and all-space ResidentialAddress3 values. Every group therefore has a
                ' visible name.
                StrSql = StrSql & " And ResidentialAddress3 Is Not Null And ResidentialAddress3 <> ' ' Order By ResidentialAddress3 "
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ").Length > 0 Then
                    RowCount = dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC").Length - 1
                    intDBIndex = 0
                    Do While intDBIndex <= RowCount
                        ' No column name is skipped in this loop, unlike the Branch- to State-wise
                        ' reports.
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")) <> "" Then
                            StrSql = StrSql + " , " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                        End If
                        intDBIndex = intDBIndex + 1
                    Loop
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
                blnHaslineBreak = True
                strOrderByValue = OrderByCheck.ResidentialAreaWise
            Case ReportChild.QualificationWise
                ' An employee with several degree rows appears once per degree, and the total
                ' at the end counts those rows. EmployeeID exists in both tables (see the
                ' join), so EmployeeInfo columns are qualified with A. throughout this report.
                StrSql = "Select B.DegereeName,A.* From [EmployeeInfo] A , [Employee Education Info] B Where A.DeductorId=" & TPFormMain.intDeductorId.ToString & " And B.DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & "  And A.EmployeeID=B.EmployeeID And B.DegereeName Is Not Null And B.DegereeName <> ''"
                If chkIncludeLeftEmployee.Checked = True Then
                    StrSql = StrSql
                Else
                    StrSql = StrSql & " And (A.LeavingDate Is Null Or A.LeavingDate = '' Or   A.LeavingDate = '  /  /    ')"
                End If
                Select Case frmOrganisationIndex.varRUSDA
                    Case frmOrganisationIndex.RUSDA.Show_R
                        StrSql = StrSql & " And (A.ERUA=1 Or A.ERUA Is Null)"
                    Case frmOrganisationIndex.RUSDA.Show_U
                        StrSql = StrSql & " And A.ERUA=0"

                End Select

                If UCase(TPFormMain.strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
                    StrSql = StrSql & " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@LoginUserName" & " And DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & ")"
                End If
                ' DegereeName leads the order so each degree forms one contiguous group;
                ' configured columns follow as secondary keys.
                StrSql = StrSql & " Order By B.DegereeName"
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ").Length > 0 Then
                    RowCount = dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC").Length - 1
                    intDBIndex = 0
                    Do While intDBIndex <= RowCount
                        ' DegereeName already leads the Order By, so it is not appended again.
                        If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")) <> "" And IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")) <> "DegereeName" Then
                            StrSql = StrSql + " , " + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(intDBIndex).Item("DBColumnName")
                        End If
                        intDBIndex = intDBIndex + 1
                    Loop
                Else
                    If blnAlwaysSortEmployeeByCode = True Then
                        StrSql = StrSql & " , A.EmpID"
                    Else
                        If blnSortEmployeeBySrNo = True Then
                            StrSql = StrSql & " , A.SrNo"
                        Else
                            StrSql = StrSql & " , A.FirstName"
                        End If
                    End If
                End If
                ' Column 1 holds the degree and is shown only for this report.
                sprReport_Sheet1.Columns(1).Visible = True
                blnHaslineBreak = True
                strOrderByValue = OrderByCheck.Qualificationwise
            Case Else
                ' Setting Nothing makes the check below skip the database entirely, so the method
                ' goes straight to the structure and trim steps.
                StrSql = Nothing
        End Select
        ' In Visual Basic a Nothing string compares equal to "", so an empty query text is
        ' skipped just like Case Else.
        If StrSql <> Nothing Then
            Dim strOldValueEmp As String
            strOldValueEmp = "-1"
            ' CheckDatabaseConnection is called right before each use of cnTpForms in this method:
            ' here, and again before the bank details are loaded.
            CheckDatabaseConnection()
            ' sqlCmdTPForms and sqlReaderTPForms are not declared in this method. EndPoint clears
            ' the command and closes the reader afterwards.
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            ' All five parameters are added for every report so that one command serves every
            ' query text built above; the text decides which are referenced. The user name is
            ' upper-cased to match Upper(UserName) in the permission subquery.
            sqlCmdTPForms.Parameters.AddWithValue("@LoginUserName", UCase(TPFormMain.strLoginUserName) & "")
            ' The masked date texts are sent as strings and turned into dates inside SQL with
            ' style 103, so no .NET date parsing takes place for the range.
            sqlCmdTPForms.Parameters.AddWithValue("@FromDate", mskFromDate.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@ToDate", mskToDate.Text)
            ' @Year is joined to '01/04/' in SQL, so cboYear text 2023 gives '01/04/2023'.
            sqlCmdTPForms.Parameters.AddWithValue("@Year", cboYear.Text)
            ' @Month fills the middle of the date strings built in SQL. For example, JAN with
            ' closing year 2024 gives '01-JAN-2024'.
            sqlCmdTPForms.Parameters.AddWithValue("@Month", cboMonth.Text)
            ' A timeout of 0 removes the command time limit, so a long query keeps the form
            ' waiting rather than failing.
            sqlCmdTPForms.CommandTimeout = 0
            ' The reader is forward-only, so the grouping depends entirely on the Order By built
            ' above. Rows cannot be revisited or re-sorted here.
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' With no rows the loop is skipped and intRowIndex and lngColumnIndex both stay 0. The
            ' bank pass then runs no iterations, and no total row is written.
            If sqlReaderTPForms.HasRows = True Then
                lngColumnIndex = 0
                intRowIndex = 0
                ' For Branch values A, A, B: row 0 gets header A, rows 1 and 2 get the two
                ' employees, row 3 gets header B and row 4 the third employee. Afterwards
                ' intRowIndex is 5 and the employee count is 3.
                While sqlReaderTPForms.Read
                    ' Keeps one spare row past intRowIndex so cell writes stay in range. The
                    ' check is repeated after a header row, since that row takes the slot
                    ' first.
                    If intRowIndex >= (sprReport_Sheet1.RowCount - 1) Then
                        ' Starting from 30 rows, the sheet first grows when intRowIndex reaches
                        ' 29, to 31 rows. After that it grows by one for each row written.
                        sprReport_Sheet1.RowCount += 1
                    End If
                    ' Branch, Department, Designation, Class and DegereeName are assigned straight
                    ' to a String, which cannot take a DBNull. The grouped queries exclude nulls
                    ' in those columns, and in City, State and ResidentialAddress3.
                    Select Case strOrderByValue
                        Case OrderByCheck.Branch
                            strNewValue = sqlReaderTPForms("Branch")
                        Case OrderByCheck.Deparetment
                            strNewValue = sqlReaderTPForms("Department")
                        Case OrderByCheck.Designation
                            strNewValue = sqlReaderTPForms("Designation")
                        Case OrderByCheck.Level
                            strNewValue = sqlReaderTPForms("Class")
                        Case OrderByCheck.City
                            ' Trim and StanderdizeCapitalisation are applied here and at 643
                            ' alike, so the comparison at 618 works on the same text the
                            ' header shows.
                            strNewValue = StanderdizeCapitalisation(Trim(sqlReaderTPForms("City")))
                        Case OrderByCheck.State
                            strNewValue = StanderdizeCapitalisation(Trim(sqlReaderTPForms("State")))
                        Case OrderByCheck.SalaryIncrementMonth
                            strNewValue = sqlReaderTPForms("MonthName")
                        Case OrderByCheck.BranchTransfer
                            strNewValue = sqlReaderTPForms("Branch")
                        Case OrderByCheck.EmployerTransfer
                            strNewValue = sqlReaderTPForms("Branch")
                        Case OrderByCheck.FYWiseSalaryIncrement
                            strNewValue = sqlReaderTPForms("AY")
                        Case OrderByCheck.ResidentialAreaWise
                            strNewValue = StanderdizeCapitalisation(Trim(sqlReaderTPForms("ResidentialAddress3")))
                        Case OrderByCheck.Qualificationwise
                            strNewValue = sqlReaderTPForms("DegereeName")

                    End Select
                    ' A header row is written only when grouping is on and the trimmed value
                    ' differs from the previous row's. Because strOldValueEmp starts as "-1",
                    ' the first record always opens a group. Grouping relies on the query
                    ' being ordered by the same column, so each group's rows arrive together
                    ' and get one header.
                    If Not Trim(strOldValueEmp) = Trim(strNewValue) And blnHaslineBreak = True Then
                        ' The header spans the full sheet width and shows the group value.
                        sprReport_Sheet1.Cells(intRowIndex, 0).ColumnSpan = sprReport_Sheet1.ColumnCount
                        ' The header shows the untrimmed value for Branch, Department,
                        ' Designation, Class and DegereeName, but the trimmed, recapitalised value
                        ' for City, State and residential area.
                        sprReport_Sheet1.Cells(intRowIndex, 0).Text = strNewValue
                        sprReport_Sheet1.Cells(intRowIndex, 0).Border = SprCellBorder
                        sprReport_Sheet1.Cells(intRowIndex, 0).Font = New Font("Arial", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        sprReport_Sheet1.Cells(intRowIndex, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                        sprReport_Sheet1.Cells(intRowIndex, 0).VerticalAlignment = CellVerticalAlignment.Bottom
                        sprReport_Sheet1.Cells(intRowIndex, 0).BackColor = Color.WhiteSmoke
                        sprReport_Sheet1.Cells(intRowIndex, 0).ForeColor = Color.MidnightBlue
                        ' Moves past the header, so the record that started the group is written
                        ' directly beneath it.
                        intRowIndex = intRowIndex + 1
                    End If
                    If intRowIndex >= (sprReport_Sheet1.RowCount - 1) Then
                        sprReport_Sheet1.RowCount += 1
                    End If
                    ' The previous value must be read with the same column and the same
                    ' Trim/StanderdizeCapitalisation treatment as the block at 591. Otherwise
                    ' the comparison at 618 sees a difference on every row and each employee
                    ' gets its own header.
                    Select Case strOrderByValue
                        Case OrderByCheck.Branch
                            strOldValueEmp = sqlReaderTPForms("Branch")
                        Case OrderByCheck.Deparetment
                            strOldValueEmp = sqlReaderTPForms("Department")
                        Case OrderByCheck.Designation
                            strOldValueEmp = sqlReaderTPForms("Designation")

                        Case OrderByCheck.Level
                            strOldValueEmp = sqlReaderTPForms("Class")
                        Case OrderByCheck.City
                            strOldValueEmp = StanderdizeCapitalisation(Trim(sqlReaderTPForms("City")))
                        Case OrderByCheck.State
                            strOldValueEmp = StanderdizeCapitalisation(Trim(sqlReaderTPForms("State")))
                        Case OrderByCheck.SalaryIncrementMonth
                            strOldValueEmp = sqlReaderTPForms("MonthName")
                        Case OrderByCheck.BranchTransfer
                            strOldValueEmp = sqlReaderTPForms("Branch")
                            sprReport_Sheet1.Cells(intRowIndex, 1).Tag = "Expand"
                        Case OrderByCheck.EmployerTransfer
                            strOldValueEmp = sqlReaderTPForms("Branch")
                        Case OrderByCheck.FYWiseSalaryIncrement
                            strOldValueEmp = sqlReaderTPForms("AY")
                        Case OrderByCheck.ResidentialAreaWise
                            strOldValueEmp = StanderdizeCapitalisation(Trim(sqlReaderTPForms("ResidentialAddress3")))
                        Case OrderByCheck.Qualificationwise
                            strOldValueEmp = sqlReaderTPForms("DegereeName")
                    End Select

                    ' Column 0 holds EmpID. The EmployeeID value goes to column 23, whose Tag
                    ' keeps AssesseeNo for the bank lookup.
                    sprReport_Sheet1.Cells(intRowIndex, 0).Text = IIf(IsDBNull(sqlReaderTPForms("EmpID")) = True, "", sqlReaderTPForms("EmpID"))
                    ' Checked on every record. For the qualification report the degree goes in
                    ' column 1 and that column is widened to 100. For every other report column 1
                    ' of the header is hidden again, in line with the hiding done before the
                    ' report switch.
                    If strOrderByValue = OrderByCheck.Qualificationwise Then
                        sprReport_Sheet1.Cells(intRowIndex, 1).Text = sqlReaderTPForms("DegereeName")
                        sprReport_Sheet1.ColumnHeader.Columns.Get(1).Width = 100
                    Else
                        sprReport_Sheet1.ColumnHeader.Columns.Get(1).Visible = False
                    End If
                    ' Parts are joined with single spaces, so a missing middle name leaves two
                    ' spaces between first and last name before StanderdizeCapitalisation
                    ' runs.
                    strName = IIf(IsDBNull(sqlReaderTPForms("FirstName")) = True, "", sqlReaderTPForms("FirstName"))
                    strName = strName + " " + IIf(IsDBNull(sqlReaderTPForms("MiddleName")) = True, "", sqlReaderTPForms("MiddleName"))
                    strName = strName + " " + IIf(IsDBNull(sqlReaderTPForms("LastName")) = True, "", sqlReaderTPForms("LastName"))

                    sprReport_Sheet1.Cells(intRowIndex, 2).Text = StanderdizeCapitalisation(strName)
                    ' FatherName and Sex are recapitalised like the name. A null becomes an empty
                    ' string first, so StanderdizeCapitalisation always receives a String.
                    sprReport_Sheet1.Cells(intRowIndex, 3).Text = StanderdizeCapitalisation(IIf(IsDBNull(sqlReaderTPForms("FatherName")) = True, "", sqlReaderTPForms("FatherName")))

                    sprReport_Sheet1.Cells(intRowIndex, 4).Text = StanderdizeCapitalisation(IIf(IsDBNull(sqlReaderTPForms("Sex")) = True, "", sqlReaderTPForms("Sex")))

                    ' Branch, WorkingAT, Department, Designation and Class are copied as stored,
                    ' without recapitalisation. They therefore show the same text as the Branch-
                    ' to Level-wise group headers.
                    sprReport_Sheet1.Cells(intRowIndex, 5).Text = IIf(IsDBNull(sqlReaderTPForms("Branch")) = True, "", sqlReaderTPForms("Branch"))


                    sprReport_Sheet1.Cells(intRowIndex, 6).Text = IIf(IsDBNull(sqlReaderTPForms("WorkingAT")) = True, "", sqlReaderTPForms("WorkingAT"))


                    sprReport_Sheet1.Cells(intRowIndex, 7).Text = IIf(IsDBNull(sqlReaderTPForms("Department")) = True, "", sqlReaderTPForms("Department"))


                    sprReport_Sheet1.Cells(intRowIndex, 8).Text = IIf(IsDBNull(sqlReaderTPForms("Designation")) = True, "", sqlReaderTPForms("Designation"))

                    sprReport_Sheet1.Cells(intRowIndex, 9).Text = IIf(IsDBNull(sqlReaderTPForms("Class")) = True, "", sqlReaderTPForms("Class"))

                    sprReport_Sheet1.Cells(intRowIndex, 10).Text = IIf(Trim(IIf(IsDBNull(sqlReaderTPForms("DOB")) = True, "", sqlReaderTPForms("DOB"))) = "  /  /", "", IIf(IsDBNull(sqlReaderTPForms("DOB")) = True, "", sqlReaderTPForms("DOB")))

                    sprReport_Sheet1.Cells(intRowIndex, 11).Text = IIf(Trim(IIf(IsDBNull(sqlReaderTPForms("JoinDate")) = True, "", sqlReaderTPForms("JoinDate"))) = "  /  /", "", IIf(IsDBNull(sqlReaderTPForms("JoinDate")) = True, "", sqlReaderTPForms("JoinDate")))

                    ' LeavingDate is copied as stored; only a null becomes an empty cell.
                    sprReport_Sheet1.Cells(intRowIndex, 12).Text = IIf(IsDBNull(sqlReaderTPForms("LeavingDate")) = True, "", sqlReaderTPForms("LeavingDate"))
                    ' Group is read by its column name from the reader; a null gives an empty
                    ' cell.
                    sprReport_Sheet1.Cells(intRowIndex, 13).Text = IIf(IsDBNull(sqlReaderTPForms("Group")) = True, "", sqlReaderTPForms("Group"))
                    ' Address lines, City, District and State are passed through
                    ' StanderdizeCapitalisation before display.
                    sprReport_Sheet1.Cells(intRowIndex, 14).Text = StanderdizeCapitalisation(IIf(IsDBNull(sqlReaderTPForms("Address1")) = True, "", sqlReaderTPForms("Address1")))

                    sprReport_Sheet1.Cells(intRowIndex, 15).Text = StanderdizeCapitalisation(IIf(IsDBNull(sqlReaderTPForms("Address2")) = True, "", sqlReaderTPForms("Address2")))

                    sprReport_Sheet1.Cells(intRowIndex, 16).Text = StanderdizeCapitalisation(IIf(IsDBNull(sqlReaderTPForms("Address3")) = True, "", sqlReaderTPForms("Address3")))

                    sprReport_Sheet1.Cells(intRowIndex, 17).Text = StanderdizeCapitalisation(IIf(IsDBNull(sqlReaderTPForms("City")) = True, "", sqlReaderTPForms("City")))

                    sprReport_Sheet1.Cells(intRowIndex, 18).Text = StanderdizeCapitalisation(IIf(IsDBNull(sqlReaderTPForms("District")) = True, "", sqlReaderTPForms("District")))

                    sprReport_Sheet1.Cells(intRowIndex, 19).Text = StanderdizeCapitalisation(IIf(IsDBNull(sqlReaderTPForms("State")) = True, "", sqlReaderTPForms("State")))

                    ' PIN, phone and mobile numbers keep their stored form, with a null shown as
                    ' an empty cell.
                    sprReport_Sheet1.Cells(intRowIndex, 20).Text = IIf(IsDBNull(sqlReaderTPForms("PINCode")) = True, "", sqlReaderTPForms("PINCode"))
                    sprReport_Sheet1.Cells(intRowIndex, 21).Text = IIf(IsDBNull(sqlReaderTPForms("PhoneNo")) = True, "", sqlReaderTPForms("PhoneNo"))
                    sprReport_Sheet1.Cells(intRowIndex, 22).Text = IIf(IsDBNull(sqlReaderTPForms("CellNo")) = True, "", sqlReaderTPForms("CellNo"))
                    ' Column 23's Tag is the only link from a grid row to its bank record at
                    ' 750.
                    sprReport_Sheet1.Cells(intRowIndex, 23).Text = sqlReaderTPForms("EmployeeID").ToString
                    sprReport_Sheet1.Cells(intRowIndex, 23).Tag = sqlReaderTPForms("AssesseeNo")
                    ' UAN and AadhaarNo use ToString, which turns a DBNull into an empty string
                    ' without the IIf(IsDBNull...) pattern used above.
                    sprReport_Sheet1.Cells(intRowIndex, 30).Text = sqlReaderTPForms("UAN").ToString
                    sprReport_Sheet1.Cells(intRowIndex, 31).Text = sqlReaderTPForms("AadhaarNo").ToString
                    ' With blnEmployeeIndexCustomizationVeltetra set, columns 32 to 35 hold
                    ' cost centre and probation/confirmation dates, and PAN moves to 36.
                    ' Otherwise PAN goes in 32.
                    If blnEmployeeIndexCustomizationVeltetra = True Then
                        ' CostCenterName and CostCenterNo are copied through ToString, so nulls
                        ' show as empty cells.
                        sprReport_Sheet1.Cells(intRowIndex, 32).Text = sqlReaderTPForms("CostCenterName").ToString
                        sprReport_Sheet1.Cells(intRowIndex, 33).Text = sqlReaderTPForms("CostCenterNo").ToString
                        ' Dates that parse are shown as dd/MM/yyyy. Anything else, including a
                        ' null that ToString turns into "", leaves the cell blank.
                        If IsDate(sqlReaderTPForms("ProbationDate").ToString) Then
                            ' The value is parsed with CDate and rewritten in an explicit
                            ' dd/MM/yyyy format, so the cell always shows day first for any value
                            ' that parses.
                            sprReport_Sheet1.Cells(intRowIndex, 34).Text = CDate(sqlReaderTPForms("ProbationDate").ToString).ToString("dd/MM/yyyy")
                        Else
                            sprReport_Sheet1.Cells(intRowIndex, 34).Text = ""
                        End If
                        If IsDate(sqlReaderTPForms("ConfirmationDate").ToString) Then
                            sprReport_Sheet1.Cells(intRowIndex, 35).Text = CDate(sqlReaderTPForms("ConfirmationDate").ToString).ToString("dd/MM/yyyy")
                        Else
                            sprReport_Sheet1.Cells(intRowIndex, 35).Text = ""
                        End If

                        sprReport_Sheet1.Cells(intRowIndex, 36).Text = sqlReaderTPForms("Pan").ToString
                    Else
                        ' Without the flag, column 32 takes PAN and columns 33 to 36 are not
                        ' written for this row.
                        sprReport_Sheet1.Cells(intRowIndex, 32).Text = sqlReaderTPForms("Pan").ToString
                    End If
                    ' intRowIndex counts grid rows including headers. lngColumnIndex counts
                    ' employee rows only and becomes the total.
                    intRowIndex = intRowIndex + 1
                    lngColumnIndex = lngColumnIndex + 1
                End While
            End If
            ' The reader is closed before the bank query. A SQL Server connection without
            ' multiple active result sets runs no other command while a reader is open.
            sqlReaderTPForms.Close()
            'Start: Fill Bank Details
            Dim intCntr As Integer
            ' dsBankInfo receives one table named Bank. dtBankInfo is pointed at that table right
            ' after the fill.
            Dim dsBankInfo As New DataSet
            Dim dtBankInfo As New DataTable
            ' Each grid row's column-23 Tag is converted to a number with Val before it is placed
            ' in the AssesseeNo filter text.
            Dim lngAssesssee As Long
            ' The whole DeductorBankDetails table is loaded once and matched in memory by
            ' AssesseeNo, rather than queried per employee.
            StrSql = "Select * From DeductorBankDetails "
            Dim da As New SqlDataAdapter
            CheckDatabaseConnection()
            ' Fill uses cnTpForms as it stands. If the connection is closed, the adapter opens it
            ' for the fill and closes it again.
            da = New SqlDataAdapter(StrSql, cnTpForms)
            da.Fill(dsBankInfo, "Bank")
            ' Only the Bank table is used after this point. Every grid row is matched against it
            ' in memory, with no further database calls.
            dtBankInfo = dsBankInfo.Tables("Bank")
            ' Rows 0 to intRowIndex - 1 include group header rows, which carry no Tag on
            ' column 23.
            For intCntr = 0 To intRowIndex - 1
                lngAssesssee = Val(sprReport_Sheet1.Cells(intCntr, 23).Tag)
                ' When several bank rows share an AssesseeNo, only the first one returned is
                ' shown.
                If dtBankInfo.Select("AssesseeNo=" & lngAssesssee.ToString).Length > 0 Then
                    ' All six cells repeat the same Select and read row 0 of its result, so bank
                    ' name, branch, account, type, IFSC and MICR always come from one record.
                    sprReport_Sheet1.Cells(intCntr, 24).Text = dtBankInfo.Select("AssesseeNo=" & lngAssesssee.ToString)(0).Item("BankName").ToString
                    sprReport_Sheet1.Cells(intCntr, 25).Text = dtBankInfo.Select("AssesseeNo=" & lngAssesssee.ToString)(0).Item("BranchName").ToString
                    sprReport_Sheet1.Cells(intCntr, 26).Text = dtBankInfo.Select("AssesseeNo=" & lngAssesssee.ToString)(0).Item("AccountNo").ToString
                    sprReport_Sheet1.Cells(intCntr, 27).Text = dtBankInfo.Select("AssesseeNo=" & lngAssesssee.ToString)(0).Item("AccType").ToString
                    sprReport_Sheet1.Cells(intCntr, 28).Text = dtBankInfo.Select("AssesseeNo=" & lngAssesssee.ToString)(0).Item("IFSCCode").ToString
                    sprReport_Sheet1.Cells(intCntr, 29).Text = dtBankInfo.Select("AssesseeNo=" & lngAssesssee.ToString)(0).Item("MICRCode").ToString
                End If
            Next
            'End: Fill Bank Details
            If lngColumnIndex > 0 Then
                ' The total goes at intRowIndex, the first row after the last employee, and this
                ' check makes sure that row exists. With 25 employees in 3 groups, intRowIndex is
                ' 28 and the total shows 25.
                If intRowIndex >= (sprReport_Sheet1.RowCount - 1) Then
                    sprReport_Sheet1.RowCount += 1
                End If
                ' The label spans columns 0 and 1 and is centred. The count sits in column 2 and
                ' is spanned across the rest of the row.
                sprReport_Sheet1.Cells(intRowIndex, 0).ColumnSpan = 2
                sprReport_Sheet1.Cells(intRowIndex, 0).Font = New Font("Arial", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                sprReport_Sheet1.Cells(intRowIndex, 2).Font = New Font("Arial", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                sprReport_Sheet1.Cells(intRowIndex, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                sprReport_Sheet1.Cells(intRowIndex, 0).Text = "Total Employees :"
                ' The count excludes group header rows. In the A, A, B example it shows 3,
                ' although five rows come before it.
                sprReport_Sheet1.Cells(intRowIndex, 2).Text = lngColumnIndex.ToString
                sprReport_Sheet1.Cells(intRowIndex, 2).ColumnSpan = sprReport_Sheet1.ColumnCount - 1
                sprReport_Sheet1.Cells(intRowIndex, 0).BackColor = Color.LightBlue
                sprReport_Sheet1.Cells(intRowIndex, 0).ForeColor = Color.MidnightBlue
                sprReport_Sheet1.Cells(intRowIndex, 0).Border = SprCellBorder
                sprReport_Sheet1.Cells(intRowIndex, 2).BackColor = Color.LightBlue
                sprReport_Sheet1.Cells(intRowIndex, 2).ForeColor = Color.MidnightBlue
                sprReport_Sheet1.Cells(intRowIndex, 2).Border = SprCellBorder
                ' Sets the row to its preferred height so the bold label and count are fully
                ' visible.
                sprReport_Sheet1.Rows.Get(intRowIndex).Height = sprReport_Sheet1.Rows.Get(intRowIndex).GetPreferredHeight
            End If
        End If
        ' Runs after filling. RowCount then shrinks to NonEmptyRowCount, removing rows left
        ' unused from the initial 30 and from the spare-row margin.
        CustomizeReportStructure()
        sprReport_Sheet1.RowCount = sprReport_Sheet1.NonEmptyRowCount
        blnHaslineBreak = False
' Reached after a normal run and, via Resume, after an error. The Exit Sub calls above bypass it.
EndPoint:
        ' StrSql and sqlCmdTPForms are not local to this method. Clearing them here means no query
        ' text or command from this report is left behind for later code.
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        ' The reader is closed again here in case an error left it open. After a normal run it is
        ' already closed, and closing a closed reader has no further effect.
        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        ' Stops the method here so that a normal run does not fall through into the error handler
        ' below.
        Exit Sub
ErrPart:
        ' The error text is logged under the form name 'frmMISReport' and the method name.
        Errors.LogError(Err.Description, "frmMISReport - FilterEmployee", True)
        ' Resume clears the error state and jumps to EndPoint, so the shared command and reader
        ' are cleaned up after a failure too.
        Resume EndPoint
    End Sub
End Class
