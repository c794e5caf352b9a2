' Adds selected employees to a monthly pay-structure spreadsheet, filling each new row from that
' employee's most recent saved salary record, or reloads every row from the salary record of the
' employee each one is mapped to, for the chosen month and year. Both paths read rows of [Deductor
' Salray Detail] into a DataSet and match them to sheet rows by employee id. They copy amounts
' into columns whose header labels equal database column names, summing allowances into the salary
' column and deductions into the deduction column. Column positions come from form-level indices
' such as intSalaryColumn and intDeductionColumn, which must be set before either handler runs.
' The cached dsPayScaleTillDate is filled only while it has no tables, so later additions reuse
' it. The other handlers hide the add-employee panel, theme buttons on hover, export the active
' spreadsheet, open the other-deductions form and give combo boxes type-ahead completion.
Partial Public Class frmEmployeepayStructure
    Inherits System.Windows.Forms.Form

#Region "Add employee Master"
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            'Fetching latest paystructure
            If dsPayScaleTillDate.Tables.Count = 0 Then
                Dim SqlAPayScale As New SqlClient.SqlDataAdapter
                ' The query takes every salary row for this deductor up to the year in the first
                ' four characters of the financial-year combo, so the cache holds each employee's
                ' history and not just one month.
                StrSql = "Select * From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And AY <=@AY Order By AY DESC,MonthNo"
                CheckDatabaseConnection()
                Dim cmdPayscale As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                cmdPayscale.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4))
                cmdPayscale.Fill(dsPayScaleTillDate, "PayScale")
            End If

            Dim lngLastRowwithData As Integer
            ' New rows are appended after the last row holding data; this index advances once per
            ' copied employee, whether or not a salary record was found for that employee.
            lngLastRowwithData = sprPaymentStructure_Sheet1.NonEmptyRowCount
            Dim I As Integer
            Dim R As Integer
            ' Each selection is a block of rows, and the inner loop walks every row of every
            ' block. No check is made for employees already in the pay-structure sheet, so adding
            ' one twice or overlapping selections append duplicate rows.
            For I = 0 To sprAmployeeMasterList_Sheet1.GetSelections.Length - 1
                For R = sprAmployeeMasterList_Sheet1.GetSelections()(I).Row To sprAmployeeMasterList_Sheet1.GetSelections()(I).Row + sprAmployeeMasterList_Sheet1.GetSelections()(I).RowCount - 1
                ' The sheet grows by one row only when the append index has reached the current
                ' row count, so existing empty rows are filled first.
                If lngLastRowwithData >= sprPaymentStructure_Sheet1.RowCount Then
                    sprPaymentStructure_Sheet1.RowCount += 1
                End If
                ' Columns 0 to 2 carry over the master list's first three columns, column 3 gets
                ' the chosen month and the master list's column 3 goes to the branch column;
                ' column 0 is the id used for the lookup below.
                sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, 0).Text = sprAmployeeMasterList_Sheet1.Cells(R, 0).Text
                sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, 1).Text = sprAmployeeMasterList_Sheet1.Cells(R, 1).Text
                sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, 2).Text = sprAmployeeMasterList_Sheet1.Cells(R, 2).Text
                sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, 3).Text = Trim(Me.cboMonth.Text)
                sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intBranchColumn).Text = sprAmployeeMasterList_Sheet1.Cells(R, 3).Text


                'Find & Fill the Pay Scale of the employees from their last maintained pay scale
                Dim strCriteria As String
                Dim strSort As String
                Dim dtrPayScale As DataRow()
                Dim strColumnFormulae As Object
                Dim strOtherColumnName As String
                Dim J, K As Integer

                strCriteria = "EmployeeId=" & sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, 0).Text.ToString & ""
                strSort = "AY DESC,MonthNo DESC"
                ' Sorting by AY then MonthNo, both descending, puts the newest record first, so
                ' only dtrPayScale(0) is read; a row with a higher AY wins over one with a higher
                ' MonthNo in a lower AY.
                dtrPayScale = dsPayScaleTillDate.Tables(0).Select(strCriteria, strSort)
                If dtrPayScale.Length > 0 Then
                    ' FormulaChangedFlag holds column names separated by "$"; any allowance column
                    ' named there is tagged 1 and shown in red in the loop below.
                    strColumnFormulae = IIf(IsDBNull(dtrPayScale(0)("FormulaChangedFlag")), "", dtrPayScale(0)("FormulaChangedFlag"))
                    strColumnFormulae = Split(strColumnFormulae, "$")
                    sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, 4).Text = IIf(IsDBNull(dtrPayScale(0)("PayGrade")), "", dtrPayScale(0)("PayGrade"))
                    Dim dblGrosssalary As Double = 0
                    If intSalaryColumn > 0 Then
                        sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intSalaryColumn).Text = 0
                        ' Columns 6 up to the one before intSalaryColumn are allowances. Each
                        ' header label must be a column name in the fetched rows, or Item throws
                        ' and the add stops at the catch. Nulls become 0 and amounts are summed,
                        ' e.g. 10000 and 4000 give 14000.
                        For J = 6 To intSalaryColumn - 1
                            strOtherColumnName = sprPaymentStructure_Sheet1.Columns.Get(J).Label
                            sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, J).Text = IIf(IsDBNull(dtrPayScale(0).Item(strOtherColumnName)) = True, 0, dtrPayScale(0).Item(strOtherColumnName))
                            dblGrosssalary += Val(sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, J).Text)

                            For K = 0 To strColumnFormulae.length - 1
                                ' Both sides are trimmed and upper-cased, so "hra" in the flag
                                ' matches a column labelled "HRA ".
                                If Trim(UCase(strColumnFormulae(K))) = Trim(UCase(strOtherColumnName)) Then
                                    sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, J).Tag = 1
                                    sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, J).ForeColor = Color.Red
                                    Exit For
                                End If
                            Next
                        Next
                    End If
                    ' A stored GrossSalary wins over the computed total; when they differ, say
                    ' 15000 stored against 14000 summed, the salary cell turns pink so the
                    ' mismatch is visible.
                    If IsDBNull(dtrPayScale(0)("GrossSalary")) Then
                        sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intSalaryColumn).Text = dblGrosssalary
                    Else
                        sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intSalaryColumn).Text = dtrPayScale(0)("GrossSalary")
                        If dblGrosssalary <> Val(sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intSalaryColumn).Text) Then
                            sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intSalaryColumn).BackColor = Color.Pink
                        End If
                    End If
                    If intDeductionColumn > 0 Then
                        sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intDeductionColumn).Text = 0
                        ' Deduction columns lie strictly between intPTColumn and
                        ' intDeductionColumn; the total cell is reset to 0 and each amount is
                        ' added to it in turn.
                        For J = intPTColumn + 1 To intDeductionColumn - 1
                            strOtherColumnName = sprPaymentStructure_Sheet1.Columns.Get(J).Label
                            sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, J).Text = IIf(IsDBNull(dtrPayScale(0).Item(strOtherColumnName)) = True, 0, dtrPayScale(0).Item(strOtherColumnName))
                            sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intDeductionColumn).Text = Val(sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intDeductionColumn).Text) + Val(sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, J).Text)
                        Next
                    End If


                    sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intSalaryIncrementColumn).Text = IIf(IsDBNull(dtrPayScale(0)("IncrementSlab")), "", dtrPayScale(0)("IncrementSlab"))
                    ' PayScaleRange is kept in the row header tag; the text before the first ":"
                    ' names a scale in the PayScale table, whose ScaleColor value colours the
                    ' header cell. A name that is not found leaves the colour unchanged.
                    If IIf(IsDBNull(dtrPayScale(0)("PayScaleRange")), "", dtrPayScale(0)("PayScaleRange")) <> "" Then
                        sprPaymentStructure_Sheet1.RowHeader.Cells(lngLastRowwithData, 1).Tag = dtrPayScale(0)("PayScaleRange")
                        ' strColumnFormulae is reused here for the range parts, since the formula
                        ' list has already been applied above.
                        strColumnFormulae = Split(sprPaymentStructure_Sheet1.RowHeader.Cells(lngLastRowwithData, 1).Tag, ":")
                        If strColumnFormulae.length >= 1 Then
                            If PayScale.Tables(0).Select("PayScaleName='" & strColumnFormulae(0) & "'").Length > 0 Then
                                sprPaymentStructure_Sheet1.RowHeader.Cells(lngLastRowwithData, 1).BackColor = Color.FromArgb(System.Convert.ToInt64(PayScale.Tables(0).Select("PayScaleName='" & strColumnFormulae(0) & "'")(0)("ScaleColor")))
                            End If
                        End If
                    End If

                    sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intHRAApplicable).Value = IIf(IsDBNull(dtrPayScale(0)("HRAApplicable")), False, dtrPayScale(0)("HRAApplicable"))
                    ' Rent paid is copied only when RentedHouse is true; otherwise the
                    ' rented-house and rent cells are left as they were.
                    If IIf(IsDBNull(dtrPayScale(0)("RentedHouse")), False, dtrPayScale(0)("RentedHouse")) = True Then
                        sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intRentedHouseColumn).Value = True
                        sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intRentPaidColumn).Text = IIf(IsDBNull(dtrPayScale(0)("RentPaidPerMonth")), 0, dtrPayScale(0)("RentPaidPerMonth"))
                    End If

                    ' Audit columns follow intSalaryModifiedByColumn: the user with a "1" tag on
                    ' that cell, the timestamp in the next column and "Added" in the one after.
                    sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intSalaryModifiedByColumn).Text = strLoginUserName
                    sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intSalaryModifiedByColumn).Tag = "1"
                    sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intSalaryModifiedByColumn + 1).Text = DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss")

                    sprPaymentStructure_Sheet1.Cells(lngLastRowwithData, intSalaryModifiedByColumn + 2).Text = "Added"
                End If

                lngLastRowwithData += 1
                Next
            Next

            ' The panel is hidden only when every row was added; after an error it stays open, and
            ' any rows already appended remain in the sheet.
            Me.grpAddEmployees.Visible = False
        Catch ex As Exception
            Call LogError(ex.Message, "btnAdd_Click", True)
        Finally
            ' The shared StrSql and sqlCmdTPForms are reset on every exit path, including errors.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub


    Private Sub txtFontSize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFontSize.TextChanged

    End Sub

    Private Sub btnAdd_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.MouseHover
        ' Hover styling is applied only when the colour theme is on; the button is handed to
        ' frmAttaindenceRegForm for the effect.
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.BtnMouseoverEffect(btnAdd)
    End Sub

    Private Sub btnAdd_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.MouseLeave
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.btmMouseLeaveEffect(btnAdd)
    End Sub

    Private Sub btnCloseEmployee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseEmployee.Click
        Me.grpAddEmployees.Visible = False
    End Sub

    Private Sub btnCloseEmployee_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseEmployee.MouseHover
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.BtnMouseoverEffect(btnCloseEmployee)
    End Sub

    Private Sub btnCloseEmployee_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseEmployee.MouseLeave
        If blnApplyColorTheme = True Then frmAttaindenceRegForm.btmMouseLeaveEffect(btnCloseEmployee)
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Export acts on whichever spreadsheet has focus; with any other control active nothing
        ' happens.
        If TypeOf Me.ActiveControl Is FarPoint.Win.Spread.FpSpread Then
            ExportoExcel(Me.ActiveControl)
        End If
    End Sub

    Private Sub mnuCopyPayScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCopyPayScale.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Answering No leaves the sheet untouched; Exit Sub inside Try still runs Finally, so
            ' the cursor is restored.
            If MsgBox("This will clear the existing sheet & load the Payscale of Employee(s) for the selected Month & F.Y. from the organisation they are mapped." & vbCrLf & "No Folrmulae,Pay Scale,Pay Band,Slab etc will be applied.If there are any formulae or slabs , you need to update the sheet  by clicking 'Update Pay Scale as per the Formulae defined' (menu on right clik of sheet) after the Pay Scale has been successfully copied from mapped organisation." & vbCrLf & "Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            Dim SqlAPayScale As New SqlClient.SqlDataAdapter
            Dim dsPayScale As New DataSet
            ' Passing True clears data only and keeps formatting, for the rows that currently hold
            ' data. The first range starts at column 6, so the employee id in column 0 survives
            ' for matching below; the second covers the columns after the branch column.
            sprPaymentStructure_Sheet1.ClearRange(0, 6, sprPaymentStructure_Sheet1.NonEmptyRowCount, intDeductionColumn, True)
            sprPaymentStructure_Sheet1.ClearRange(0, intBranchColumn + 1, sprPaymentStructure_Sheet1.NonEmptyRowCount, sprPaymentStructure_Sheet1.ColumnCount, True)

            ' The join pairs each of this deductor's employees (MasterID) with the employee id in
            ' MappedTO and returns that mapped employee's salary row for exactly the chosen AY and
            ' month name; employees without a mapping produce no rows.
            StrSql = "Select B.MappedTo,B.MasterID,A.* From [Deductor Salray Detail] A INNER JOIN  (Select Distinct MappedTO,EmployeeID as MasterID From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & " And MappedTO Is Not Null) B  On A.EmployeeID=B.MappedTO  Where  A.EmployeeId Is Not Null And  A.EmployeeId <> 0 And A.MonthName Is Not Null And A.MonthName <>'' And  A.AY =@AY And A.MonthName=@MonthName "
            CheckDatabaseConnection()
            Dim cmdPayscale As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            cmdPayscale.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4))
            cmdPayscale.SelectCommand.Parameters.AddWithValue("@MonthName", Me.cboMonth.Text)
            cmdPayscale.Fill(dsPayScale, "LatestPayScale")

            Dim I, J As Integer
            Dim strCriteria, strColumn As String
            Dim dtrPayScale As DataRow()
            Dim dblAllowance, dblFBPAllowance As Double
            ' Sheet rows are matched on column 0 against MasterID; only the first matching row is
            ' used, and unmatched rows stay cleared.
            For I = 0 To sprPaymentStructure_Sheet1.NonEmptyRowCount - 1
                strCriteria = "MasterID=" & sprPaymentStructure_Sheet1.Cells(I, 0).Text.ToString & ""
                dtrPayScale = dsPayScale.Tables(0).Select(strCriteria)
                If dtrPayScale.Length > 0 Then
                    dblAllowance = 0
                    dblFBPAllowance = 0
                    If intSalaryColumn > 0 Then
                        sprPaymentStructure_Sheet1.Cells(I, intSalaryColumn).Text = 0
                        For J = 6 To intSalaryColumn - 1
                            strColumn = sprPaymentStructure_Sheet1.Columns.Get(J).Label
                            sprPaymentStructure_Sheet1.Cells(I, J).Text = IIf(IsDBNull(dtrPayScale(0).Item(strColumn)) = True, 0, dtrPayScale(0).Item(strColumn))
                            dblAllowance += Val(sprPaymentStructure_Sheet1.Cells(I, J).Text)
                            ' A column whose Tag is True counts as an FBP allowance and is summed
                            ' separately for the check below.
                            If sprPaymentStructure_Sheet1.Columns.Get(J).Tag = True Then
                                dblFBPAllowance += Val(sprPaymentStructure_Sheet1.Cells(I, J).Text)
                            End If
                        Next
                    End If

                    If IsDBNull(dtrPayScale(0)("GrossSalary")) Then
                        sprPaymentStructure_Sheet1.Cells(I, intSalaryColumn).Text = dblAllowance
                    Else
                        sprPaymentStructure_Sheet1.Cells(I, intSalaryColumn).Text = dtrPayScale(0)("GrossSalary")
                        If dblAllowance <> Val(sprPaymentStructure_Sheet1.Cells(I, intSalaryColumn).Text) Then
                            sprPaymentStructure_Sheet1.Cells(I, intSalaryColumn).BackColor = Color.Pink
                        End If
                    End If

                    ' The FBP column turns pink when its value differs from the total of the
                    ' tagged allowance columns, checked only when blnFBPAllPresent is set and the
                    ' column exists.
                    If blnFBPAllPresent = True And intFBPColumn > 0 Then
                        If Val(sprPaymentStructure_Sheet1.Cells(I, intFBPColumn).Text) <> dblFBPAllowance Then
                            sprPaymentStructure_Sheet1.Cells(I, intFBPColumn).BackColor = Color.Pink
                        End If
                    End If

                    If intDeductionColumn > 0 Then
                        sprPaymentStructure_Sheet1.Cells(I, intDeductionColumn).Text = 0
                        For J = intPTColumn + 1 To intDeductionColumn - 1
                            strColumn = sprPaymentStructure_Sheet1.Columns.Get(J).Label
                            sprPaymentStructure_Sheet1.Cells(I, J).Text = IIf(IsDBNull(dtrPayScale(0).Item(strColumn)) = True, 0, dtrPayScale(0).Item(strColumn))
                            sprPaymentStructure_Sheet1.Cells(I, intDeductionColumn).Text = Val(sprPaymentStructure_Sheet1.Cells(I, intDeductionColumn).Text) + Val(sprPaymentStructure_Sheet1.Cells(I, J).Text)
                        Next
                    End If

                    sprPaymentStructure_Sheet1.Cells(I, intSalaryIncrementColumn).Text = IIf(IsDBNull(dtrPayScale(0)("IncrementSlab")), "", dtrPayScale(0)("IncrementSlab"))

                    ' Surcharge applicability is reset to False for every matched row rather than
                    ' copied.
                    sprPaymentStructure_Sheet1.Cells(I, intSurchargeApplicableColumn).Value = False
                    sprPaymentStructure_Sheet1.Cells(I, intHRAApplicable).Value = IIf(IsDBNull(dtrPayScale(0)("HRAApplicable")), False, dtrPayScale(0)("HRAApplicable"))
                    If IIf(IsDBNull(dtrPayScale(0)("RentedHouse")), False, dtrPayScale(0)("RentedHouse")) = True Then
                        sprPaymentStructure_Sheet1.Cells(I, intRentedHouseColumn).Value = True
                        sprPaymentStructure_Sheet1.Cells(I, intRentPaidColumn).Text = IIf(IsDBNull(dtrPayScale(0)("RentPaidPerMonth")), 0, dtrPayScale(0)("RentPaidPerMonth"))
                    End If
                End If
            Next
            ' The change flag is set even when no sheet row found a match, since the clearing
            ' above has already altered the sheet.
            blnPayStructureChanged = True

        Catch ex As Exception
            Call LogError(ex.Message, "mnuCopyPayScale_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' An Information-only box returns OK, which is nonzero and so True, so the deductions
            ' form is always shown once the message is dismissed.
            If MsgBox("All the Deductions & Investments that you will define get " & _
                      "considered at the time of estimated Tax Computation only.", _
                      MsgBoxStyle.Information) Then
                ' An already visible form is only brought forward, so the one instance is reused
                ' rather than shown again.
                If frmOtherDeductionForEstimatedTDSComputation.Visible = True Then
                    frmOtherDeductionForEstimatedTDSComputation.BringToFront()
                Else
                    frmOtherDeductionForEstimatedTDSComputation.Show()
                    frmOtherDeductionForEstimatedTDSComputation.BringToFront()
                End If
            End If
        Catch ex As Exception
            Call LogError(ex.Message, "ToolStripMenuItem2_Click", True)
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub sprAmployeeMasterList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprAmployeeMasterList.KeyDown
        ' On Error Resume Next makes a failed search silent instead of raising.
        On Error Resume Next
        If e.Modifiers = Keys.Control Then
            Select Case e.KeyCode
                Case Keys.F
                    SearchInSpreadSheet(sprAmployeeMasterList, 70)
            End Select
        End If
        ' This check sits outside the Control test, so N calls SearchInSpreadSheet with 78 whether
        ' or not a modifier is held.
        If e.KeyCode = Keys.N Then SearchInSpreadSheet(sprAmployeeMasterList, 78)
    End Sub
    Public Sub AutoCompleteCombo_KeyUp(ByVal cbo As System.Windows.Forms.ComboBox, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' Ignore navigation keys such as those that move the cursor
        ' This allows the user to press the arrow keys, page up, page down, etc. without upsetting
        ' the AutoComplete text
        Select Case e.KeyCode
            ' Without this return, Backspace or Delete would at once re-append the suggestion the
            ' user just removed.
            Case Keys.Back, Keys.Left, Keys.Up, Keys.Right, Keys.Down, Keys.Delete
                Return
        End Select

        ' Get what the user has typed
        Dim s As String = cbo.Text
        ' Find an entry that matches the user's input
        Dim item As Integer = cbo.FindString(s)

        ' FindString matches by prefix, ignoring case, and returns -1 when no item starts with the
        ' typed text; the text is then left as typed.
        If item >= 0 Then
            ' Get the matching string
            Dim o As Object = cbo.Items(item)
            ' The suggestion is the rest of the item after the typed length, e.g. typed "Ma"
            ' against "March" gives "rch", so the box shows "March" with "rch" selected and the
            ' typed part keeps the user's own casing.
            Dim match As String = cbo.GetItemText(o).Substring(s.Length)

            ' Set the actual text of the combobox to be what the user typed plus the suggestion
            cbo.Text = s & match
            ' Highlight the suggested portion
            cbo.SelectionStart = s.Length
            cbo.SelectionLength = match.Length
        End If
    End Sub
    Public Sub AutoCompleteCombo_Leave(ByVal cbo As System.Windows.Forms.ComboBox)
        ' FindStringExact ignores case and returns -1 when nothing matches, so leaving with text
        ' that is not a whole item leaves no item selected.
        Dim index As Integer = cbo.FindStringExact(cbo.Text)
        cbo.SelectedIndex = index
    End Sub

End Class
