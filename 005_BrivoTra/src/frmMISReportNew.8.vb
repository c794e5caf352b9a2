Imports Microsoft.Office.Interop
Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form


#Region "Description Count wise"

    Private Sub StaffPositionWithTotalPayToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles StaffPositionWithTotalPayToolStripMenuItem1.Click
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        Me.Cursor = Cursors.WaitCursor
        ChildTag = CStr(StaffPositionWithTotalPayToolStripMenuItem1.Tag)
        FormDisplaySetting()
        filterPanel.Visible = True
        lblMonth.Visible = True
        cboMonth.Visible = True
        lblMonth.Location = New Point(10, 5)
        cboMonth.Location = New Point(100, 3)
        ' LoadMonthCombo branches on ParentTag and ChildTag, so both must be set before this call.
        LoadMonthCombo()
        chkIncludeLeftEmployee.Visible = False
        ' Clearing the selection fires cboMonth_SelectedIndexChanged with index -1, which that
        ' handler ignores. The report below runs once with no month chosen and runs again when the
        ' user picks one.
        cboMonth.SelectedIndex = -1

        OrganizationWiseEmployeeReport()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub DesignationWiseToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DesignationWiseToolStripMenuItem1.Click
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ChildTag = CStr(DesignationWiseToolStripMenuItem1.Tag)
        ' The filter panel is hidden, so this report is built without a month or employee filter.
        filterPanel.Visible = False
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        ReportHeaderPanelSetting("DesignationWise Employee Report")
        FilterEmployee()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub LoadBranch()
        cboBranch.Items.Clear()
        StrSql = "Select BranchName From [Employee Branch Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " "
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' A CommandTimeout of 0 makes the command wait without a time limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.HasRows Then
            Do While sqlReaderTPForms.Read
                ' For non-admin users, a branch is skipped unless PermittedBranch has a row for
                ' this deductor and branch name. Apostrophes are doubled because the name sits
                ' inside a quoted DataTable.Select filter string.
                If UCase(strLoginUserName) <> "ADMIN" And PermittedBranch.Tables(0).Select("DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Branchpermitted='" & sqlReaderTPForms("BranchName").ToString.Replace("'", "''") & "'").Length = 0 Then
                    GoTo PC
                End If
                cboBranch.Items.Add(sqlReaderTPForms("BranchName").ToString)
PC:
            Loop
        End If
        ' The reader is closed before other commands run on the shared connection, which accepts
        ' only one open reader at a time unless MARS is enabled.
        sqlReaderTPForms.Close()
        sqlCmdTPForms = Nothing
        ' "All Branches" is inserted after the loop, so it is always index 0 whatever rows were
        ' read.
        cboBranch.Items.Insert(0, "All Branches")
        cboBranch.SelectedIndex = -1
    End Sub

    Private Sub LoadMonthCombo(Optional ByVal blnLoadAll As Boolean = False)
        cboMonth.Items.Clear()
        ' Leave reports under calendar-year leave management get JAN to DEC and exit before the FY
        ' query. Every other report falls through to the FY-based month order.
        Select Case ParentTag
            Case "0"
                Select Case ChildTag
                    Case YearlyLeaveSummaryReportToolStripMenuItem1.Tag, MonthlyLeaveReportForAllEmployeeToolStripMenuItem1.Tag, EmployeeWiseLeaveSummaryReportToolStripMenuItem1.Tag
                        If blnUseCalendarYearForLeaveManagement = True Then
                            If blnLoadAll = True Then
                                cboMonth.Items.AddRange(New Object() {"ALL", "JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
                            Else
                                cboMonth.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
                            End If
                            Exit Sub
                        End If
                    Case Else
                End Select

        End Select

        ' These defaults stay in effect when no FY range row matches or when a column is null.
        strMonthStart = "01"
        strMonthEnd = "Month End"
        MonthStartStatus = 1
        ' The row used is the latest FY range whose FinancialYear is at or before the first four
        ' characters of strFinancialYear. A setting saved for an earlier year therefore carries
        ' forward. For example, if strFinancialYear starts with "2023" and rows exist for 2019 and
        ' 2022, the 2022 row is used.
        StrSql = "Select StartingYear,MonthStartFrom,MonthEndAT,MonthOF From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  FinancialYear=(Select Max(FinancialYear) From  [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear<=@FinancialYear)"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Strings.Left(strFinancialYear, 4))
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.Read Then
            strMonthStart = IIf(IsDBNull(sqlReaderTPForms("MonthStartFrom")) = True, "01", sqlReaderTPForms("MonthStartFrom"))
            strMonthEnd = IIf(IsDBNull(sqlReaderTPForms("MonthEndAT")) = True, "Month End", sqlReaderTPForms("MonthEndAT"))
            MonthStartStatus = IIf(IsDBNull(sqlReaderTPForms("MonthOF")) = True, MonthStart.From_Cureent_Month, sqlReaderTPForms("MonthOF"))
            ' Column 0, StartingYear, must hold "MAR" or "APR". The list starts at that month and
            ' wraps through all twelve. Any other value, or no matching row, leaves cboMonth
            ' empty.
            Select Case IIf(IsDBNull(sqlReaderTPForms(0)) = True, "", sqlReaderTPForms(0))
                Case "MAR"
                    ' With blnLoadAll, "ALL" sits at index 0, so each month's index is one higher
                    ' than without it.
                    If blnLoadAll = True Then
                        cboMonth.Items.AddRange(New Object() {"ALL", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"})
                    Else
                        cboMonth.Items.AddRange(New Object() {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"})
                    End If
                Case "APR"
                    If blnLoadAll = True Then
                        cboMonth.Items.AddRange(New Object() {"ALL", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
                    Else
                        cboMonth.Items.AddRange(New Object() {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"})
                    End If

            End Select
        End If
        sqlReaderTPForms.Close()
        StrSql = vbNullString
        sqlCmdTPForms = Nothing
    End Sub

    Private Sub LoadYear()
        Dim i As Long
        cboYear.Items.Clear()
        ' ParentTag is a string; Case 0 and Case 1, 2 compare it numerically. Group 0 lists
        ' calendar years, and groups 1 and 2 list "Y-Y+1" financial years. With current year Y,
        ' Y-6 through Y gives seven items.
        Select Case ParentTag
            Case 0
                For i = Year(Today()) - 6 To Year(Today)
                    cboYear.Items.Add(i)
                Next
            Case 1, 2
                For i = Year(Today()) - 6 To Year(Today)
                    cboYear.Items.Add(i.ToString & "-" & (i + 1).ToString)
                Next
        End Select

    End Sub

#End Region

#Region "DeducteeWise"
    Private Sub LoadDeducteeList()
        ' Items are "Id<Tab>Name", so the text before the tab identifies the deductee. "ALL" has
        ' an empty id part. Items are not cleared here, so "ALL" is first only if the caller
        ' cleared the list.
        cboEmp_Ded_Purchaser.Items.Add(vbTab & "ALL")
        StrSql = "Select DeducteeId ,Name From [DeducteeInfo] Where DeductorId=" & intDeductorId.ToString & " "
        ' The branch restriction applies only to non-admin users when office type index is not 2.
        ' The user name parameter is upper-cased to match Upper(UserName).
        If UCase(strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
            StrSql += " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
        End If
        StrSql += " Order By Name"

        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.HasRows Then
            Do While sqlReaderTPForms.Read
                ' A null name becomes an empty string after the tab, so the id part is still
                ' present.
                cboEmp_Ded_Purchaser.Items.Add(sqlReaderTPForms(0).ToString + vbTab + IIf(IsDBNull(sqlReaderTPForms(1)) = True, "", sqlReaderTPForms(1)))
            Loop
        End If
        sqlReaderTPForms.Close()
        sqlCmdTPForms = Nothing
    End Sub
#End Region

#Region "EmployeeWise"
    Private Sub LoadEmployeeList()
        Dim sqlDa As New SqlClient.SqlDataAdapter
        ' IsNull keeps a missing middle or last name from turning the whole display expression
        ' null.
        StrSql = "Select EmployeeId,(FirstName+' '+IsNull(MiddleName,'')+' '+Isnull(LastName,'')),Class From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " "
        ' Show_R also accepts rows whose ERUA is null. Any other varRUSDA value adds no ERUA
        ' condition.
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                StrSql += " And (ERUA=1 Or ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                StrSql += " And ERUA=0"

        End Select

        If UCase(strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
            StrSql += " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
        End If
        If chkIncludeLeftEmployee.Checked = True Then
            StrSql += " Order By FirstName,MiddleName,LastName"
        Else
            ' Employees without a leaving date are kept, whether LeavingDate is null or the blank
            ' text mask. Order By is appended last in both branches because it must follow every
            ' Where condition.
            StrSql += "  And Isnull(LeavingDate,'  /  /    ') = '  /  /    ' Order By FirstName,MiddleName,LastName"
        End If
        CheckDatabaseConnection()
        sqlDa = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        sqlDa.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
        sqlDa.SelectCommand.CommandTimeout = 0
        ' The same dtEmp instance is cleared and refilled, so the combo stays bound to one table.
        dtEmp.Clear()
        sqlDa.Fill(dtEmp)
        cboEmp_Ded_Purchaser.DataSource = dtEmp
        ' The name expression has no alias. Its column name is assigned during Fill, so it is read
        ' from the table rather than written as a literal.
        cboEmp_Ded_Purchaser.DisplayMember = dtEmp.Columns(1).ColumnName
    End Sub
#End Region

#Region "PurchaserWise"

    Private Sub LoadPurchaserList()
        StrSql = "Select PurchaserId ,Name From [PurchaserInfo] Where DeductorId=" & intDeductorId.ToString & ""
        If UCase(strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
            StrSql += " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
        End If
        StrSql += "  Order By Name"

        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.HasRows Then
            Do While sqlReaderTPForms.Read
                cboEmp_Ded_Purchaser.Items.Add(sqlReaderTPForms(0).ToString + vbTab + IIf(IsDBNull(sqlReaderTPForms(1)) = True, "", sqlReaderTPForms(1)))
            Loop
        End If
        sqlReaderTPForms.Close()
        sqlCmdTPForms = Nothing
    End Sub
#End Region

    Private Sub cboMonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMonth.SelectedIndexChanged
        ' Index -1 comes from clearing the filter, so no report is refreshed for it.
        If cboMonth.SelectedIndex <> -1 Then
            Select Case ParentTag
                Case "0"
                    Select Case ChildTag
                        Case StaffPositionWithTotalPayToolStripMenuItem1.Tag
                            OrganizationWiseEmployeeReport()
                        Case StaffPositionClassDeptWiseWithTotalPayToolStripMenuItem.Tag
                            OrganizationWiseEmployeeReport()
                        Case StaffPositionLevelClassWithTotalPayToolStripMenuItem.Tag
                            OrganizationWiseEmployeeReport()
                        Case PFSummaryReportToolStripMenuItem1.Tag
                            PFAndESICDetails()
                        Case FormNoXToolStripMenuItem1.Tag
                            RegisterPaymentOfWages()
                        Case FormNoIVToolStripMenuItem1.Tag
                            RegisterPaymentOfWages()
                        Case MonthlyReportOfSelectedEmployeeToolStripMenuItem1.Tag
                            AttendanceRegister()
                        Case MonthlyReportOfAllEmployeesToolStripMenuItem1.Tag
                            AttendanceRegister()
                        Case MonthlyPaymentDetailsOfCurrentFYToolStripMenuItem1.Tag
                            SalaryAndPaymentDetails()
                        Case MonthlyLeaveReportForAllEmployeeToolStripMenuItem1.Tag
                            LeaveDetails()
                        Case MonthlySalaryDetailsWithCurrentPayScaleToolStripMenuItem.Tag
                            SalaryAndPaymentDetails()
                        Case MonthlyPaymentDetailsDepartmentGrossToolStripMenuItem1.Tag
                            SalaryAndPaymentDetails()
                        Case BonusPaymentSheetToolStripMenuItem.Tag
                            SalaryAndPaymentDetails()
                        Case ESICSummaryReportToolStripMenuItem1.Tag
                            PFAndESICDetails()
                        Case MonthlyPFPTDeductionDetailsToolStripMenuItem1.Tag
                            PFAndESICDetails()

                        Case MonthlySalaryControlStatementToolStripMenuItem1.Tag
                            SalaryAndPaymentDetails()
                        Case ForSelectedEmployeeToolStripMenuItem1.Tag
                            FlexiblePlanDetails()
                        Case ForSelectedMonthOfFYToolStripMenuItem1.Tag
                            FlexiblePlanDetails()
                        Case EarlyLateCountReportToolStripMenuItem1.Tag
                            ' This report is refreshed by calling its menu click handler with this
                            ' event's sender and arguments.
                            EarlyLateCountReportToolStripMenuItem1_Click(sender, e)
                        Case "10", "11"
                            FilterEmployee()
                    End Select
            End Select
        End If
    End Sub

    Private Sub cboEmp_Ded_Purchaser_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboEmp_Ded_Purchaser.SelectedIndexChanged
        If cboEmp_Ded_Purchaser.SelectedIndex <> -1 Then
            Select Case ParentTag
                Case 0
                    Select Case ChildTag
                        Case DepartmentWiseToolStripMenuItem1.Tag
                            FilterEmployee()
                        Case MonthlyReportOfSelectedEmployeeToolStripMenuItem1.Tag
                            AttendanceRegister()
                        Case EmployeeWiseLeaveSummaryReportToolStripMenuItem1.Tag
                            LeaveDetails()
                        Case EmployeeESICReportToolStripMenuItem1.Tag
                            PFAndESICDetails()
                        Case PFBalanceReportOfAnEmployeeToolStripMenuItem2.Tag
                            PFAndESICDetails()
                        Case EmployeeWiseSalaryIncrementDetailsToolStripMenuItem.Tag
                            IncrementDetails()
                        Case ForSelectedEmployeeToolStripMenuItem1.Tag
                            FlexiblePlanDetails()

                    End Select
                ' ParentTag groups 1 and 2 both send ChildTag "4" to FilterDeductee.
                Case 1
                    Select Case ChildTag
                        Case "4"
                            FilterDeductee()
                    End Select
                Case 2
                    Select Case ChildTag
                        Case "4"
                            FilterDeductee()
                    End Select
            End Select
        End If


    End Sub

    Private Sub TransferDetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransferDetailsToolStripMenuItem.Click
        ' Only ParentTag changes here; ChildTag keeps its previous value until a child item is
        ' clicked.
        ParentTag = CStr(TransferDetailsToolStripMenuItem.Tag)

    End Sub

    Private Sub BranchTransferReportToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BranchTransferReportToolStripMenuItem1.Click
        Me.Cursor = Cursors.WaitCursor
        ParentTag = CStr(TransferDetailsToolStripMenuItem.Tag)
        ChildTag = CStr(BranchTransferReportToolStripMenuItem1.Tag)
        ' The filter panel is hidden, so this report runs without branch, month or employee
        ' filters.
        filterPanel.Visible = False
        FormDisplaySetting()
        LoadTransferLogs()
        Me.Cursor = Cursors.Default

    End Sub


End Class
