' Saves the pay-structure grid back to the database and writes a modification-log entry for each
' saved row. InsertPaymentRows loads the deductor's existing pay rows and log rows into
' DataTables. It walks the grid, updating a matching pay row or adding a new one, and appends a
' log row for every row it saves. Command builders then push both tables to the server, pay rows
' first. SalaryIncrementDuration is called once per saved row to turn an increment slab and
' starting month into a "MON-year" label.
Imports System.Data.SqlClient

Partial Public Class frmEmployeepayStructure
    Inherits System.Windows.Forms.Form

#Region "Code related Save functionality"
    ''' <summary>
    ''' Saves only grid rows whose modified-by cell carries Tag "1". Each such row becomes an update
    ''' or an insert in the pay table plus one new log row. Nothing reaches the server until both
    ''' adapters' Update calls at the end, so an exception part-way through the loop saves nothing.
    ''' </summary>
    Private Sub InsertPaymentRows()
        Try
            Cursor = Cursors.WaitCursor
            Dim strFormulaChangedFlag As String
            Dim strMont As String
            Dim ds As New DataSet
            Dim da As New SqlDataAdapter
            Dim dt As New DataTable
            Dim da1 As New SqlDataAdapter
            Dim dt1 As New DataTable
            Dim dr As DataRow
            Dim dr1 As DataRow
            Dim sqlBuilder As New SqlCommandBuilder
            Dim i As Integer
            Dim j As Integer
            Dim strRemarks As String
            Dim strFilterCriteria As String
            ' AY is the first four characters of the financial-year text. The same value goes into
            ' the per-row filter and into new rows, so lookups and inserts agree on it.
            StrSql = "Select * From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And AY=@AY"
            CheckDatabaseConnection()
            da = New SqlDataAdapter(StrSql, cnTpForms)
            da.SelectCommand.Parameters.AddWithValue("@AY", Strings.Left(cboFinancialYear.Text, 4))
            da.Fill(ds, "PayStructure")
            dt = ds.Tables("PayStructure")

            'Insert Information in Modification Log against the selected Deductor
            StrSql = "Select * From [PayscaleModifiedLog] Where  DeductorId=" & intDeductorId.ToString & " And FY=@FY"
            CheckDatabaseConnection()
            da1 = New SqlDataAdapter(StrSql, cnTpForms)
            da1.SelectCommand.Parameters.AddWithValue("@FY", cboFinancialYear.Text)
            ' The log table is filled directly rather than through the DataSet. Only the rows
            ' appended below are new, so the later Update issues inserts for just those rows.
            da1.Fill(dt1)
            ' Only non-empty grid rows are visited. The Tag "1" on the modified-by cell is what
            ' marks a row as needing a save.
            For i = 0 To sprPaymentStructure_Sheet1.NonEmptyRowCount - 1
                If CStr(sprPaymentStructure_Sheet1.Cells(i, intSalaryModifiedByColumn).Tag) = "1" Then
                    ' Every tagged row that is not BlueViolet is reset to black. The test below
                    ' therefore passes for all tagged rows except BlueViolet ones, which are
                    ' skipped entirely, log row included.
                    If sprPaymentStructure_Sheet1.Rows(i).ForeColor <> Color.BlueViolet Then
                        sprPaymentStructure_Sheet1.Rows(i).ForeColor = Color.Black
                    End If
                    If sprPaymentStructure_Sheet1.Cells(i, 0).Text <> Nothing And sprPaymentStructure_Sheet1.Cells(i, 3).Text <> "" And sprPaymentStructure_Sheet1.Rows(i).ForeColor = Color.Black Then
                        strMont = sprPaymentStructure_Sheet1.Cells(i, 3).Text
                        ' A pay row is identified by assessee, deductor, employee, AY and month.
                        ' The employee id from cell 0 is left unquoted, so it is compared as a
                        ' number, while AY and month are quoted strings. Only the first match is
                        ' ever updated.
                        strFilterCriteria = "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And EmployeeId=" & sprPaymentStructure_Sheet1.Cells(i, 0).Text.ToString & " And AY='" & Strings.Left(cboFinancialYear.Text, 4) & "' And MonthName='" & strMont & "'"
                        strFormulaChangedFlag = ""
                        ' A match is edited in place and becomes an UPDATE when saved. Otherwise a
                        ' new DataRow is added and becomes an INSERT.
                        If dt.Select(strFilterCriteria).Length > 0 Then
                            dt.Select(strFilterCriteria)(0).Item("MonthNo") = FindMonthIndex(strMont)
                            ' The increment duration is derived from the slab text in the
                            ' increment column and the month in cell 3.
                            dt.Select(strFilterCriteria)(0).Item("IncremenrDuration") = SalaryIncrementDuration(CStr(sprPaymentStructure_Sheet1.Cells(i, intSalaryIncrementColumn).Text), i, CStr(sprPaymentStructure_Sheet1.Cells(i, 3).Text), cboFinancialYear.Text)
                            dt.Select(strFilterCriteria)(0).Item("IncrementSlab") = sprPaymentStructure_Sheet1.Cells(i, intSalaryIncrementColumn).Text
                            dt.Select(strFilterCriteria)(0).Item("PayScaleRange") = sprPaymentStructure_Sheet1.RowHeader.Cells(i, 1).Tag
                            dt.Select(strFilterCriteria)(0).Item("GrossSalary") = Val(sprPaymentStructure_Sheet1.Cells(i, intSalaryColumn).Text)
                            dt.Select(strFilterCriteria)(0).Item("PayGrade") = sprPaymentStructure_Sheet1.Cells(i, 4).Text

                            ' A revision date that does not parse as a date is stored as DBNull
                            ' rather than failing the save.
                            If IsDate(sprPaymentStructure_Sheet1.Cells(i, 5).Text) Then
                                dt.Select(strFilterCriteria)(0).Item("RevisionWEFDate") = DateValue(sprPaymentStructure_Sheet1.Cells(i, 5).Text)
                            Else
                                dt.Select(strFilterCriteria)(0).Item("RevisionWEFDate") = System.DBNull.Value
                            End If
                            ' Grid columns 6 through intSalaryColumn - 1 are copied into DataTable
                            ' columns named by the grid column labels. Those labels must match the
                            ' table's column names, or Item throws and the Catch abandons the
                            ' whole save. Val turns blank or non-numeric text into 0.
                            For j = 6 To intSalaryColumn - 1
                                dt.Select(strFilterCriteria)(0).Item(sprPaymentStructure_Sheet1.Columns(j).Label) = Val(sprPaymentStructure_Sheet1.Cells(i, j).Text)
                                ' Cells tagged 1 add their column label to a "$"-separated list.
                                ' For example, columns labelled A, B and C with A and C tagged
                                ' give "A$C", and no tagged cells leave an empty string.
                                If Val(sprPaymentStructure_Sheet1.Cells(i, j).Tag) = 1 Then
                                    If strFormulaChangedFlag = "" Then
                                        strFormulaChangedFlag = sprPaymentStructure_Sheet1.Columns(j).Label
                                    Else
                                        strFormulaChangedFlag = strFormulaChangedFlag & "$" & sprPaymentStructure_Sheet1.Columns(j).Label
                                    End If
                                End If
                            Next
                            ' The columns between intPTColumn and intDeductionColumn are copied
                            ' the same way, but they never add anything to FormulaChangedFlag.
                            For j = intPTColumn + 1 To intDeductionColumn - 1
                                dt.Select(strFilterCriteria)(0).Item(sprPaymentStructure_Sheet1.Columns(j).Label) = Val(sprPaymentStructure_Sheet1.Cells(i, j).Text)
                            Next

                            dt.Select(strFilterCriteria)(0).Item("FormulaChangedFlag") = strFormulaChangedFlag
                            ' RentedHouse and HRAApplicable are stored as 1 or 0.
                            ' SurchargeApplicable is stored as 1 when ticked and 2 otherwise,
                            ' never 0.
                            dt.Select(strFilterCriteria)(0).Item("RentedHouse") = IIf(sprPaymentStructure_Sheet1.Cells(i, intRentedHouseColumn).Value = True, 1, 0)
                            dt.Select(strFilterCriteria)(0).Item("RentPaidPerMonth") = Val(sprPaymentStructure_Sheet1.Cells(i, intRentPaidColumn).Text)
                            dt.Select(strFilterCriteria)(0).Item("HRAApplicable") = IIf(sprPaymentStructure_Sheet1.Cells(i, intHRAApplicable).Value = True, 1, 0)
                            dt.Select(strFilterCriteria)(0).Item("SurchargeApplicable") = IIf(sprPaymentStructure_Sheet1.Cells(i, intSurchargeApplicableColumn).Value = True, 1, 2)
                            ' Updated rows keep the modified-by name shown in the grid, while new
                            ' rows below take strLoginUserName instead.
                            dt.Select(strFilterCriteria)(0).Item("LastModifiedBy") = sprPaymentStructure_Sheet1.Cells(i, intSalaryModifiedByColumn).Text
                            ' A missing or unparseable modified-on cell falls back to the current
                            ' time.
                            If IsDate(sprPaymentStructure_Sheet1.Cells(i, intSalaryModifiedByColumn + 1).Text) Then
                                dt.Select(strFilterCriteria)(0).Item("LastModifiedOn") = CDate(sprPaymentStructure_Sheet1.Cells(i, intSalaryModifiedByColumn + 1).Text)
                            Else
                                dt.Select(strFilterCriteria)(0).Item("LastModifiedOn") = Now
                            End If
                            ' The grid remark is also kept in strRemarks so that the log row
                            ' written after this branch carries the same text.
                            strRemarks = sprPaymentStructure_Sheet1.Cells(i, intSalaryModifiedByColumn + 2).Text
                            dt.Select(strFilterCriteria)(0).Item("Remark") = strRemarks
                        Else
                            ' A new row must fill the key fields used by the filter above, so a
                            ' later save in the same table finds it instead of adding a duplicate.
                            dr = dt.NewRow
                            dr.Item("DeductorAssesseeNo") = intDeductorAssesseeNo
                            dr.Item("DeductorId") = intDeductorId
                            dr.Item("EmployeeId") = sprPaymentStructure_Sheet1.Cells(i, 0).Text
                            dr.Item("AY") = Strings.Left(cboFinancialYear.Text, 4)
                            dr.Item("MonthName") = strMont
                            dr.Item("MonthNo") = FindMonthIndex(strMont)

                            dr.Item("IncremenrDuration") = SalaryIncrementDuration(CStr(sprPaymentStructure_Sheet1.Cells(i, intSalaryIncrementColumn).Text), i, CStr(sprPaymentStructure_Sheet1.Cells(i, 3).Text), cboFinancialYear.Text)
                            dr.Item("IncrementSlab") = sprPaymentStructure_Sheet1.Cells(i, intSalaryIncrementColumn).Text
                            dr.Item("PayScaleRange") = sprPaymentStructure_Sheet1.RowHeader.Cells(i, 1).Tag
                            dr.Item("GrossSalary") = Val(sprPaymentStructure_Sheet1.Cells(i, intSalaryColumn).Text)
                            dr.Item("PayGrade") = sprPaymentStructure_Sheet1.Cells(i, 4).Text

                            If IsDate(sprPaymentStructure_Sheet1.Cells(i, 5).Text) Then
                                dr.Item("RevisionWEFDate") = DateValue(sprPaymentStructure_Sheet1.Cells(i, 5).Text)
                            Else
                                dr.Item("RevisionWEFDate") = System.DBNull.Value
                            End If
                            For j = 6 To intSalaryColumn - 1
                                dr.Item(sprPaymentStructure_Sheet1.Columns(j).Label) = Val(sprPaymentStructure_Sheet1.Cells(i, j).Text)
                                If Val(sprPaymentStructure_Sheet1.Cells(i, j).Tag) = 1 Then
                                    If strFormulaChangedFlag = "" Then
                                        strFormulaChangedFlag = sprPaymentStructure_Sheet1.Columns(j).Label
                                    Else
                                        strFormulaChangedFlag = strFormulaChangedFlag & "$" & sprPaymentStructure_Sheet1.Columns(j).Label
                                    End If
                                End If
                            Next
                            For j = intPTColumn + 1 To intDeductionColumn - 1
                                dr.Item(sprPaymentStructure_Sheet1.Columns(j).Label) = Val(sprPaymentStructure_Sheet1.Cells(i, j).Text)
                            Next
                            dr.Item("FormulaChangedFlag") = strFormulaChangedFlag
                            dr.Item("RentedHouse") = IIf(sprPaymentStructure_Sheet1.Cells(i, intRentedHouseColumn).Value = True, 1, 0)
                            dr.Item("RentPaidPerMonth") = Val(sprPaymentStructure_Sheet1.Cells(i, intRentPaidColumn).Text)
                            dr.Item("HRAApplicable") = IIf(sprPaymentStructure_Sheet1.Cells(i, intHRAApplicable).Value = True, 1, 0)
                            dr.Item("SurchargeApplicable") = IIf(sprPaymentStructure_Sheet1.Cells(i, intSurchargeApplicableColumn).Value = True, 1, 2)
                            dr.Item("LastModifiedBy") = strLoginUserName
                            If IsDate(sprPaymentStructure_Sheet1.Cells(i, intSalaryModifiedByColumn + 1).Text) Then
                                dr.Item("LastModifiedOn") = CDate(sprPaymentStructure_Sheet1.Cells(i, intSalaryModifiedByColumn + 1).Text)
                            Else
                                dr.Item("LastModifiedOn") = Now
                            End If
                            ' New rows get the fixed remark "Newly Added", and strRemarks is set
                            ' to match so the log entry says the same.
                            dr.Item("Remark") = "Newly Added"
                            strRemarks = "Newly Added"
                            dt.Rows.Add(dr)

                        End If
                        ' One log row is appended for every saved grid row, whether the pay row
                        ' was updated or inserted.
                        dr1 = dt1.NewRow
                        dr1.Item("DeductorId") = intDeductorId
                        dr1.Item("FY") = cboFinancialYear.Text
                        dr1.Item("ForMonth") = strMont
                        dr1.Item("MonthNo") = FindMonthIndex(strMont)
                        ' EmpId is the numeric value of cell 0, while EmpCode and EmpName are the
                        ' raw texts of cells 1 and 2.
                        dr1.Item("EmpId") = Val(sprPaymentStructure_Sheet1.Cells(i, 0).Text)
                        dr1.Item("EmpCode") = sprPaymentStructure_Sheet1.Cells(i, 1).Text
                        dr1.Item("EmpName") = sprPaymentStructure_Sheet1.Cells(i, 2).Text
                        dr1.Item("TotalSalary") = Val(sprPaymentStructure_Sheet1.Cells(i, intSalaryColumn).Text)
                        dr1.Item("LastModifiedBy") = sprPaymentStructure_Sheet1.Cells(i, intSalaryModifiedByColumn).Text
                        ' Like the pay row, the log falls back to the current time when the
                        ' modified-on cell is not a date.
                        If IsDate(sprPaymentStructure_Sheet1.Cells(i, intSalaryModifiedByColumn + 1).Text) Then
                            dr1.Item("LastModifiedOn") = CDate(sprPaymentStructure_Sheet1.Cells(i, intSalaryModifiedByColumn + 1).Text)
                        Else
                            dr1.Item("LastModifiedOn") = Now
                        End If
                        dr1.Item("Remark") = strRemarks
                        dt1.Rows.Add(dr1)
                    End If
                End If

            Next

            ' Each SqlCommandBuilder generates insert and update commands from its adapter's
            ' SELECT * text. The pay table is saved before the log, so if the first Update throws,
            ' no log rows are written.
            sqlBuilder = New SqlCommandBuilder(da)
            da.Update(ds, "PayStructure")
            sqlBuilder = New SqlCommandBuilder(da1)
            sqlBuilder.DataAdapter.Update(dt1)
            blnPayStructureChanged = False


        Catch ex As Exception
            ' The error is logged under the name "InsertSalaryDetails". The unsaved DataTables are
            ' local and are discarded.
            LogError(ex.Message, "InsertSalaryDetails", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' The changed flag is cleared only after both updates succeed, so a failed save
            ' leaves it set.
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Returns an uppercase month name joined by "-" to a year, naming when a salary increment
    ''' takes effect. It returns "" for a blank or unmatched slab. Months are matched
    ''' case-insensitively against cboMonth items starting at index 1. The slab is either a fixed
    ''' offset of 3 or 6 months, or another month name.
    ''' </summary>
    Private Function SalaryIncrementDuration(ByVal strSalaryIncrementperiod As String, ByVal intRow As Integer, ByVal strSalaryIncrementMonth As String, ByVal strFY As String) As String
        Dim intFromMonth As Integer
        Dim intToMonth As Integer
        Dim i As Integer
        Dim intMonthIndex As Integer

        ' A blank or whitespace-only slab yields "", which is stored as-is in IncremenrDuration.
        If Trim(strSalaryIncrementperiod) = "" Then
            SalaryIncrementDuration = ""
        Else
            Select Case strSalaryIncrementperiod
                Case "After 3 Months"
                    ' The search starts at index 1, so item 0 is never matched. If the month is
                    ' not found, intMonthIndex stays 0, and the Else below names item 0.
                    For i = 1 To cboMonth.Items.Count - 1
                        If UCase(strSalaryIncrementMonth) = UCase(cboMonth.Items(i)) Then
                            intMonthIndex = i + 3
                            Exit For
                        End If
                    Next
                    ' A target past the last combo index rolls into the following year, which is
                    ' the first four characters of strFY plus one. For example, with 13 items
                    ' (indexes 0 to 12), a month at index 11 gives 14, which becomes "APR-" when
                    ' intMonthRange is 1 and "MAY-" otherwise.
                    If intMonthIndex > cboMonth.Items.Count - 1 Then
                        ' The two Select blocks map the same overflow index to names one month
                        ' apart. Index 13 gives MAR when intMonthRange is 1 and APR otherwise.
                        If intMonthRange = 1 Then
                            Select Case intMonthIndex
                                Case 13
                                    SalaryIncrementDuration = "MAR-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                                Case 14
                                    SalaryIncrementDuration = "APR-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                                Case 15
                                    SalaryIncrementDuration = "MAY-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                            End Select
                        Else
                            Select Case intMonthIndex
                                Case 13
                                    SalaryIncrementDuration = "APR-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                                Case 14
                                    SalaryIncrementDuration = "MAY-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                                Case 15
                                    SalaryIncrementDuration = "JUN-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                            End Select

                        End If
                    Else
                        ' An in-range target uses the uppercase item name with the unchanged
                        ' four-character year from strFY.
                        SalaryIncrementDuration = UCase(cboMonth.Items(intMonthIndex)) + "-" + Strings.Left(strFY, 4)
                    End If
                Case "After 6 Months"
                    For i = 1 To cboMonth.Items.Count - 1
                        If UCase(strSalaryIncrementMonth) = UCase(cboMonth.Items(i)) Then
                            ' This case works like the three-month case but adds 6, so the
                            ' overflow indexes 13 through 18 are mapped.
                            intMonthIndex = i + 6
                            Exit For
                        End If
                    Next
                    If intMonthIndex > cboMonth.Items.Count - 1 Then
                        If intMonthRange = 1 Then
                            Select Case intMonthIndex
                                Case 13
                                    SalaryIncrementDuration = "MAR-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                                Case 14
                                    SalaryIncrementDuration = "APR-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                                Case 15
                                    SalaryIncrementDuration = "MAY-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                                Case 16
                                    SalaryIncrementDuration = "JUN-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                                Case 17
                                    SalaryIncrementDuration = "JUL-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                                Case 18
                                    SalaryIncrementDuration = "AUG-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                            End Select
                        Else
                            Select Case intMonthIndex
                                Case 13
                                    SalaryIncrementDuration = "APR-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                                Case 14
                                    SalaryIncrementDuration = "MAY-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                                Case 15
                                    SalaryIncrementDuration = "JUN-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                                Case 16
                                    SalaryIncrementDuration = "JUL-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                                Case 17
                                    SalaryIncrementDuration = "AUG-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                                Case 18
                                    SalaryIncrementDuration = "SEP-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                            End Select

                        End If
                    Else
                        SalaryIncrementDuration = UCase(cboMonth.Items(intMonthIndex)) + "-" + Strings.Left(strFY, 4)
                    End If
                ' Any other slab text is treated as a month name. The increment runs from the
                ' row's month to that named month.
                Case Else
                    intFromMonth = -1
                    intToMonth = -1
                    For i = 1 To cboMonth.Items.Count - 1
                        If UCase(strSalaryIncrementMonth) = UCase(cboMonth.Items(i)) Then
                            intFromMonth = i
                            Exit For
                        End If
                    Next
                    For i = 1 To cboMonth.Items.Count - 1
                        If UCase(strSalaryIncrementperiod) = UCase(cboMonth.Items(i)) Then
                            intToMonth = i
                            Exit For
                        End If
                    Next
                    ' If either month is not found among the items from index 1 onward, the result
                    ' is "".
                    If intToMonth = -1 Or intFromMonth = -1 Then
                        SalaryIncrementDuration = ""
                    Else
                        ' A target month equal to or earlier than the start month falls in the
                        ' next year, which is the strFY prefix plus one.
                        If intToMonth = intFromMonth Then
                            SalaryIncrementDuration = UCase(strSalaryIncrementperiod) & "-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                        ElseIf intToMonth < intFromMonth Then
                            SalaryIncrementDuration = UCase(strSalaryIncrementperiod) & "-" & (Convert.ToInt32(Strings.Left(strFY, 4)) + 1).ToString
                        Else
                            ' A later target month stays in the current year, taken from the
                            ' combo's text. The caller passes that same text as strFY, so both
                            ' give the same year.
                            SalaryIncrementDuration = UCase(strSalaryIncrementperiod) & "-" & Strings.Left(cboFinancialYear.Text, 4)
                        End If
                    End If
            End Select
        End If
    End Function
End Class
