' Manages the arrears panel for the employee on the active row of the attendance grid: it builds
' one grid row per arrears month, saves those rows to the Employee Arrears Details table, deletes
' selected rows and handles keyboard movement. The usual path starts with the received-from and to
' fields. mskArrearsToFY_LostFocus, which entering an empty grid also calls, fills each row with
' the month, the financial year and a day count. Cell edits set blnArrearsChanged, which
' btnSaveArrears_Click requires before it writes anything. The save and delete paths share StrSql,
' sqlCmdTPForms, adArrears and dsArrears, and both reload dsArrears for the whole deductor and
' paid month afterwards.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports BrivoTra.TaxProEnumDeclarations
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    Private Sub btnSaveArrears_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveArrears.Click
        ' On any error the handler logs and resumes at L0. That skips the lines that clear
        ' blnArrearsChanged and hide grpArreares, so the panel stays open with its edits still
        ' flagged.
        On Error GoTo L1

        Dim drArrears As DataRow, i As Integer, j As Integer
        Dim dblTotalArrears As Double
        Dim cbuArrears As New SqlCommandBuilder

        Me.Cursor = Cursors.WaitCursor

        ' Without edits, nothing is written and the panel is only hidden.
        If blnArrearsChanged = True Then
            For i = 0 To sprArrears_Sheet1.NonEmptyRowCount - 1
                ' A row is saved only when it has both a day count (column 0) and a month (column
                ' 1); the blank padding rows fail this test.
                If Trim(sprArrears_Sheet1.Cells(i, 0).Text) <> "" And Trim(sprArrears_Sheet1.Cells(i, 1).Text) <> "" Then
                    drArrears = dsArrears.Tables(0).NewRow
                    drArrears("DeductorAssesseeNo") = intDeductorAssesseeNo
                    ' The employee is whichever row is active in the attendance grid, read from
                    ' its column 0.
                    drArrears("EmployeeID") = sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text
                    drArrears("ArrearPaidMonth") = Trim(cboMonth.Text)
                    ' Only the first year of the financial-year text is stored; for example
                    ' "2023-2024" is stored as "2023".
                    drArrears("ArrearPaidFY") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    drArrears("ArrearMonth") = Trim(sprArrears_Sheet1.Cells(i, 1).Text)
                    drArrears("ArrearFY") = Trim(sprArrears_Sheet1.Cells(i, 2).Text)
                    drArrears("ArrearsFromMonth") = cboArrearsReceivedFrom.Text
                    drArrears("ArrearsFromFY") = mskArrearsReceivedFY.Text
                    drArrears("ArrearsToMonth") = cboArrearsTo.Text
                    drArrears("ArrearsToFY") = mskArrearsToFY.Text
                    drArrears("TotalArrearsMonth") = Val(txtArrearsReceivedForMonths.Text)
                    drArrears("ArrearsForDays") = Val(sprArrears_Sheet1.Cells(i, 0).Text)
                    ' The last two grid columns hold PF and ESIC. The columns in between are
                    ' salary components.
                    drArrears("ArrearPF") = Val(sprArrears_Sheet1.Cells(i, sprArrears_Sheet1.ColumnCount - 2).Text)
                    drArrears("ArrearESIC") = Val(sprArrears_Sheet1.Cells(i, sprArrears_Sheet1.ColumnCount - 1).Text)
                    ' Each component column's header label must match a DataTable column name. For
                    ' example, with ColumnCount 8, columns 3 to 5 are components, 6 is PF and 7 is
                    ' ESIC.
                    For j = 3 To sprArrears_Sheet1.ColumnCount - 3
                        drArrears(sprArrears_Sheet1.Columns(j).Label) = Val(sprArrears_Sheet1.Cells(i, j).Value)
                        ' The running total covers the component columns of every saved row but
                        ' leaves out PF and ESIC.
                        dblTotalArrears = dblTotalArrears + Val(sprArrears_Sheet1.Cells(i, j).Value)
                    Next
                    dsArrears.Tables(0).Rows.Add(drArrears)
                End If
            Next
            ' Existing rows for this employee and paid month/FY are deleted first, so saving again
            ' replaces them instead of adding duplicates. The new rows are still only in the
            ' DataSet at this point, so this delete cannot remove them.
            StrSql = "Delete From [Employee Arrears Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And  ArrearPaidMonth=@ArrearPaidMonth And ArrearPaidFY=@ArrearPaidFY"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString)
            sqlCmdTPForms.Parameters.AddWithValue("@ArrearPaidMonth", cboMonth.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@ArrearPaidFY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            ' A timeout of 0 lets the command run without a time limit.
            sqlCmdTPForms.CommandTimeout = 0
            sqlCmdTPForms.ExecuteNonQuery()

            ' The command builder generates the INSERT command from adArrears' SELECT, so it must
            ' be attached before Update runs.
            Dim cbuArrearsDetails As New SqlCommandBuilder(adArrears)
            adArrears.Update(dsArrears, "ArrearsDetails")
            ' After the update, the adapter is discarded and the DataSet is refilled with every
            ' employee's arrears for this deductor and paid month, not only this employee's.
            dsArrears.AcceptChanges()
            adArrears = Nothing
            dsArrears.Clear()
            ' The month is compared in upper case on both sides, using Upper in SQL and UCase on
            ' the parameter.
            StrSql = "Select * From [Employee Arrears Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And ArrearPaidFY=@ArrearPaidFY And Upper(ArrearPaidMonth)=@ArrearPaidMonth Order By EmployeeID,ArrearFY"
            CheckDatabaseConnection()
            adArrears = New SqlDataAdapter(StrSql, cnTpForms)
            adArrears.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adArrears.SelectCommand.Parameters.AddWithValue("@ArrearPaidFY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adArrears.SelectCommand.Parameters.AddWithValue("@ArrearPaidMonth", UCase(cboMonth.Text))
            adArrears.Fill(dsArrears, "ArrearsDetails")

            ' The attendance row's arrears cell becomes a button whose caption is the saved total,
            ' for example "4500" for rows adding up to 4500.
            Dim cbtArrears As New ButtonCellType
            cbtArrears.ButtonColor = Color.FromArgb(195, 225, 255)
            cbtArrears.Text = dblTotalArrears.ToString
            sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, intAttArearsColumn).CellType = cbtArrears
        End If
        ' This is reached whether or not anything was saved, so closing through Save always clears
        ' the flag.
        blnArrearsChanged = False
        grpArreares.Visible = False
' This shared cleanup is reached both on normal exit and after an error, and always restores the
' cursor.
L0:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        Call LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - btnSaveArrears_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' The hover and leave handlers use the attendance register form's button effects, but only
    ''' while the colour theme flag is on.
    ''' </summary>
    Private Sub btnSaveArrears_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveArrears.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnSaveArrears)
        End If
    End Sub

    Private Sub btnSaveArrears_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveArrears.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnSaveArrears)
        End If
    End Sub

    ''' <summary>
    ''' The panel is closed without saving, and blnArrearsChanged keeps its value, so a later Save
    ''' still writes these edits.
    ''' </summary>
    Private Sub btnCloseArrears_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseArrears.Click
        grpArreares.Visible = False
    End Sub

    Private Sub btnCloseArrears_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseArrears.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnCloseArrears)
        End If
    End Sub

    Private Sub btnCloseArrears_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseArrears.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnCloseArrears)
        End If
    End Sub

    ''' <summary>
    ''' Any edit marks the arrears as changed. btnSaveArrears_Click checks this flag before writing
    ''' anything.
    ''' </summary>
    Private Sub sprArrears_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprArrears.EditChange
        On Error Resume Next
        blnArrearsChanged = True
    End Sub

    ''' <summary>
    ''' When the grid is empty, entering it builds its month rows from the current range fields.
    ''' </summary>
    Private Sub sprArrears_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprArrears.Enter
        If sprArrears_Sheet1.NonEmptyRowCount = 0 Then
            Call mskArrearsToFY_LostFocus(mskArrearsToFY, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Delete removes the selected arrears rows from the database and the grid. Enter moves to the
    ''' next cell.
    ''' </summary>
    Private Sub sprArrears_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprArrears.KeyDown
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        If e.KeyCode = Keys.Delete Then
            ' A locked column-5 cell on the employee's attendance row is taken to mean the payslip
            ' is prepared, and this blocks deletion.
            If sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 5).Locked = True Then
                MsgBox("Payslip is prepared for " & sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 1).Text & ",can't delete the arrears details.", MsgBoxStyle.Information)
                GoTo L0
            Else
                ' Only the first selection range is used. For example, selecting rows 2 to 4 gives
                ' Row 2 and RowCount 3, so the end bound is 5 and the loop covers rows 2, 3 and 4.
                Dim intRowNoArrears As Integer = sprArrears_Sheet1.GetSelections()(0).Row()
                Dim intSelectedArrearsRowCount As Integer = sprArrears_Sheet1.GetSelections()(0).RowCount()
                intSelectedArrearsRowCount = intSelectedArrearsRowCount + intRowNoArrears
                If MsgBox("This will delete the Arrears Details for selected Month(s)." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = vbNo Then
                    GoTo L0
                End If

                Dim lstArrearsParameters As New List(Of SqlParameter)
                For intRowNoArrears = intRowNoArrears To intSelectedArrearsRowCount - 1
                    ' StrSql was set to Nothing at the last exit, and Nothing equals "" in VB, so
                    ' the first row starts the batch. Each later row appends its own DELETE
                    ' statement.
                    If StrSql = "" Then
                        ' Each row gets parameters with the row number as a suffix, such as
                        ' @ArrearMonth2 and @ArrearFY2, so one command can carry several rows. The
                        ' employee and paid-month parameters are shared by all of them.
                        StrSql = "Delete From [Employee Arrears Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And  ArrearMonth=@ArrearMonth" & intRowNoArrears.ToString & " And ArrearFY=@ArrearFY" & intRowNoArrears.ToString & " And Upper(ArrearPaidMonth)=@ArrearPaidMonth And ArrearPaidFY=@ArrearPaidFY;"
                    Else
                        StrSql = StrSql & "Delete From [Employee Arrears Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And  ArrearMonth=@ArrearMonth" & intRowNoArrears.ToString & " And ArrearFY=@ArrearFY" & intRowNoArrears.ToString & " And Upper(ArrearPaidMonth)=@ArrearPaidMonth And ArrearPaidFY=@ArrearPaidFY;"
                    End If
                    lstArrearsParameters.Add(New SqlParameter With {.ParameterName = "@ArrearMonth" & intRowNoArrears.ToString, .Value = sprArrears_Sheet1.Cells(intRowNoArrears, 1).Text})
                    lstArrearsParameters.Add(New SqlParameter With {.ParameterName = "@ArrearFY" & intRowNoArrears.ToString, .Value = sprArrears_Sheet1.Cells(intRowNoArrears, 2).Text})
                Next

                ' This guards against an empty range, which would leave no statement to run.
                If StrSql <> "" Then
                    CheckDatabaseConnection()
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                    sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 0).Text.ToString)
                    sqlCmdTPForms.Parameters.AddWithValue("@ArrearPaidMonth", cboMonth.Text)
                    sqlCmdTPForms.Parameters.AddWithValue("@ArrearPaidFY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                    sqlCmdTPForms.Parameters.AddRange(lstArrearsParameters.ToArray())
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()
                    ' The grid rows are removed only after ExecuteNonQuery succeeds, because an
                    ' error jumps to L1 before this line.
                    sprArrears_Sheet1.RemoveRows(sprArrears_Sheet1.GetSelections()(0).Row(), sprArrears_Sheet1.GetSelections()(0).RowCount())
                    adArrears = Nothing
                    ' dsArrears is reloaded the same way as after a save, so the saved and deleted
                    ' states stay consistent.
                    dsArrears.Clear()
                    StrSql = "Select * From [Employee Arrears Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And ArrearPaidFY=@ArrearPaidFY And Upper(ArrearPaidMonth)=@ArrearPaidMonth Order By EmployeeID,ArrearFY"
                    CheckDatabaseConnection()
                    adArrears = New SqlDataAdapter(StrSql, cnTpForms)
                    adArrears.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                    adArrears.SelectCommand.Parameters.AddWithValue("@ArrearPaidFY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                    adArrears.SelectCommand.Parameters.AddWithValue("@ArrearPaidMonth", UCase(cboMonth.Text))
                    adArrears.Fill(dsArrears, "ArrearsDetails")
                End If
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            Dim intActiveRow As Integer = sprArrears_Sheet1.ActiveRowIndex, intActiveColumn As Integer = sprArrears_Sheet1.ActiveColumnIndex
            ' Pressing Enter in the last column wraps to column 0 of the next row. Otherwise it
            ' moves one column right.
            If intActiveColumn >= sprArrears_Sheet1.ColumnCount - 1 Then
                sprArrears_Sheet1.SetActiveCell(intActiveRow + 1, 0)
            Else
                sprArrears_Sheet1.SetActiveCell(intActiveRow, intActiveColumn + 1)
            End If
        End If
L0:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        ' This closes the shared reader if it was left open.
        If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        Call LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure - sprArrears_KeyDown", True)
        Resume L0
    End Sub

    Private Sub mskArrearsReceivedFY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskArrearsReceivedFY.Enter
        Me.mskArrearsReceivedFY.SelectAll()
    End Sub

    ''' <summary>
    ''' This handler also runs when the months textbox changes. The text "    -" is the mask with
    ''' nothing entered.
    ''' </summary>
    Private Sub mskArrearsReceivedFY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskArrearsReceivedFY.TextChanged, txtArrearsReceivedForMonths.TextChanged
        If mskArrearsReceivedFY.Text <> "    -" Then
            ' Financial years are compared as strings. This works because both use the same
            ' "YYYY-YYYY" shape; for example "2025-2026" > "2024-2025".
            If mskArrearsReceivedFY.Text > cboFinancialYear.Text Then
                MsgBox("You can not receive Arrears for future F.Y.", MsgBoxStyle.Information)
                mskArrearsReceivedFY.Text = cboFinancialYear.Text
            End If
        End If
    End Sub

    Private Sub mskArrearsToFY_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskArrearsToFY.Enter
        Me.mskArrearsToFY.SelectAll()
    End Sub

    ''' <summary>
    ''' This builds the arrears rows from the received-from month/FY and the to month/FY, checked
    ''' against the paid month and FY.
    ''' </summary>
    Private Sub mskArrearsToFY_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskArrearsToFY.LostFocus
        On Error GoTo L1
        Dim dtReceivedFromMonth As Date, dtActualParoledMonth As Date, intActualParoledMonths As Integer
        Dim dtTo As Date

        Me.Cursor = Cursors.Default
        ' Rows are generated only for an empty grid. Existing rows are never rebuilt here.
        If sprArrears_Sheet1.NonEmptyRowCount = 0 Then
            ' Arrears can't be added once salary for the month is prepared, which is signalled by
            ' a locked column-5 cell.
            If sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.ActiveRowIndex, 5).Locked = True Then
                MsgBox("You can not give Arrears in " & cboMonth.Text & " ,as you have prepared salary for the selected month.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Setting RowCount to 0 and then 50 clears any old cells and leaves 50 blank rows.
            sprArrears_Sheet1.RowCount = 0
            sprArrears_Sheet1.RowCount = 50
            ' After trimming, the empty mask becomes "-", so the year checks are skipped when no
            ' to-FY is entered.
            If Trim(mskArrearsToFY.Text) <> "-" Then
                If mskArrearsToFY.Text > cboFinancialYear.Text Then
                    MsgBox("You can not receive Arrears for future F.Y.", MsgBoxStyle.Information)
                    mskArrearsToFY.Text = cboFinancialYear.Text
                ElseIf mskArrearsToFY.Text < mskArrearsReceivedFY.Text Then
                    MsgBox("You can not received Arreares in back F.Y.", MsgBoxStyle.Information)
                    mskArrearsToFY.Text = cboFinancialYear.Text
                End If
            End If
            If mskArrearsToFY.Text = cboFinancialYear.Text Then
                ' Within the current FY, the list index of the to-month may not pass the paid
                ' month's index.
                If cboArrearsTo.SelectedIndex > cboMonth.SelectedIndex Then
                    MsgBox("You can not receive Arrears for futrure month(s).", MsgBoxStyle.Information)
                    Exit Sub
                End If
            End If

            Dim Arrearsfy As String = Trim(mskArrearsReceivedFY.Text)

            ' When the month list starts at APR, indexes above 8 (JAN to MAR) take the second year
            ' of the FY text; otherwise the cutoff is 9. For example, JAN in "2023-2024" becomes
            ' 01/JAN/2024.
            If cboMonth.Items(0) = "APR" Then
                dtReceivedFromMonth = DateValue("01/" & cboArrearsReceivedFrom.Text & "/" & IIf(cboArrearsReceivedFrom.SelectedIndex > 8, Microsoft.VisualBasic.Right(mskArrearsReceivedFY.Text, 4), Microsoft.VisualBasic.Left(mskArrearsReceivedFY.Text, 4)).ToString)
                dtActualParoledMonth = DateValue("01/" & cboMonth.Text & "/" & IIf(cboMonth.SelectedIndex > 8, Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)))
            Else
                dtReceivedFromMonth = DateValue("01/" & cboArrearsReceivedFrom.Text & "/" & IIf(cboArrearsReceivedFrom.SelectedIndex > 9, Microsoft.VisualBasic.Right(mskArrearsReceivedFY.Text, 4), Microsoft.VisualBasic.Left(mskArrearsReceivedFY.Text, 4)).ToString)
                dtActualParoledMonth = DateValue("01/" & cboMonth.Text & "/" & IIf(cboMonth.SelectedIndex > 9, Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4), Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)))
            End If
            If cboMonth.Items(0) = "APR" Then
                dtTo = DateValue("01/" & cboArrearsTo.Text & "/" & IIf(cboArrearsTo.SelectedIndex > 8, Microsoft.VisualBasic.Right(mskArrearsToFY.Text, 4), Microsoft.VisualBasic.Left(mskArrearsToFY.Text, 4)))
            Else
                dtTo = DateValue("01/" & cboArrearsTo.Text & "/" & IIf(cboArrearsTo.SelectedIndex > 9, Microsoft.VisualBasic.Right(mskArrearsToFY.Text, 4), Microsoft.VisualBasic.Left(mskArrearsToFY.Text, 4)))
            End If
            ' DateDiff counts month boundaries, so the range is exclusive at one end. For example,
            ' from APR 2023 to paid AUG 2023 gives 4.
            intActualParoledMonths = DateDiff(DateInterval.Month, dtReceivedFromMonth, dtActualParoledMonth)
            ' For example, from APR 2023 to JUN 2023 gives 2.
            txtArrearsReceivedForMonths.Text = DateDiff(DateInterval.Month, dtReceivedFromMonth, dtTo)
            ' A range ending after the paid month is rejected.
            If Val(txtArrearsReceivedForMonths.Text) > intActualParoledMonths Then
                MsgBox("Please check the Arreares received month(s).", MsgBoxStyle.Information)
                Exit Sub
            Else
                Dim inti As Integer
                ' The index starts one before the from-month, because each loop pass increments it
                ' before use.
                inti = cboArrearsReceivedFrom.SelectedIndex - 1
                ' The bound is the month count plus one, so both ends are included. For example, a
                ' count of 2 (APR to JUN) gives rows for APR, MAY and JUN.
                For j As Integer = 1 To Val(txtArrearsReceivedForMonths.Text) + 1
                    ' The grid gains a row whenever the fill gets near its end, so ranges longer
                    ' than 50 months still fit.
                    If j >= sprArrears_Sheet1.RowCount - 1 Then
                        sprArrears_Sheet1.RowCount = sprArrears_Sheet1.RowCount + 1
                    End If
                    inti = inti + 1
                    sprArrears_Sheet1.Cells(j - 1, 1).Text = cboArrearsReceivedFrom.Items(inti)
                    sprArrears_Sheet1.Cells(j - 1, 2).Text = Arrearsfy
                    ' The day count uses the calendar year of the month within the FY text. The
                    ' year 1999 only serves to turn the month name into a month number.
                    sprArrears_Sheet1.Cells(j - 1, 0).Text = Date.DaysInMonth(IIf(inti > IIf(cboMonth.Items(0) = "APR", 8, 9), Microsoft.VisualBasic.Right(Arrearsfy, 4), Microsoft.VisualBasic.Left(Arrearsfy, 4)), Month(DateValue("01/" & cboArrearsReceivedFrom.Items(inti) & "/1999"))).ToString
                    ' After the last month in the list, the index wraps to the first month and the
                    ' FY moves forward one year. For example, "2023-2024" becomes "2024-2025".
                    If inti = cboArrearsReceivedFrom.Items.Count - 1 Then
                        inti = -1
                        Arrearsfy = Microsoft.VisualBasic.Right(Arrearsfy, 4) & "-" & (Convert.ToInt64(Microsoft.VisualBasic.Right(Arrearsfy, 4)) + 1).ToString
                    End If
                Next
            End If
            ' The grid is trimmed to the rows that were actually filled.
            sprArrears_Sheet1.RowCount = sprArrears_Sheet1.NonEmptyRowCount
        End If
L0:
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        Call LogError(Err.Description, "frmDeductorWiseEmployeePaymentStructure  - mskArrearsToFY_LostFocus", True)
        Resume L0
    End Sub

End Class
