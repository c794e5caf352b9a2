' Builds the screen reports of the MIS form, and the filters and settings panels around them. A
' menu click first stores the report's group in ParentTag and the report in ChildTag. It then
' either builds the report at once or shows a month or employee list; the SelectedIndexChanged
' handler of that list picks the builder by comparing ChildTag with the menu items' Tags. The tags
' must be set before LoadMonthCombo and before any list selection, because both read them. The
' list loaders share StrSql, sqlCmdTPForms and sqlReaderTPForms on cnTpForms, and they read
' intDeductorId and intDeductorAssesseeNo, which cboOrganizationName_TextChanged can change. The
' grouping, cell format, export, refresh and mailing handlers all act on the report that the tags
' and sprReport hold at that moment.
Imports Microsoft.Office.Interop
Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form


#Region "Description Count wise"

    ''' <summary>
    ''' Shows only the month filter, then builds the report once before any month is chosen. Picking
    ''' a month later builds it again through cboMonth_SelectedIndexChanged.
    ''' </summary>
    Private Sub StaffPositionWithTotalPayToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles StaffPositionWithTotalPayToolStripMenuItem1.Click
        ' Report group "0" is the group that cboMonth_SelectedIndexChanged dispatches on, so this
        ' Tag must hold that value for month picks to rebuild the report.
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        Me.Cursor = Cursors.WaitCursor
        ChildTag = CStr(StaffPositionWithTotalPayToolStripMenuItem1.Tag)
        FormDisplaySetting()
        filterPanel.Visible = True
        lblMonth.Visible = True
        cboMonth.Visible = True
        lblMonth.Location = New Point(10, 5)
        cboMonth.Location = New Point(100, 3)
        ' LoadMonthCombo reads ParentTag and ChildTag to choose between the calendar-year list and
        ' the financial-year list, so both tags are set above it.
        LoadMonthCombo()
        chkIncludeLeftEmployee.Visible = False
        ' cboMonth_SelectedIndexChanged ignores index -1, so clearing the selection builds
        ' nothing, and the next line builds the report directly.
        cboMonth.SelectedIndex = -1

        OrganizationWiseEmployeeReport()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Needs no filter. FilterEmployee builds the list for this report from the ChildTag set here.
    ''' </summary>
    Private Sub DesignationWiseToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DesignationWiseToolStripMenuItem1.Click
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ChildTag = CStr(DesignationWiseToolStripMenuItem1.Tag)
        filterPanel.Visible = False
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        ReportHeaderPanelSetting("DesignationWise Employee Report")
        FilterEmployee()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills cboBranch with the current assessee's branch names. Users other than ADMIN see only
    ''' the branches that PermittedBranch grants them for that assessee.
    ''' </summary>
    Private Sub LoadBranch()
        cboBranch.Items.Clear()
        StrSql = "Select BranchName From [Employee Branch Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " "
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.HasRows Then
            Do While sqlReaderTPForms.Read
                ' Single quotes in the branch name are doubled for the DataTable.Select
                ' expression, so a name with an apostrophe still matches. UCase makes "admin" and
                ' "Admin" count as ADMIN too.
                If UCase(strLoginUserName) <> "ADMIN" And PermittedBranch.Tables(0).Select("DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Branchpermitted='" & sqlReaderTPForms("BranchName").ToString.Replace("'", "''") & "'").Length = 0 Then
                    ' Jumping to PC skips the Add, so a branch the user is not permitted to see is
                    ' passed over and the loop reads the next row.
                    GoTo PC
                End If
                cboBranch.Items.Add(sqlReaderTPForms("BranchName").ToString)
PC:
            Loop
        End If
        sqlReaderTPForms.Close()
        sqlCmdTPForms = Nothing
        ' Inserted after the loop, so "All Branches" is always index 0, even when the query
        ' returns no rows.
        cboBranch.Items.Insert(0, "All Branches")
        cboBranch.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Fills cboMonth in the order the report needs. Calendar-year leave reports get JAN to DEC;
    ''' every other report follows the financial year row of the assessee. Passing blnLoadAll puts
    ''' "ALL" first.
    ''' </summary>
    Private Sub LoadMonthCombo(Optional ByVal blnLoadAll As Boolean = False)
        cboMonth.Items.Clear()
        Select Case ParentTag
            Case "0"
                Select Case ChildTag
                    ' Only these three leave reports can use the calendar order, and only while
                    ' blnUseCalendarYearForLeaveManagement is set; every other ChildTag goes on to
                    ' the financial year query.
                    Case YearlyLeaveSummaryReportToolStripMenuItem1.Tag, MonthlyLeaveReportForAllEmployeeToolStripMenuItem1.Tag, EmployeeWiseLeaveSummaryReportToolStripMenuItem1.Tag
                        If blnUseCalendarYearForLeaveManagement = True Then
                            If blnLoadAll = True Then
                                cboMonth.Items.AddRange(New Object() {"ALL", "JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
                            Else
                                cboMonth.Items.AddRange(New Object() {"JAN", "FEB", "MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC"})
                            End If
                            ' Leaving here skips the query below, so strMonthStart, strMonthEnd
                            ' and MonthStartStatus keep whatever values they held before.
                            Exit Sub
                        End If
                    Case Else
                End Select

        End Select

        ' Defaults that stay in force when the assessee has no financial year row, or when a
        ' column is NULL.
        strMonthStart = "01"
        strMonthEnd = "Month End"
        MonthStartStatus = 1
        ' The subquery takes the latest FinancialYear not after the given year. For example, if
        ' strFinancialYear begins with 2023 and rows exist for 2020 and 2022, the 2022 row is
        ' used.
        StrSql = "Select StartingYear,MonthStartFrom,MonthEndAT,MonthOF From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  FinancialYear=(Select Max(FinancialYear) From  [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear<=@FinancialYear)"
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Strings.Left(strFinancialYear, 4))
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.Read Then
            ' Each NULL column falls back to the default set above instead of being copied.
            strMonthStart = IIf(IsDBNull(sqlReaderTPForms("MonthStartFrom")) = True, "01", sqlReaderTPForms("MonthStartFrom"))
            strMonthEnd = IIf(IsDBNull(sqlReaderTPForms("MonthEndAT")) = True, "Month End", sqlReaderTPForms("MonthEndAT"))
            MonthStartStatus = IIf(IsDBNull(sqlReaderTPForms("MonthOF")) = True, MonthStart.From_Cureent_Month, sqlReaderTPForms("MonthOF"))
            ' Column 0 is StartingYear. "MAR" starts the list at MAR and "APR" at APR; any other
            ' value, or NULL, leaves cboMonth empty, without "ALL" either.
            Select Case IIf(IsDBNull(sqlReaderTPForms(0)) = True, "", sqlReaderTPForms(0))
                Case "MAR"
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
        ' The reader is closed before the next command runs on the shared connection cnTpForms.
        sqlReaderTPForms.Close()
        StrSql = vbNullString
        sqlCmdTPForms = Nothing
    End Sub

    ''' <summary>
    ''' Offers the last seven years up to the current one; in 2024 that is 2018 to 2024. Group 0
    ''' lists plain years, groups 1 and 2 list pairs such as "2018-2019", and any other ParentTag
    ''' leaves the list empty.
    ''' </summary>
    Private Sub LoadYear()
        Dim i As Long
        cboYear.Items.Clear()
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
    ''' <summary>
    ''' Appends "ALL" and then one "Id&lt;tab&gt;Name" item per deductee of the current deductor,
    ''' sorted by name. The items are added to whatever cboEmp_Ded_Purchaser already holds.
    ''' </summary>
    Private Sub LoadDeducteeList()
        cboEmp_Ded_Purchaser.Items.Add(vbTab & "ALL")
        StrSql = "Select DeducteeId ,Name From [DeducteeInfo] Where DeductorId=" & intDeductorId.ToString & " "
        ' The branch restriction is skipped for ADMIN, and also when the organisation index shows
        ' office type 2.
        If UCase(strLoginUserName) <> "ADMIN" And Not frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
            ' @UserName is filled with the upper-cased login name, and the SQL upper-cases the
            ' stored name too, so the match ignores case.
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
                ' A NULL name gives an item made of the id followed by a tab.
                cboEmp_Ded_Purchaser.Items.Add(sqlReaderTPForms(0).ToString + vbTab + IIf(IsDBNull(sqlReaderTPForms(1)) = True, "", sqlReaderTPForms(1)))
            Loop
        End If
        sqlReaderTPForms.Close()
        sqlCmdTPForms = Nothing
    End Sub
#End Region

#Region "EmployeeWise"
    ''' <summary>
    ''' Binds cboEmp_Ded_Purchaser to dtEmp, which holds id, full name and Class for the current
    ''' deductor, with the same branch restriction as the deductee list. Left employees are kept
    ''' only when chkIncludeLeftEmployee is ticked.
    ''' </summary>
    Private Sub LoadEmployeeList()
        Dim sqlDa As New SqlClient.SqlDataAdapter
        ' IsNull turns missing middle and last names into empty strings, so a first name alone
        ' comes out followed by two spaces. A NULL FirstName still makes the whole name NULL.
        StrSql = "Select EmployeeId,(FirstName+' '+IsNull(MiddleName,'')+' '+Isnull(LastName,'')),Class From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " "
        ' Show_R keeps rows where ERUA is 1 or NULL, Show_U keeps rows where it is 0, and any
        ' other setting adds no ERUA condition.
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
            ' Only rows whose LeavingDate is NULL or equal to the blank masked date "  /  /    "
            ' are kept as current employees.
            StrSql += "  And Isnull(LeavingDate,'  /  /    ') = '  /  /    ' Order By FirstName,MiddleName,LastName"
        End If
        CheckDatabaseConnection()
        sqlDa = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        sqlDa.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
        sqlDa.SelectCommand.CommandTimeout = 0
        ' Clearing dtEmp first makes the fill replace the earlier rows instead of adding to them.
        ' Callers reset the selection after this method returns.
        dtEmp.Clear()
        sqlDa.Fill(dtEmp)
        cboEmp_Ded_Purchaser.DataSource = dtEmp
        ' Column 1 is the built full name, so that is what the list shows; the id in column 0
        ' stays in the bound row.
        cboEmp_Ded_Purchaser.DisplayMember = dtEmp.Columns(1).ColumnName
    End Sub
#End Region

#Region "PurchaserWise"

    ''' <summary>
    ''' Lists the current deductor's purchasers as "Id&lt;tab&gt;Name", like the deductee list but
    ''' with no "ALL" item first.
    ''' </summary>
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

    ''' <summary>
    ''' Builds the month report that ChildTag names once a month is picked. Index -1 is ignored, so
    ''' loaders and callers can clear the list without starting a build. RefreshFilteredReport also
    ''' calls this handler directly.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMonth.SelectedIndexChanged
        If cboMonth.SelectedIndex <> -1 Then
            ' Only report group "0" has month reports; for any other ParentTag a month pick does
            ' nothing.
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

                        Case MonthlySalaryControlStatementToolStripMenuItem1.Tag, SummaryToolStripMenuItem.Tag
                            SalaryAndPaymentDetails()
                        Case ForSelectedEmployeeToolStripMenuItem1.Tag
                            FlexiblePlanDetails()
                        Case ForSelectedMonthOfFYToolStripMenuItem1.Tag
                            FlexiblePlanDetails()
                        Case EarlyLateCountReportToolStripMenuItem1.Tag
                            ' This report is rebuilt by its own menu item's click handler, which
                            ' receives this event's sender and e.
                            EarlyLateCountReportToolStripMenuItem1_Click(sender, e)
                        ' These two literal ChildTags are listed as they are, not through a menu
                        ' item's Tag, and both rebuild the employee list.
                        Case "10", "11"
                            FilterEmployee()
                    End Select
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Builds the report of the picked employee, deductee or purchaser. Group 0 chooses by report;
    ''' groups 1 and 2 react only to ChildTag "4". Index -1 builds nothing.
    ''' </summary>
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
                        ' The PF balance report and the employee PF report share PFAndESICDetails,
                        ' which tells them apart through ChildTag.
                        Case PFBalanceReportOfAnEmployeeToolStripMenuItem2.Tag, EmployeePFReportToolStripMenuItem.Tag
                            PFAndESICDetails()
                        Case EmployeeWiseSalaryIncrementDetailsToolStripMenuItem.Tag
                            IncrementDetails()
                        Case ForSelectedEmployeeToolStripMenuItem1.Tag
                            FlexiblePlanDetails()

                    End Select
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

    ''' <summary>
    ''' Sets only the group; each transfer report item sets ParentTag again together with its own
    ''' ChildTag when it is clicked.
    ''' </summary>
    Private Sub TransferDetailsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TransferDetailsToolStripMenuItem.Click
        ParentTag = CStr(TransferDetailsToolStripMenuItem.Tag)

    End Sub

    ''' <summary>
    ''' The transfer reports take no filter, so the panel is hidden and the logs load at once.
    ''' </summary>
    Private Sub BranchTransferReportToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles BranchTransferReportToolStripMenuItem1.Click
        Me.Cursor = Cursors.WaitCursor
        ParentTag = CStr(TransferDetailsToolStripMenuItem.Tag)
        ChildTag = CStr(BranchTransferReportToolStripMenuItem1.Tag)
        filterPanel.Visible = False
        FormDisplaySetting()
        LoadTransferLogs()
        Me.Cursor = Cursors.Default

    End Sub

#Region "Event handlers of the report menu items, filters and dialogs"
    ''' <summary>An employee list of the employee group, built by FilterEmployee without filters.</summary>
    Private Sub ShowEmployeeListReport(ByVal objItemTag As Object, ByVal strHeading As String)
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ChildTag = CStr(objItemTag)
        ' ShowJoinedLeftReport calls this method and then shows the panel again, so its own panel
        ' settings must come after this call.
        filterPanel.Visible = False
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        ReportHeaderPanelSetting(strHeading)
        FilterEmployee()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A report of a month: the month list is shown and the report runs when a month is picked
    ''' (cboMonth_SelectedIndexChanged), as the staff position report does.
    ''' </summary>
    Private Sub ShowMonthReport(ByVal objItemTag As Object, ByVal strHeading As String)
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ChildTag = CStr(objItemTag)
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        ReportHeaderPanelSetting(strHeading)
        filterPanel.Visible = True
        ' The employee list is hidden because RefreshFilteredReport falls through to the employee
        ' handler when no month is picked. A visible old employee selection would then build the
        ' wrong report.
        lblEmployee_Deductee.Visible = False
        cboEmp_Ded_Purchaser.Visible = False
        lblMonth.Visible = True
        cboMonth.Visible = True
        lblMonth.Location = New Point(10, 5)
        cboMonth.Location = New Point(100, 3)
        LoadMonthCombo()
        chkIncludeLeftEmployee.Visible = False
        ' The report waits for a month pick, since index -1 is ignored. Menu items that want a
        ' first build call their builder after this.
        cboMonth.SelectedIndex = -1
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' A report of one employee: the employee list is shown and the report runs when an employee
    ''' is picked (cboEmp_Ded_Purchaser_SelectedIndexChanged).
    ''' </summary>
    Private Sub ShowEmployeeReport(ByVal objItemTag As Object, ByVal strHeading As String)
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ChildTag = CStr(objItemTag)
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        ReportHeaderPanelSetting(strHeading)
        chkIncludeLeftEmployee.Visible = False
        filterPanel.Visible = True
        ' Hiding the month list makes RefreshFilteredReport and the Refresh menu item go to the
        ' employee handler for this report.
        lblMonth.Visible = False
        cboMonth.Visible = False
        lblEmployee_Deductee.Visible = True
        cboEmp_Ded_Purchaser.Visible = True
        lblEmployee_Deductee.Text = "Select Employee"
        lblEmployee_Deductee.Location = New System.Drawing.Point(20, 5)
        cboEmp_Ded_Purchaser.Location = New System.Drawing.Point(140, 3)
        ' LoadEmployeeList binds dtEmp; the reset below keeps binding from choosing a first
        ' employee, so nothing is built until the user picks one.
        LoadEmployeeList()
        cboEmp_Ded_Purchaser.SelectedIndex = -1
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>A transfer report, as the branch transfer report is run.</summary>
    Private Sub ShowTransferReport(ByVal objItemTag As Object)
        Me.Cursor = Cursors.WaitCursor
        ' ParentTag is set from the Transfer Details item, which the Refresh menu item tests to
        ' reload transfer logs.
        ParentTag = CStr(TransferDetailsToolStripMenuItem.Tag)
        ChildTag = CStr(objItemTag)
        filterPanel.Visible = False
        FormDisplaySetting()
        LoadTransferLogs()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The six employee list reports differ only in the Tag and the heading passed to
    ''' ShowEmployeeListReport.
    ''' </summary>
    Private Sub BranchWiseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BranchWiseToolStripMenuItem1.Click
        ShowEmployeeListReport(BranchWiseToolStripMenuItem1.Tag, "BranchWise Employee Report")
    End Sub

    Private Sub CityWiseToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CityWiseToolStripMenuItem3.Click
        ShowEmployeeListReport(CityWiseToolStripMenuItem3.Tag, "CityWise Employee Report")
    End Sub

    Private Sub StateWiseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StateWiseToolStripMenuItem1.Click
        ShowEmployeeListReport(StateWiseToolStripMenuItem1.Tag, "StateWise Employee Report")
    End Sub

    Private Sub ClassLevelWiseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClassLevelWiseToolStripMenuItem1.Click
        ShowEmployeeListReport(ClassLevelWiseToolStripMenuItem1.Tag, "Class / LevelWise Employee Report")
    End Sub

    Private Sub ResidentialAreaWiseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResidentialAreaWiseToolStripMenuItem.Click
        ShowEmployeeListReport(ResidentialAreaWiseToolStripMenuItem.Tag, "Residential AreaWise Employee Report")
    End Sub

    Private Sub QualificationWiseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QualificationWiseToolStripMenuItem1.Click
        ShowEmployeeListReport(QualificationWiseToolStripMenuItem1.Tag, "QualificationWise Employee Report")
    End Sub

    ''' <summary>Employees joined (or left) in a period: the period boxes are offered above the list.</summary>
    Private Sub ShowJoinedLeftReport(ByVal objItemTag As Object, ByVal strHeading As String)
        ' Without the period the list is of the organisation's year: "ALL" (index 0) of the month list.
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ' LoadMonthCombo below reads ChildTag, so the tags are set before the list is filled.
        ChildTag = CStr(objItemTag)
        ' With True, "ALL" is index 0 of a March or April list. If no financial year row gives one
        ' of those starts, the list stays empty.
        LoadMonthCombo(True)
        ' IndexOf returns -1 when "ALL" is missing, so the selection is simply cleared. A real
        ' selection raises cboMonth_SelectedIndexChanged, which builds only for the ChildTags it
        ' lists.
        cboMonth.SelectedIndex = cboMonth.Items.IndexOf("ALL")
        ' The year box takes the first four characters of the organisation's financial year.
        cboYear.Text = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4)
        ' This call sets the same tags again, hides the filter panel and builds the list, so the
        ' panel settings below must follow it.
        ShowEmployeeListReport(objItemTag, strHeading)
        filterPanel.Visible = True
        lblMonth.Visible = False
        cboMonth.Visible = False
        lblEmployee_Deductee.Visible = False
        cboEmp_Ded_Purchaser.Visible = False
        pnlLeftJoin.Visible = True
        chkEmployeeJoinedRange.Visible = True
        mskFromDate.Visible = True
        mskToDate.Visible = True
        ' The date boxes follow the tick, so a period typed earlier has no effect until the box is
        ' ticked.
        mskFromDate.Enabled = chkEmployeeJoinedRange.Checked
        mskToDate.Enabled = chkEmployeeJoinedRange.Checked
    End Sub

    Private Sub EmployeesJoinedBetweenThePeriodToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeesJoinedBetweenThePeriodToolStripMenuItem1.Click
        ShowJoinedLeftReport(EmployeesJoinedBetweenThePeriodToolStripMenuItem1.Tag, "Employees Joined between the Period")
    End Sub

    Private Sub EmployeesLeftBetweenThePeriodToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeesLeftBetweenThePeriodToolStripMenuItem1.Click
        ShowJoinedLeftReport(EmployeesLeftBetweenThePeriodToolStripMenuItem1.Tag, "Employees Left between the Period")
    End Sub

    ''' <summary>The period boxes apply while the box is ticked; the list is built again.</summary>
    Private Sub chkEmployeeJoinedRange_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkEmployeeJoinedRange.CheckedChanged
        mskFromDate.Enabled = chkEmployeeJoinedRange.Checked
        mskToDate.Enabled = chkEmployeeJoinedRange.Checked
        ' Only the joined and left reports, while their filter panel shows, rebuild on this tick.
        If filterPanel.Visible And (ChildTag = CStr(EmployeesJoinedBetweenThePeriodToolStripMenuItem1.Tag) Or ChildTag = CStr(EmployeesLeftBetweenThePeriodToolStripMenuItem1.Tag)) Then
            ' Unticking always rebuilds without a period. Ticking rebuilds only when both boxes
            ' hold dates, so a tick with the To date still blank waits.
            If Not chkEmployeeJoinedRange.Checked Or (IsDate(mskFromDate.Text) And IsDate(mskToDate.Text)) Then FilterEmployee()
        End If
    End Sub

    ''' <summary>
    ''' The class, department and designation transfer reports differ only in the Tag passed on as
    ''' ChildTag.
    ''' </summary>
    Private Sub ClassLevelTransferReportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClassLevelTransferReportToolStripMenuItem1.Click
        ShowTransferReport(ClassLevelTransferReportToolStripMenuItem1.Tag)
    End Sub

    Private Sub DepartmentTransferReportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepartmentTransferReportToolStripMenuItem1.Click
        ShowTransferReport(DepartmentTransferReportToolStripMenuItem1.Tag)
    End Sub

    Private Sub DesignationTransferReportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DesignationTransferReportToolStripMenuItem1.Click
        ShowTransferReport(DesignationTransferReportToolStripMenuItem1.Tag)
    End Sub

    Private Sub StaffPositionClassDeptWiseWithTotalPayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StaffPositionClassDeptWiseWithTotalPayToolStripMenuItem.Click
        ShowMonthReport(StaffPositionClassDeptWiseWithTotalPayToolStripMenuItem.Tag, "Staff Position Class / DepartmentWise with Total Pay")
        ' ShowMonthReport leaves no month picked, so this report is built once here; a later month
        ' pick builds it again through cboMonth_SelectedIndexChanged.
        OrganizationWiseEmployeeReport()
    End Sub

    Private Sub StaffPositionLevelClassWithTotalPayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StaffPositionLevelClassWithTotalPayToolStripMenuItem.Click
        ShowMonthReport(StaffPositionLevelClassWithTotalPayToolStripMenuItem.Tag, "Staff Position Level / ClassWise with Total Pay")
        OrganizationWiseEmployeeReport()
    End Sub

    ''' <summary>
    ''' The PF, ESIC, PF/PT and bonus reports are built only after a month is picked.
    ''' </summary>
    Private Sub PFSummaryReportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PFSummaryReportToolStripMenuItem1.Click
        ShowMonthReport(PFSummaryReportToolStripMenuItem1.Tag, "PF Summary Report")
    End Sub

    Private Sub ESICSummaryReportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ESICSummaryReportToolStripMenuItem1.Click
        ShowMonthReport(ESICSummaryReportToolStripMenuItem1.Tag, "ESIC Summary Report")
    End Sub

    Private Sub MonthlyPFPTDeductionDetailsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlyPFPTDeductionDetailsToolStripMenuItem1.Click
        ShowMonthReport(MonthlyPFPTDeductionDetailsToolStripMenuItem1.Tag, "Monthly PF / PT Deduction Details")
    End Sub

    Private Sub BonusPaymentSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BonusPaymentSheetToolStripMenuItem.Click
        ShowMonthReport(BonusPaymentSheetToolStripMenuItem.Tag, "Bonus Payment Sheet")
    End Sub

    Private Sub MonthlyLeaveReportForAllEmployeeToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlyLeaveReportForAllEmployeeToolStripMenuItem1.Click
        ' The months come in calendar order when blnUseCalendarYearForLeaveManagement is set, and
        ' in financial year order otherwise.
        ShowMonthReport(MonthlyLeaveReportForAllEmployeeToolStripMenuItem1.Tag, "Monthly Leave Report for all Employees")
    End Sub

    Private Sub EmployeeESICReportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeESICReportToolStripMenuItem1.Click
        ' The employee reports are built only after an employee is picked, through
        ' cboEmp_Ded_Purchaser_SelectedIndexChanged.
        ShowEmployeeReport(EmployeeESICReportToolStripMenuItem1.Tag, "Employee ESIC Report")
    End Sub

    ''' <summary>The chosen employee's PF month by month, as the PF balance report lists it.</summary>
    Private Sub EmployeePFReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeePFReportToolStripMenuItem.Click
        ShowEmployeeReport(EmployeePFReportToolStripMenuItem.Tag, "Employee PF Report")
    End Sub

    ''' <summary>The month's payments summed head by head, as the control statement shows them.</summary>
    Private Sub SummaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SummaryToolStripMenuItem.Click
        ' In cboMonth_SelectedIndexChanged this Tag shares a case with the control statement, so
        ' both go to SalaryAndPaymentDetails.
        ShowMonthReport(SummaryToolStripMenuItem.Tag, "Monthly Payment Summary")
    End Sub

    Private Sub PFBalanceReportOfAnEmployeeToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PFBalanceReportOfAnEmployeeToolStripMenuItem2.Click
        ShowEmployeeReport(PFBalanceReportOfAnEmployeeToolStripMenuItem2.Tag, "PF Balance Report of an Employee")
    End Sub

    Private Sub EmployeeWiseLeaveSummaryReportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeWiseLeaveSummaryReportToolStripMenuItem1.Click
        ShowEmployeeReport(EmployeeWiseLeaveSummaryReportToolStripMenuItem1.Tag, "Employeewise Leave Summary Report")
    End Sub

    ''' <summary>The yearly leave summary covers every employee, so it runs at once.</summary>
    Private Sub YearlyLeaveSummaryReportToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YearlyLeaveSummaryReportToolStripMenuItem1.Click
        ParentTag = CStr(ToolStripDropDownButton1.Tag)
        ChildTag = CStr(YearlyLeaveSummaryReportToolStripMenuItem1.Tag)
        ' The yearly summary takes no filter, so the panel is hidden and LeaveDetails runs
        ' straight after the tags are set.
        filterPanel.Visible = False
        Me.Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        ReportHeaderPanelSetting("Yearly Leave Summary Report")
        LeaveDetails()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>A changed branch or period builds the report on screen again for it.</summary>
    Private Sub RefreshFilteredReport(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The month check comes first, so the employee handler runs only when the month list is
        ' hidden or has no month picked. With neither picked, nothing is rebuilt.
        If cboMonth.Visible And cboMonth.SelectedIndex <> -1 Then
            cboMonth_SelectedIndexChanged(sender, e)
        ElseIf cboEmp_Ded_Purchaser.Visible And cboEmp_Ded_Purchaser.SelectedIndex <> -1 Then
            cboEmp_Ded_Purchaser_SelectedIndexChanged(sender, e)
        End If
    End Sub

    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        ' A branch change rebuilds only a report whose month or employee is already picked.
        RefreshFilteredReport(sender, e)
    End Sub

    Private Sub cboPeriod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPeriod.SelectedIndexChanged
        RefreshFilteredReport(sender, e)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>The organisation names are tab-separated and may be cut off; the tip shows the whole name.</summary>
    Private Sub cboOrganizationName_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOrganizationName.MouseHover
        ' Tabs are replaced with spaces only in the tip text; the list item itself stays
        ' tab-separated.
        ToolTip1.SetToolTip(cboOrganizationName, Replace(cboOrganizationName.Text, vbTab, " "))
    End Sub

    ''' <summary>
    ''' Handling MouseEnter as well sets the tip as soon as the pointer enters, before the first
    ''' hover.
    ''' </summary>
    Private Sub lblDeductorName_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDeductorName.MouseHover, lblDeductorName.MouseEnter
        ToolTip1.SetToolTip(lblDeductorName, lblDeductorName.Text)
    End Sub

    ''' <summary>
    ''' Every themed button here uses the same two frmAttaindenceRegForm helpers, and only while
    ''' blnApplyColorTheme is set; without it the buttons keep their look.
    ''' </summary>
    Private Sub btbApplyReportSettings_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btbApplyReportSettings.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btbApplyReportSettings)
        End If
    End Sub

    ''' <summary>
    ''' Leave undoes the hover look with the matching helper, again only while the theme is on.
    ''' </summary>
    Private Sub btbApplyReportSettings_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btbApplyReportSettings.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btbApplyReportSettings)
        End If
    End Sub

    Private Sub btnCLoseGruping_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCLoseGruping.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnCLoseGruping)
        End If
    End Sub

    Private Sub btnCLoseGruping_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCLoseGruping.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnCLoseGruping)
        End If
    End Sub

    Private Sub btnExitReportSettings_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExitReportSettings.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnExitReportSettings)
        End If
    End Sub

    Private Sub btnExitReportSettings_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExitReportSettings.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnExitReportSettings)
        End If
    End Sub

    Private Sub btnFormatClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFormatClose.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnFormatClose)
        End If
    End Sub

    Private Sub btnFormatClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFormatClose.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnFormatClose)
        End If
    End Sub

    Private Sub btnFormatOK_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFormatOK.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnFormatOK)
        End If
    End Sub

    Private Sub btnFormatOK_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFormatOK.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnFormatOK)
        End If
    End Sub

    Private Sub btnPrintCancel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintCancel.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnPrintCancel)
        End If
    End Sub

    Private Sub btnPrintCancel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintCancel.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnPrintCancel)
        End If
    End Sub

    Private Sub btnSaveG_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveG.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnSaveG)
        End If
    End Sub

    Private Sub btnSaveG_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveG.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnSaveG)
        End If
    End Sub

    Private Sub cmdOk_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(cmdOk)
        End If
    End Sub

    Private Sub cmdOk_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(cmdOk)
        End If
    End Sub

#End Region

#Region "Event handlers of the report grouping settings"
    ''' <summary>The grouping boxes in ReportGrouping order (department-wise first).</summary>
    Private Function GroupingBoxes() As CheckBox()
        ' The box at index i stands for grouping order i + 1, so chkDepartment is 1 and chkGroup
        ' is 6. Reordering this array changes what every saved order means.
        Return New CheckBox() {chkDepartment, chkDesignation, chkClass, chkEmployementType, chkWorkingAT, chkGroup}
    End Function

    ''' <summary>Shows the grouping of the report on screen, as saved (department-wise when none is).</summary>
    Private Sub CustomizeReportGroupingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeReportGroupingToolStripMenuItem.Click
        ' Appending "" lets Trim handle a tag that is Nothing.
        If Trim(ParentTag & "") = "" Or Trim(ChildTag & "") = "" Then
            MsgBox("Select the report first.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim intOrder As Integer = ReportGrouping.DeprtmentWise
        ' Val turns a non-numeric tag into 0. ParentTag "0" and ChildTag "12" give the filter
        ' "ReportParentID=0 And ReportID=12".
        Dim drSaved() As DataRow = dsReportGrouping.Tables(0).Select("ReportParentID=" & Val(ParentTag).ToString & " And ReportID=" & Val(ChildTag).ToString)
        ' With no saved row, or a NULL order, the department-wise default stays.
        If drSaved.Length > 0 AndAlso Not IsDBNull(drSaved(0)("intGroupingOrder")) Then intOrder = drSaved(0)("intGroupingOrder")
        Dim chkBoxes() As CheckBox = GroupingBoxes()
        For intBox As Integer = 0 To chkBoxes.Length - 1
            ' Ticks only the box whose order matches; an order outside 1 to 6 leaves every box
            ' unticked.
            chkBoxes(intBox).Checked = (intBox + 1 = intOrder)
        Next
        pnlReportGroupingCriteria.Visible = True
        pnlReportGroupingCriteria.BringToFront()
    End Sub

    ''' <summary>Saves the ticked grouping for the report and builds it again.</summary>
    Private Sub btnSaveG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveG.Click
        Dim intOrder As Integer = 0
        Dim chkBoxes() As CheckBox = GroupingBoxes()
        For intBox As Integer = 0 To chkBoxes.Length - 1
            ' The first ticked box wins. With Class and Group both ticked, the saved order is 3.
            If chkBoxes(intBox).Checked And intOrder = 0 Then intOrder = intBox + 1
        Next
        ' With nothing ticked, nothing is saved and the panel stays open.
        If intOrder = 0 Then
            MsgBox("Select the grouping for the report.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            ' The delete and the insert run as one batch, so each assessee keeps at most one
            ' grouping row per report.
            StrSql = "Delete From [Report Grouping Conditions] Where DeductorAssesseeNo=@DeductorAssesseeNo And ReportParentID=@ReportParentID And ReportID=@ReportID" & vbCrLf & _
                     "Insert Into [Report Grouping Conditions] (DeductorAssesseeNo,ReportParentID,ReportID,intGroupingOrder) Values (@DeductorAssesseeNo,@ReportParentID,@ReportID,@intGroupingOrder)"
            Dim cmdGrouping As New SqlClient.SqlCommand(StrSql, cnTpForms)
            cmdGrouping.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            cmdGrouping.Parameters.AddWithValue("@ReportParentID", CInt(Val(ParentTag)))
            cmdGrouping.Parameters.AddWithValue("@ReportID", CInt(Val(ChildTag)))
            cmdGrouping.Parameters.AddWithValue("@intGroupingOrder", intOrder)
            cmdGrouping.ExecuteNonQuery()
            ' The cached set is reloaded so that CustomizeReportGroupingToolStripMenuItem_Click
            ' shows the order just saved.
            dsReportGrouping.Clear()
            adReportGrouping.Fill(dsReportGrouping, "ReportGrouping")
        Catch ex As Exception
            ' On failure the error is logged and the method returns, leaving the panel open and
            ' the report as it was.
            LogError(ex.Message, "btnSaveG_Click", True)
            Exit Sub
        Finally
            StrSql = Nothing
        End Try
        pnlReportGroupingCriteria.Visible = False
        ' The report is rebuilt only if a month or an employee is already picked.
        RefreshFilteredReport(sender, e)
    End Sub

    Private Sub btnCLoseGruping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCLoseGruping.Click
        pnlReportGroupingCriteria.Visible = False
    End Sub

    Private Sub btnFormatClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormatClose.Click
        pnlFormatCells.Visible = False
    End Sub
#End Region

#Region "Event handlers of the cell format settings"
    ''' <summary>
    ''' Formats the selected cells of the report: font family, size and style, alignment, text
    ''' colour (the cell colour button), fill colour and a border of the chosen sides, width and
    ''' colour. Values not chosen are left as they are.
    ''' </summary>
    Private Sub ApplyCellFormat()
        ' Works range by range on the active sheet's selections. A blank font, size or style
        ' choice keeps the range's current value, and an unknown alignment or a blank border
        ' choice changes nothing.
        Dim shtReport As FarPoint.Win.Spread.SheetView = sprReport.ActiveSheet
        For Each crSelected As FarPoint.Win.Spread.CellRange In shtReport.GetSelections()
            Dim intRow As Integer = Math.Max(crSelected.Row, 0)
            Dim intCol As Integer = Math.Max(crSelected.Column, 0)
            ' A negative Row or Column is taken as the whole span. For example, Row -1 with Column
            ' 2 and ColumnCount 1 covers every row of column 2; a zero count is raised to 1.
            Dim intRows As Integer = IIf(crSelected.Row < 0, shtReport.RowCount, Math.Max(1, crSelected.RowCount))
            Dim intCols As Integer = IIf(crSelected.Column < 0, shtReport.ColumnCount, Math.Max(1, crSelected.ColumnCount))
            ' A sheet with no rows or columns leaves nothing to format.
            If intRows <= 0 Or intCols <= 0 Then Continue For
            Dim objCells As FarPoint.Win.Spread.Cell = shtReport.Cells(intRow, intCol, intRow + intRows - 1, intCol + intCols - 1)
            ' The current font is read from the range so that choices left blank keep their
            ' existing value.
            Dim fntCell As Font = objCells.Font
            Dim strFamily As String = IIf(Trim(cboCellFont.Text) = "", fntCell.FontFamily.Name, Trim(cboCellFont.Text))
            ' Val("10.5") gives 10.5. A blank, zero or non-numeric entry keeps the current size.
            Dim sngSize As Single = IIf(Val(cboCellFontSize.Text) > 0, CSng(Val(cboCellFontSize.Text)), fntCell.Size)
            Dim styCell As FontStyle = fntCell.Style
            ' Any style text starts from Regular and adds each word it contains, so "Bold Italic"
            ' gives bold plus italic. Text with none of the three words gives Regular.
            If Trim(cboCellStyle.Text) <> "" Then
                styCell = FontStyle.Regular
                If UCase(cboCellStyle.Text).Contains("BOLD") Then styCell = styCell Or FontStyle.Bold
                If UCase(cboCellStyle.Text).Contains("ITALIC") Then styCell = styCell Or FontStyle.Italic
                If UCase(cboCellStyle.Text).Contains("UNDERLINE") Then styCell = styCell Or FontStyle.Underline
            End If
            objCells.Font = New Font(strFamily, sngSize, styCell)
            Select Case UCase(Trim(cboCellHorizontalAlighment.Text))
                Case "LEFT" : objCells.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                Case "CENTER", "CENTRE" : objCells.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                Case "RIGHT" : objCells.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            End Select
            Select Case UCase(Trim(cboCellVerticalAlignment.Text))
                Case "TOP" : objCells.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Top
                Case "CENTER", "CENTRE" : objCells.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
                Case "BOTTOM" : objCells.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Bottom
            End Select
            ' The colour Tags are filled only by PickFormatColor, so each colour stays as it is
            ' until one has been picked.
            If btnCellColor.Tag IsNot Nothing Then objCells.ForeColor = CType(btnCellColor.Tag, Color)
            If btnFillColor.Tag IsNot Nothing Then objCells.BackColor = CType(btnFillColor.Tag, Color)
            ' "None" removes the border. Any other style draws a line border on the ticked sides,
            ' black unless a colour was picked, with width Val of the text but at least 1, so "0"
            ' or "abc" gives 1 and "3" gives 3.
            If UCase(Trim(cboCellBorderStyle.Text)) = "NONE" Then
                objCells.Border = Nothing
            ElseIf Trim(cboCellBorderStyle.Text) <> "" Then
                Dim clrBorder As Color = IIf(btnBorderColor.Tag Is Nothing, Color.Black, btnBorderColor.Tag)
                objCells.Border = New FarPoint.Win.LineBorder(clrBorder, Math.Max(1, CInt(Val(txtBorderWidth.Text))), chkLeft.Checked, chkTop.Checked, chkRight.Checked, chkBottom.Checked)
            End If
        Next
    End Sub

    ''' <summary>Asks for a colour, shows it on the button and keeps it in the button's Tag.</summary>
    Private Sub PickFormatColor(ByVal btnColor As Button)
        Dim dlgColor As New ColorDialog
        ' Cancelling leaves the button, its Tag and the cells as they were.
        If dlgColor.ShowDialog() <> DialogResult.OK Then Exit Sub
        btnColor.BackColor = dlgColor.Color
        btnColor.Tag = dlgColor.Color
        ' The picked colour applies to the selection at once, together with every other current
        ' choice.
        ApplyCellFormat()
    End Sub

    Private Sub btnCellColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCellColor.Click
        PickFormatColor(btnCellColor)
    End Sub

    Private Sub btnFillColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillColor.Click
        PickFormatColor(btnFillColor)
    End Sub

    Private Sub btnBorderColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBorderColor.Click
        PickFormatColor(btnBorderColor)
    End Sub

    ''' <summary>
    ''' Any change of a format choice applies the whole set of choices again to the current
    ''' selection.
    ''' </summary>
    Private Sub CellFormat_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCellFont.SelectedIndexChanged, cboCellStyle.SelectedIndexChanged, cboCellHorizontalAlighment.SelectedIndexChanged, cboCellVerticalAlignment.SelectedIndexChanged, cboCellBorderStyle.SelectedIndexChanged, txtBorderWidth.TextChanged, cboCellFontSize.SelectedIndexChanged
        ApplyCellFormat()
    End Sub
#End Region

    Private Sub btnFormatOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormatOK.Click
        ApplyCellFormat()
        pnlFormatCells.Visible = False
    End Sub

    ''' <summary>Shows the format settings for the selected cells of the report, with the installed fonts.</summary>
    Private Sub btnFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFormat.Click, FormatCellsToolStripMenuItem.Click
        ' The installed fonts are loaded once, the first time the panel opens, and then reused.
        If cboCellFont.Items.Count = 0 Then
            For Each ffFamily As FontFamily In FontFamily.Families
                cboCellFont.Items.Add(ffFamily.Name)
            Next
        End If
        pnlFormatCells.Visible = True
        pnlFormatCells.BringToFront()
    End Sub

    ''' <summary>Writes the report on screen to an Excel file at the place chosen, as the other grids export.</summary>
    Private Sub btnExport1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport1.Click
        ExportoExcel(sprReport)
    End Sub

    ''' <summary>Saves the report's columns as they are shown now (shown or hidden, width), through the customize list.</summary>
    Private Sub btnSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSettings.Click
        ' The panel is hidden first, so the visibility check below tells whether
        ' btnCustomize_Click showed the column list; if it did not, nothing is saved.
        pnlCustomize.Visible = False
        btnCustomize_Click(sender, e)
        If Not pnlCustomize.Visible Then Exit Sub
        ' The flag is set before Apply so the current column layout is treated as a change and
        ' saved.
        blnReportStructureChange = True
        btbApplyReportSettings_Click(sender, e)
    End Sub

    ''' <summary>A column, row height or font changed in the customize list is saved by Apply.</summary>
    Private Sub ReportStructure_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprColumnList.Change, sprColumnList.ButtonClicked, txtRowHeight.TextChanged, cboReportFont.TextChanged
        ' txtRowHeight.TextChanged is also handled by txtRowHeight_TextChanged, so a typed height
        ' both marks the layout for saving and shows at once.
        blnReportStructureChange = True
    End Sub

    ''' <summary>A row height or font size typed for the report shows at once.</summary>
    Private Sub txtRowHeight_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRowHeight.TextChanged
        ' A blank, zero or non-numeric height is ignored. "20" sets every non-empty row to 20;
        ' empty rows below keep their height.
        If Val(txtRowHeight.Text) <= 0 Then Exit Sub
        For intRow As Integer = 0 To sprReport_Sheet1.NonEmptyRowCount - 1
            sprReport_Sheet1.Rows(intRow).Height = Val(txtRowHeight.Text)
        Next
    End Sub

    Private Sub cboReportFont_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboReportFont.SelectedIndexChanged
        ' Only a positive size is applied; the report keeps its font family and style.
        If Val(cboReportFont.Text) <= 0 Then Exit Sub
        sprReport.Font = New Font(sprReport.Font.Name, CSng(Val(cboReportFont.Text)), sprReport.Font.Style, GraphicsUnit.Point, 0)
    End Sub

    ''' <summary>Builds the report on screen again: through its month or employee when one is chosen.</summary>
    Private Sub RefreshReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshReportToolStripMenuItem.Click
        ' Nothing is rebuilt until a report has been chosen.
        If Trim(ChildTag & "") = "" Then Exit Sub
        ' A picked month or employee comes first. Otherwise transfer reports reload their logs,
        ' and any report of the drop-down group is rebuilt by FilterEmployee.
        If (cboMonth.Visible And cboMonth.SelectedIndex <> -1) Or (cboEmp_Ded_Purchaser.Visible And cboEmp_Ded_Purchaser.SelectedIndex <> -1) Then
            RefreshFilteredReport(sender, e)
        ElseIf ParentTag = CStr(TransferDetailsToolStripMenuItem.Tag) Then
            LoadTransferLogs()
        ElseIf ParentTag = CStr(ToolStripDropDownButton1.Tag) Then
            FilterEmployee()
        End If
    End Sub

    ''' <summary>
    ''' Mails each employee of the Early / Late Count report on screen the employee's own totals row,
    ''' to the address the report keeps in the Tag of the employee's Emp. ID cells, through Send Mail.
    ''' </summary>
    Private Sub EMailEalryLateReportToAllEmployeesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EMailEalryLateReportToAllEmployeesToolStripMenuItem.Click
        Dim strAddress As String = "", strName As String = ""
        Dim intSent As Integer = 0, intMails As Integer = 0, intResult As Integer
        ' Column 3 drives the scan: a cell with a Tag starts an employee and gives the address,
        ' with the name from column 4; the next "Total Late Count" row sends that row's text.
        For intRow As Integer = 0 To sprReport_Sheet1.RowCount - 1
            ' The totals test comes first, so a totals row is never read as a new address, and a
            ' totals row with no address before it is skipped.
            If sprReport_Sheet1.Cells(intRow, 3).Text.StartsWith("Total Late Count") And strAddress <> "" Then
                intResult = frmSendMail.SendToAll(New List(Of String)(New String() {strAddress}), lblHeading.Text, strName & vbCrLf & sprReport_Sheet1.Cells(intRow, 3).Text, "")
                ' A negative result stops all sending at once, without the summary message.
                If intResult < 0 Then Exit Sub
                intSent = intSent + intResult
                intMails = intMails + 1
                ' Clearing the address keeps a second totals row from mailing the same employee
                ' again.
                strAddress = ""
            ElseIf Trim(sprReport_Sheet1.Cells(intRow, 3).Tag & "") <> "" Then
                strAddress = Trim(sprReport_Sheet1.Cells(intRow, 3).Tag)
                strName = sprReport_Sheet1.Cells(intRow, 4).Text
            End If
        Next
        ' The counts show how many mails SendToAll reports as sent against how many were tried;
        ' two employees with results 1 and 0 give "Mail sent to 1 of 2".
        MsgBox("Mail sent to " & intSent.ToString & " of " & intMails.ToString & " employee(s).", MsgBoxStyle.Information)
    End Sub


    ''' <summary>
    ''' Choosing another organisation makes it the current deductor while the form is open (the
    ''' form's closing puts the one it opened with back), shows its name in the heading and
    ''' reloads the report on screen for it.
    ''' </summary>
    Private Sub cboOrganizationName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOrganizationName.TextChanged
        Dim intOrganisation As Integer = cboOrganizationName.SelectedIndex
        ' Nothing happens with no selection, no loaded DeductorId array or an index past its end.
        If intOrganisation = -1 OrElse DeductorId Is Nothing OrElse intOrganisation > UBound(DeductorId) Then Exit Sub
        ' Picking the organisation already current does not reload the report.
        If DeductorId(intOrganisation) = intDeductorId Then Exit Sub
        intDeductorId = DeductorId(intOrganisation)
        intDeductorAssesseeNo = DeductorAssesseeNo(intOrganisation)
        ' Tabs become spaces, then each pair of spaces becomes one, so "Name<tab>Code" is shown as
        ' "Name Code".
        lblDeductorName.Text = Trim(Replace(Replace(cboOrganizationName.Text, vbTab, " "), "  ", " "))
        ' The refresh uses the deductor and assessee numbers just set, so the report on screen is
        ' rebuilt for the new organisation.
        RefreshReportToolStripMenuItem_Click(sender, e)
    End Sub
End Class
