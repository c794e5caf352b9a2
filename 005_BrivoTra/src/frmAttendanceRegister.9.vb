' Loads, deletes and configures the saved attendance register shown on this form.
' LoadAttendanceRegister reads rows of EmpAtttendenceRegister for the chosen month and financial
' year. It lays them out in one of two sheets: the horizontal sheet gets one stored row per sheet
' row, and the monthly sheet gets five stored rows per employee spread over five columns per day.
' btnDelete_Click removes the same set of stored rows and then calls LoadAttendanceRegister so the
' sheet shows the result. LoadMonthCombo fills the month list and the shared month and week
' settings from the latest FY range record, and the date handler locks two date-wise columns for
' past dates. Every query here runs on the shared cnTpForms connection after
' CheckDatabaseConnection.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient

Partial Public Class frmAttendanceRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds one of two sheets from saved data, chosen by chkHorizontalFormat. The horizontal
    ''' sheet is cleared on every call, even when the vertical layout is the one loaded. The day
    ''' count m sets how many DayN fields are read from each stored row.
    ''' </summary>
    Private Sub LoadAttendanceRegister()

        ' Nothing loads until an attendance type is picked, so callers such as btnDelete_Click
        ' leave the sheet as it was in that case.
        If cboAttendanceTYPE.SelectedIndex = -1 Then Exit Sub

        LblStatus.Visible = False

        ' Removes all rows and clears data and formatting, then restores 28 empty rows so the
        ' sheet starts at a fixed size and grows only as stored rows arrive.
        sprHorizontal_Sheet1.RemoveRows(0, sprHorizontal_Sheet1.RowCount)
        sprHorizontal_Sheet1.ClearRange(0, 0, sprHorizontal_Sheet1.RowCount, sprHorizontal_Sheet1.ColumnCount, True)
        sprHorizontal_Sheet1.RowCount = 28
        Dim SADAttendance As New SqlDataAdapter
        Dim DTAttendance As New DataTable
        Dim DSAttendance As New DataSet
        Dim DRAttendance As DataRow

        Dim SADView As New SqlDataAdapter
        Dim DTView As New DataTable
        Dim DSView As New DataSet
        Dim DRView As DataRow

        Dim tCellType As FarPoint.Win.Spread.CellType.TextCellType

        Dim i As Integer
        Dim j As Integer
        Dim m As Integer
        Dim k As Integer
        Dim s As String

        m = 0

        ' Inclusive day count of the selected range: the 1st to the 30th gives a difference of 29,
        ' plus 1, so 30 day fields are read. The date texts are converted outside any Try, so text
        ' that is not a date raises out of this method.
        m = DateDiff(DateInterval.Day, CDate(mskDateFrom.Text), CDate(mskDateTo.Text)) + 1


        If Me.chkHorizontalFormat.Checked = True Then
            ' Progress starts at 1 of 1; Maximum is reset to the row count inside the loop, and
            ' each stored row calls PerformStep. The sheet is disabled while it is filled and
            ' re-enabled on both the success path and the error path.
            Me.ProgressBarl.Minimum = 1
            Me.ProgressBarl.Maximum = 1
            Me.ProgressBarl.Value = 1
            Me.ProgressBarl.Step = 1
            Me.grpProgBar.Visible = True
            Me.grpProgBar.BringToFront()
            Me.sprHorizontal.Enabled = False


            Try
                tCellType = New CellType.TextCellType

                StrSql = ""
                ' Retrieve the data.

                StrSql = "Select * from [EmpAtttendenceRegister] " & _
                        "where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " " & _
                        "AND Month = @Month " & _
                        "AND Department = @Department " & _
                        "AND Branch = @Branch " & _
                        "AND FY = @FY " & _
                        "AND Type = 'Horizontal'"

                CheckDatabaseConnection()

                SADView = New SqlDataAdapter(StrSql, cnTpForms)
                SADView.SelectCommand.Parameters.AddWithValue("@Month", cboMonth.Text)
                SADView.SelectCommand.Parameters.AddWithValue("@Department", cboDepartment.Text)
                SADView.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
                SADView.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                DSView.Clear()
                SADView.Fill(DSView, "LoadAttendancedetails")

                For i = 0 To DSView.Tables(0).Rows.Count - 1
                    Me.ProgressBarl.Maximum = DSView.Tables(0).Rows.Count
                    LblStatus.Visible = True
                    LblStatus.Text = "Load From Saved Data"
                    ' Adds a row whenever the current stored row reaches the last sheet row, so
                    ' one empty row stays below the data. With 28 rows, row 27 triggers growth to
                    ' 29.
                    If i >= Me.sprHorizontal_Sheet1.RowCount - 1 Then
                        sprHorizontal_Sheet1.RowCount = sprHorizontal_Sheet1.RowCount + 1
                    End If

                    DRView = DSView.Tables(0).Rows(i)

                    ' Columns 0 to 2 carry the code, the name and the row kind. The text written
                    ' to column 2 decides below how each day cell of this row is formatted.
                    sprHorizontal_Sheet1.Cells(i, 0).Text = DRView("Code").ToString
                    Me.sprHorizontal_Sheet1.Columns(0).HorizontalAlignment = CellHorizontalAlignment.Center

                    sprHorizontal_Sheet1.Cells(i, 1).Text = DRView("EmpName").ToString
                    Me.sprHorizontal_Sheet1.Columns(1).HorizontalAlignment = CellHorizontalAlignment.Center

                    sprHorizontal_Sheet1.Cells(i, 2).Text = DRView("Details").ToString
                    Me.sprHorizontal_Sheet1.Columns(2).HorizontalAlignment = CellHorizontalAlignment.Center

                    s = ""
                    ' Day j reads field DayN and writes to column j+2, so day 1 lands in column 3,
                    ' right after the three fixed columns.
                    For j = 1 To m
                        s = "Day" & j

                        ' In and out times are stored as text that Date.Parse must accept, and
                        ' they are shown as 24-hour HH:mm, so a stored 14:05:00 shows 14:05. A
                        ' null or empty value leaves the cell blank.
                        If Me.sprHorizontal_Sheet1.Cells(i, 2).Text.Trim = "In Time" Then
                            sprHorizontal_Sheet1.Cells(i, j + 2).CellType = tCellType

                            Dim strTime As String = IIf(IsDBNull(DRView(s)), "", DRView(s))

                            If strTime <> "" Then
                                Dim dtTime As Date = Date.Parse(strTime)
                                sprHorizontal_Sheet1.Cells(i, j + 2).Text = Format(dtTime, "HH:mm")
                            Else
                                sprHorizontal_Sheet1.Cells(i, j + 2).Text = IIf(IsDBNull(DRView(s)), "", DRView(s))
                            End If


                        ElseIf Me.sprHorizontal_Sheet1.Cells(i, 2).Text.Trim = "Out Time" Then
                            sprHorizontal_Sheet1.Cells(i, j + 2).CellType = tCellType

                            Dim strTime As String = IIf(IsDBNull(DRView(s)), "", DRView(s))
                            If strTime <> "" Then
                                Dim dtTime As Date = Date.Parse(strTime)
                                sprHorizontal_Sheet1.Cells(i, j + 2).Text = Format(dtTime, "HH:mm")
                            Else
                                sprHorizontal_Sheet1.Cells(i, j + 2).Text = DRView(s).ToString
                            End If

                        ElseIf Me.sprHorizontal_Sheet1.Cells(i, 2).Text.Trim = "Working Hr(s)." Then
                            sprHorizontal_Sheet1.Cells(i, j + 2).CellType = tCellType
                            ' Hour rows show 0 for a null value instead of a blank.
                            sprHorizontal_Sheet1.Cells(i, j + 2).Text = IIf(IsDBNull(DRView(s)), 0, DRView(s))

                        ElseIf Me.sprHorizontal_Sheet1.Cells(i, 2).Text.Trim = "Extra Working Hr(s)." Then
                            sprHorizontal_Sheet1.Cells(i, j + 2).CellType = tCellType
                            sprHorizontal_Sheet1.Cells(i, j + 2).Text = IIf(IsDBNull(DRView(s)), 0, DRView(s))

                        ElseIf Me.sprHorizontal_Sheet1.Cells(i, 2).Text.Trim = "Att. Status" Then
                            sprHorizontal_Sheet1.Cells(i, j + 2).CellType = tCellType

                            sprHorizontal_Sheet1.Cells(i, j + 2).Text = DRView(s).ToString

                        ElseIf Me.sprHorizontal_Sheet1.Cells(i, 2).Text.Trim = "Request (if any)." Then
                            sprHorizontal_Sheet1.Cells(i, j + 2).CellType = tCellType
                            sprHorizontal_Sheet1.Cells(i, j + 2).Text = DRView(s).ToString

                        End If

                        ' Only status and request rows are unlocked for editing and coloured. The
                        ' marks 1, 0 and 0.5 and blanks keep the default colour; any other code is
                        ' looked up in dsAttendanceCode by AttCode.
                        If Me.sprHorizontal_Sheet1.Cells(i, 2).Text.Trim = "Att. Status" Or Me.sprHorizontal_Sheet1.Cells(i, 2).Text.Trim = "Request (if any)." Then
                            Me.sprHorizontal_Sheet1.Rows(i).Locked = False
                            If sprHorizontal_Sheet1.Cells(i, j + 2).Text.Trim <> "1" AndAlso sprHorizontal_Sheet1.Cells(i, j + 2).Text.Trim <> "0" AndAlso sprHorizontal_Sheet1.Cells(i, j + 2).Text.Trim <> "0.5" AndAlso sprHorizontal_Sheet1.Cells(i, j + 2).Text.Trim <> "" Then

                                ' The second column of the first matching code row holds the
                                ' colour as a number in text. A code absent from that table gives
                                ' an empty array, so indexing it throws and the load ends in the
                                ' Catch, keeping the rows filled so far.
                                Dim strColourCode As String = dsAttendanceCode.Tables(0).Select("AttCode='" & sprHorizontal_Sheet1.Cells(i, j + 2).Text & "'")(0).ItemArray(1)

                                If strColourCode <> "" Then
                                    ' The number is used as a packed ARGB value, so the text
                                    ' -65536 gives opaque red.
                                    sprHorizontal_Sheet1.Cells(i, j + 2).BackColor = Color.FromArgb(CInt(Convert.ToInt64(strColourCode)))
                                End If
                            End If
                        End If
                        sprHorizontal_Sheet1.Columns(j + 2).HorizontalAlignment = CellHorizontalAlignment.Center
                    Next
                    ' The last two columns hold Total and SrNo, and Val turns a non-numeric value
                    ' into 0. Their positions follow ColumnCount, so they stay at the right edge
                    ' whatever m is.
                    sprHorizontal_Sheet1.Cells(i, sprHorizontal_Sheet1.ColumnCount - 2).Text = Val(DRView("Total").ToString) ''Total Duty Leave Off Holiday
                    sprHorizontal_Sheet1.Columns(sprHorizontal_Sheet1.ColumnCount - 2).HorizontalAlignment = CellHorizontalAlignment.Center

                    sprHorizontal_Sheet1.Cells(i, sprHorizontal_Sheet1.ColumnCount - 1).Text = Val(DRView("SrNo").ToString)
                    sprHorizontal_Sheet1.Columns(sprHorizontal_Sheet1.ColumnCount - 1).HorizontalAlignment = CellHorizontalAlignment.Center

                    Me.ProgressBarl.PerformStep()
                Next
                Me.grpProgBar.Visible = False
                Me.sprHorizontal.Enabled = True


            Catch ex As Exception
                Me.grpProgBar.Visible = False
                Me.sprHorizontal.Enabled = True
                ' The error is logged, not rethrown, so a failed load leaves whatever rows were
                ' written before the failure.
                Errors.LogError(ex.ToString, "frmAttendanceRegister - LoadAttendanceRegister", True)
            End Try


        ElseIf Me.chkHorizontalFormat.Checked = False Then

            ' Same progress and disable pattern as the horizontal branch, applied to the monthly
            ' sheet's own bar and group.
            Me.progrbar.Minimum = 1
            Me.progrbar.Maximum = 1
            Me.progrbar.Value = 1
            Me.progrbar.Step = 1
            Me.grpProgrBar.Visible = True
            Me.grpProgrBar.BringToFront()
            Me.sprMonthlyRegister.Enabled = False
            ' The monthly sheet is cleared only in this branch, and it is reset to 28 rows like
            ' the horizontal one.
            sprMonthlyRegister_Sheet1.RemoveRows(0, sprMonthlyRegister_Sheet1.RowCount)
            sprMonthlyRegister_Sheet1.ClearRange(0, 0, sprMonthlyRegister_Sheet1.RowCount, sprMonthlyRegister_Sheet1.ColumnCount, True)
            sprMonthlyRegister_Sheet1.RowCount = 28

            ' One text cell type is shared by every day cell, and its vertical orientation is set
            ' again on each use.
            Dim t As FarPoint.Win.Spread.CellType.TextCellType = New CellType.TextCellType
            Dim DRowsNo As Integer = 0
            Dim NoOfEmp As Integer = 0
            Dim columnno As Integer = 0
            Dim x As Integer = 0
            Try

                StrSql = " "

                ' Vertical rows are filtered by month and financial year only, across all
                ' departments and branches. They are ordered by SrNo so that the five rows of each
                ' employee come back together.
                StrSql = "Select * from [EmpAtttendenceRegister] " & _
                        "where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " " & _
                        "AND Month = @Month " & _
                        "AND FY = @FY " & _
                        "AND Type = 'Vertical' " & _
                        "Order By SrNo"

                CheckDatabaseConnection()

                SADView = New SqlDataAdapter(StrSql, cnTpForms)
                SADView.SelectCommand.Parameters.AddWithValue("@Month", cboMonth.Text)
                SADView.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                DSView.Clear()
                SADView.Fill(DSView, "LoadAttRegVert")


                ' Each employee is stored as five consecutive rows that are merged into one sheet
                ' row. `/` divides as a real number and the result is rounded to Integer, so 10
                ' rows give 2 employees. The rows come in SrNo order, the order they were saved, so
                ' each group of five stays together.
                NoOfEmp = DSView.Tables(0).Rows.Count / 5

                For i = 0 To NoOfEmp - 1

                    Me.progrbar.Maximum = NoOfEmp
                    ' Same growth rule as the horizontal sheet, keeping one empty row below the
                    ' last employee.
                    If i >= sprMonthlyRegister_Sheet1.RowCount - 1 Then
                        sprMonthlyRegister_Sheet1.RowCount = sprMonthlyRegister_Sheet1.RowCount + 1
                    End If
                    LblStatus.Visible = True
                    LblStatus.Text = "Load From Saved Data"
                    ' Reads the employee's five stored rows in turn. DRowsNo is the running index
                    ' into all fetched rows and advances once per stored row, so employee i uses
                    ' rows 5i to 5i+4.
                    For SheetRowNo As Integer = 0 To 4
                        DRView = DSView.Tables(0).Rows(DRowsNo)

                        Dim Columnincrementor As Integer = 0

                        ' Each of the five rows writes the identity columns again, so the values
                        ' from the fifth row are the ones that remain.
                        sprMonthlyRegister_Sheet1.Cells(i, 0).Text = DRView("Branch").ToString
                        sprMonthlyRegister_Sheet1.Cells(i, 1).Text = DRView("Department").ToString
                        sprMonthlyRegister_Sheet1.Cells(i, 2).Text = DRView("EmpName").ToString
                        sprMonthlyRegister_Sheet1.Cells(i, 3).Text = DRView("Code").ToString


                        ' Every day occupies a block of five columns starting at column 4, and
                        ' stored row SheetRowNo fills that position in the block. For example, day
                        ' 2 (Columnincrementor 5) of the third row (SheetRowNo 2) goes to column
                        ' 4+5+2 = 11.
                        For j = 1 To m

                            s = "Day" & j
                            sprMonthlyRegister_Sheet1.Rows(i).Height = 60
                            t.TextOrientation = TextOrientation.TextVerticalFlipped
                            sprMonthlyRegister_Sheet1.Cells(i, 4 + Columnincrementor + SheetRowNo).CellType = t
                            sprMonthlyRegister_Sheet1.Cells(i, 4 + Columnincrementor + SheetRowNo).Text = IIf(IsDBNull(DRView(s)), "", DRView(s))

                            x = 4 + Columnincrementor + SheetRowNo

                            ' x equals 7 or 8 plus the block offset only when SheetRowNo is 3 or
                            ' 4. So only the fourth and fifth stored rows of each employee are
                            ' colour-coded, by the same rule as the horizontal sheet.
                            If x = 7 + Columnincrementor Or x = 8 + Columnincrementor Then

                                If sprMonthlyRegister_Sheet1.Cells(i, 4 + Columnincrementor + SheetRowNo).Text.Trim <> "1" AndAlso sprMonthlyRegister_Sheet1.Cells(i, 4 + Columnincrementor + SheetRowNo).Text.Trim <> "0" AndAlso sprMonthlyRegister_Sheet1.Cells(i, 4 + Columnincrementor + SheetRowNo).Text.Trim <> "0.5" AndAlso sprMonthlyRegister_Sheet1.Cells(i, 4 + Columnincrementor + SheetRowNo).Text.Trim <> "" Then

                                    Dim strColourCode As String = dsAttendanceCode.Tables(0).Select("AttCode='" & sprMonthlyRegister_Sheet1.Cells(i, 4 + Columnincrementor + SheetRowNo).Text & "'")(0).ItemArray(1)

                                    If strColourCode <> "" Then
                                        sprMonthlyRegister_Sheet1.Cells(i, 4 + Columnincrementor + SheetRowNo).BackColor = Color.FromArgb(CInt(Convert.ToInt64(strColourCode)))
                                    End If
                                End If
                            End If

                            sprMonthlyRegister_Sheet1.Cells(i, 4 + Columnincrementor + SheetRowNo).VerticalAlignment = CellVerticalAlignment.Center
                            sprMonthlyRegister_Sheet1.Cells(i, 4 + Columnincrementor + SheetRowNo).HorizontalAlignment = CellHorizontalAlignment.Center
                            ' Moves to the next day's five-column block.
                            Columnincrementor = Columnincrementor + 5

                        Next
                        DRowsNo = DRowsNo + 1

                    Next

                    ' One progress step per employee, not per stored row.
                    Me.progrbar.PerformStep()
                Next
                Me.grpProgrBar.Visible = False
                Me.sprMonthlyRegister.Enabled = True

            Catch ex As Exception
                Me.grpProgrBar.Visible = False
                Me.sprMonthlyRegister.Enabled = True
                Errors.LogError(ex.ToString, "frmAttendanceRegister - LoadAttendanceRegister", True)
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Deletes the stored register that matches the current format and filters, then reloads the
    ''' sheet. It first runs an optional security dialog and then asks for a Yes/No confirmation.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' When deletion security is on, the dialog runs first. If TPFormMain.ExitWithoutDeletion
        ' is True afterwards, nothing is deleted and the cursor is reset.
        If TPFormMain.DeleteSecurity = True Then
            dlgCheckWhileDeletion.ShowDialog()
            If TPFormMain.ExitWithoutDeletion = True Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
        End If

        Dim Result As MsgBoxResult = MsgBox("Are you sure you want to delete the Saved Attendance Details!", vbYesNo)
        If Result = MsgBoxResult.No Then Exit Sub

        If chkHorizontalFormat.Checked = True Then
            Dim SqlCmdAll As New SqlCommand

            Try
                StrSql = ""

                ' Removes exactly the rows the horizontal load reads: the same deductor, month,
                ' department, branch, FY and Type.
                StrSql = "Delete from [EmpAtttendenceRegister] " & _
                "where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " " & _
                "AND Month = @Month " & _
                "AND Department = @Department " & _
                "AND Branch = @Branch " & _
                "AND FY = @FY " & _
                "AND Type = 'Horizontal'"


                CheckDatabaseConnection()
                SqlCmdAll = New SqlCommand(StrSql, cnTpForms)
                SqlCmdAll.Parameters.AddWithValue("@Month", cboMonth.Text)
                SqlCmdAll.Parameters.AddWithValue("@Department", cboDepartment.Text)
                SqlCmdAll.Parameters.AddWithValue("@Branch", cboBranch.Text)
                SqlCmdAll.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                SqlCmdAll.ExecuteNonQuery()
                ' Reloading redraws the sheet from what is left in the table.
                ' LoadAttendanceRegister returns at once if no attendance type is selected.
                LoadAttendanceRegister()

            Catch ex As Exception
                Errors.LogError(ex.ToString, "btnDelete_Click", True)
            End Try
        ElseIf chkHorizontalFormat.Checked = False Then
            Dim SqlCmdAll As New SqlCommand

            Try
                StrSql = ""

                ' Matches the vertical load on month and FY only, so it removes the vertical rows
                ' of every department and branch for that month.
                StrSql = "Delete from [EmpAtttendenceRegister] " & _
                "where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " " & _
                "AND Month = @Month " & _
                "AND FY = @FY " & _
                "AND Type = 'Vertical' "

                CheckDatabaseConnection()
                SqlCmdAll = New SqlCommand(StrSql, cnTpForms)
                SqlCmdAll.Parameters.AddWithValue("@Month", cboMonth.Text)
                SqlCmdAll.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))

                SqlCmdAll.ExecuteNonQuery()

                LoadAttendanceRegister()

            Catch ex As Exception
                Errors.LogError(ex.ToString, "btnDelete_Click", True)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' For a valid date before today, columns 15 and 16 of the date-wise sheet are locked; for
    ''' today or later they are unlocked. Only the date parts are compared, so the time of day has
    ''' no effect. Text that is not a date leaves the lock state as it was.
    ''' </summary>
    Private Sub mskAttenDate_TypeValidationCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.TypeValidationEventArgs) Handles mskAttenDate.TypeValidationCompleted
        If IsDate(mskAttenDate.Text) Then
            If CDate(mskAttenDate.Text).Date < Date.Now.Date Then
                sprDatewise_Sheet1.Columns(15).Locked = True
                sprDatewise_Sheet1.Columns(16).Locked = True
            Else
                sprDatewise_Sheet1.Columns(15).Locked = False
                sprDatewise_Sheet1.Columns(16).Locked = False
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets the shared month-start, month-end, week-start and month-range values and the month list
    ''' from the deductor's FY range record.
    ''' </summary>
    Private Sub LoadMonthCombo()

        Dim strMonthFYAPR() As String = {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}
        Dim strMonthFYMAR() As String = {"MAR", "APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB"}

        Try
            cboMonth.ForeColor = Color.BlueViolet
            cboMonth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, Drawing.FontStyle.Bold, Drawing.GraphicsUnit.Point, CType(0, Byte))

            ' Defaults are set first so they stay in force when no FY range record exists; null
            ' fields fall back to the same values below.
            strMonthStart = "01"
            strMonthEnd = "Month End"
            MonthStartStatuas = 1
            strWeekStartFrom = "MON"

            ' The inner query picks the latest financial year at or before the selected one. With
            ' records for 2019 and 2022 and a selected year of 2023, the 2022 record applies.
            StrSql = "Select * From [Deductor FY Range Info] " & _
                         "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " " & _
                         "And FinancialYear=(Select Max(FinancialYear) From [Deductor FY Range Info] " & _
                                             "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  " & _
                                             " FinancialYear<=@FY )"
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            If sqlReaderTPForms.HasRows Then
                If sqlReaderTPForms.Read Then

                    strMonthStart = IIf(IsDBNull(sqlReaderTPForms.Item("MonthStartFrom")), "01", sqlReaderTPForms.Item("MonthStartFrom"))
                    strMonthEnd = IIf(IsDBNull(sqlReaderTPForms.Item("MonthEndAT")), "Month End", sqlReaderTPForms.Item("MonthEndAT"))
                    MonthStartStatuas = IIf(IsDBNull(sqlReaderTPForms.Item("MonthOF")), MonthStart.From_Cureent_Month, sqlReaderTPForms.Item("MonthOF"))
                    strWeekStartFrom = IIf(IsDBNull(sqlReaderTPForms.Item("WeekStartFrom")), "MON", sqlReaderTPForms.Item("WeekStartFrom"))
                    ' intWeekstartFrom comes from WeekDayNumber and is only updated when a record
                    ' is found.
                    intWeekstartFrom = WeekDayNumber(strWeekStartFrom)

                    If Not IsDBNull(sqlReaderTPForms.Item("StartingYear")) Then
                        ' MAR and APR choose the twelve-month order of the combo and set
                        ' intMonthRange to 1 and 2. Any other value sets intMonthRange to 1 and
                        ' leaves the combo items unchanged, and a null StartingYear changes
                        ' neither.
                        Select Case sqlReaderTPForms.Item("StartingYear")
                            Case "MAR"
                                intMonthRange = 1
                                cboMonth.Items.Clear()
                                cboMonth.Items.AddRange(strMonthFYMAR)
                            Case "APR"
                                intMonthRange = 2
                                cboMonth.Items.Clear()
                                cboMonth.Items.AddRange(strMonthFYAPR)
                            Case Else
                                intMonthRange = 1
                        End Select
                    End If

                    sqlReaderTPForms.Close()

                End If
            End If
        Catch ex As Exception
            Errors.LogError(ex.Message, "LoadMonthCombo", True)
        Finally
            ' Clears the shared query text and command, which other methods of the form reuse.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' The reader is closed here too, so it is released when the query or a field read
            ' throws. Closing an already closed reader has no effect.
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        End Try

    End Sub


End Class
