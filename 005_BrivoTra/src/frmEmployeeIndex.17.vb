Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Public Class frmEmployeeIndex

#Region "Loan, advance, LIC and overtime panel"
    ''' <summary>
    ''' Loan, Advance, LIC and Overtime show the employee's rows of the tables that the payment, TDS and
    ''' overtime screens read, in the columns they read, in one panel as the bank details show; the loan's
    ''' instalments (due month as "APR-2026", principal and interest) go in the second sheet.
    ''' </summary>
    Private Sub btnEmployeeLoanDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployeeLoanDetails.Click, btnEmployeeAdvanceDetails.Click, btnEmployeeLICDetails.Click, btnOvertimeDetails.Click
        ' With no employee selected (zero or negative id), the click stops here, before any grid
        ' or the panel is touched.
        If intEmployeeId <= 0 Then
            MsgBox("Select Employee.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            ' The instalment grid is shown only for Loan. The save reads this Visible flag to
            ' decide between saving one grid or two, so it is set before the grids are loaded.
            sprLoanInstallments.Visible = (sender Is btnEmployeeLoanDetails)
            If sender Is btnEmployeeLoanDetails Then
                LoadEmployeeRows(sprEmployeeRows, "Employee Loan Basic Details", "LoanName,LoanDate,LoanAmount,LoanAccountNo", "Loan Name,Loan Date,Loan Amount,Loan A/c No.")
                ' The headings list ends with an empty sixth label, so it has one label per
                ' column, RowID included. LoadEmployeeRows indexes the split headings by column
                ' position.
                LoadEmployeeRows(sprLoanInstallments, "Employee Loan Intstallment details", "LoanID,LDate,InstallmentDues,PrincipleSum,Inerest,RowID", "Loan Name,Loan Date,Due Month (APR-2026),Principal,Interest,")
                ' RowID keeps the instalments' order for the payslip's repaid principal; the save numbers them.
                sprLoanInstallments_Sheet1.Columns(5).Visible = False
            ElseIf sender Is btnEmployeeAdvanceDetails Then
                LoadEmployeeRows(sprEmployeeRows, "Employee Monthly Advance Details", "AdvanceDate,Advance", "Advance Date,Advance")
            ElseIf sender Is btnEmployeeLICDetails Then
                LoadEmployeeRows(sprEmployeeRows, "Employee LIC Details", "LICPolicy,StartingDate,EndingDate,InstalmentDues,Premium", "LIC Policy,Starting Date,Ending Date,Instalment Dues,Premium")
                ' LoadEmployeeRows resets the sheet each time, so the three-choice combo is put on
                ' column 3 (InstalmentDues) after loading, and only for LIC.
                Dim cboDues As New FarPoint.Win.Spread.CellType.ComboBoxCellType
                cboDues.Items = New String() {"Monthly", "Quarterly", "Annually"}
                sprEmployeeRows_Sheet1.Columns(3).CellType = cboDues
            Else
                LoadEmployeeRows(sprEmployeeRows, "Employee Overtime Details", "FY,OvertimeMonth,RateperHr,HolidayRate,WeekdayOffRate,HolidayWeekDayOnSameDayRate,MinOTHrs", "F.Y. (2026),Month (APR),Rate per Hr,Holiday Rate,Weekly Off Rate,Holiday on Weekly Off Rate,Min. OT Hrs")
            End If
            ' Loan shares the panel with the instalment grid, so the main grid gets 130 instead of
            ' 265.
            sprEmployeeRows.Height = IIf(sender Is btnEmployeeLoanDetails, 130, 265)
            grpEmployeeRows.Text = CType(sender, Button).Text
            ' The Tag pins the employee the panel was opened for. The save writes to that employee
            ' even if the selection changes meanwhile.
            grpEmployeeRows.Tag = intEmployeeId
            grpEmployeeRows.Visible = True
            grpEmployeeRows.BringToFront()
        Catch ex As Exception
            ' A failure is logged and the panel is left as it was.
            LogError(ex.Message, "btnEmployeeLoanDetails_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' The employee's rows of the table into the grid's sheet; the grid's Tag keeps them (table name, columns
    ''' and their types) for the save.
    ''' </summary>
    Private Sub LoadEmployeeRows(ByVal sprRows As FpSpread, ByVal strTable As String, ByVal strColumns As String, ByVal strHeadings As String)
        ' The DataTable is named after the table because the save rebuilds its Delete and Insert
        ' statements from TableName.
        Dim dtRows As New DataTable(strTable)
        CheckDatabaseConnection()
        ' Table and column names come from the callers' fixed strings. Only the two keys are
        ' parameters.
        Dim adRows As New SqlDataAdapter("Select " & strColumns & " From [" & strTable & "] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID", cnTpForms)
        adRows.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intOrganisationAssesseeNo)
        adRows.SelectCommand.Parameters.AddWithValue("@EmployeeID", intEmployeeId)
        adRows.Fill(dtRows)
        Dim shtRows As SheetView = sprRows.ActiveSheet
        shtRows.Reset()
        ' The Tag holds the filled DataTable. The save takes its column names and DataType from
        ' it.
        sprRows.Tag = dtRows
        shtRows.ColumnCount = dtRows.Columns.Count
        ' Five blank rows are added for new entries; for example, 3 stored loans give 8 rows. The
        ' save skips rows whose first column is blank.
        shtRows.RowCount = dtRows.Rows.Count + 5
        For intCol As Integer = 0 To dtRows.Columns.Count - 1
            ' Labels pair with the columns by position in the two comma lists.
            shtRows.Columns(intCol).Label = Split(strHeadings, ",")(intCol)
            shtRows.Columns(intCol).Width = 110
            For intRow As Integer = 0 To dtRows.Rows.Count - 1
                Dim objValue As Object = dtRows.Rows(intRow)(intCol)
                ' Dates are shown as dd/MM/yyyy, and the save turns them back into dates with
                ' CDate. DBNull.ToString gives an empty cell.
                shtRows.Cells(intRow, intCol).Text = If(TypeOf objValue Is Date, Format(objValue, "dd/MM/yyyy"), objValue.ToString)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Replaces the employee's rows of the panel's tables with the sheets' rows whose first column is filled.
    ''' </summary>
    Private Sub btnSaveEmployeeRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveEmployeeRows.Click
        Try
            ' A read-only user without admin level leaves here, with the panel still open.
            If blnEmpReadOnly = True And blnAdminLevel = False Then Exit Sub
            Dim cmdParams As New List(Of SqlParameter)
            cmdParams.Add(New SqlParameter("@DeductorAssesseeNo", intOrganisationAssesseeNo))
            ' The employee comes from the Tag set when the panel opened, not from intEmployeeId.
            cmdParams.Add(New SqlParameter("@EmployeeID", grpEmployeeRows.Tag))
            StrSql = ""
            ' Loan saves both grids, main grid first; every other panel saves only the main grid.
            For Each sprRows As FpSpread In IIf(sprLoanInstallments.Visible, {sprEmployeeRows, sprLoanInstallments}, {sprEmployeeRows})
                Dim dtRows As DataTable = sprRows.Tag
                Dim shtRows As SheetView = sprRows.ActiveSheet
                ' Each table is cleared for the employee and then refilled, so a row whose first
                ' column is emptied is deleted.
                StrSql = StrSql & vbCrLf & "Delete From [" & dtRows.TableName & "] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID"
                For intRow As Integer = 0 To shtRows.RowCount - 1
                    If Trim(shtRows.Cells(intRow, 0).Text) <> "" Then
                        Dim strNames As String = "", strValues As String = ""
                        For intCol As Integer = 0 To dtRows.Columns.Count - 1
                            Dim strText As String = Trim(shtRows.Cells(intRow, intCol).Text)
                            ' RowID is renumbered from the sheet row position. For example, filled
                            ' rows 0 and 2 get RowIDs 1 and 3.
                            If dtRows.Columns(intCol).ColumnName = "RowID" Then strText = (intRow + 1).ToString
                            strNames = strNames & "," & dtRows.Columns(intCol).ColumnName
                            ' Names follow the running parameter count, and the two keys already
                            ' take two places. The first value is therefore @P2, and names stay
                            ' unique across both grids.
                            strValues = strValues & ",@P" & cmdParams.Count
                            ' Blank text goes in as DBNull, Date columns are parsed with CDate,
                            ' and everything else is passed as text.
                            cmdParams.Add(New SqlParameter("@P" & cmdParams.Count, If(strText = "", DBNull.Value, If(dtRows.Columns(intCol).DataType Is GetType(Date), CObj(CDate(strText)), strText))))
                        Next
                        StrSql = StrSql & vbCrLf & "Insert Into [" & dtRows.TableName & "](DeductorAssesseeNo,EmployeeID" & strNames & ") Values (@DeductorAssesseeNo,@EmployeeID" & strValues & ")"
                    End If
                Next
            Next
            CheckDatabaseConnection()
            ' The deletes and inserts of both grids run as one command text in a single
            ' ExecuteNonQuery.
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddRange(cmdParams.ToArray())
            sqlCmdTPForms.ExecuteNonQuery()
            ' The panel closes only after a successful save; on error it stays open with the
            ' edits.
            grpEmployeeRows.Visible = False
        Catch ex As Exception
            LogError(ex.Message, "btnSaveEmployeeRows_Click", True)
        Finally
            ' Both shared fields are cleared whether the save succeeded or failed.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub btnCancelEmployeeRows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelEmployeeRows.Click
        ' Nothing is written. The next open reloads the sheets from the tables.
        grpEmployeeRows.Visible = False
    End Sub
#End Region

End Class
