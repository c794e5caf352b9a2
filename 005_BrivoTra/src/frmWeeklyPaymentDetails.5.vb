' Fills the attendance register sheet with one week's saved payment figures for the current
' deductor's daily-wage employees, then adds a totals row. A single nested SQL query left-joins
' employee records to that week's payment rows and right-joins PF and ESIC details onto them,
' narrowed by the form's branch, location, department, class and status combos. The reader loop
' copies every figure for employees with a saved payment row. Employees without one get only
' identity, the week's day count and PF/ESIC cells, and only if their joining and leaving dates
' overlap the week. Column positions come from form-level fields such as intSpecialAllowance and
' intGrossSalaryColumn, and the sheet's second header row names the allowance and deduction
' columns, so those headers must match the query's column names.
Partial Public Class frmWeeklyPaymentDetails
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes the week from cboWeek.SelectedIndex, the month from cboMonth.Text and the year from
    ''' strFinancialYear. The day-count and overlap checks use strWeekStartDate and strWeekEndDate,
    ''' so these must already hold parseable dates for the chosen week. Any exception is logged and
    ''' not rethrown, so callers get a partly filled sheet rather than an error.
    ''' </summary>
    Private Sub LoadWeeklyPayemntDetails()
        '---------------------------------------------------------------------------------
        ' Purpose: This SP helps to display the employees details
        '---------------------------------------------------------------------------------
        Dim strDateOfBirth As String, strOrginalDateOfBirth As String, strDateOfJoining As String, strOrignalDateOfLeaving As String
        Dim strDateofLeaving As String
        Dim i As Integer
        Dim j As Integer
        Dim strColumnName As String
        Try

            ' Subquery B holds this week's payment rows, and its LEFT JOIN keeps employees with no
            ' payment row, whose PaymentID is then null. The PF and ESIC RIGHT JOINs keep every
            ' employee row even without PF or ESIC details. The string is left open so that the
            ' filters appended below land inside the employee subquery's WHERE clause.
            StrSql = "Select S.EmployeeID As ESICEmpID,S.ESICEffectiveDate,S.ESICApplicable,M.* From " &
                "[Employee ESIC Details] S RIGHT JOIN  (" &
                "Select Distinct  P.EmployeeID As PFEmpID, P.PFApplicableDate,P.PFAmountConsidered,P.PFApplicable,R.* From" &
                " [Employee PFVPF Details] P RIGHT JOIN (Select A.EmployeeId,A.FirstName,A.MiddleName,A.LastName," &
                "A.JoinDate,A.LeavingDate,A.Branch,A.WorkingAt,A.Department,A.Designation,A.[Group],A.Sex," &
                "A.EmpID,A.ERUA,B.* From [EmployeeInfo] A  LEFT JOIN (Select EmployeeID As PaymentID,TotalWorkingDays,ActualWorkingDays,NoofSHiftWorked,UnpaidLeaves, ExtraWorkingDays,SPLAllowance, " &
                " GrossSalary,SPLDeduction,PF,ESIC,PT,SalaryAfterDeduction,Advance,Overtime,OvertimeHr,SalaryPayable,   " & strAllowances &
                " From [Weekly Payment Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " " &
                " And FY=@FY And Upper(SalMonth)=@SalMonth And WeekNo=" & cboWeek.SelectedIndex.ToString & "" &
                "   ) B On  A.EmployeeId=B.PaymentID Where A.DeductorId=" & intDeductorId.ToString & " And  A.PaymentType=" & Convert.ToInt16(1).ToString & "" &
                " And Upper(A.EmployementType)='ON DAILYWAGES'"
            ' Show_R keeps employees whose ERUA is 1 or null, and Show_U keeps those with ERUA 0.
            ' Any other setting adds no ERUA condition.
            Select Case frmOrganisationIndex.varRUSDA
                Case frmOrganisationIndex.RUSDA.Show_R
                    StrSql = StrSql & " And (A.ERUA=1 Or A.ERUA Is Null)"
                Case frmOrganisationIndex.RUSDA.Show_U
                    StrSql = StrSql & " And A.ERUA=0"
            End Select
            ' Index 0 or -1 means no filter. Any other selection compares the upper-cased branch
            ' with @Branch, and the same pattern repeats for location, department and class.
            Select Case cboBranch.SelectedIndex
                Case -1, 0
                    StrSql = StrSql
                Case Else
                    StrSql = StrSql & " And Upper(A.Branch)=@Branch"
            End Select
            Select Case cboWorkingAT.SelectedIndex
                Case -1, 0
                    StrSql = StrSql
                Case Else
                    StrSql = StrSql & " And Upper(A.WorkingAt)=@WorkingAt"
            End Select
            Select Case cboDepartment.SelectedIndex
                Case -1, 0
                    StrSql = StrSql
                Case Else
                    StrSql = StrSql & " And Upper(A.Department)=@Department"
            End Select
            Select Case cboClass.SelectedIndex
                Case -1, 0
                    StrSql = StrSql
                Case Else
                    StrSql = StrSql & " And Upper(A.[Group])=@ClassGroup"
            End Select
            ' One combo mixes three kinds of filter: 1 and 2 test for PF detail rows, 3 and 4 for
            ' ESIC detail rows (both under the deductor assessee number), and 5 and 6 test sex.
            ' Index 0 or -1 adds nothing.
            Select Case cboPFStatus.SelectedIndex
                Case -1, 0
                    StrSql = StrSql
                Case 1
                    StrSql = StrSql & " And A.EmployeeId In (Select Distinct EmployeeID From [Employee PFVPF Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                Case 2
                    StrSql = StrSql & " And A.EmployeeId  Not In (Select Distinct EmployeeID From [Employee PFVPF Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                Case 3
                    StrSql = StrSql & " And A.EmployeeId In (Select Distinct EmployeeID From [Employee ESIC Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " )"
                Case 4
                    StrSql = StrSql & " And A.EmployeeId Not In (Select Distinct  EmployeeID From [Employee ESIC Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " )"
                Case 5
                    StrSql = StrSql & " And Upper(A.Sex)='FEMALE'"
                Case 6
                    StrSql = StrSql & " And Upper(A.Sex)='MALE'"


            End Select

            ' Closes the employee subquery R and the PF subquery M, which the filters above depend
            ' on.
            StrSql = StrSql & ") R On P.EmployeeID=R.EmployeeID ) M On  S.EmployeeID = M.EmployeeID Where M.EmployeeID Is Not Null"
            ' Sorts by the employee code when the setting asks for it, otherwise by name parts.
            If blnAlwaysSortEmployeeByCode Then
                StrSql = StrSql & " Order By EmpID"
            Else
                StrSql = StrSql & " Order By FirstName,MiddleName,LastName"
            End If


            sqlCmdTPForms = New System.Data.SqlClient.SqlCommand(StrSql, cnTpForms)
            ' A timeout of zero lets the query run without a time limit.
            sqlCmdTPForms.CommandTimeout = 0
            ' FY is matched against the first four characters of strFinancialYear.
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(strFinancialYear, 4))
            ' Month is compared upper-cased on both sides, so the combo's letter case does not
            ' matter.
            sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", UCase(cboMonth.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@WorkingAt", UCase(cboWorkingAT.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@Department", UCase(cboDepartment.Text))
            sqlCmdTPForms.Parameters.AddWithValue("@ClassGroup", UCase(cboClass.Text))
            ' ExecuteReader needs cnTpForms to be open already; this method neither opens nor
            ' closes the connection.
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows Then
                i = 0
                While sqlReaderTPForms.Read
                    ' Keeps at least one spare row past row i. The sheet can also grow for records
                    ' that are skipped later, and the finally block trims such spare rows.
                    If i >= sprAttaindenceReg_Sheet1.RowCount - 1 Then
                        sprAttaindenceReg_Sheet1.RowCount = sprAttaindenceReg_Sheet1.RowCount + 1
                    End If


                    ' Missing name parts become empty strings. Trimming after the middle name
                    ' stops a blank middle name leaving a double space: "First", null, "Last"
                    ' gives "First Last".
                    strName = IIf(IsDBNull(sqlReaderTPForms.Item("FirstName")), "", sqlReaderTPForms.Item("FirstName"))
                    strName = strName + Space(1) + IIf(IsDBNull(sqlReaderTPForms.Item("MiddleName")), "", sqlReaderTPForms.Item("MiddleName"))
                    strName = Trim(strName) + Space(1) + IIf(IsDBNull(sqlReaderTPForms.Item("LastName")), "", sqlReaderTPForms.Item("LastName"))

                    ' A non-null PaymentID means a saved payment row exists for this week, so
                    ' every stored figure is copied.
                    If IsDBNull(sqlReaderTPForms.Item("PaymentID")) = False Then
                        sprAttaindenceReg_Sheet1.Cells(i, 0).Text = sqlReaderTPForms.Item("EmployeeID")
                        sprAttaindenceReg_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmpID")), "", sqlReaderTPForms.Item("EmpID"))
                        sprAttaindenceReg_Sheet1.Cells(i, 2).Text = strName
                        sprAttaindenceReg_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalWorkingDays")), 0, sqlReaderTPForms.Item("TotalWorkingDays"))
                        sprAttaindenceReg_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ActualWorkingDays")), 0, sqlReaderTPForms.Item("ActualWorkingDays"))
                        ' Actual days, extra days, overtime hours, special allowance, special
                        ' deduction and advance are marked Locked, while the other figures are
                        ' not.
                        sprAttaindenceReg_Sheet1.Cells(i, 4).Locked = True '05-May-2015
                        sprAttaindenceReg_Sheet1.Cells(i, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("NoofSHiftWorked")), 0, sqlReaderTPForms.Item("NoofSHiftWorked"))
                        sprAttaindenceReg_Sheet1.Cells(i, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("UnpaidLeaves")), 0, sqlReaderTPForms.Item("UnpaidLeaves"))
                        sprAttaindenceReg_Sheet1.Cells(i, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ExtraWorkingDays")), 0, sqlReaderTPForms.Item("ExtraWorkingDays"))
                        sprAttaindenceReg_Sheet1.Cells(i, 7).Locked = True
                        sprAttaindenceReg_Sheet1.Cells(i, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("OvertimeHr")), 0, sqlReaderTPForms.Item("OvertimeHr"))
                        sprAttaindenceReg_Sheet1.Cells(i, 8).Locked = True
                        ' Columns 9 to intSpecialAllowance-1 are allowance columns, and each one's
                        ' text in header row 1 is used as the reader column name. A header missing
                        ' from the result raises an exception, which ends loading through the
                        ' Catch.
                        For j = 9 To intSpecialAllowance - 1
                            strColumnName = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, j).Text
                            sprAttaindenceReg_Sheet1.Cells(i, j).Text = IIf(IsDBNull(sqlReaderTPForms.Item(strColumnName)), 0, sqlReaderTPForms.Item(strColumnName))
                        Next
                        sprAttaindenceReg_Sheet1.Cells(i, intSpecialAllowance).Text = IIf(IsDBNull(sqlReaderTPForms.Item("SPLAllowance")), 0, sqlReaderTPForms.Item("SPLAllowance"))
                        sprAttaindenceReg_Sheet1.Cells(i, intSpecialAllowance).Locked = True
                        sprAttaindenceReg_Sheet1.Cells(i, intGrossSalaryColumn).Text = IIf(IsDBNull(sqlReaderTPForms.Item("GrossSalary")), 0, sqlReaderTPForms.Item("GrossSalary"))
                        ' Deduction columns between gross salary and special deduction are filled
                        ' the same way, by header name.
                        For j = intGrossSalaryColumn + 1 To intSpecialDeduction - 1
                            strColumnName = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, j).Text
                            sprAttaindenceReg_Sheet1.Cells(i, j).Text = IIf(IsDBNull(sqlReaderTPForms.Item(strColumnName)), 0, sqlReaderTPForms.Item(strColumnName))
                        Next
                        sprAttaindenceReg_Sheet1.Cells(i, intSpecialDeduction).Text = IIf(IsDBNull(sqlReaderTPForms.Item("SPLDeduction")), 0, sqlReaderTPForms.Item("SPLDeduction"))
                        sprAttaindenceReg_Sheet1.Cells(i, intSpecialDeduction).Locked = True
                        sprAttaindenceReg_Sheet1.Cells(i, intPFColumn).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PF")), 0, sqlReaderTPForms.Item("PF"))
                        sprAttaindenceReg_Sheet1.Cells(i, intESICColumn).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ESIC")), 0, sqlReaderTPForms.Item("ESIC"))
                        sprAttaindenceReg_Sheet1.Cells(i, intPTColumn).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PT")), 0, sqlReaderTPForms.Item("PT"))
                        sprAttaindenceReg_Sheet1.Cells(i, intSalaryAfterDeduction).Text = IIf(IsDBNull(sqlReaderTPForms.Item("SalaryAfterDeduction")), 0, sqlReaderTPForms.Item("SalaryAfterDeduction"))
                        sprAttaindenceReg_Sheet1.Cells(i, intAdvanceColumn).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Advance")), 0, sqlReaderTPForms.Item("Advance"))
                        sprAttaindenceReg_Sheet1.Cells(i, intAdvanceColumn).Locked = True
                        sprAttaindenceReg_Sheet1.Cells(i, intOvertimeColumn).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Overtime")), 0, sqlReaderTPForms.Item("Overtime"))
                        ' SalaryPayable always sits in the fourth column from the right, which is
                        ' also the last column the totals loop sums.
                        sprAttaindenceReg_Sheet1.Cells(i, sprAttaindenceReg_Sheet1.ColumnCount - 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("SalaryPayable")), 0, sqlReaderTPForms.Item("SalaryPayable"))

                        ' PF date and amount are shown only when PFApplicable is 1, with null read
                        ' as 0. Tag 1 marks the PF date cell as registered.
                        If IIf(IsDBNull(sqlReaderTPForms.Item("PFApplicable")), 0, sqlReaderTPForms.Item("PFApplicable")) = 1 Then
                            sprAttaindenceReg_Sheet1.Cells(i, intPfRegDateCol).Tag = 1
                            sprAttaindenceReg_Sheet1.Cells(i, intPfRegDateCol).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PFApplicableDate")), "", sqlReaderTPForms.Item("PFApplicableDate")) '02-Jul-2018
                            sprAttaindenceReg_Sheet1.Cells(i, intPfAmountCol).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PFAmountConsidered")), 0, sqlReaderTPForms.Item("PFAmountConsidered"))
                        End If
                        ' ESIC works the same way: the date is shown and the cell tagged only when
                        ' ESICApplicable is 1.
                        If IIf(IsDBNull(sqlReaderTPForms.Item("ESICApplicable")), 0, sqlReaderTPForms.Item("ESICApplicable")) = 1 Then
                            sprAttaindenceReg_Sheet1.Cells(i, intESICRegDateCol).Tag = 1
                            sprAttaindenceReg_Sheet1.Cells(i, intESICRegDateCol).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ESICEffectiveDate")), "", sqlReaderTPForms.Item("ESICEffectiveDate"))
                        End If
                        ' The row index advances only after a row has been written, so a skipped
                        ' record's row is reused by the next one.
                        i = i + 1
                    Else
                        ' In this branch the variable holds JoinDate. An employee with a null or
                        ' unparseable join date gets no row.
                        strOrginalDateOfBirth = IIf(IsDBNull(sqlReaderTPForms.Item("JoinDate")), "", sqlReaderTPForms.Item("JoinDate"))
                        If IsDate(strOrginalDateOfBirth) Then
                            ' Keeps only employees who joined on or before the week's last day.
                            If DateValue(strOrginalDateOfBirth) <= DateValue(strWeekEndDate) Then
                                strOrignalDateOfLeaving = IIf(IsDBNull(sqlReaderTPForms.Item("LeavingDate")), "", sqlReaderTPForms.Item("LeavingDate"))
                                ' With a valid leaving date, the employee is listed only if they
                                ' left on or after the week's first day. With no usable leaving
                                ' date, the Else branch lists them.
                                If IsDate(strOrignalDateOfLeaving) Then
                                    If DateValue(strOrignalDateOfLeaving) >= DateValue(strWeekStartDate) Then
                                        sprAttaindenceReg_Sheet1.Cells(i, 0).Text = sqlReaderTPForms.Item("EmployeeID")
                                        sprAttaindenceReg_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmpID")), "", sqlReaderTPForms.Item("EmpID"))
                                        sprAttaindenceReg_Sheet1.Cells(i, 2).Text = Trim(strName)
                                        ' The day count is inclusive of both ends: a week whose
                                        ' end is six days after its start gives 6 + 1 = 7.
                                        sprAttaindenceReg_Sheet1.Cells(i, 3).Text = DateDiff(DateInterval.Day, DateValue(strWeekStartDate), DateValue(strWeekEndDate)) + 1

                                        If IIf(IsDBNull(sqlReaderTPForms.Item("PFApplicable")), 0, sqlReaderTPForms.Item("PFApplicable")) = 1 Then
                                            sprAttaindenceReg_Sheet1.Cells(i, intPfRegDateCol).Tag = 1
                                            sprAttaindenceReg_Sheet1.Cells(i, intPfRegDateCol).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PFApplicableDate")), "", sqlReaderTPForms.Item("PFApplicableDate"))
                                            sprAttaindenceReg_Sheet1.Cells(i, intPfAmountCol).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PFAmountConsidered")), 0, sqlReaderTPForms.Item("PFAmountConsidered"))
                                        End If
                                        If IIf(IsDBNull(sqlReaderTPForms.Item("ESICApplicable")), 0, sqlReaderTPForms.Item("ESICApplicable")) = 1 Then
                                            sprAttaindenceReg_Sheet1.Cells(i, intESICRegDateCol).Tag = 1
                                            sprAttaindenceReg_Sheet1.Cells(i, intESICRegDateCol).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ESICEffectiveDate")), "", sqlReaderTPForms.Item("ESICEffectiveDate"))
                                        End If
                                        i = i + 1
                                    End If
                                Else
                                    ' An employee with no leaving date gets the same identity,
                                    ' day-count and PF/ESIC cells as in the branch above.
                                    sprAttaindenceReg_Sheet1.Cells(i, 0).Text = sqlReaderTPForms.Item("EmployeeID")
                                    sprAttaindenceReg_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmpID")), "", sqlReaderTPForms.Item("EmpID"))
                                    sprAttaindenceReg_Sheet1.Cells(i, 2).Text = Trim(strName)
                                    sprAttaindenceReg_Sheet1.Cells(i, 3).Text = DateDiff(DateInterval.Day, DateValue(strWeekStartDate), DateValue(strWeekEndDate)) + 1
                                    If IIf(IsDBNull(sqlReaderTPForms.Item("PFApplicable")), 0, sqlReaderTPForms.Item("PFApplicable")) = 1 Then
                                        sprAttaindenceReg_Sheet1.Cells(i, intPfRegDateCol).Tag = 1
                                        sprAttaindenceReg_Sheet1.Cells(i, intPfRegDateCol).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PFApplicableDate")), "", sqlReaderTPForms.Item("PFApplicableDate"))
                                        sprAttaindenceReg_Sheet1.Cells(i, intPfAmountCol).Text = IIf(IsDBNull(sqlReaderTPForms.Item("PFAmountConsidered")), 0, sqlReaderTPForms.Item("PFAmountConsidered"))
                                    End If
                                    If IIf(IsDBNull(sqlReaderTPForms.Item("ESICApplicable")), 0, sqlReaderTPForms.Item("ESICApplicable")) = 1 Then
                                        sprAttaindenceReg_Sheet1.Cells(i, intESICRegDateCol).Tag = 1
                                        sprAttaindenceReg_Sheet1.Cells(i, intESICRegDateCol).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ESICEffectiveDate")), "", sqlReaderTPForms.Item("ESICEffectiveDate"))
                                    End If
                                    i = i + 1
                                End If
                            End If
                        End If

                    End If
                End While

            End If

            ' Cuts the sheet to its filled rows plus one, and that extra row becomes the totals
            ' row at index i.
            sprAttaindenceReg_Sheet1.RowCount = sprAttaindenceReg_Sheet1.NonEmptyRowCount + 1
            i = sprAttaindenceReg_Sheet1.NonEmptyRowCount
            ' The label spans columns 1 and 2 and is right-aligned next to the summed figures.
            sprAttaindenceReg_Sheet1.Cells(i, 1).ColumnSpan = 2
            sprAttaindenceReg_Sheet1.Cells(i, 1).Text = "Total"
            sprAttaindenceReg_Sheet1.Cells(i, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
            sprAttaindenceReg_Sheet1.Rows(i).Border = New FarPoint.Win.LineBorder(Color.Black, 1)


            ' Once "Total" is written, NonEmptyRowCount includes the totals row, so data rows run
            ' from 0 to NonEmptyRowCount-2. For example, 5 data rows put the totals at index 5,
            ' and the loop sums rows 0 to 4.
            For i = 0 To sprAttaindenceReg_Sheet1.NonEmptyRowCount - 2


                ' Only columns 3 through ColumnCount-4 are totalled; the last three columns are left
                ' out. Val turns empty or non-numeric text into 0. The Total row starts empty, so
                ' its first value is the first data row's value.
                For j = 3 To sprAttaindenceReg_Sheet1.ColumnCount - 4
                    sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1, j).Text = Val(sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1, j).Text) + Val(sprAttaindenceReg_Sheet1.Cells(i, j).Text)
                Next
            Next
        Catch ex As Exception
            ' Logs the message under this method's name, and the Finally block still runs.
            Errors.LogError(ex.Message, "LoadWeeklyPayemntDetails", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' Closes the reader only if ExecuteReader got far enough to create one.
            If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
            ' Clears the changed flag so the freshly loaded values count as unmodified.
            blnWeeklyPaymentDetailsChanged = False
            ' Drops any spare rows added by the read loop beyond the last filled row.
            sprAttaindenceReg_Sheet1.RowCount = sprAttaindenceReg_Sheet1.NonEmptyRowCount
            ' Restores the default cursor on every exit path, including after an error.
            Cursor = Cursors.Default
        End Try
    End Sub

End Class
