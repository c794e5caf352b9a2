' Builds salary increment reports on the MIS report grid for the financial year selected on the
' organisation index form, plus a toggle for showing amounts without decimals. The first handler
' lays out one column per earning and deduction component, then reads salary detail rows for
' employees who have more than one month recorded. It writes a bold header row for each employee,
' followed by one row per month. Each handler sets ParentTag and ChildTag first, because every
' dsReportStructure lookup for column visibility and width filters on those two tags. Columns must
' be labelled before rows are read, since the column labels double as the reader's field names.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.Windows.Forms
Imports System.Text.RegularExpressions

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    Private Sub SalaryIncrementDetailsToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalaryIncrementDetailsToolStripMenuItem2.Click
        Dim ColCounter As Integer
        Dim strColumnName As String
        Dim strSalaryComponent, strMonth As String
        Dim strPreviousEmployeeId As String
        Dim CtrColCounter As Integer
        Me.Cursor = Cursors.WaitCursor
        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = SalaryIncrementDetailsToolStripMenuItem2.Tag
        ReportHeaderPanelSetting("List of Employees who got Increment in F.Y." & frmOrganisationIndex.cboFinancialYear.Text)
        FormDisplaySetting()
        chkIncludeLeftEmployee.Visible = False

        DesignOtherReport()

        ' Setting RowCount to 0 first discards every row left over from the previous report. The
        ' grid is then pre-sized to 100 rows and grows one row at a time while data is written.
        sprReport_Sheet1.RowCount = 0
        sprReport_Sheet1.RowCount = 100
        CtrColCounter = 0

        sprReport_Sheet1.Columns(0).Label = "Month"

        ' A dsReportStructure row for this report and column decides the column's look. A DBNull
        ' visible flag counts as hidden and a DBNull width becomes 0. With no matching row, the
        ' Month column falls back to a width of 65.
        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & "Month" & "'").Length > 0 Then
            If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & "Month" & "'")(0).Item("ColumnVisibleValue")) = True, False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & "Month" & "'")(0).Item("ColumnVisibleValue")) = True Then
                sprReport_Sheet1.Columns(0).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & "Month" & "'")(0).Item("ColumnWidth")) = True, 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & "Month" & "'")(0).Item("ColumnWidth"))
                sprReport_Sheet1.Columns(0).Visible = True
            Else
                sprReport_Sheet1.Columns(0).Visible = False
            End If
        Else
            sprReport_Sheet1.Columns(0).Width = 65
        End If

        ' CtrColCounter is the next free column index. The grid is kept one column wider than that
        ' index so the next label assignment always has a column to write to.
        CtrColCounter = CtrColCounter + 1
        If CtrColCounter >= (sprReport_Sheet1.ColumnCount - 1) Then
            sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        End If

        ' If no allowance rows come back, there is no salary structure to lay columns out from.
        ' The report panel is hidden and the cursor restored before leaving.
        LoadAllowancesAndDeductions()
        If dsAllowance.Tables(0).Rows.Count = 0 Then
            MsgBox("Please define the Salary Structure.", MsgBoxStyle.Information)
            Panel6.Visible = False
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The filter keeps rows whose FinancialYear is not later than the first four characters of
        ' the selected year, so "2023-24" gives "2023". The first matched row's year is
        ' remembered, and the loop exits at the first row with a different year. With rows for
        ' 2023, 2023 and 2022, only the two 2023 rows are used.
        strSalaryComponent = "-1"
        For ColCounter = 0 To dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'").Length - 1
            If strSalaryComponent = "-1" Then strSalaryComponent = dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(ColCounter).Item("FinancialYear")
            If strSalaryComponent <> dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(ColCounter).Item("FinancialYear") Then Exit For
            If Microsoft.VisualBasic.Trim(IIf(IsDBNull(dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(ColCounter).Item("SalaryDetails")), "", dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(ColCounter).Item("SalaryDetails"))) <> "" Then
                sprReport_Sheet1.Columns(CtrColCounter).Label = dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(ColCounter).Item("SalaryDetails")
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(CtrColCounter).Label & "'").Length > 0 Then
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(CtrColCounter).Label & "'")(0).Item("ColumnVisibleValue")) = True, False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(CtrColCounter).Label & "'")(0).Item("ColumnVisibleValue")) = True Then
                        sprReport_Sheet1.Columns(CtrColCounter).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(CtrColCounter).Label & "'")(0).Item("ColumnWidth")) = True, 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(CtrColCounter).Label & "'")(0).Item("ColumnWidth"))
                        sprReport_Sheet1.Columns(CtrColCounter).Visible = True
                    Else
                        sprReport_Sheet1.Columns(CtrColCounter).Visible = False
                    End If
                Else
                    ' A component with no saved report setting is shown at the preferred width of
                    ' its label.
                    sprReport_Sheet1.Columns(CtrColCounter).Width = sprReport_Sheet1.Columns(CtrColCounter).GetPreferredWidth()
                    sprReport_Sheet1.Columns(CtrColCounter).Visible = True
                End If

                CtrColCounter = CtrColCounter + 1
                If CtrColCounter >= (sprReport_Sheet1.ColumnCount - 1) Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
            End If
        Next

        ' Repeats the same single-year scan for DeductionDetails. Deduction columns are therefore
        ' appended after all earning columns.
        strSalaryComponent = "-1"
        For ColCounter = 0 To dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'").Length - 1
            If strSalaryComponent = "-1" Then strSalaryComponent = dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(ColCounter).Item("FinancialYear")
            If strSalaryComponent <> dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(ColCounter).Item("FinancialYear") Then Exit For
            If Microsoft.VisualBasic.Trim(IIf(IsDBNull(dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(ColCounter).Item("DeductionDetails")), "", dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(ColCounter).Item("DeductionDetails"))) <> "" Then
                sprReport_Sheet1.Columns(CtrColCounter).Label = dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'")(ColCounter).Item("DeductionDetails")

                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(CtrColCounter).Label & "'").Length > 0 Then
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(CtrColCounter).Label & "'")(0).Item("ColumnVisibleValue")) = True, False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(CtrColCounter).Label & "'")(0).Item("ColumnVisibleValue")) = True Then
                        sprReport_Sheet1.Columns(CtrColCounter).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(CtrColCounter).Label & "'")(0).Item("ColumnWidth")) = True, 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(CtrColCounter).Label & "'")(0).Item("ColumnWidth"))
                        sprReport_Sheet1.Columns(CtrColCounter).Visible = True
                    Else
                        sprReport_Sheet1.Columns(CtrColCounter).Visible = False
                    End If
                Else
                    sprReport_Sheet1.Columns(CtrColCounter).Width = sprReport_Sheet1.Columns(CtrColCounter).GetPreferredWidth()
                    sprReport_Sheet1.Columns(CtrColCounter).Visible = True
                End If

                CtrColCounter = CtrColCounter + 1
                If CtrColCounter >= (sprReport_Sheet1.ColumnCount - 1) Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
            End If
        Next

        ' Trims the spare column kept during layout. For example, Month plus three earnings and
        ' two deductions leaves CtrColCounter at 6, so the grid keeps columns 0 to 5.
        sprReport_Sheet1.ColumnCount = CtrColCounter


        ColCounter = 0
        ' Joins employee master data with salary detail rows for this deductor and assessment
        ' year. The inner query keeps only employees with more than one MonthName row, so an
        ' employee with a single month never appears. @AY receives the first four characters of
        ' the selected financial year.
        StrSql = "Select A.FirstName,A.MiddleName,A.lastName,A.Branch,A.Department,A.Designation,A.ERUA,A.SrNo,Y.* From [EmployeeInfo] A Inner Join " & _
        "(Select * From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorId=" & intDeductorId.ToString & " And AY=@AY And EmployeeId In (Select EmployeeId From [Deductor Salray Detail] Where " & _
        " DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And AY=@AY Group By EmployeeId Having Count(MonthName)>1)) Y " & _
        " On A.EmployeeId=Y.EmployeeId Where A.DeductorId=" & intDeductorId.ToString & " "
        ' Show_R keeps employees whose ERUA is 1 or null, and Show_U keeps those whose ERUA is 0.
        ' Any other setting adds no ERUA filter.
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                StrSql = StrSql & " And (A.ERUA=1 Or A.ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                StrSql = StrSql & " And A.ERUA=0"
        End Select
        ' Users other than ADMIN see only the branches listed for them in UserBranchPermission,
        ' unless office type index 2 is selected. @UserName is passed in upper case to match
        ' Upper(UserName).
        If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
            StrSql = StrSql & " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
        End If
        ' Every sort option ends with MonthNo, so each employee's months come out in order. The
        ' option chosen also keeps one employee's rows together, and the header detection below
        ' depends on that.
        If blnAlwaysSortEmployeeByCode = True Then
            StrSql = StrSql & " Order By A.EmpID,Y.MonthNo"
        ElseIf blnSortEmployeeBySrNo = True Then
            StrSql = StrSql & " Order By A.SrNo,Y.MonthNo"
        Else
            StrSql = StrSql & " Order By A.FirstName,Y.EmployeeId,Y.MonthNo"
        End If

        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
        sqlCmdTPForms.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
        ' A CommandTimeout of 0 lets the query run without a time limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        ' If filling the grid fails, the wait cursor is restored and the exception rethrown. The
        ' reader is closed in every case.
        Try
        strPreviousEmployeeId = ""
        If sqlReaderTPForms.HasRows = True Then
            Do While sqlReaderTPForms.Read
                ' A change of EmployeeID starts a new employee block. ColCounter is used as the
                ' row index here, not a column index.
                If sqlReaderTPForms.Item("EmployeeID").ToString <> strPreviousEmployeeId Then
                    ColCounter = ColCounter
                    If ColCounter >= (sprReport_Sheet1.RowCount - 1) Then
                        sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                    End If
                    ' Missing name parts are replaced by empty strings, and each join trims before
                    ' adding one space, so a blank middle name leaves a single space.
                    ' StanderdizeCapitalisation is applied only to the name, before the branch,
                    ' department and designation text is appended.
                    strName = IIf(IsDBNull(sqlReaderTPForms.Item("FirstName")) = True, "", sqlReaderTPForms.Item("FirstName"))
                    strName = Microsoft.VisualBasic.Trim(strName) & Space(1) & IIf(IsDBNull(sqlReaderTPForms.Item("MiddleName")) = True, "", sqlReaderTPForms.Item("MiddleName"))
                    strName = Microsoft.VisualBasic.Trim(strName) & Space(1) & IIf(IsDBNull(sqlReaderTPForms.Item("LastName")) = True, "", sqlReaderTPForms.Item("Lastname"))
                    strName = StanderdizeCapitalisation(strName) & "  : Branch - " & IIf(IsDBNull(sqlReaderTPForms.Item("Branch")) = True, "", sqlReaderTPForms.Item("Branch"))
                    strName = strName & "  : Department - " & IIf(IsDBNull(sqlReaderTPForms.Item("Department")) = True, "", sqlReaderTPForms.Item("Department"))
                    strName = strName & "  : Designation - " & IIf(IsDBNull(sqlReaderTPForms.Item("Designation")) = True, "", sqlReaderTPForms.Item("Designation"))
                    ' The header cell spans every report column so the employee details read as
                    ' one line across the grid.
                    sprReport_Sheet1.Cells(ColCounter, 0).ColumnSpan = sprReport_Sheet1.ColumnCount
                    sprReport_Sheet1.Cells(ColCounter, 0).Text = strName
                    sprReport_Sheet1.Cells(ColCounter, 0).Font = New Font("Arial", 8, FontStyle.Bold, GraphicsUnit.Point, 0)
                    sprReport_Sheet1.Cells(ColCounter, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                    sprReport_Sheet1.Cells(ColCounter, 0).ForeColor = Color.MidnightBlue
                    sprReport_Sheet1.Cells(ColCounter, 0).Border = SprCellBorder
                    ColCounter = ColCounter + 1
                End If

                ' Keeps at least one spare row beyond the row about to be written.
                If ColCounter >= (sprReport_Sheet1.RowCount - 1) Then
                    sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                End If

                strPreviousEmployeeId = sqlReaderTPForms.Item("EmployeeId").ToString
                ' Column 0 gets the month name. Every other column reads the reader field named by
                ' its label, with DBNull shown as 0. Each label must therefore be a field of the
                ' salary detail table, because reading an unknown field name from SqlDataReader
                ' throws.
                sprReport_Sheet1.Cells(ColCounter, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("MonthName")) = True, "", sqlReaderTPForms.Item("MonthName"))
                For CtrColCounter = 1 To (sprReport_Sheet1.ColumnCount - 1)
                    strMonth = sprReport_Sheet1.Columns(CtrColCounter).Label
                    sprReport_Sheet1.Cells(ColCounter, CtrColCounter).Text = IIf(IsDBNull(sqlReaderTPForms.Item(strMonth)) = True, 0, sqlReaderTPForms.Item(strMonth))
                Next
                ColCounter = ColCounter + 1
            Loop
        End If
        Catch
            Me.Cursor = Cursors.Default
            Throw
        Finally
            sqlReaderTPForms.Close()
        End Try

        ' Alternative names are applied only after the data is read, because the original labels
        ' were needed as field names. Visibility and width are then looked up again under the
        ' renamed label. For the Month column this lookup uses the preferred width rather than 65
        ' when no setting row exists.
        For CtrColCounter = 0 To (sprReport_Sheet1.ColumnCount - 1)
            strColumnName = sprReport_Sheet1.Columns(CtrColCounter).Label
            If frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & strColumnName & "'").Length > 0 Then
                strColumnName = frmOrganisationIndex.dsAlternativeName.Tables(0).Select("EarningsandDeductions='" & strColumnName & "'")(0).Item("AlternativeName")
                sprReport_Sheet1.Columns(CtrColCounter).Label = strColumnName
            End If

            If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(CtrColCounter).Label & "'").Length > 0 Then
                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(CtrColCounter).Label & "'")(0).Item("ColumnVisibleValue")) = True, False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(CtrColCounter).Label & "'")(0).Item("ColumnVisibleValue")) = True Then
                    sprReport_Sheet1.Columns(CtrColCounter).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(CtrColCounter).Label & "'")(0).Item("ColumnWidth")) = True, 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & sprReport_Sheet1.Columns(CtrColCounter).Label & "'")(0).Item("ColumnWidth"))
                    sprReport_Sheet1.Columns(CtrColCounter).Visible = True
                Else
                    sprReport_Sheet1.Columns(CtrColCounter).Visible = False
                End If
            Else
                sprReport_Sheet1.Columns(CtrColCounter).Width = sprReport_Sheet1.Columns(CtrColCounter).GetPreferredWidth()
                sprReport_Sheet1.Columns(CtrColCounter).Visible = True
            End If
        Next

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Prepares the employee selector in the filter panel and loads the employee list. It then
    ''' delegates the report itself to IncrementDetails.
    ''' </summary>
    Private Sub EmployeeWiseSalaryIncrementDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmployeeWiseSalaryIncrementDetailsToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = EmployeeWiseSalaryIncrementDetailsToolStripMenuItem.Tag
        ReportHeaderPanelSetting("Employeewise Salary Increment Details")
        FormDisplaySetting()
        filterPanel.Visible = True
        lblEmployee_Deductee.Visible = True
        lblEmployee_Deductee.Text = "Select Employee"
        cboEmp_Ded_Purchaser.Visible = True
        lblEmployee_Deductee.Location = New Point(20, 5)
        cboEmp_Ded_Purchaser.Location = New Point(140, 3)
        chkIncludeLeftEmployee.Visible = False
        LoadEmployeeList()
        ' Clearing the selection means IncrementDetails starts with no employee chosen.
        cboEmp_Ded_Purchaser.SelectedIndex = -1

        IncrementDetails()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The menu text acts as the toggle state. Choosing "without decimal digit" sets
    ''' blnExcludeFraction and switches the caption, so the next click reverses both.
    ''' </summary>
    Private Sub ShowAmountWithoutDecimalDigitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If ShowAmountWithoutDecimalDigitToolStripMenuItem.Text = "Show Amount without decimal digit" Then
            blnExcludeFraction = True
            ShowAmountWithoutDecimalDigitToolStripMenuItem.Text = "Show Amount in 2 decimal digit"
        Else
            blnExcludeFraction = False
            ShowAmountWithoutDecimalDigitToolStripMenuItem.Text = "Show Amount without decimal digit"
        End If
    End Sub


End Class
