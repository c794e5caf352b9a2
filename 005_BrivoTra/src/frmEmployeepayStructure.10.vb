' Partial form class that manages an employee pay-structure grid (sprPaymentStructure) for a
' chosen financial year and month. Choosing a year rebuilds the grid schema and month list, then
' selects month index 1, which raises cboMonth_SelectedIndexChanged. That month handler works out
' the month's start and end dates, applies increments and reloads the grid; the branch, class and
' PF filters all re-run it. The copy button refills every listed employee's row from that
' employee's latest earlier-year salary record. Most handlers reset the shared StrSql,
' sqlCmdTPForms and sqlReaderTPForms in Finally, and blnFormLoading suppresses the filter and
' month handlers while the form loads.
Partial Public Class frmEmployeepayStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies each listed employee's most recent earlier-year pay record into the grid, replacing
    ''' the current values. It runs only after the module check, the read-only check, a non-empty
    ''' year and a Yes from the user.
    ''' </summary>
    Private Sub btnCopyDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyDetails.Click
        Try
            Dim DataSet As DataSet
            Dim intColumn As Integer
            Dim tmpStrArray() As String
            Dim dblTotal As Double

            Me.Cursor = Cursors.WaitCursor
            ' The Or'ed licence types are grouped in parentheses, so licensed or expired-demo
            ' installs are refused only when blnPayRollModule is False.
            If (LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER Or LicenseType = License_Type.DEMO_EXPIRED) And blnPayRollModule = False Then
                MsgBox("This facility is available in Payroll Module. To activate the module contact Bluefield Softworks Co." & vbNewLine & "Ph: (000) 5550100(100 lines)", MsgBoxStyle.Information)
                Exit Sub
            End If
            If blnReadOnly = True And blnAdminLevel = False Then
                MsgBox("You are not authorised Person. Contact your administrator.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If cboFinancialYear.Text = vbNullString Or cboFinancialYear.Text = Nothing Then Exit Sub
            If MsgBox("This will clear the PAY Structure for all the employees listed below and load from F.Y." & strFY & vbNewLine & "do you want to continue.?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub

            Dim SqlDataAdapter As System.Data.SqlClient.SqlDataAdapter
            SqlDataAdapter = New System.Data.SqlClient.SqlDataAdapter

            DataSet = New DataSet
            ' Clears only the pay columns, from 6 up to the deduction column and everything after
            ' the branch column, across the non-empty rows. Columns 0 to 5, including the employee
            ' id in column 0 that drives the loop below, are kept.
            sprPaymentStructure_Sheet1.ClearRange(0, 6, sprPaymentStructure_Sheet1.NonEmptyRowCount, intDeductionColumn, True)
            sprPaymentStructure_Sheet1.ClearRange(0, intBranchColumn + 1, sprPaymentStructure_Sheet1.NonEmptyRowCount, sprPaymentStructure_Sheet1.ColumnCount, True)
            ' For each employee, the correlated subquery picks the greatest AY strictly below @AY
            ' for that employee, so each one gets rows from their own latest earlier year. For
            ' example, with @AY 2015 and records for 2012 and 2014, only the 2014 rows return.
            ' Rows need a non-zero employee id and a non-empty month name.
            StrSql = "Select A.* From [Deductor Salray Detail] A Where   A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & " And  A.EmployeeId Is Not Null And A.EmployeeId <> 0 And A.MonthName Is Not Null And A.MonthName <>''" & _
                     " And  A.AY=(Select Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorID=" & intDeductorId.ToString & " And EmployeeID=A.EmployeeID And AY <@AY) Order By A.EmployeeID,A.AY DESC,A.MonthNo DESC"
            DataSet.Clear()
            CheckDatabaseConnection()
            SqlDataAdapter = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            ' @AY is the first four characters of the year text, so a year text beginning "2015"
            ' yields "2015".
            SqlDataAdapter.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            SqlDataAdapter.Fill(DataSet, "LatestPayScale")
            ' Column 0 of each non-empty row holds the employee id used as the DataTable filter.
            ' Employees with no earlier record keep the cleared cells.
            For intRow = 0 To sprPaymentStructure_Sheet1.NonEmptyRowCount - 1
                If DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing).Length > 0 Then
                    dblTotal = 0
                    ' Element 0 of the AY DESC, MonthNo DESC selection is the newest month of that
                    ' latest year, and every value below is read from it. Its FormulaChangedFlag
                    ' is split on "$" into a list of column labels.
                    tmpStrArray = Split(DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)("FormulaChangedFlag").ToString, "$")
                    sprPaymentStructure_Sheet1.Cells(intRow, 6).Text = DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)("Basic Pay*")
                    ' Allowance columns 7 up to the salary column are matched to table columns by
                    ' their grid label, and DBNull becomes 0. Each value is added to dblTotal for
                    ' the gross check below.
                    For intColumn = 7 To intSalaryColumn - 1
                        sprPaymentStructure_Sheet1.Cells(intRow, intColumn).Text = IIf(IsDBNull(DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)(sprPaymentStructure_Sheet1.Columns(intColumn).Label)) = True, 0, DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)(sprPaymentStructure_Sheet1.Columns(intColumn).Label))
                        ' Array.BinarySearch expects tmpStrArray in ascending order. A label found
                        ' there marks the cell with Tag 1 and red text.
                        If Array.BinarySearch(tmpStrArray, sprPaymentStructure_Sheet1.Columns(intColumn).Label) >= 0 Then
                            sprPaymentStructure_Sheet1.Cells(intRow, intColumn).Tag = 1
                            sprPaymentStructure_Sheet1.Cells(intRow, intColumn).ForeColor = Color.Red
                        End If
                        dblTotal = dblTotal + Val(sprPaymentStructure_Sheet1.Cells(intRow, intColumn).Text)
                    Next
                    ' Columns after the PT column up to the deduction column are copied by label
                    ' in the same way but are not added to dblTotal.
                    For intColumn = intPTColumn + 1 To intDeductionColumn - 1
                        sprPaymentStructure_Sheet1.Cells(intRow, intColumn).Text = IIf(IsDBNull(DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)(sprPaymentStructure_Sheet1.Columns(intColumn).Label)), 0, DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)(sprPaymentStructure_Sheet1.Columns(intColumn).Label))
                    Next
                    sprPaymentStructure_Sheet1.Cells(intRow, intSalaryColumn).Text = IIf(IsDBNull(DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)("GrossSalary")), 0, DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)("GrossSalary"))
                    ' The stored gross is replaced whenever it does not exceed the summed
                    ' allowances. For example, a stored 20000 against allowances totalling 21500
                    ' becomes 21500, and a null gross (0) always takes the total.
                    If Val(sprPaymentStructure_Sheet1.Cells(intRow, intSalaryColumn).Text) <= dblTotal Then
                        sprPaymentStructure_Sheet1.Cells(intRow, intSalaryColumn).Text = dblTotal
                    End If
                    ' The surcharge cell is set only when the stored value is 1; otherwise it
                    ' keeps its cleared state.
                    If IIf(IsDBNull(DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)("SurchargeApplicable")), 0, DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)("SurchargeApplicable")) = 1 Then sprPaymentStructure_Sheet1.Cells(intRow, intSurchargeApplicableColumn).Value = 1

                    sprPaymentStructure_Sheet1.Cells(intRow, intHRAApplicable).Value = IIf(IsDBNull(DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)("HRAApplicable")), False, DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)("HRAApplicable"))
                    ' The last grid column receives IncrementSlab, or an empty string when it is
                    ' null.
                    sprPaymentStructure_Sheet1.Cells(intRow, sprPaymentStructure_Sheet1.ColumnCount - 1).Text = IIf(IsDBNull(DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)("IncrementSlab")), "", DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)("IncrementSlab"))

                    ' A stored PayScaleRange is kept in the row header tag. The text before its
                    ' first ":" is looked up as a PayScaleName, and that scale's ScaleColor ARGB
                    ' value tints the header cell.
                    If IIf(IsDBNull(DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)("PayScaleRange")), "", DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)("PayScaleRange")) <> "" Then
                        sprPaymentStructure_Sheet1.RowHeader.Cells(intRow, 1).Tag = DataSet.Tables(0).Select("EmployeeId=" & sprPaymentStructure_Sheet1.Cells(intRow, 0).Text.ToString & Nothing, "AY DESC,MonthNo DESC")(0)("PayScaleRange")
                        Dim tmpArray = Split(sprPaymentStructure_Sheet1.RowHeader.Cells(intRow, 1).Tag, ":")
                        If (tmpArray.length >= 1) Then
                            If (PayScale.Tables(0).Select("PayScaleName='" + tmpArray(0) + "'").Length > 0) Then
                                sprPaymentStructure_Sheet1.RowHeader.Cells(intRow, 1).BackColor = System.Drawing.Color.FromArgb(Convert.ToInt64(PayScale.Tables(0).Select("PayScaleName='" + tmpArray(0) + "'")(0)("ScaleColor")))
                            End If
                        End If
                    End If
                End If
            Next
            ' This is reached only when every row has been processed, because an exception jumps
            ' to Catch and leaves the flag untouched.
            blnPayStructureChanged = True
        Catch ex As Exception
            Call Errors.LogError(ex.Message, "btnCopyDetails_Click", True)
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Print preview applies the same trial and read-only checks as the other actions. The title
    ''' uses FarPoint print header codes: /fz sets the font size, /fb toggles bold, /c centres and
    ''' /n starts a new line.
    ''' </summary>
    Private Sub mnuPrintPreviewSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreviewSheet.Click
        If blnPayRollModule = False And TrialVersionExpired = True Then
            MsgBox("Trail version for Payroll Module is expired." & vbNewLine & "Contact Bluefield Softworks Co.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If blnReadOnly = True And blnAdminLevel = False Then
            MsgBox("You are not authorised user.Contact your administrator.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim strTitle As String
        strTitle = "/fz""14""/fb1/cPay Scale Details for " & cboMonth.Text & " of F.Y." & cboFinancialYear.Text & "/n/fz""11""/n/c/fb1" & lblDeductorName.Text & "/fz""11""/n/c/fb0" & _
                   "/n"
        ' The footer stamps the current local date and time.
        Call PrintSpreadSheet(sprPaymentStructure, strTitle, "Generated On:" & Date.Now)

    End Sub

    ''' <summary>
    ''' Rebuilds the grid schema and month list for the selected year. It then gives the
    ''' salary-increment column a non-editable combo cell built from lstIncrement.
    ''' </summary>
    Private Sub cboFinancialYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFinancialYear.SelectedIndexChanged
        Try
            Dim intInc As Integer
            If cboFinancialYear.Text = vbNullString Then Exit Sub
            Dim cboType As New FarPoint.Win.Spread.CellType.ComboBoxCellType
            cboType.Editable = False
            LoadpaymenStructureSchema(cboFinancialYear.Text)
            LoadMonthCombo()
            cboType.Editable = False
            lstIncrement.Items.Clear()
            lstIncrement.Items.Add("After 3 Months")
            lstIncrement.Items.Add("After 6 Months")
            lstIncrement.Items.Add("After 1 Year")
            cboType.ListControl = lstIncrement
            sprPaymentStructure_Sheet1.Columns(intSalaryIncrementColumn).CellType = cboType
            ' Setting index 1 raises cboMonth_SelectedIndexChanged, which reloads the grid.
            ' Copying is enabled only while month index 1 is selected.
            If cboMonth.Items.Count > 0 Then cboMonth.SelectedIndex = 1
            Select Case cboMonth.SelectedIndex
                Case 1
                    btnCopyDetails.Enabled = True
                Case Else
                    btnCopyDetails.Enabled = False
            End Select

            ' After the three fixed periods, every month name from index 1 onward is appended, so
            ' an increment can also name a month.
            For intInc = 1 To cboMonth.Items.Count - 1
                lstIncrement.Items.Add(cboMonth.Items(intInc))
            Next
        Catch ex As Exception
            Call Errors.LogError(ex.Message, "cboFinancialYear_ClickEvent", True)
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Turns the selected month into start and end date strings inside the financial year, applies
    ''' increments and reloads the grid. Index 0 leaves the dates unset and makes the grid
    ''' read-only.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        Try
            ' An Exit Sub inside Try still runs Finally, so the wait cursor set below is always
            ' restored.
            If blnFormLoading = True Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            If cboMonth.SelectedIndex = -1 Then Exit Sub

            strMonthEndDate = ""

            ' The copy button is visible only for month index 1.
            btnCopyDetails.Visible = False
            If cboMonth.SelectedIndex > 0 Then
                If cboMonth.SelectedIndex = 1 Then btnCopyDetails.Visible = True
                Dim dt As String
                ' The fixed year 1999 only lets DateValue parse the month abbreviation into a
                ' month number; for example, "MAY" gives 5.
                dt = "01/" + UCase$(cboMonth.Text) + "/1999"
                ' When the list starts with "MAR", indices 1 to 10 fall in the starting year (the
                ' first four characters of the year text). Otherwise indices 1 to 9 do, and later
                ' indices use the last four characters. For example, with a year text of
                ' "2015-2016" and no "MAR" first, JUN at index 3 gives 01/6/2015 to 30/6/2015. FEB
                ' at a later index gives 29/2/2016, because DaysInMonth uses the real year.
                If cboMonth.Items(0) = "MAR" Then
                    If cboMonth.SelectedIndex >= 1 And cboMonth.SelectedIndex <= 10 Then
                        strMonthEndDate = DateTime.DaysInMonth(CInt(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)), Month(DateValue(dt))).ToString + "/" + Month(DateValue(dt)).ToString + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        strMonthStartDate = "01" + "/" + Month(DateValue(dt)).ToString + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    Else
                        strMonthEndDate = DateTime.DaysInMonth(CInt(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)), Month(DateValue(dt))).ToString + "/" + Month(DateValue(dt)).ToString() + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        strMonthStartDate = "01/" + Month(DateValue(dt)).ToString + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    End If
                Else
                    If cboMonth.SelectedIndex >= 1 And cboMonth.SelectedIndex <= 9 Then
                        strMonthEndDate = DateTime.DaysInMonth(CInt(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)), Month(DateValue(dt))).ToString + "/" + Month(DateValue(dt)).ToString() + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        strMonthStartDate = "01/" + Month(DateValue(dt)).ToString + "/" + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)

                    Else
                        strMonthEndDate = DateTime.DaysInMonth(CInt(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)), Month(DateValue(dt))).ToString + "/" + Month(DateValue(dt)).ToString + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        strMonthStartDate = "01/" + Month(DateValue(dt)).ToString + "/" + Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    End If
                End If
                ' The month position is passed zero-based (SelectedIndex minus 1), together with
                ' the allowance and deduction sets and both date strings.
                UpdatePayStructureAccordingToIncrement(cboMonth.Text, cboFinancialYear.Text, Allowances, Deductions, strMonthEndDate, cboMonth.SelectedIndex - 1, strMonthStartDate)
                sprPaymentStructure_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.Normal
            Else
                sprPaymentStructure_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
            End If
            ' Lets pending UI messages be processed before the grid reload, which runs for every
            ' index including 0.
            Application.DoEvents()
            Call LoadPayStructureNew()
        Catch ex As Exception
            Call Errors.LogError(ex.Message, "cboMonth_SelectedIndexChanged", True)
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing AndAlso sqlReaderTPForms.IsClosed = False Then
                sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Prompts for a name and searches rows 0 through the last non-empty row and columns 0 to 3. A
    ''' match becomes the active cell, and a returned row or column of -1 means nothing was found.
    ''' </summary>
    Private Sub mnuSearchEMployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSearchEMployee.Click
        Try
            Dim strName As String
            Dim intRow As Integer
            Dim intColumn As Integer
            If sprPaymentStructure_Sheet1.NonEmptyRowCount = 0 Then Exit Sub
            strName = InputBox("Enter the Employee Name to Search.")
            If strName = "" Then Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' intRow and intColumn receive the found cell's position through the call.
            sprPaymentStructure.Search(0, strName, False, False, False, True, 0, 0, sprPaymentStructure_Sheet1.NonEmptyRowCount - 1, 3, intRow, intColumn)
            If intRow <> -1 And intColumn <> -1 Then
                sprPaymentStructure_Sheet1.SetActiveCell(intRow, intColumn)
            End If
        Catch ex As Exception
            Call Errors.LogError(ex.Message, "mnuSearchEMployee_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub cboSearchBranch_SelectedIndexChanged(ByVal sender As System.Object, _
     ByVal e As System.EventArgs) Handles cboSearchBranch.SelectedIndexChanged
        ' Branch filter changes reload the grid through the month handler, except during form
        ' loading or when the selection is cleared.
        If cboSearchBranch.SelectedIndex = -1 Or blnFormLoading = True Then Exit Sub
        Call cboMonth_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub cboClass_SelectedIndexChanged(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles cboClass.SelectedIndexChanged
        ' Class filter changes reload the grid the same way as the branch filter.
        If cboClass.SelectedIndex = -1 Or blnFormLoading = True Then Exit Sub
        Call cboMonth_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub mnuCalculator_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCalculator.Click
        Try
            ' Starts the calculator at a fixed system path without waiting for it to exit.
            Shell("C:\WINDOWS\system32\calc.exe", AppWinStyle.NormalFocus, False)
        Catch ex As Exception
            Call Errors.LogError(ex.Message, "mnuCalculator_Click", True)
        End Try
    End Sub

    Private Sub chkShowPFEMployees_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowPFEMployees.Click
        Try
            ' Toggling the PF filter reloads the grid through the month handler.
            Call cboMonth_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            Call Errors.LogError(ex.Message, "chkShowPFEMployees_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the pay-scale-range panel for the active employee row after the trial, read-only and
    ''' defined-ranges checks.
    ''' </summary>
    Private Sub mnuApplyPayScaleRange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApplyPayScaleRange.Click
        Try
            If blnPayRollModule = False And TrialVersionExpired = True Then
                MsgBox("Trail version for Payroll Module is expired." & vbNewLine & "Contact Bluefield Softworks Co.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
            If cboPayScaleRange.Items.Count <= 0 Then
                MsgBox("Pay Scale Ranges are not defined.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim intRow As Integer
            intRow = sprPaymentStructure_Sheet1.ActiveRowIndex
            ' The active row must be within the non-empty rows and carry an employee id in column
            ' 0.
            If Trim$(sprPaymentStructure_Sheet1.Cells(intRow, 0).Text) = "" Or intRow >= sprPaymentStructure_Sheet1.NonEmptyRowCount Then
                MsgBox("Please select the Employee.", MsgBoxStyle.Information)
                Exit Sub
            End If
                ' Clearing blnApplyPayscaleRangetoAll puts the panel in single-row mode, and the
                ' index of -1 forces a fresh choice. The panel is then shown at a fixed position
                ' and size, above other controls.
                blnApplyPayscaleRangetoAll = False
                cboPayScaleRange.SelectedIndex = -1
                grpPayScale.Visible = True
                grpPayScale.Left = 223
                grpPayScale.Top = 240
                grpPayScale.Width = 532
                grpPayScale.Height = 134
                grpPayScale.BringToFront()
        Catch ex As Exception
            Call Errors.LogError(ex.Message, "mnuApplyPayScaleRange_Click", True)
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
        End Try
    End Sub

End Class
