' Handles a weekly payment grid for employees over a chosen financial-year month and week.
' Choosing a month works out the period's start and end dates from shared settings and fills the
' week list. Choosing a week, or changing any filter, fixes that week's dates and reloads the grid
' through LoadWeeklyPayemntDetails. Editing a cell recalculates its row through ComputeSalary and
' rebuilds the totals in the last non-empty row, which save, delete and modify all leave out. Pay
' structure and overtime rates are read once, on the first entry into the grid, and kept for the
' life of the form.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmWeeklyPaymentDetails
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' These adapters and datasets live as long as the form. sprAttaindenceReg_Enter fills the pay
    ''' structure and overtime pairs only while their datasets have no tables, so the data is read
    ''' once per form instance.
    ''' </summary>
    Dim adMonthRange As New SqlDataAdapter
    Dim adSalaryStructure As New SqlDataAdapter
    Dim adEmployee As New SqlDataAdapter
    Dim adPayStructure As New SqlDataAdapter
    Dim adOvertimeRate As New SqlDataAdapter
    Dim dsMonthRange As New DataSet
    Dim dsSalaryStructure As New DataSet
    Dim dsEmployee As New DataSet
    Dim dsPayStructure As New DataSet
    Dim dsOvertimeRate As New DataSet
    Dim dblBranchPFContributionRate As Double = 12
    ''' <summary>
    ''' Makes the form an MDI child of frmTaxProMainForm as soon as the designer controls exist.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = My.Forms.frmTaxProMainForm
    End Sub
    ''' <summary>
    ''' Rebuilds the week list for the chosen month. The period dates are kept in strFromDate and
    ''' strToDate as day/month/year strings, which cboWeek_SelectedIndexChanged reads later.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        Try
            Dim intMonthCounter As Integer

            strFromDate = CStr((strToDate = ""))
            strFY = strFinancialYear
            cboWeek.Items.Clear()
            If cboMonth.SelectedIndex = -1 Then Exit Sub
            ' When the list begins at MAR, item index i is month i + 3, so index 0 is March and
            ' index 9 is December. Indices 10 and 11 wrap to January and February and take the
            ' year from the last four characters of strFY.
            If cboMonth.Items(0) = "MAR" Then
                If cboMonth.SelectedIndex > 9 Then
                    ' A strMonthEnd of "Month End" means a whole calendar month. Otherwise
                    ' strMonthStart and strMonthEnd hold day numbers, and MonthStartStatus decides
                    ' which months they fall in.
                    If strMonthEnd = "Month End" Then
                        strFromDate = "01/" & IIf(cboMonth.SelectedIndex + 3 > 12, cboMonth.SelectedIndex + 3 - 12, cboMonth.SelectedIndex + 3).ToString & "/" & Strings.Right(strFY, 4)
                        strToDate = DateTime.DaysInMonth(CInt(Strings.Right(strFY, 4)), IIf(cboMonth.SelectedIndex + 3 > 12, cboMonth.SelectedIndex + 3 - 12, cboMonth.SelectedIndex + 3)).ToString & "/" & IIf(cboMonth.SelectedIndex + 3 > 12, cboMonth.SelectedIndex + 3 - 12, cboMonth.SelectedIndex + 3).ToString & "/" & Strings.Right(strFY, 4)
                    ElseIf MonthStartStatus = 1 Then
                        strFromDate = strMonthStart & "/" & IIf(cboMonth.SelectedIndex + 3 > 12, cboMonth.SelectedIndex + 3 - 12, cboMonth.SelectedIndex + 3).ToString & "/" & Strings.Right(strFY, 4)
                        ' Index 10 is January and ends in February, while index 11 is February and
                        ' ends in March. Both use the later year.
                        strToDate = strMonthEnd & "/" & IIf(cboMonth.SelectedIndex = 10, "02/", "03/") & Strings.Right(strFY, 4)
                    Else
                        ' Here the period ends in the selected month and starts in the month
                        ' before it. For index 10 (January) it starts in December of the first
                        ' year, so the year is taken from the first four characters of strFY.
                        strFromDate = strMonthStart & "/" & IIf(cboMonth.SelectedIndex = 10, "12/", "01/") & IIf(cboMonth.SelectedIndex = 10, Strings.Left(strFY, 4), Strings.Right(strFY, 4))
                        strToDate = strMonthEnd & "/" & IIf(cboMonth.SelectedIndex = 10, "01/", "02/") & Strings.Right(strFY, 4)
                    End If
                Else
                    If strMonthEnd = "Month End" Then
                        strFromDate = "01/" & (cboMonth.SelectedIndex + 3).ToString & "/" & Strings.Left(strFY, 4)
                        ' Example: index 2 is month 5, which gives 01/5/yyyy to 31/5/yyyy, with
                        ' the last day taken from DaysInMonth.
                        strToDate = DateTime.DaysInMonth(CInt(Strings.Left(strFY, 4)), cboMonth.SelectedIndex + 3).ToString & "/" & (cboMonth.SelectedIndex + 3).ToString & "/" & Strings.Left(strFY, 4)
                    ElseIf MonthStartStatus = 1 Then
                        strFromDate = strMonthStart & "/" & (cboMonth.SelectedIndex + 3).ToString & "/" & Strings.Left(strFY, 4)
                        ' The period runs from strMonthStart of the selected month to strMonthEnd
                        ' of the next month. For index 9 (December) the next month wraps to 1 and
                        ' the year switches to the later one.
                        strToDate = strMonthEnd & "/" & IIf(cboMonth.SelectedIndex + 4 > 12, cboMonth.SelectedIndex + 4 - 12, cboMonth.SelectedIndex + 4).ToString & "/" & IIf(cboMonth.SelectedIndex = 9, Strings.Right(strFY, 4), Strings.Left(strFY, 4))
                    Else
                        ' The start day falls in the month before the selected one, so index 2
                        ' (May) starts in month 4.
                        strFromDate = strMonthStart & "/" & IIf(cboMonth.SelectedIndex + 3 - 1 < 0, "02", cboMonth.SelectedIndex + 3 - 1).ToString & "/" & Strings.Left(strFY, 4)
                        strToDate = strMonthEnd & "/" & (cboMonth.SelectedIndex + 3).ToString & "/" & Strings.Left(strFY, 4)
                    End If
                End If
            Else
                ' Builds a dummy date from the month name so that DateValue and Month can turn
                ' names such as "JUN" into month numbers. The year 1999 is only there to make the
                ' string parse.
                Dim strDateFrom As String = "01/" & cboMonth.Text & "/1999"
                If strMonthEnd = "Month End" Then
                    ' In this ordering, indices 0 to 8 take the first year of strFY, and later
                    ' indices take the last four characters.
                    If cboMonth.SelectedIndex <= 8 Then
                        'upto Dec
                        strFromDate = "01/" & Month(DateValue(strDateFrom)).ToString & "/" & Strings.Left(strFY, 4)
                        strToDate = DateTime.DaysInMonth(CInt(Strings.Left(strFY, 4)), Month(DateValue(strDateFrom))).ToString & "/" & Month(DateValue(strDateFrom)).ToString & "/" & Strings.Left(strFY, 4)
                    Else
                        strFromDate = "01/" & Month(DateValue(strDateFrom)).ToString & "/" & Strings.Right(strFY, 4)
                        strToDate = DateTime.DaysInMonth(CInt(Strings.Right(strFY, 4)), Month(DateValue(strDateFrom))).ToString & "/" & Month(DateValue(strDateFrom)).ToString & "/" & Strings.Right(strFY, 4)
                    End If
                ElseIf MonthStartStatus = 1 Then
                    If cboMonth.SelectedIndex <= 8 Then
                        'upto Dec
                        strFromDate = strMonthStart & "/" & Month(DateValue(strDateFrom)).ToString & "/" & Strings.Left(strFY, 4)
                        ' The month after the item at index 8 is January, so the end month is
                        ' fixed at 01 and the year moves to the later one.
                        If cboMonth.SelectedIndex = 8 Then
                            strToDate = strMonthEnd & "/01/" & Strings.Right(strFY, 4)
                        Else
                            strToDate = strMonthEnd & "/" & (Month(DateValue(strDateFrom)) + 1).ToString & "/" & Strings.Left(strFY, 4)
                        End If
                    Else
                        strFromDate = strMonthStart & "/" & Month(DateValue(strDateFrom)).ToString & "/" & Strings.Right(strFY, 4)
                        strToDate = strMonthEnd & "/" & (Month(DateValue(strDateFrom)) + 1).ToString & "/" & Strings.Right(strFY, 4)
                    End If
                Else
                    If cboMonth.SelectedIndex <= 8 Then
                        'Apr to Dec
                        If cboMonth.SelectedIndex = 0 Then
                            ' The first item's period starts in the previous month, fixed here as
                            ' month 03 of the first year.
                            strFromDate = strMonthStart & "/03/" & Strings.Left(strFY, 4)
                        Else
                            strFromDate = strMonthStart & "/" & (Month(DateValue(strDateFrom)) - 1).ToString & "/" & Strings.Left(strFY, 4)
                        End If
                        strToDate = strMonthEnd & "/" & Month(DateValue(strDateFrom)).ToString & "/" & Strings.Left(strFY, 4)
                    Else
                        If cboMonth.SelectedIndex = 9 Then
                            ' Index 9 is the first month of the later year, so its period starts
                            ' in December of the first year.
                            strFromDate = strMonthStart & "/12/" & Strings.Left(strFY, 4)
                        Else
                            strFromDate = strMonthStart & "/" & (Month(DateValue(strDateFrom)) - 1).ToString & "/" & Strings.Right(strFY, 4)
                        End If
                        strToDate = strMonthEnd & "/" & Month(DateValue(strDateFrom)).ToString & "/" & Strings.Right(strFY, 4)
                    End If

                End If
            End If

            ' The handler exits only when neither string parses as a date.
            If IsDate(strFromDate) = False And IsDate(strToDate) = False Then Exit Sub

            ' Compares the upper-cased three-letter day name of the period start (for example
            ' "WED") with strWeekStartFrom. On a match, the first week starts on the period start
            ' itself.
            If UCase(Strings.Left(Format(DateValue(strFromDate), "ddd,dd-MMM-yyyy"), 3)) = strWeekStartFrom Then
                dtWeekStartDate = DateValue(strFromDate)
            Else
                ' Moves back to the latest intWeekstartFrom day on or before the start, counting
                ' DayOfWeek from Sunday = 0. A Wednesday start with intWeekstartFrom 1 goes back two
                ' days to Monday. A Sunday start with intWeekstartFrom 1 goes back six days.
                dtWeekStartDate = DateValue(strFromDate).AddDays(-((CInt(DateValue(strFromDate).DayOfWeek) - intWeekstartFrom + 7) Mod 7))
            End If
            ' dtWeekEndDate is seven days after the week start, which is the first day of the
            ' following week.
            dtWeekEndDate = dtWeekStartDate.AddDays(7)
            ' Counts days inclusively from the earlier of week start and period start to period
            ' end, then rounds up to whole weeks. Example: 28 Mar to 30 Apr is 33 + 1 = 34 days, and
            ' 34 / 7 = 4.86, so 5 weeks. Any part week counts as a whole week.
            intMonthCounter = CInt(Math.Ceiling((CDbl(DateDiff(DateInterval.Day, IIf(dtWeekStartDate > DateValue(strFromDate), DateValue(strFromDate), dtWeekStartDate), DateValue(strToDate), FirstDayOfWeek.Sunday) + 1) / 7)))
            ' Fills items "Week 1" to "Week n", so cboWeek's zero-based SelectedIndex is the week
            ' number less one.
            For intLoopCounter As Integer = 1 To intMonthCounter
                cboWeek.Items.Add("Week " & intLoopCounter.ToString)
            Next

            ' The list was just cleared to index -1, so setting index 0 raises
            ' cboWeek_SelectedIndexChanged and loads week one straight away.
            cboWeek.SelectedIndex = 0
        Catch ex As Exception
            Errors.LogError(ex.Message, "cboMonth_SelectedIndexChanged", True)
        Finally
            ' StrSql, sqlCmdTPForms and sqlReaderTPForms are not declared in this class. They are
            ' reset here so that the next handler starts with no leftover command or open reader.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Works out the selected week's start and end dates, shows them in the labels, and reloads the
    ''' grid. The filter combos and DeleteWeeklyPayment also call this handler.
    ''' </summary>
    Private Sub cboWeek_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWeek.SelectedIndexChanged
        Try
            Me.Cursor = Cursors.WaitCursor
            strWeekStartDate = CStr((strWeekEndDate = ""))
            lblDateFrom.Text = ""
            lblDateTo.Text = ""
            ' Setting the row count to 0 and then back to 20 empties every row before the reload.
            sprAttaindenceReg_Sheet1.RowCount = 0
            sprAttaindenceReg_Sheet1.RowCount = 20

            If cboWeek.SelectedIndex = -1 Then Exit Sub
            If cboWeek.SelectedIndex = 0 Then
                ' For the first week, the start is the period start when the week start falls on
                ' or before it. The end is always six days after dtWeekStartDate.
                If dtWeekStartDate <= DateValue(strFromDate) Then
                    lblDateFrom.Text = Format(DateValue(strFromDate), "ddd,dd-MMM-yyyy")
                    lblDateTo.Text = Format(dtWeekStartDate.AddDays(6), "ddd,dd-MMM-yyyy")
                Else
                    lblDateFrom.Text = Format(dtWeekStartDate, "ddd,dd-MMM-yyyy")
                    lblDateTo.Text = Format(dtWeekStartDate.AddDays(6), "ddd,dd-MMM-yyyy")
                End If
                ' Pads a short first week back to seven days. Example: the period starts Wed 1st
                ' and the week starts Mon 30th, so the end is Sun 5th and DateDiff is 4. The start
                ' moves back 7 - 5 = 2 days, to Mon 30th.
                If DateDiff(DateInterval.Day, DateValue(lblDateFrom.Text), DateValue(lblDateTo.Text), FirstDayOfWeek.Sunday) < 7 Then
                    lblDateFrom.Text = Format(DateValue(lblDateFrom.Text).AddDays(-(7 - (DateDiff(DateInterval.Day, DateValue(lblDateFrom.Text), DateValue(lblDateTo.Text), FirstDayOfWeek.Sunday) + 1))), "ddd,dd-MMM-yyyy")
                End If
            Else
                ' Later weeks count whole weeks from dtWeekStartDate. Index 2 starts 14 days after
                ' it, and each such week ends 6 days after its start.
                lblDateFrom.Text = Format(dtWeekStartDate.AddDays(7 * (cboWeek.SelectedIndex)), "ddd,dd-MMM-yyyy")
                lblDateTo.Text = Format(DateValue(lblDateFrom.Text).AddDays(6), "ddd,dd-MMM-yyyy")
            End If
            ' The week bounds are stored as dd/MM/yyyy strings before LoadWeeklyPayemntDetails
            ' runs.
            strWeekStartDate = Format(DateValue(lblDateFrom.Text), "dd/MM/yyyy")
            strWeekEndDate = Format(DateValue(lblDateTo.Text), "dd/MM/yyyy")
            Call LoadWeeklyPayemntDetails()
        Catch ex As Exception
            Errors.LogError(ex.Message, "cboWeek_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        ' Changing any filter reloads the current week. The handler does nothing while
        ' blnFormLoading is set or when the combo has been cleared to -1.
        If Not (cboBranch.SelectedIndex = -1 Or blnFormLoading) Then cboWeek_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub cboClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboClass.SelectedIndexChanged
        If Not (cboClass.SelectedIndex = -1 Or blnFormLoading) Then cboWeek_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub cboDepartment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartment.SelectedIndexChanged
        If Not (cboDepartment.SelectedIndex = -1 Or blnFormLoading) Then cboWeek_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub cboPFStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPFStatus.SelectedIndexChanged
        If Not (cboPFStatus.SelectedIndex = -1 Or blnFormLoading) Then cboWeek_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub cboWorkingAT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWorkingAT.SelectedIndexChanged
        If Not (cboWorkingAT.SelectedIndex = -1 Or blnFormLoading) Then cboWeek_SelectedIndexChanged(sender, e)
    End Sub
    ''' <summary>
    ''' Runs on each cell edit. It caps and derives the column-4 values, lets ComputeSalary redo the
    ''' row, and then rebuilds the total row from scratch.
    ''' </summary>
    Private Sub sprAttaindenceReg_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprAttaindenceReg.EditChange
        Dim intLoopCounter As Integer
        Dim intColLoopCounter As Integer
        ' With On Error Resume Next, an error from any cell read or write is skipped and the
        ' handler carries on with the next statement.
        On Error Resume Next
        If e.Column = 4 Then
            ' Column 4 can be no more than column 3. Example: column 3 holds 6 and 8 is entered,
            ' so column 4 becomes 6 and column 6 becomes 6 - 6 = 0.
            If Val(sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Value) >= Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 3).Value) Then
                sprAttaindenceReg_Sheet1.Cells(e.Row, e.Column).Value = Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 3).Value)
            End If
            sprAttaindenceReg_Sheet1.Cells(e.Row, 6).Text = Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 3).Value) - Val(sprAttaindenceReg_Sheet1.Cells(e.Row, 4).Value)
        End If
        ComputeSalary(e.Row)
        ' Clears the total row's values from column 3 onward. Without this, the loop below would
        ' add the new sums on top of the old totals.
        sprAttaindenceReg_Sheet1.ClearRange(sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1, 3, 1, sprAttaindenceReg_Sheet1.ColumnCount, True)
        ' Sums every row above the total row into it, column by column. Val turns empty or
        ' non-numeric text into 0.
        For intLoopCounter = 0 To sprAttaindenceReg_Sheet1.NonEmptyRowCount - 2
            ' The last three (hidden) columns are not totalled.
            For intColLoopCounter = 3 To sprAttaindenceReg_Sheet1.ColumnCount - 4
                sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1, intColLoopCounter).Text = Val(sprAttaindenceReg_Sheet1.Cells(sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1, intColLoopCounter).Text) + Val(sprAttaindenceReg_Sheet1.Cells(intLoopCounter, intColLoopCounter).Text)
            Next
        Next
        ' btnSave_Click saves only while this flag is set.
        blnWeeklyPaymentDetailsChanged = True
    End Sub
    Private Sub sprAttaindenceReg_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprAttaindenceReg.Enter
        ' For each employee, the query keeps only the rows at the latest AY that is not later than
        ' the first four characters of strFinancialYear. It orders them newest AY and month first.
        If dsPayStructure.Tables.Count = 0 Then
            StrSql = "Select A.* From " & _
                    "[Deductor Salray Detail] A  Where A.DeductorAssesseeNo=@DeductorAssesseeNo" & _
                    " And A.DeductorId=@DeductorId And A.AY =(Select Max(AY) From [Deductor Salray Detail] Where  DeductorAssesseeNo=@DeductorAssesseeNo" & _
                    " ANd DeductorID=@DeductorId And EmployeeID=A.EmployeeID And AY <=@AY) Order By AY DESC, MonthNo DESC,EmployeeID"
            adPayStructure = New SqlDataAdapter(StrSql, cnTpForms)
            adPayStructure.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adPayStructure.SelectCommand.Parameters.AddWithValue("@DeductorId", intDeductorId)
            adPayStructure.SelectCommand.Parameters.AddWithValue("@AY", Strings.Left(strFinancialYear, 4))
            adPayStructure.Fill(dsPayStructure, "PayScale")
        End If
        If dsOvertimeRate.Tables.Count = 0 Then
            ' Reads every overtime row with an FY up to the current one, grouped by employee with
            ' the newest FY first. Unlike the pay query, it filters on the assessee number only.
            StrSql = "Select FY,OvertimeMonth,RateperHr,HolidayRate,WeekdayOffRate,HolidayWeekDayOnSameDayRate,EmployeeID From [Employee Overtime Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY<=@FY Order By EmployeeID,FY DESC"
            adOvertimeRate = New SqlDataAdapter(StrSql, cnTpForms)
            adOvertimeRate.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adOvertimeRate.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(strFinancialYear, 4))
            adOvertimeRate.Fill(dsOvertimeRate, "OvertimeRate")
        End If
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Nothing is written unless a grid edit has set blnWeeklyPaymentDetailsChanged.
            If blnWeeklyPaymentDetailsChanged Then
                Call SaveWeeklyPaymentDetails()
            End If
        Catch ex As Exception
            Errors.LogError(ex.Message, "btnSave_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        ' The save button always gets the hover effect. The close and delete buttons get it only
        ' when blnApplyColorTheme is set.
        frmAttaindenceRegForm.BtnMouseoverEffect(btnSave)
    End Sub
    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        frmAttaindenceRegForm.btmMouseLeaveEffect(btnSave)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim strHeader As String
        ' Builds the print header from the deductor name and the selected month and week text. It
        ' is passed to PrintSpreadSheet with a footer carrying the current time.
        strHeader = "/fz""11""/c/fb1Weekly Payment Details" & _
                    "/n/fz""11""/n/c/fb1" & strDeductorName & _
                    "/fz""11""/n/c/fb0" & _
                    "/n/fz""11""/n/c/fb1" & cboMonth.Text & " " & cboWeek.Text
        PrintSpreadSheet(sprAttaindenceReg, strHeader, "Generated On:" & CStr(DateTime.Now))
    End Sub

    Private Sub PrintSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintSheetToolStripMenuItem.Click
        btnPrint_Click(sender, e)
    End Sub

    Private Sub ExportSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportSheetToolStripMenuItem.Click
        ExportoExcel(sprAttaindenceReg)
    End Sub

    ''' <summary>
    ''' Unlocks the entry cells of the selected saved row, so that the next save writes it again.
    ''' </summary>
    Private Sub ModifyPaymentDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifyPaymentDetailsToolStripMenuItem.Click
        ' Users who are read-only and lack admin level cannot modify rows.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Dim intRow As Integer = sprAttaindenceReg_Sheet1.ActiveRowIndex
        ' The last non-empty row is the total row.
        If intRow = -1 Or intRow >= sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1 Then Exit Sub
        ' Besides the fixed columns 4, 7 and 8, this also unlocks the columns whose indices are
        ' held in intSpecialAllowance, intSpecialDeduction and intAdvanceColumn.
        sprAttaindenceReg_Sheet1.Cells(intRow, 4).Locked = False
        sprAttaindenceReg_Sheet1.Cells(intRow, 7).Locked = False
        sprAttaindenceReg_Sheet1.Cells(intRow, 8).Locked = False
        sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialAllowance).Locked = False
        sprAttaindenceReg_Sheet1.Cells(intRow, intSpecialDeduction).Locked = False
        sprAttaindenceReg_Sheet1.Cells(intRow, intAdvanceColumn).Locked = False
        ' Moves the cursor to column 4, the first cell that can be edited.
        sprAttaindenceReg_Sheet1.SetActiveCell(intRow, 4)
    End Sub

    ''' <summary>Deletes the saved payment of the given grid rows for the selected week and reloads it.</summary>
    Private Sub DeleteWeeklyPayment(ByVal intFromRow As Integer, ByVal intToRow As Integer)
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Rows are matched on the upper-cased month text and on WeekNo as cboWeek's zero-based
            ' index, so "Week 1" is stored as 0.
            StrSql = "Delete From [Weekly Payment Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY" & _
                     " And Upper(SalMonth)=@SalMonth And WeekNo=@WeekNo And EmployeeID=@EmployeeID"
            ' Runs one delete command per grid row, keyed by the employee ID in column 0. Val
            ' turns non-numeric text in that column into 0.
            For intRow As Integer = intFromRow To intToRow
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(strFinancialYear, 4))
                sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", UCase(cboMonth.Text))
                sqlCmdTPForms.Parameters.AddWithValue("@WeekNo", cboWeek.SelectedIndex)
                sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", Val(sprAttaindenceReg_Sheet1.Cells(intRow, 0).Text))
                ' If a delete throws, the loop stops and the catch logs the error. Rows deleted
                ' before that point stay deleted.
                sqlCmdTPForms.ExecuteNonQuery()
            Next
        Catch ex As Exception
            Errors.LogError(ex.Message, "DeleteWeeklyPayment", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
        ' Reloads the week after the try block, whether or not every delete succeeded, so the grid
        ' shows what is left in the table.
        cboWeek_SelectedIndexChanged(cboWeek, EventArgs.Empty)
    End Sub

    Private Sub DeletePaymentDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeletePaymentDetailsToolStripMenuItem.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Dim intRow As Integer = sprAttaindenceReg_Sheet1.ActiveRowIndex
        ' Only an employee row can be deleted, never the total row or a row with no selection.
        If intRow = -1 Or intRow >= sprAttaindenceReg_Sheet1.NonEmptyRowCount - 1 Then Exit Sub
        If MsgBox("Do you want to delete the payment details of " & sprAttaindenceReg_Sheet1.Cells(intRow, 2).Text & " for the selected week?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        DeleteWeeklyPayment(intRow, intRow)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        ' A delete needs a selected week and at least one employee row above the total row.
        If cboWeek.SelectedIndex = -1 Or sprAttaindenceReg_Sheet1.NonEmptyRowCount < 2 Then Exit Sub
        ' When DeleteSecurity is set, an extra check dialog runs first. If ExitWithoutDeletion
        ' comes back set, the delete is cancelled.
        If TPFormMain.DeleteSecurity = True Then
            dlgCheckWhileDeletion.ShowDialog()
            If TPFormMain.ExitWithoutDeletion = True Then Exit Sub
        End If
        If MsgBox("Do you want to delete the payment details of all listed employees for " & cboMonth.Text & " " & cboWeek.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        ' Passes every row except the total row, from 0 to NonEmptyRowCount - 2.
        DeleteWeeklyPayment(0, sprAttaindenceReg_Sheet1.NonEmptyRowCount - 2)
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnClose)
        End If
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnClose)
        End If
    End Sub

    Private Sub btnDelete_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnDelete)
        End If
    End Sub

    Private Sub btnDelete_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnDelete)
        End If
    End Sub
End Class
