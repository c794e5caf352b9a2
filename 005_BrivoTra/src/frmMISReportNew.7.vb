' Builds the "Employees Current Pay Scale Position" report in the sprReport_Sheet1 grid when its
' menu item is clicked. It first lays out fixed employee columns, then one column per distinct
' earning name, a Gross Salary column, one column per distinct deduction name, Net Salary, and two
' location columns. It then builds a SQL query that joins each employee to their latest
' salary-detail row, with filters from shared form state and an order taken from the report
' structure. Each reader row fills one grid row, and gross and net pay are computed in the grid as
' it goes. Column visibility and widths are then applied from dsReportStructure, and a bold "Total
' Employees" row is added at the end.
Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    Private Sub WithTheirCurrentPayScaleToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles WithTheirCurrentPayScaleToolStripMenuItem1.Click
        ' ParentTag and ChildTag are the keys later used to find this report's rows in
        ' dsReportStructure, both for the sort order and for column visibility, so they must be
        ' set before those lookups.
        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = WithTheirCurrentPayScaleToolStripMenuItem1.Tag
        FormDisplaySetting()
        Me.Cursor = Cursors.WaitCursor               ' hourglass cursor 
        filterPanel.Visible = False
        ' Setting the counts to zero and then to 50 clears the previous report's cells and layout;
        ' 50 is only a starting size, since columns and rows grow as needed and surplus rows are
        ' trimmed at the end.
        Me.sprReport_Sheet1.ColumnCount = 0
        Me.sprReport_Sheet1.ColumnCount = 50
        Me.sprReport_Sheet1.RowCount = 0
        Me.sprReport_Sheet1.RowCount = 50

        sprReport_Sheet1.ColumnHeader.RowCount = 1
        sprReport_Sheet1.ColumnHeader.Visible = True
        sprReport_Sheet1.RowHeader.Visible = False
        ReportHeaderPanelSetting("Employees Current Pay Scale Position")
        Call LoadAllowancesAndDeductions()
        Dim I As Integer
        Dim J As Integer

        ' The select list starts with Basic Pay*, so the query always returns that column even if
        ' no earning of that name appears in dsAllowance.
        Dim Tmp_Amount_Computation As String = "X.[Basic Pay*]"

        'Set Required Columns to the Spread
        I = 0
        ' Columns 0 to 10 are fixed positions: the reading loop writes cells by these indexes, and
        ' the earnings loop starts at 11. Inserting a column here means shifting every index
        ' below.
        sprReport_Sheet1.Columns(0).Label = "Emp.Code"
        sprReport_Sheet1.Columns(0).Tag = "EmpID"
        sprReport_Sheet1.Columns(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        sprReport_Sheet1.Columns(1).Label = "Employee Name"
        sprReport_Sheet1.Columns(1).Tag = "FirstName"

        sprReport_Sheet1.Columns(2).Label = "Branch"
        sprReport_Sheet1.Columns(2).Tag = "Branch"
        sprReport_Sheet1.Columns(2).AllowAutoFilter = True

        sprReport_Sheet1.Columns(3).Label = "Designation"
        sprReport_Sheet1.Columns(3).Tag = "Designation"
        sprReport_Sheet1.Columns(3).AllowAutoFilter = True

        sprReport_Sheet1.Columns(4).Label = "Department"
        sprReport_Sheet1.Columns(4).Tag = "Department"
        sprReport_Sheet1.Columns(4).AllowAutoFilter = True

        sprReport_Sheet1.Columns(5).Label = "Date of Birth"
        sprReport_Sheet1.Columns(5).Tag = "DOB"
        sprReport_Sheet1.Columns(5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        sprReport_Sheet1.Columns(6).Label = "Age"
        sprReport_Sheet1.Columns(6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        sprReport_Sheet1.Columns(7).Label = "Date of join"
        sprReport_Sheet1.Columns(7).Tag = "JoinDate"
        sprReport_Sheet1.Columns(7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        sprReport_Sheet1.Columns(8).Label = "Retirement Age"
        sprReport_Sheet1.Columns(8).Tag = "RetirementAge"
        sprReport_Sheet1.Columns(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

        sprReport_Sheet1.Columns(9).Label = "Pay Scale"
        sprReport_Sheet1.Columns(9).AllowAutoFilter = True
        sprReport_Sheet1.Columns(9).Tag = "PayScaleRange"

        ' Despite the tag, this column is filled from RevisionWEFDate in the reading loop.
        sprReport_Sheet1.Columns(10).Label = "Revision w.e.f"
        sprReport_Sheet1.Columns(10).Tag = "PayScaleRange"


        Dim posGrossSalary, posNetSalary As Integer
        Dim dtAll As New DataTable
        ' ToTable with distinct set to True gives one row per different SalaryDetails value in the
        ' default view, so each earning name becomes exactly one column.
        dtAll = dsAllowance.Tables(0).DefaultView.ToTable(True, "SalaryDetails")
        I = 11
        For J = 0 To dtAll.Rows.Count - 1
            ' Null or blank names are skipped and do not use up a column index.
            If Trim(IIf(IsDBNull(dtAll.Rows(J).Item(0)) = True, "", dtAll.Rows(J).Item(0))) <> "" Then
                If I >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                sprReport_Sheet1.Columns(I).Label = dtAll.Rows(J).Item(0)
                ' Basic Pay* is already in the select list, so it is skipped here; adding it again
                ' would select the same column twice.
                If sprReport_Sheet1.Columns(I).Label <> "Basic Pay*" Then
                    If Tmp_Amount_Computation = "" Then
                        ' A closing bracket in a name is doubled to escape it inside a bracketed
                        ' SQL Server identifier, e.g. a label "HRA]x" becomes X.[HRA]]x].
                        Tmp_Amount_Computation = "X.[" & Replace(sprReport_Sheet1.Columns(I).Label, "]", "]]") & "]"
                    Else
                        Tmp_Amount_Computation = Tmp_Amount_Computation & ",X.[" & Replace(sprReport_Sheet1.Columns(I).Label, "]", "]]") & "]"
                    End If
                End If

                sprReport_Sheet1.Columns(I).Tag = "[" & sprReport_Sheet1.Columns(I).Label & "]"
                sprReport_Sheet1.Columns(I).Width = sprReport_Sheet1.Columns(I).GetPreferredWidth
                I = I + 1
            End If
        Next

        If I >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        sprReport_Sheet1.Columns(I).Label = "Gross Salary"
        ' Columns 11 up to posGrossSalary - 1 are the earnings summed into this column for each
        ' row.
        posGrossSalary = I
        I = I + 1

        dtAll.Clear()
        ' Every non-blank distinct deduction name becomes a column and is added to the select
        ' list, with no name excluded.
        dtAll = dsAllowance.Tables(0).DefaultView.ToTable(True, "DeductionDetails")
        For J = 0 To dtAll.Rows.Count - 1
            If Trim(IIf(IsDBNull(dtAll.Rows(J).Item(0)) = True, "", dtAll.Rows(J).Item(0))) <> "" Then
                If I >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
                sprReport_Sheet1.Columns(I).Label = dtAll.Rows(J).Item(0)
                sprReport_Sheet1.Columns(I).Width = sprReport_Sheet1.Columns(I).GetPreferredWidth
                If Tmp_Amount_Computation = "" Then
                    Tmp_Amount_Computation = "X.[" & Replace(sprReport_Sheet1.Columns(I).Label, "]", "]]") & "]"
                Else
                    Tmp_Amount_Computation = Tmp_Amount_Computation & ",X.[" & Replace(sprReport_Sheet1.Columns(I).Label, "]", "]]") & "]"
                End If

                sprReport_Sheet1.Columns(I).Tag = "[" & sprReport_Sheet1.Columns(I).Label & "]"
                I = I + 1
            End If
        Next

        If I >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        sprReport_Sheet1.Columns(I).Label = "Net Salary"
        ' Columns posGrossSalary + 1 up to posNetSalary - 1 are the deductions subtracted to get
        ' net pay.
        posNetSalary = I

        I = I + 1
        If I >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        sprReport_Sheet1.Columns(I).Label = "Salary paid from"
        sprReport_Sheet1.Columns(I).Tag = "Branch"

        I = I + 1
        If I >= sprReport_Sheet1.ColumnCount - 1 Then sprReport_Sheet1.ColumnCount = sprReport_Sheet1.ColumnCount + 1
        sprReport_Sheet1.Columns(I).Label = "Working at"
        sprReport_Sheet1.Columns(I).Tag = "WorkingAT"

        ' The count is set exactly here, so the last two columns are "Salary paid from" and
        ' "Working at"; the reading loop addresses them as ColumnCount - 2 and ColumnCount - 1.
        sprReport_Sheet1.ColumnCount = I + 1

        ' The pay-scale list is loaded only while dsPayScale has no tables, so later runs reuse
        ' the data already filled.
        If dsPayScale.Tables.Count = 0 Then
            StrSql = "Select Distinct PayScaleName,Payscale From [Pay Scales List] Where PayScaleName Is Not Null And PayScaleName <> ' ' And DeductorAssesseeNo  =" & intDeductorAssesseeNo.ToString & " Order By PayScaleName"
            CheckDatabaseConnection()
            adPayScale = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adPayScale.Fill(dsPayScale, "PayscaleRanges")
        End If

        ' Every EmployeeInfo row for the deductor is kept through the LEFT OUTER JOIN. P holds
        ' salary rows whose AY is the latest one up to @AY for that employee, and whose MonthNo
        ' equals both the highest month of that AY and the highest month for @AY itself. Employees
        ' with no matching row get nulls, which later show as zero amounts.
        StrSql = "Select P.*, A.FirstName,A.MiddleName,A.LastName,A.EmpID,A.DOB,A.Designation,A.ERUA,A.JoinDate,A.Department,A.Branch,A.PayScaleRange, " & _
                " A.EmployementType,A.RetirementAge,WorkingAT,A.EmployeeId AS EID,A.DeductorId As DID,A.SrNo,A.leavingdate" & _
                " From [EmployeeInfo] A  LEFT OUTER JOIN " & _
                " (Select " & Tmp_Amount_Computation & ", X.EmployeeId,X.DeductorId,X.MonthName,X.RevisionWEFDate" & _
                " From [Deductor Salray Detail] X Where X.MonthNo=(Select Max(MonthNo) From  [Deductor Salray Detail]" & _
                " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorID=" & intDeductorId.ToString & "" & _
                " And EmployeeID=X.EmployeeID And  AY =(Select Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorID=" & intDeductorId.ToString & "" & _
                " And EmployeeID=X.EmployeeID And AY<=@AY)) And " & _
                " X.AY=(Select Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorID=" & intDeductorId.ToString & "" & _
                " And EmployeeID=X.EmployeeID And AY<=@AY) And  " & _
                " X.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And " & _
                " X.MonthNo=(Select Max(MonthNo) From [Deductor Salray Detail] Where DeductorAssesseeNo=X.DeductorAssesseeNo And DeductorId=X.DeductorId " & _
                " And EmployeeId=X.EmployeeId And AY=@AY)) P On " & _
                " A.DeductorId = P.DeductorId And A.EmployeeId = P.EmployeeId" & _
                " Where A.DeductorId=" & intDeductorId.ToString

        ' Show_R keeps ERUA 1 or null, Show_U keeps ERUA 0, and any other setting adds no ERUA
        ' filter.
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                StrSql = StrSql & " And (A.ERUA=1 Or A.ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                StrSql = StrSql & " And A.ERUA=0"
        End Select

        If chkIncludeLeftEmployee.Checked = True Then
            StrSql = StrSql
        Else
            ' Unless left employees are included, only employees whose leaving date is null,
            ' empty, or the blank date mask are kept.
            StrSql = StrSql & " And (A.LeavingDate Is Null Or A.LeavingDate = '' Or  " & _
                            " A.LeavingDate = '  /  /    ')"

        End If

        ' The ADMIN user, or office type index 2, sees all branches; any other user is limited to
        ' branches listed for them in UserBranchPermission.
        If UCase(strLoginUserName) = "ADMIN" Or frmOrganisationIndex.cboOfficeType.SelectedIndex = 2 Then
        Else
            ' The UserBranchPermission user name is upper-cased in SQL and @UserName is passed
            ' upper-cased, so the match ignores case.
            StrSql = StrSql & " And A.Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
        End If

        Dim ColumnCaption As String
        ' The rows with SortOn = 1, ordered by SortingOrder, give the ORDER BY columns; rows with
        ' a null or empty DBColumnName are skipped.
        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ").Length > 0 Then
            For I = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC").Length - 1
                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(I).Item("DBColumnName")) = True, "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(I).Item("DBColumnName")) <> "" Then
                    ' strOrderBy is not cleared in this method, so these columns are appended to
                    ' whatever text it already holds.
                    If strOrderBy = "" Then
                        strOrderBy = " Order By " & dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(I).Item("DBColumnName")
                    Else
                        strOrderBy = strOrderBy & " , " & dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ", "SortingOrder ASC")(I).Item("DBColumnName")
                    End If
                End If
            Next
        End If
        If Trim(strOrderBy) <> "" Then
            StrSql = StrSql & strOrderBy
        Else
            ' With no configured sort, the order is employee code or serial number if those
            ' settings are on, otherwise first name.
            If blnAlwaysSortEmployeeByCode Then
                StrSql = StrSql & " Order By A.EmpID"
            ElseIf blnSortEmployeeBySrNo Then
                StrSql = StrSql & " Order By A.SrNo"
            Else
                StrSql = StrSql & " Order By A.FirstName"
            End If
        End If

        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' @AY is the first four characters of the chosen financial year text, and the query
        ' compares it with AY.
        sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
        sqlCmdTPForms.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
        ' A CommandTimeout of 0 makes the command wait without a time limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        ' The Finally closes the reader even if filling the grid throws.
        Try

        'Put The Data in Grid from Database Query
        If sqlReaderTPForms.HasRows = True Then
            I = 0
            While sqlReaderTPForms.Read = True
                ' Rows grow one at a time so that a spare row always stays after the one being
                ' written.
                If I >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                sprReport_Sheet1.Cells(I, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmpID")) = True, "", sqlReaderTPForms.Item("EmpID"))

                ' Missing name parts become empty strings before the parts are joined with single
                ' spaces and trimmed.
                strName = IIf(IsDBNull(sqlReaderTPForms.Item("FirstName")) = True, "", sqlReaderTPForms.Item("FirstName"))
                strName = strName + Space(1) + IIf(IsDBNull(sqlReaderTPForms.Item("MiddleName")) = True, "", sqlReaderTPForms.Item("MiddleName"))
                strName = strName + Space(1) + IIf(IsDBNull(sqlReaderTPForms.Item("LastName")) = True, "", sqlReaderTPForms.Item("LastName"))
                sprReport_Sheet1.Cells(I, 1).Text = StanderdizeCapitalisation(Trim(strName))
                sprReport_Sheet1.Cells(I, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Branch")) = True, "", sqlReaderTPForms.Item("Branch"))
                sprReport_Sheet1.Cells(I, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Designation")) = True, "", sqlReaderTPForms.Item("Designation"))
                sprReport_Sheet1.Cells(I, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Department")) = True, "", sqlReaderTPForms.Item("Department"))
                sprReport_Sheet1.Cells(I, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DOB")) = True, "", sqlReaderTPForms.Item("DOB"))
                ' The blank date mask is cleared so that IsDate fails and no age is computed.
                If sprReport_Sheet1.Cells(I, 5).Text = "  /  /" Then sprReport_Sheet1.Cells(I, 5).ResetText()
                If IsDate(sprReport_Sheet1.Cells(I, 5).Text) = True Then
                    ' DateDiff by year counts calendar-year boundaries rather than completed
                    ' years, so one is taken off while this year's birthday is still to come.
                    Dim dtDOB As Date = DateValue(sprReport_Sheet1.Cells(I, 5).Text)
                    ' For example, with a date of birth of 15/08/1990 and today 10/03/2024,
                    ' DateDiff gives 34. 15/08/2024 is after today, so the age shown is 33.
                    sprReport_Sheet1.Cells(I, 6).Text = DateDiff(DateInterval.Year, dtDOB, Today()) - If(dtDOB.AddYears(CInt(DateDiff(DateInterval.Year, dtDOB, Today()))) > Today(), 1, 0)
                    sprReport_Sheet1.Cells(I, 5).Text = Format(DateValue(sprReport_Sheet1.Cells(I, 5).Text), "dd/MM/yyyy")
                End If
                sprReport_Sheet1.Cells(I, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("JoinDate")) = True, "", sqlReaderTPForms.Item("JoinDate"))
                If IsDate(sprReport_Sheet1.Cells(I, 7).Text) = True Then sprReport_Sheet1.Cells(I, 7).Text = Format(DateValue(sprReport_Sheet1.Cells(I, 7).Text), "dd/MM/yyyy")
                sprReport_Sheet1.Cells(I, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("RetirementAge")) = True, "", sqlReaderTPForms.Item("RetirementAge"))

                Dim strPayScaleName As String = IIf(IsDBNull(sqlReaderTPForms.Item("PayScaleRange")) = True, "", sqlReaderTPForms.Item("PayScaleRange"))
                If strPayScaleName <> "" Then
                    ' Single quotes are doubled for the DataTable.Select filter. The cell shows
                    ' the second field (Payscale) of the first match, and stays empty if there is
                    ' no match.
                    If dsPayScale.Tables(0).Select("PayScaleName ='" & Replace(strPayScaleName, "'", "''") & "'").Length > 0 Then
                        sprReport_Sheet1.Cells(I, 9).Text = dsPayScale.Tables(0).Select("PayScaleName ='" & Replace(strPayScaleName, "'", "''") & "'")(0).ItemArray(1)
                    End If
                End If
                sprReport_Sheet1.Cells(I, 10).Text = IIf(IsDBNull(sqlReaderTPForms.Item("RevisionWEFDate")) = True, "", sqlReaderTPForms.Item("RevisionWEFDate"))
                If IsDate(sprReport_Sheet1.Cells(I, 10).Text) = True Then sprReport_Sheet1.Cells(I, 10).Text = Format(DateValue(sprReport_Sheet1.Cells(I, 10).Text), "dd/MM/yyyy")

                For J = 11 To posGrossSalary - 1
                    ColumnCaption = sprReport_Sheet1.Columns(J).Label
                    ' Each earnings column is read from the reader by its label, which matches the
                    ' name the X.[...] select list gives it. A null amount shows as 0.
                    sprReport_Sheet1.Cells(I, J).Text = IIf(IsDBNull(sqlReaderTPForms.Item(ColumnCaption)) = True, 0, sqlReaderTPForms.Item(ColumnCaption))
                    ' The gross cell starts empty and Val of empty text is 0, so it accumulates
                    ' the row's earnings one column at a time.
                    sprReport_Sheet1.Cells(I, posGrossSalary).Text = Val(sprReport_Sheet1.Cells(I, posGrossSalary).Text) + Val(sprReport_Sheet1.Cells(I, J).Text)
                    ' The width is reset to 100 for every row, so it only takes effect when there
                    ' is at least one row.
                    sprReport_Sheet1.Columns(J).Width = 100
                Next J

                For J = posGrossSalary + 1 To posNetSalary - 1
                    ColumnCaption = sprReport_Sheet1.Columns(J).Label
                    sprReport_Sheet1.Cells(I, J).Text = IIf(IsDBNull(sqlReaderTPForms.Item(ColumnCaption)) = True, 0, sqlReaderTPForms.Item(ColumnCaption))
                    ' The net cell temporarily holds the total of the deductions until the line
                    ' below replaces it.
                    sprReport_Sheet1.Cells(I, posNetSalary).Text = Val(sprReport_Sheet1.Cells(I, posNetSalary).Text) + Val(sprReport_Sheet1.Cells(I, J).Text)
                    sprReport_Sheet1.Columns(J).Width = 100
                Next J

                ' Net is gross minus total deductions, floored at zero: gross 30000 with
                ' deductions 2500 and 500 gives 27000, and deductions of 35000 give 0.
                sprReport_Sheet1.Cells(I, posNetSalary).Text = IIf(Val(sprReport_Sheet1.Cells(I, posGrossSalary).Text) - Val(sprReport_Sheet1.Cells(I, posNetSalary).Text) < 0, 0, Val(sprReport_Sheet1.Cells(I, posGrossSalary).Text) - Val(sprReport_Sheet1.Cells(I, posNetSalary).Text))


                ' "Salary paid from" copies the Branch text already written in column 2.
                sprReport_Sheet1.Cells(I, sprReport_Sheet1.ColumnCount - 2).Text = sprReport_Sheet1.Cells(I, 2).Text
                sprReport_Sheet1.Cells(I, sprReport_Sheet1.ColumnCount - 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("WorkingAT")) = True, "", sqlReaderTPForms.Item("WorkingAT"))
                I = I + 1
            End While
        End If
        ' Only columns 0 to 9 are sized to their content here; the visibility pass below can
        ' override these widths.
        sprReport_Sheet1.Columns(0).Width = sprReport_Sheet1.Columns(0).GetPreferredWidth()
        sprReport_Sheet1.Columns(1).Width = sprReport_Sheet1.Columns(1).GetPreferredWidth()
        sprReport_Sheet1.Columns(2).Width = sprReport_Sheet1.Columns(2).GetPreferredWidth()
        sprReport_Sheet1.Columns(3).Width = sprReport_Sheet1.Columns(3).GetPreferredWidth()
        sprReport_Sheet1.Columns(4).Width = sprReport_Sheet1.Columns(4).GetPreferredWidth()
        sprReport_Sheet1.Columns(5).Width = sprReport_Sheet1.Columns(5).GetPreferredWidth()
        sprReport_Sheet1.Columns(6).Width = sprReport_Sheet1.Columns(6).GetPreferredWidth()
        sprReport_Sheet1.Columns(7).Width = sprReport_Sheet1.Columns(7).GetPreferredWidth()
        sprReport_Sheet1.Columns(8).Width = sprReport_Sheet1.Columns(8).GetPreferredWidth()
        sprReport_Sheet1.Columns(9).Width = sprReport_Sheet1.Columns(9).GetPreferredWidth()

        Finally
            sqlReaderTPForms.Close()
        End Try

        ' This pass runs only when the report has any structure rows. A column whose label matches
        ' a ColumnName is shown with the stored ColumnWidth (null gives 0) when ColumnVisibleValue
        ' is true. A null or false value hides it, and an unmatched column is shown at its
        ' preferred width.
        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "").Length > 0 Then
            For I = 0 To sprReport_Sheet1.ColumnCount - 1
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprReport_Sheet1.Columns(I).Label, "'", "''") & "'").Length > 0 Then
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprReport_Sheet1.Columns(I).Label, "'", "''") & "'")(0).Item("ColumnVisibleValue")) = True, False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprReport_Sheet1.Columns(I).Label, "'", "''") & "'")(0).Item("ColumnVisibleValue")) = True Then
                        sprReport_Sheet1.Columns(I).Visible = True
                        sprReport_Sheet1.Columns(I).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprReport_Sheet1.Columns(I).Label, "'", "''") & "'")(0).Item("ColumnWidth")) = True, 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & Replace(sprReport_Sheet1.Columns(I).Label, "'", "''") & "'")(0).Item("ColumnWidth"))
                    Else
                        sprReport_Sheet1.Columns(I).Visible = False
                    End If
                Else
                    sprReport_Sheet1.Columns(I).Visible = True
                    sprReport_Sheet1.Columns(I).Width = sprReport_Sheet1.Columns(I).GetPreferredWidth()
                End If
            Next
        End If

        ' Trimming to the non-empty row count drops the spare rows, leaving exactly one row per
        ' employee read.
        sprReport_Sheet1.RowCount = sprReport_Sheet1.NonEmptyRowCount
        If sprReport_Sheet1.RowCount > 0 Then
            I = sprReport_Sheet1.RowCount
            If I >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1



            sprReport_Sheet1.Cells(I, 0).ColumnSpan = 2
            sprReport_Sheet1.Cells(I, 0).Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            sprReport_Sheet1.Cells(I, 2).Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            sprReport_Sheet1.Cells(I, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            sprReport_Sheet1.Cells(I, 0).Text = "Total Employees :"
            ' RowCount now includes the totals row, so subtracting one gives the employee count:
            ' with 12 employees, RowCount is 13 and "12" is shown.
            sprReport_Sheet1.Cells(I, 2).Text = (sprReport_Sheet1.RowCount - 1).ToString
            ' The count cell spans from column 2 to the last column, and the label cell spans
            ' columns 0 and 1.
            sprReport_Sheet1.Cells(I, 2).ColumnSpan = sprReport_Sheet1.ColumnCount - 2
            sprReport_Sheet1.Cells(I, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            sprReport_Sheet1.Cells(I, 0).BackColor = Color.LightBlue
            sprReport_Sheet1.Cells(I, 0).ForeColor = Color.MidnightBlue
            sprReport_Sheet1.Cells(I, 0).Border = SprCellBorder
            sprReport_Sheet1.Cells(I, 2).BackColor = Color.LightBlue
            sprReport_Sheet1.Cells(I, 2).ForeColor = Color.MidnightBlue
            sprReport_Sheet1.Cells(I, 2).Border = SprCellBorder

        End If

        ' The cursor is restored only when the method reaches this line.
        Me.Cursor = Cursors.Default                  ' default cursor 

    End Sub


End Class
