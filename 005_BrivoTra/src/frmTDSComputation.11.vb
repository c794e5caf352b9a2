' Drives the employee TDS grid: each button or checkbox column in a row either sets how that
' employee's TDS is computed, starts a computation, or opens a detail panel. The estimated path
' fills the month count and tax cells directly. The two actual-computation options are made
' mutually exclusive and enable a Details button that hands off to the bulk computation handler
' for one row. Shared form fields carry state between handlers. intUpdatedRow marks the lowest
' edited row, and the dblActualTDS and dblTDSDeducted arrays feed the balance in column 10. The
' reader and command fields are released at every exit path.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Math
Imports CrystalDecisions.Shared

Partial Public Class frmTDSComputation
    Inherits System.Windows.Forms.Form

    '-------------------------------------------------------
    '------------------------------------------------------------------
    Private Sub sprEmployeeTDSSheet_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEmployeeTDSSheet.ButtonClicked
        ' Any runtime error jumps to L1, which logs it and resumes at L0, so the reader cleanup
        ' and cursor reset at L0 also run after a failure.
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        ' Read-only users are blocked unless they also hold admin level; the cursor is restored
        ' before leaving because L0 is skipped here.
        If blnReadOnly = True And blnAdminLevel = False Then
            MsgBox("You are not authorised user.Contact your administrator.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        Dim txtType As New FarPoint.Win.Spread.CellType.TextCellType
        Dim intMonths As Integer = 0
        Dim dtMonthlyDate As DateTime
        Dim blnAboveSixtyYears, blnEighty As Boolean
        ' Financial year text is expected to start with the four-digit starting year, so for a
        ' year starting 2023 this gives 1 April 2023.
        Dim dtFinancialStartingDate As Date = DateValue("01/04/" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        Select Case e.Column
            ' Columns 1 and 2 are checkboxes whose value has already flipped when this fires. An
            ' unticked column 2 with existing figures in columns 3 or 4 means the user is clearing
            ' the estimate; every other click (re)computes it.
            Case 1, 2
                If sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 2).Value = False And (Val(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text) > 0 Or Val(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 4).Text) > 0) Then
                    If MsgBox("This will delete the Estimated TDS Computation Details For : " & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text & vbCrLf & "Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' Reasserted as False so the row stays consistent with the cleared month
                        ' and tax cells.
                        sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 2).Value = False
                        sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).ResetText()
                        sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 4).ResetText()
                    End If
                Else
                    ' Column 1 picks which tax routine is used; intMonths is only used here as a
                    ' flag set to 1 when column 1 is ticked.
                    sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 2).Value = True
                    If sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 1).Value = True Then
                        intMonths = 1
                    End If
                    ' Column 3 gets a remaining-month count derived from the date in column 28.
                    ' Dates before the starting year give 9, dates after the ending year give 0,
                    ' and nothing is computed if the cell is not a valid date.
                    If IsDate(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 28).Text) = True Then
                        dtMonthlyDate = DateValue(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 28).Text)
                        If Year(dtMonthlyDate) < Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) Then
                            sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = 9
                        ElseIf Year(dtMonthlyDate) > Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) Then
                            sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = 0
                        Else
                            ' With a March start, months 3 to 12 give 13-(m-2) capped at 9, so
                            ' August gives 7 and December gives 3. January and February of the
                            ' ending year give 2 and 1, and January or February of the starting
                            ' year fall to 9.
                            If strMonthStart = "MAR" Then
                                If Month(dtMonthlyDate) >= 3 And Month(dtMonthlyDate) <= 12 Then
                                    sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = IIf(13 - (Month(dtMonthlyDate) - 2) >= 9, 9, 13 - (Month(dtMonthlyDate) - 2))
                                ElseIf Month(dtMonthlyDate) >= 1 And Month(dtMonthlyDate) <= 2 And Year(dtMonthlyDate) = Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) Then
                                    sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = 13 - (Month(dtMonthlyDate) + 10)
                                Else
                                    sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = 9
                                End If
                            Else
                                ' Otherwise months 4 to 12 give 13-(m-3) capped at 9, so July
                                ' gives 9, August 8 and December 4. January to March of the ending
                                ' year give 3, 2 and 1.
                                If Month(dtMonthlyDate) >= 4 And Month(dtMonthlyDate) <= 12 Then
                                    sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = IIf(13 - (Month(dtMonthlyDate) - 3) >= 9, 9, 13 - (Month(dtMonthlyDate) - 3))
                                ElseIf Month(dtMonthlyDate) >= 1 And Month(dtMonthlyDate) <= 3 And Year(dtMonthlyDate) = Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) Then
                                    sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = 13 - (Month(dtMonthlyDate) + 9)
                                Else
                                    sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Text = 9
                                End If
                            End If
                        End If

                        blnAboveSixtyYears = False
                        blnEighty = False
                        ' Column 23 holds the birth date. CheckSeniorCitizen is judged as at the
                        ' financial year start and also sets blnEighty through its ByRef argument.
                        ' Both flags stay False without a valid date.
                        If IsDate(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 23).Text) = True Then
                            blnAboveSixtyYears = CheckSeniorCitizen(DateValue(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 23).Text), dtFinancialStartingDate, blnEighty) ' Date Of Birth
                        End If

                        ' Tax is computed only when the employee id in column 8 has a pay scale
                        ' row. The first matching row is passed together with column 24 and the
                        ' age flags.
                        If dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 8).Text.ToString() & "").Length > 0 Then
                            If intMonths = 1 Then
                                sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 4).Text = CalculateTaxUnderSec115BAC(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 8).Text.ToString() & "")(0), sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 24).Text, blnAboveSixtyYears, e.Row, blnEighty)
                            Else
                                sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 4).Text = CalculateTax(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 8).Text.ToString() & "")(0), sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 24).Text, blnAboveSixtyYears, e.Row, blnEighty)
                            End If
                        End If
                    End If
                End If
                ' intUpdatedRow keeps the smallest edited row index, with -1 meaning nothing
                ' edited yet. Later saving is keyed off this value.
                If intUpdatedRow = -1 Or e.Row < intUpdatedRow Then intUpdatedRow = e.Row
            Case 5

                ' Column 5 has just been unticked. When an actual TDS exists (zero or more), the
                ' user must confirm; Yes reverts column 7 to a plain text cell, and No re-ticks
                ' the box.
                If dblActualTDS(e.Row) >= 0 And sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Value = False Then
                    If MsgBox("This will Delete all the Actual TDS Computations For" & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text & vbCrLf & " Also you will not get the Actual TDS Computation Effect in Monthly payment Details." & vbCrLf & "Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Value = False
                        sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 7).CellType = txtType
                    Else
                        sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Value = True
                    End If

                End If

                If sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Value = True Then
                    ' Columns 5 and 6 are exclusive. Declining the switch unticks column 5 and
                    ' leaves before intUpdatedRow or the active cell change.
                    If sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 6).Value = True Then
                        If MsgBox("If you tick TDS Computation on Y to D basis ,you will not able to compute TDS on Gross Salary for " & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then
                            sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Value = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If
                    '-------------------------------------
                    btnCellType.Text = "Details"
                    btnCellType.ButtonColor = System.Drawing.Color.FromArgb(195, 225, 255)
                    btnCellType.TextColor = Color.Black
                    sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 6).Value = False
                    sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 7).CellType = btnCellType
                End If


                sprEmployeeTDSSheet_Sheet1.SetActiveCell(e.Row, 7)
                If intUpdatedRow = -1 Or e.Row < intUpdatedRow Then intUpdatedRow = e.Row

            Case 6
                ' Mirror of column 5: ticking gross-salary computation clears Y to D after
                ' confirmation and turns column 7 into the Details button.
                If sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 6).Value = True Then
                    If sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Value = True Then
                        If MsgBox("If you tick TDS Computation on Gross Salary, you will not able to compute TDS on Y to D Basis for " & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then
                            sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 6).Value = False
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End If
                    End If
                    '-------------------------------------
                    sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Value = False
                    btnCellType.Text = "Details"
                    btnCellType.ButtonColor = System.Drawing.Color.FromArgb(195, 225, 255)
                    btnCellType.TextColor = Color.Black
                    sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 7).CellType = btnCellType
                End If
                sprEmployeeTDSSheet_Sheet1.SetActiveCell(e.Row, 7)
                If intUpdatedRow = -1 Or e.Row < intUpdatedRow Then intUpdatedRow = e.Row
            Case 7

                ' The Details button does nothing unless one of the two actual-computation modes
                ' is ticked.
                If sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Value = False And sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 6).Value = False Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                '--------------------------------
                If blnSalaryTDSModule = False And TrialVersionExpired = True Then
                    ' Without the module licence and once the trial has expired, only the first
                    ' ten grid rows (indexes 0 to 9) may be computed.
                    If e.Row > 9 Then
                        MsgBox("Trail Version of Slary TDS Module is expired.Contact Northwind Softworks." & vbCrLf & "You can perform Actual TDS Computation of 10 Employees only.", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                End If
                ' AndAlso binds tighter than OrElse. The click aborts when an earlier actual TDS
                ' exists and the user answers No, or when no financial year is selected; the
                ' prompt is skipped entirely when no prior computation exists.
                If dblActualTDS(e.Row) > 0 AndAlso MsgBox("You have already done the Actual TDS Computation for : " & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text & vbCrLf & "You will not able to see the changes that you made in salary in last Actual TDS Computation,as it will recompute Salary Income." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No OrElse cboFinancialYear.Text = Nothing Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' The flag tells the bulk handler to process only this row instead of every
                ' employee.
                blnSingleEmployeeCalculation = True
                btnAutocalculateTDSForAllEmployees_Click(sender, e)


            Case 9
                ' An empty sheet has no row to break down, so the details panel is not opened.
                If sprEmployeeTDSSheet_Sheet1.NonEmptyRowCount = 0 Then
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                Call LoadTDSBifurcations(e.Row)
                lblName.Text = sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text
                grpTDSDetails.Show()
                grpTDSDetails.BringToFront()
            Case 11
                Dim SqlDAEmpTDSDetail As New SqlClient.SqlDataAdapter, dsEmployeeTDSDetail As New DataSet
                Dim sqlCMDEmpTDSDetail As New SqlClient.SqlCommand
                ' Adjustment needs some computation type on the row (estimated, Y to D or gross)
                ' before monthly figures make sense.
                If sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 2).Value = False And sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Value = False And sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 6).Value = False Then
                    MsgBox("Please select the TDS Computation Type first , then Adjust the TDS Amount.", MsgBoxStyle.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                ' Pending edits are saved first so the adjustment panel reads current data. Rows
                ' whose tax came from the pay scale are forced through the save by marking them as
                ' the updated row.
                If intUpdatedRow = e.Row Then
                    btnSaveTDSDetails_Click(sender, e)
                ElseIf EmpForThoseTaxComputedFromPayScale.Contains(e.Row) = True Then
                    intUpdatedRow = e.Row
                    btnSaveTDSDetails_Click(sender, e)
                End If
                '-----------------------------------------------
                sprTDSAdjustment_Sheet1.RowCount = 0
                sprTDSAdjustment_Sheet1.RowCount = 12
                txtTotalTDS.Text = 0
                txtTotalSc.Text = 0
                txtTotalEC.Text = 0
                txtTotalMonthlyTDS.Text = 0
                '------------------------------------------
                StrSql = "Select * From [Employee TDS Adjustment Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And  FY=@FY Order BY MonthID"
                CheckDatabaseConnection()
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 8).Text.ToString())
                sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                sqlCmdTPForms.CommandTimeout = 0
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                If sqlReaderTPForms.HasRows = True Then
                    Dim intCountRows As Integer = 0
                    While sqlReaderTPForms.Read
                        ' Null columns become blank for the month name, 0 for amounts and -1 for
                        ' MonthID and the type flag, so the totals and the type lookup never see
                        ' DBNull.
                        sprTDSAdjustment_Sheet1.Cells(intCountRows, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("MonthName")) = True, "", sqlReaderTPForms.Item("MonthName"))
                        sprTDSAdjustment_Sheet1.Cells(intCountRows, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Tax")) = True, 0, sqlReaderTPForms.Item("Tax"))
                        sprTDSAdjustment_Sheet1.Cells(intCountRows, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Surcharge")) = True, 0, sqlReaderTPForms.Item("Surcharge"))
                        sprTDSAdjustment_Sheet1.Cells(intCountRows, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EC")) = True, 0, sqlReaderTPForms.Item("EC"))
                        ' Only the total TDS column is rounded; the component columns keep their
                        ' stored precision. The component and total fields may therefore not add
                        ' up exactly.
                        sprTDSAdjustment_Sheet1.Cells(intCountRows, 4).Text = Math.Round(IIf(IsDBNull(sqlReaderTPForms.Item("TotalTDS")) = True, 0, sqlReaderTPForms.Item("TotalTDS")))
                        sprTDSAdjustment_Sheet1.Cells(intCountRows, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("MonthID")) = True, -1, sqlReaderTPForms.Item("MonthID"))
                        sprTDSAdjustment_Sheet1.Cells(intCountRows, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDSTYPEFlag")) = True, -1, sqlReaderTPForms.Item("TDSTYPEFlag"))


                        ' Running totals are rebuilt from the cell text via Val, so a blank or
                        ' non-numeric cell adds 0.
                        txtTotalTDS.Text = Val(txtTotalTDS.Text) + Val(sprTDSAdjustment_Sheet1.Cells(intCountRows, 1).Text)
                        txtTotalSc.Text = Val(txtTotalSc.Text) + Val(sprTDSAdjustment_Sheet1.Cells(intCountRows, 2).Text)
                        txtTotalEC.Text = Val(txtTotalEC.Text) + Val(sprTDSAdjustment_Sheet1.Cells(intCountRows, 3).Text)
                        txtTotalMonthlyTDS.Text = Val(txtTotalMonthlyTDS.Text) + Val(sprTDSAdjustment_Sheet1.Cells(intCountRows, 4).Text)
                        '--------------------
                        If dsSalaryCalculated.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 8).Text.ToString() & " And SalMonth='" & sprTDSAdjustment_Sheet1.Cells(intCountRows, 0).Text & "'").Length > 0 Then
                            sprTDSAdjustment_Sheet1.Rows(intCountRows).BackColor = System.Drawing.Color.FromArgb(193, 237, 186)
                            sprTDSAdjustment_Sheet1.Rows(intCountRows).Locked = True
                        End If
                        '===========================
                        Select Case sprTDSAdjustment_Sheet1.Cells(intCountRows, 6).Text
                            Case 1
                                sprTDSAdjustment_Sheet1.Cells(intCountRows, 7).Text = "On Estimated Basis"
                            Case 2
                                sprTDSAdjustment_Sheet1.Cells(intCountRows, 7).Text = "Actual - Y to D Basis"
                            Case 3
                                sprTDSAdjustment_Sheet1.Cells(intCountRows, 7).Text = "Actual - On Gross Salary"
                            Case 4
                                sprTDSAdjustment_Sheet1.Cells(intCountRows, 7).Text = "Customize"
                            Case Else
                        End Select
                        intCountRows = intCountRows + 1
                    End While

                End If

                sqlReaderTPForms.Close()
                StrSql = Nothing
                sqlCmdTPForms = Nothing
                lblEmployeeName.Text = sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 0).Text
                grpTDSAdjustment.Visible = True
                ' The changed flag is reset after the grid is filled, so loading itself never
                ' counts as an edit.
                blnTDSAdjustmentChanged = False
                grpTDSAdjustment.BringToFront()
        End Select
' Shared exit path for both normal completion and errors: it drops the shared SQL objects, closes
' any reader still open, and restores the cursor.
L0:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms.IsClosed = False Then
            sqlReaderTPForms.Close()
        End If
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        Errors.LogError(Err.Description, "sprEmployeeTDSSheet_ButtonClicked", True)
        Resume L0
    End Sub
    ''' <summary>
    ''' Estimated month and tax cells (3 and 4) are editable only while column 2 is ticked. The lock
    ''' is reapplied on every click so it tracks the current checkbox state.
    ''' </summary>
    Private Sub sprEmployeeTDSSheet_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprEmployeeTDSSheet.CellClick
        Try
            Select Case e.Column
                Case 3, 4

                    If sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 2).Value = True Then
                        sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Locked = False
                        sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 4).Locked = False
                    End If
                    If sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 2).Value = False Then
                        sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 3).Locked = True
                        sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 4).Locked = True
                    End If


            End Select
        Catch ex As Exception
            Errors.LogError(ex.Message, "sprEmployeeTDSSheet_CellClick", True)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the shared SQL command and any open reader before closing, so no reader stays
    ''' attached to the shared connection.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms.IsClosed = False Then
            sqlReaderTPForms.Close()
        End If
        Me.Close()
    End Sub
    Private Sub btnClose_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        ' Theme hover effects are borrowed from another form's helper and applied only when colour
        ' theming is on.
        If blnApplyColorTheme = True Then
            Call frmAttaindenceRegForm.BtnMouseoverEffect(btnClose)
        End If
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        If blnApplyColorTheme = True Then
            Call frmAttaindenceRegForm.btmMouseLeaveEffect(btnClose)
        End If
    End Sub

    Private Sub btnSaveTDSDetails_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveTDSDetails.MouseHover
        If blnApplyColorTheme = True Then
            Call frmAttaindenceRegForm.BtnMouseoverEffect(btnSaveTDSDetails)
        End If
    End Sub

    Private Sub btnSaveTDSDetails_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveTDSDetails.MouseLeave
        If blnApplyColorTheme = True Then
            Call frmAttaindenceRegForm.btmMouseLeaveEffect(btnSaveTDSDetails)
        End If
    End Sub


    ''' <summary>
    ''' Recomputes the balance in column 10 when the tax or detail cell changes. The early exit
    ''' while blnDataLoading is set stops bulk grid population from firing this for every cell.
    ''' </summary>
    Private Sub sprEmployeeTDSSheet_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprEmployeeTDSSheet_Sheet1.CellChanged
        If blnDataLoading = True Then Exit Sub
        Select Case e.Column
            Case 4, 7
                ' For actual computations the balance is the actual TDS floored at 0 minus TDS
                ' already deducted. An actual of -1 with 500 deducted gives -500.
                If sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 5).Value = True Or sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 6).Value = True Then
                    sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 10).Text = IIf(dblActualTDS(e.Row) < 0, 0, dblActualTDS(e.Row)) - dblTDSDeducted(e.Row)
                    Exit Sub
                End If
                ' For estimated computation the balance comes from the estimated tax cell instead:
                ' an estimate of 12000 with 3000 deducted leaves 9000.
                If sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 2).Value = True Then
                    sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 10).Text = Val(sprEmployeeTDSSheet_Sheet1.Cells(e.Row, 4).Text) - Val(dblTDSDeducted(e.Row))
                End If
            ' Checkbox changes in columns 5 and 6 are deliberately ignored here; their effects are
            ' handled in the button-click handler.
            Case 5
                Exit Sub
            Case 6
                Exit Sub
        End Select


    End Sub

    ''' <summary>
    ''' Only hides the details panel; its contents remain until LoadTDSBifurcations refills them.
    ''' </summary>
    Private Sub btnHideTDS_Click(sender As Object, e As EventArgs) Handles btnHideTDS.Click
        grpTDSDetails.Visible = False
    End Sub
End Class
