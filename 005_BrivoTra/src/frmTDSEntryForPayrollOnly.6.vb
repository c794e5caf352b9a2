' Windows form for employee TDS under payroll. A main spreadsheet holds one employee per row, and
' its tax cell (column 5) is recomputed from pay-scale data when the rebate checkbox (column 4) or
' the month count (column 3) changes. The button cell in column 6 opens a twelve-row monthly
' adjustment panel, loaded from [Employee TDS Adjustment Details]; when the query finds no rows,
' it first calls SaveTDSDetails for that row. The OK button deletes and re-inserts that employee's
' adjustment rows inside one transaction, using intTDSAdjustmentRow (set when the panel opens) and
' blnTDSAdjustmentChanged (set by adjustment edits). All handlers share StrSql, sqlCmdTPForms and
' sqlReaderTPForms and clear them in Finally blocks.
Imports System.Data.SqlClient

Partial Public Class frmTDSEntryForPayrollOnly
    Inherits System.Windows.Forms.Form

    Private adPAYScale As New SqlDataAdapter
    Private adSalaryStructure As New SqlDataAdapter
    Private adTDSDeducted As New SqlDataAdapter
    Private adSalaryCalculated As New SqlDataAdapter
    ''' <summary>
    ''' Table 0 is searched by numeric EmployeeId to decide whether tax can be recomputed, and its
    ''' matching row is passed to the tax calculators; a table must already be loaded before any
    ''' recalculation runs.
    ''' </summary>
    Private dsPAYScale As New DataSet
    Private dsSalaryStructure As New DataSet
    Private dsTDSDeducted As New DataSet
    ''' <summary>
    ''' Table 0 is filtered by EmployeeID and SalMonth when the adjustment panel opens; a match
    ''' locks that month's row against editing.
    ''' </summary>
    Private dsSalaryCalculated As New DataSet
    Private dsOtherDeduction As New DataSet
    Private EmpForThoseTaxComputedFromPayScale As New ArrayList
    ''' <summary>
    ''' Reset to 0 by btnSave_Click just before SaveTDSDetails runs over the whole grid.
    ''' </summary>
    Private intUpdatedRow As Integer = -1
    ''' <summary>
    ''' Stays -1 until the adjustment panel is first opened. btnTDSAdjustmentOK_Click reads it, so
    ''' the saved rows always belong to the employee whose panel was opened, even if the grid
    ''' selection moved.
    ''' </summary>
    Private intTDSAdjustmentRow As Integer = -1

    ''' <summary>
    ''' Reloads the data for the new working location by rerunning the financial-year handler.
    ''' </summary>
    Private Sub cboWorkingAT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWorkingAT.SelectedIndexChanged
        'Raise Finanacial Year Change 
        If cboWorkingAT.SelectedIndex = -1 Or blnFormLoadInprogress = True Then
            ' Skips the reload while nothing is selected or while the form is still loading, so
            ' the financial-year handler never runs against half-initialised combos.
            Exit Sub
        End If
        cboFinancialYear_SelectedIndexChanged(sender, e)

    End Sub


    Public Sub New()
        InitializeComponent()
        ' Makes the form a child window of the main MDI form.
        Me.MdiParent = frmTaxProMainForm

    End Sub

    Private Sub btnTDSAdjustmentCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTDSAdjustmentCancel.Click
        ' Only hides the panel and writes nothing. Reopening the panel reloads the grid from the
        ' database and clears the change flag, so the unsaved edits are lost.
        grpTDSAdjustment.Visible = False

    End Sub

    Private Sub btnTDSAdjustmentCancel_MouseHover(sender As Object, e As EventArgs) Handles btnTDSAdjustmentCancel.MouseHover
        ' The hover and leave handlers below apply the shared button colour effects only when the
        ' colour theme is on.
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnTDSAdjustmentCancel)
        End If
    End Sub


    Private Sub btnTDSAdjustmentCancel_MouseLeave(sender As Object, e As EventArgs) Handles btnTDSAdjustmentCancel.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnTDSAdjustmentCancel)
        End If
    End Sub

    ''' <summary>
    ''' Saves the adjustment grid by replacing the employee's rows for the deductor and year:
    ''' delete, reload the empty table, add one row per grid line, insert, commit. All of this runs
    ''' in one transaction, so a failure anywhere leaves the old rows in place.
    ''' </summary>
    Private Sub btnTDSAdjustmentOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTDSAdjustmentOK.Click
        Dim intCount, intSelectedRow As Integer
        Dim adTDSAdjustment As New SqlDataAdapter
        Dim dsTDSAdjustment As New DataSet
        Dim dt As New DataTable
        Dim cmdTDSAdjustment As New SqlCommandBuilder
        Dim dr As DataRow
        Dim trnTDSAdjustment As SqlTransaction = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            ' A read-only user without admin rights leaves here with the panel still open; the
            ' Finally block still restores the cursor.
            If blnReadOnly = True And blnAdminLevel = False Then
                Exit Sub
            End If
            ' The employee is taken from the row the panel was opened for, and both the delete
            ' and the insert use it.
            intSelectedRow = intTDSAdjustmentRow
            ' When nothing was edited, this skips the database and only hides the panel.
            If blnTDSAdjustmentChanged = True Then

                'FIRST DELETE ALL RECORDS AND THEN ENTER IT ALL AGAIN
                trnTDSAdjustment = cnTpForms.BeginTransaction()
                ' FY is the first four characters of the year text, so "2019-2020" is stored as
                ' "2019"; the select and insert below use the same key.
                StrSql = "Delete From [Employee TDS Adjustment Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " ANd EmployeeID=@EmployeeID And  FY=@FY"
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                ' A command on a connection with a pending local transaction must be enlisted in
                ' it, or ADO.NET throws; the select and insert commands below are enlisted for the
                ' same reason.
                sqlCmdTPForms.Transaction = trnTDSAdjustment
                sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprEmployeeTDSSheet_Sheet1.Cells(intSelectedRow, 0).Text.ToString)
                sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
                sqlCmdTPForms.ExecuteNonQuery()

                ' Runs after the delete inside the same transaction, so it returns no rows. It
                ' supplies the table schema for NewRow and the select statement from which the
                ' command builder derives its insert.
                StrSql = "Select * From [Employee TDS Adjustment Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  EmployeeID=@EmployeeID And FY=@FY"
                adTDSAdjustment = New SqlDataAdapter(StrSql, cnTpForms)
                adTDSAdjustment.SelectCommand.Transaction = trnTDSAdjustment
                adTDSAdjustment.SelectCommand.Parameters.AddWithValue("@EmployeeID", sprEmployeeTDSSheet_Sheet1.Cells(intSelectedRow, 0).Text.ToString)
                adTDSAdjustment.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
                adTDSAdjustment.Fill(dsTDSAdjustment, "TDSAdjustment")
                dt = dsTDSAdjustment.Tables("TDSAdjustment")
                With sprTDSAdjustment_Sheet1
                    ' Covers every grid line up to the last one holding data; with three filled
                    ' months, rows 0 to 2 are written.
                    For intCount = 0 To .NonEmptyRowCount - 1
                        dr = dt.NewRow()
                        dr("DeductorAssesseeNo") = intDeductorAssesseeNo
                        dr("EmployeeID") = sprEmployeeTDSSheet_Sheet1.Cells(intSelectedRow, 0).Text
                        dr("FY") = (Strings.Left(cboFinancialYear.Text, 4))
                        dr("MonthName") = UCase(.Cells(intCount, 0).Text)
                        ' Val turns blank or non-numeric cells into 0, so empty amounts are saved
                        ' as zero rather than failing.
                        dr("Tax") = Val(.Cells(intCount, 1).Text)
                        dr("Surcharge") = Val(.Cells(intCount, 2).Text)
                        dr("EC") = Val(.Cells(intCount, 3).Text)
                        dr("TotalTDS") = Val(.Cells(intCount, 4).Text)
                        ' The grid's column order differs from the table's: column 5 holds MonthID
                        ' and column 6 holds TDSTYPEFlag, matching how the panel was filled.
                        dr("TDSTYPEFlag") = .Cells(intCount, 6).Text
                        dr("MonthID") = .Cells(intCount, 5).Text
                        dt.Rows.Add(dr)
                    Next
                End With
                ' The builder produces only the insert command, which is all this update needs
                ' because every row in the table is new.
                Dim cmd As New SqlCommandBuilder(adTDSAdjustment)
                adTDSAdjustment.InsertCommand = cmd.GetInsertCommand()
                adTDSAdjustment.InsertCommand.Transaction = trnTDSAdjustment
                adTDSAdjustment.Update(dsTDSAdjustment, "TDSAdjustment")
                trnTDSAdjustment.Commit()
            End If
            blnTDSAdjustmentChanged = False
            grpTDSAdjustment.Visible = False
        Catch ex As Exception
            ' After a commit or rollback the transaction's Connection is Nothing. This test
            ' therefore skips the rollback when the failure came after the commit, or when no
            ' transaction was started.
            If trnTDSAdjustment IsNot Nothing AndAlso trnTDSAdjustment.Connection IsNot Nothing Then
                trnTDSAdjustment.Rollback()
            End If
            LogError(ex.Message, "btnTDSAdjustmentCancel_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnTDSAdjustmentOK_MouseHover(sender As Object, e As EventArgs) Handles btnTDSAdjustmentOK.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnTDSAdjustmentOK)
        End If
    End Sub

    Private Sub btnTDSAdjustmentOK_MouseLeave(sender As Object, e As EventArgs) Handles btnTDSAdjustmentOK.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnTDSAdjustmentOK)
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Try
            Me.Cursor = Cursors.WaitCursor
            ' No save happens without a chosen financial year; Exit Sub inside Try still runs
            ' Finally, so the cursor is restored.
            If cboFinancialYear.Text = Nothing Or cboFinancialYear.SelectedIndex = -1 Then Exit Sub

            'THIS WILL SAVE EMPLOYEEWISE INCOME TAX PAID BY EMPLOYEE AGAINST EACH SPREAD SHEET ROW

            intUpdatedRow = 0
            ' Passes an inclusive row range: with 5 filled rows, rows 0 to 4 are saved.
            SaveTDSDetails(0, sprEmployeeTDSSheet_Sheet1.NonEmptyRowCount - 1)

        Catch ex As Exception
            LogError(ex.Message, "btnSave_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' Closes the shared reader in case a call left it open, because a later command on the
            ' same connection would fail while it is open.
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnSave_MouseHover(sender As Object, e As EventArgs) Handles btnSave.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnSave)
        End If
    End Sub

    Private Sub btnSave_MouseLeave(sender As Object, e As EventArgs) Handles btnSave.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnSave)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnClose)
        End If
    End Sub

    Private Sub sprEmployeeTDSSheet_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprEmployeeTDSSheet.CellClick

    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnClose)
        End If
    End Sub

    ''' <summary>
    ''' Handles the button cells of the main grid: column 4 toggles the rebate option and recomputes
    ''' tax, and column 6 opens the monthly adjustment panel.
    ''' </summary>
    Private Sub sprEmployeeTDSSheet_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEmployeeTDSSheet.ButtonClicked
        Dim strRelievingField As String
        Dim dteFinancialYearStartDate As Date
        Dim intRebateOpted As Integer
        Dim dteBirthOfDate As Date
        Dim blnSeniorCitizen, blnSuperSeeniorCitizen As Boolean
        Try
            Me.Cursor = Cursors.WaitCursor
            If e.Column = 4 Then
                ' For "2019-2020" this builds 1 April 2019, the date against which the birth date
                ' is measured.
                dteFinancialYearStartDate = DateValue("01/04/" & Strings.Left(cboFinancialYear.Text, 4))
                intRebateOpted = 0
                If sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 4).Value = True Then
                    intRebateOpted = 1
                Else
                    intRebateOpted = 0
                End If
                ' The senior-citizen checks run only when column 8 holds a valid date; otherwise
                ' both flags stay False.
                If IsDate(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 8).Text) Then
                    blnSeniorCitizen = CheckSeniorCitizen(DateValue(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 8).Text), dteFinancialYearStartDate, blnSuperSeeniorCitizen)
                End If
                ' Tax is recomputed only for employees with a pay-scale row; for others, column 5
                ' keeps its current value.
                If dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text.ToString & "").Length > 0 Then
                    If intRebateOpted = 1 Then
                        ' A checked rebate box chooses the Section 115BAC calculation, and an
                        ' unchecked one chooses the regular calculation. Both receive the
                        ' pay-scale row, the column 9 text, both age flags and the grid row.
                        sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Text = CalculateTaxUnderSec115BAC(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text.ToString & "")(0), sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 9).Text, blnSeniorCitizen, e.Row, blnSuperSeeniorCitizen)
                    Else
                        sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Text = CalculateTax(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text.ToString & "")(0), sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 9).Text, blnSeniorCitizen, e.Row, blnSuperSeeniorCitizen)
                    End If
                End If
            End If

            If e.Column = 6 Then

                Dim adTDSDetailSelect As New SqlDataAdapter
                Dim dsTDSDetailSelect As New DataSet
                Dim sqlCmdTDSDetailSelect As New SqlCommand

                ' A blank employee cell means there is nothing to load, so no panel is shown.
                If Trim(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text) = "" Then
                    Exit Sub
                End If

                ' The loop repeats the query after SaveTDSDetails runs. It ends only when the
                ' query returns rows, or when column 5 tax is zero or less, which leaves without
                ' opening the panel.
                Do
                    If Val(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Text) <= 0 Then
                        Exit Sub
                    End If
                    With sprTDSAdjustment_Sheet1
                        ' Setting RowCount to 0 and then 12 clears every cell, color and lock from
                        ' the previous employee before the months are filled in.
                        .RowCount = 0
                        .RowCount = 12
                        txtTotalTDS.Text = 0
                        txtTotalSc.Text = 0
                        txtTotalEC.Text = 0
                        txtTotalMonthlyTDS.Text = 0
                        StrSql = "Select * From [Employee TDS Adjustment Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID And  FY=@FY Order BY MonthID"
                        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text.ToString)
                        sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
                        ' A timeout of 0 lets the query wait without limit.
                        sqlCmdTPForms.CommandTimeout = 0
                        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                        If sqlReaderTPForms.HasRows = True Then
                            Dim intRow As Integer = 0
                            While sqlReaderTPForms.Read
                                ' Null columns become blank, 0 or -1, so the totals below never
                                ' see DBNull.
                                .Cells(intRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms("MonthName")), "", sqlReaderTPForms("MonthName"))
                                .Cells(intRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms("Tax")), 0, sqlReaderTPForms("Tax"))
                                .Cells(intRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                                .Cells(intRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms("EC")), 0, sqlReaderTPForms("EC"))
                                .Cells(intRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms("TotalTDS")), 0, sqlReaderTPForms("TotalTDS"))
                                .Cells(intRow, 5).Text = IIf(IsDBNull(sqlReaderTPForms("MonthID")), -1, sqlReaderTPForms("MonthID"))
                                .Cells(intRow, 6).Text = IIf(IsDBNull(sqlReaderTPForms("TDSTYPEFlag")), -1, sqlReaderTPForms("TDSTYPEFlag"))

                                txtTotalTDS.Text = Val(txtTotalTDS.Text) + Val(.Cells(intRow, 1).Text)
                                txtTotalSc.Text = Val(txtTotalSc.Text) + Val(.Cells(intRow, 2).Text)
                                txtTotalEC.Text = Val(txtTotalEC.Text) + Val(.Cells(intRow, 3).Text)
                                txtTotalMonthlyTDS.Text = Val(txtTotalMonthlyTDS.Text) + Val(.Cells(intRow, 4).Text)

                                ' A month whose salary is already calculated for this employee is
                                ' shaded green and locked, so its adjustment can't be changed. The
                                ' match uses the month name exactly as stored.
                                If dsSalaryCalculated.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text.ToString & " And SalMonth='" & .Cells(intRow, 0).Text & "'").Length > 0 Then
                                    .Rows(intRow).BackColor = Color.FromArgb(193, 237, 186)
                                    .Rows(intRow).Locked = True
                                End If
                                intRow = intRow + 1
                            End While
                            ' Rows were found and loaded, so the retry loop ends.
                            Exit Do
                        Else
                            ' The reader must be closed before SaveTDSDetails can use the shared
                            ' connection; the loop then queries again.
                            sqlReaderTPForms.Close()
                            SaveTDSDetails(e.Row, e.Row)
                        End If
                    End With
                Loop
                sqlReaderTPForms.Close()
                StrSql = Nothing
                sqlCmdTPForms = Nothing
                lblEmployeeName.Text = sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 1).Text
                ' Records which grid row the panel belongs to; the OK handler saves against this
                ' row.
                intTDSAdjustmentRow = e.Row
                grpTDSAdjustment.Visible = True
                ' The panel opens unmodified, so OK writes nothing unless a cell is edited.
                blnTDSAdjustmentChanged = False
                grpTDSAdjustment.BringToFront()

            End If

        Catch ex As Exception
            LogError(ex.Message, "sprEmployeeTDSSheet_Sheet1", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Recomputes the month count in column 3 from the date in column 13, and fills in tax when
    ''' column 5 is zero or less.
    ''' </summary>
    Private Sub sprEmployeeTDSSheet_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEmployeeTDSSheet.EditChange
        ' Any error, such as a malformed date or filter, silently moves on to the next statement
        ' instead of stopping the edit.
        On Error Resume Next
        Dim dteTemp As Date
        Dim dteFinancialYearStartDate As Date = DateValue("01/04/" & Strings.Left(cboFinancialYear.Text, 4))

        If e.Column = 3 Then
            If IsDate(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 13).Text) Then
                dteTemp = DateValue(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 13).Text)
                ' A date before the first year of the range gives a full 12 months, and a date
                ' after the second year gives 0.
                If Year(dteTemp) < Strings.Left(cboFinancialYear.Text, 4) Then
                    sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = 12
                ElseIf Year(dteTemp) > Strings.Right(cboFinancialYear.Text, 4) Then
                    sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = 0
                Else
                    ' With a March-start year, March to December gives 13-(m-2), so June is 9.
                    ' January and February of the second year give 13-(m+10), so January is 2 and
                    ' February is 1. Any other month gives 12.
                    If strMonthStart = "MAR" Then
                        If Month(dteTemp) >= 3 And Month(dteTemp) <= 12 Then
                            sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = 13 - (Month(dteTemp) - 2)
                        ElseIf Month(dteTemp) >= 1 And Month(dteTemp) <= 2 And Year(dteTemp) = Strings.Right(cboFinancialYear.Text, 4) Then
                            sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = 13 - (Month(dteTemp) + 10)
                        Else
                            sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = 12
                        End If

                    Else
                        ' With an April start, April to December gives 13-(m-3), so April is 12
                        ' and July is 9. January to March of the second year give 13-(m+9), so
                        ' January is 3 and March is 1. January to March of the first year fall
                        ' through to 12.
                        If Month(dteTemp) >= 4 And Month(dteTemp) <= 12 Then
                            sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = 13 - (Month(dteTemp) - 3)
                        ElseIf Month(dteTemp) >= 1 And Month(dteTemp) <= 3 And Year(dteTemp) = Strings.Right(cboFinancialYear.Text, 4) Then
                            sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = 13 - (Month(dteTemp) + 9)
                        Else
                            sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = 12
                        End If
                    End If
                End If
                ' Tax is filled in only when none is present; a positive tax already in column 5
                ' is not overwritten by the new month count.
                If Val(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Text) <= 0 Then
                    Dim blnSeniorCitizen, blnSuperSeeniorCitizen As Boolean
                    Dim dteBirthOfDate As Date
                    Dim intRebateOpted As Integer
                    intRebateOpted = 0
                    If sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 4).Value = True Then
                        intRebateOpted = 1
                    Else
                        intRebateOpted = 0
                    End If
                    If IsDate(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 8).Text) Then

                        blnSeniorCitizen = CheckSeniorCitizen(DateValue(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 8).Text), dteFinancialYearStartDate, blnSuperSeeniorCitizen)
                    End If

                    If dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text.ToString & "").Length > 0 Then
                        If intRebateOpted = 1 Then
                            sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Text = CalculateTaxUnderSec115BAC(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text.ToString & "")(0), sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 9).Text, blnSeniorCitizen, e.Row, blnSuperSeeniorCitizen)
                        Else
                            sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Text = CalculateTax(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text.ToString & "")(0), sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 9).Text, blnSeniorCitizen, e.Row, blnSuperSeeniorCitizen)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any edit in the adjustment grid marks it changed. It then recomputes that row's education
    ''' cess and total, and re-adds all four footer totals.
    ''' </summary>
    Private Sub sprTDSAdjustment_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprTDSAdjustment.EditChange
        On Error Resume Next
        blnTDSAdjustmentChanged = True
        ' This is a string comparison, which works because years are written as "YYYY-YYYY". From
        ' 2018-2019 on, the cess is 4% of tax plus surcharge, and before that 3%.
        If cboFinancialYear.Text >= "2018-2019" Then
            ' Tax 1000 and surcharge 0 give cess 40, or 30 before 2018-2019. Math.Round rounds
            ' halves to even, so 40.5 becomes 40.
            sprTDSAdjustment_Sheet1.Cells(e.Row, 3).Text = Math.Round((Val(sprTDSAdjustment_Sheet1.Cells(e.Row, 1).Text) + Val(sprTDSAdjustment_Sheet1.Cells(e.Row, 2).Text)) * 0.04)
        Else
            sprTDSAdjustment_Sheet1.Cells(e.Row, 3).Text = Math.Round((Val(sprTDSAdjustment_Sheet1.Cells(e.Row, 1).Text) + Val(sprTDSAdjustment_Sheet1.Cells(e.Row, 2).Text)) * 0.03)
        End If

        ' Row total is tax plus surcharge plus cess, for example 1000 + 0 + 40 = 1040.
        sprTDSAdjustment_Sheet1.Cells(e.Row, 4).Text = Math.Round(Val(sprTDSAdjustment_Sheet1.Cells(e.Row, 1).Text) + Val(sprTDSAdjustment_Sheet1.Cells(e.Row, 2).Text) + Val(sprTDSAdjustment_Sheet1.Cells(e.Row, 3).Text))
        txtTotalTDS.Text = 0
        txtTotalSc.Text = 0
        txtTotalEC.Text = 0
        txtTotalMonthlyTDS.Text = 0
        Dim intCount As Integer
        ' The totals are rebuilt from zero over every filled row rather than adjusted by the
        ' edited cell, so they stay correct after repeated edits to the same cell.
        For intCount = 0 To sprTDSAdjustment_Sheet1.NonEmptyRowCount - 1
            txtTotalTDS.Text = txtTotalTDS.Text + Val(sprTDSAdjustment_Sheet1.Cells(intCount, 1).Text)
            txtTotalSc.Text = txtTotalSc.Text + Val(sprTDSAdjustment_Sheet1.Cells(intCount, 2).Text)
            txtTotalEC.Text = txtTotalEC.Text + Val(sprTDSAdjustment_Sheet1.Cells(intCount, 3).Text)
            txtTotalMonthlyTDS.Text = txtTotalMonthlyTDS.Text + Val(sprTDSAdjustment_Sheet1.Cells(intCount, 4).Text)
        Next
    End Sub


End Class
