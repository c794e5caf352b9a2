' Builds and saves an employee-wise attendance sheet, with one grid row per day between the From
' and To dates for the employee picked in cboEmployeeName. cboEmployeeName_SelectedIndexChanged
' fills the grid from saved punches, the shift master and the employee list, then clears
' blnEmpAttendanceChanged. Any edit to a grid cell sets that flag again, and btnSaveEmpAtt_Click
' writes only while it is set. A save replaces the employee's whole date range: it deletes the
' range from both attendance tables and inserts rows rebuilt from the grid, all in one transaction
' on the shared connection cnTpForms. Both date boxes go to SQL Server as text, read with Convert
' style 103 (day/month/year); the other handlers delete, print or export rows, move between the
' date boxes and set up the shift picker.
Imports System.Data.SqlClient
Partial Public Class frmManualAttendanceEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by every edit in the employee grid and cleared at the end of each reload. While it is
    ''' False, btnSaveEmpAtt_Click leaves the database alone.
    ''' </summary>
    Dim blnEmpAttendanceChanged As Boolean

    Friend WithEvents chkEmployeewiseAttendanceEntry As System.Windows.Forms.CheckBox
    Friend WithEvents txtEmpCode As System.Windows.Forms.TextBox
    Friend WithEvents mskFromDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskToDate As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' These three menu items pick their grid from Me.ActiveControl. Delete and print test for the
    ''' day grid by name and otherwise act on the employee grid. Export acts on any FarPoint grid
    ''' that has focus.
    ''' </summary>
    Friend WithEvents DeleteRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintSheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Replaces the selected employee's records for the From–To range with what the grid holds. The
    ''' existing rows are read first so that both adapters have a schema and a table to add to. New
    ''' rows are appended from the grid. Then a batched delete and the two adapter Updates run, in
    ''' that order, inside one transaction.
    ''' </summary>
    Private Sub btnSaveEmpAtt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveEmpAtt.Click
        On Error GoTo SaveError
        ' Declared before anything can fail, so SaveError can tell whether a transaction was ever
        ' begun.
        Dim trnAttendance As SqlTransaction = Nothing
        Me.Cursor = Cursors.WaitCursor
        ' With no employee picked, or a From or To text that does not parse, nothing is written.
        ' The jump to Xit still restores the cursor.
        If cboEmployeeName.SelectedIndex = -1 OrElse IsDate(mskFromDate.Text) = False Or IsDate(mskToDate.Text) = False Then GoTo Xit
        If blnEmpAttendanceChanged = True Then
            Dim dtDailyAttendance As New DataTable
            Dim dtEmployeeAttendance As New DataTable
            Dim daDailyAttendance As New SqlDataAdapter
            Dim daEmployeeAttendance As New SqlDataAdapter
            Dim dsAttendance As New DataSet

            ' Style 103 reads both the stored date and the parameter as day/month/year, so the
            ' range is compared as dates and not as strings.
            StrSql = "Select * From [Daily Attendance] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=" & cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(0).ToString & " And  Convert(datetime,AttendanceDate,103)>= Convert(datetime,@FromDate,103) And Convert(datetime,AttendanceDate,103)<= Convert(datetime,@ToDate,103)"
            CheckDatabaseConnection()
            daDailyAttendance = New SqlDataAdapter(StrSql, cnTpForms)
            daDailyAttendance.SelectCommand.Parameters.AddWithValue("@FromDate", mskFromDate.Text)
            daDailyAttendance.SelectCommand.Parameters.AddWithValue("@ToDate", mskToDate.Text)
            ' The table names given to Fill must match the names passed to Update further down, or
            ' Update will not find the rows.
            daDailyAttendance.Fill(dsAttendance, "DailyAttendance")
            dtDailyAttendance = dsAttendance.Tables("DailyAttendance")
            StrSql = "Select * From [Employee Daily Attendance Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=" & cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(0).ToString & " And Convert(datetime,AttendanceDate,103)>= Convert(datetime,@FromDate,103) And  Convert(datetime,AttendanceDate,103)<= Convert(datetime,@ToDate,103)"
            CheckDatabaseConnection()
            daEmployeeAttendance = New SqlDataAdapter(StrSql, cnTpForms)
            daEmployeeAttendance.SelectCommand.Parameters.AddWithValue("@FromDate", mskFromDate.Text)
            daEmployeeAttendance.SelectCommand.Parameters.AddWithValue("@ToDate", mskToDate.Text)
            daEmployeeAttendance.Fill(dsAttendance, "EmployeeAttendance")
            dtEmployeeAttendance = dsAttendance.Tables("EmployeeAttendance")
            Dim drAttendance As DataRow
            ' Only rows whose shift ID column (3) has text are saved. Column 10 holds the IN time,
            ' column 11 the OUT time, and column 0 the day. A row with a shift but no times adds
            ' nothing, so after the delete that day is left empty.
            For i = 0 To sprEmpAttendance_Sheet1.NonEmptyRowCount - 1
                If Trim(sprEmpAttendance_Sheet1.Cells(i, 3).Text) <> "" Then
                    ' Each non-blank time becomes its own Daily Attendance row, tagged IN or OUT.
                    ' A day with both times gives two rows.
                    If Trim(sprEmpAttendance_Sheet1.Cells(i, 10).Text) <> "" Then
                        drAttendance = dtDailyAttendance.NewRow
                        drAttendance("DeductorAssesseeNo") = intDeductorAssesseeNo
                        drAttendance("EmployeeID") = cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(0)
                        drAttendance("AttendanceDate") = sprEmpAttendance_Sheet1.Cells(i, 0).Value
                        drAttendance("AttendanceStatus") = "IN"
                        drAttendance("AttendanceTime") = sprEmpAttendance_Sheet1.Cells(i, 10).Value
                        dtDailyAttendance.Rows.Add(drAttendance)
                    End If

                    If Trim(sprEmpAttendance_Sheet1.Cells(i, 11).Text) <> "" Then
                        drAttendance = dtDailyAttendance.NewRow
                        drAttendance("DeductorAssesseeNo") = intDeductorAssesseeNo
                        drAttendance("EmployeeID") = cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(0)
                        drAttendance("AttendanceDate") = sprEmpAttendance_Sheet1.Cells(i, 0).Value
                        drAttendance("AttendanceStatus") = "OUT"
                        drAttendance("AttendanceTime") = sprEmpAttendance_Sheet1.Cells(i, 11).Value
                        dtDailyAttendance.Rows.Add(drAttendance)
                    End If

                    ' One details row per day, added when at least one time cell holds a value.
                    ' Example: IN set and OUT blank gives one IN row plus one details row.
                    If sprEmpAttendance_Sheet1.Cells(i, 10).Value <> Nothing Or sprEmpAttendance_Sheet1.Cells(i, 11).Value <> Nothing Then
                        drAttendance = dtEmployeeAttendance.NewRow
                        drAttendance("DeductorAssesseeNo") = intDeductorAssesseeNo
                        drAttendance("EmployeeID") = cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(0)
                        drAttendance("AttendanceDate") = sprEmpAttendance_Sheet1.Cells(i, 0).Value
                        ' Val turns blank or non-numeric text into 0, so these columns always get
                        ' a number.
                        drAttendance("ShiftID") = Val(sprEmpAttendance_Sheet1.Cells(i, 3).Text)
                        drAttendance("RotationID") = Val(sprEmpAttendance_Sheet1.Cells(i, 2).Text)
                        drAttendance("Branch") = sprEmpAttendance_Sheet1.Cells(i, 4).Text
                        drAttendance("Designation") = sprEmpAttendance_Sheet1.Cells(i, 5).Text
                        drAttendance("Department") = sprEmpAttendance_Sheet1.Cells(i, 6).Text
                        drAttendance("Category") = sprEmpAttendance_Sheet1.Cells(i, 7).Text
                        drAttendance("ShiftName") = sprEmpAttendance_Sheet1.Cells(i, 1).Text
                        dtEmployeeAttendance.Rows.Add(drAttendance)
                    End If

                End If

            Next
            ' Both deletes go in one command text and share the @FromDate and @ToDate parameters.
            ' They cover the same employee and range that were loaded above.
            StrSql = "Delete From [Daily Attendance] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(datetime,AttendanceDate,103)>= Convert(datetime,@FromDate,103) And Convert(datetime,AttendanceDate,103)<= Convert(datetime,@ToDate,103) And EmployeeID=" & cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(0).ToString
            StrSql &= vbCrLf + "Delete From [Employee Daily Attendance Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(datetime,AttendanceDate,103)>=Convert(datetime,@FromDate,103) And Convert(datetime,AttendanceDate,103)<= Convert(datetime,@ToDate,103) And EmployeeID = " & cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(0).ToString
            CheckDatabaseConnection()
            Dim cmd11 = New SqlCommand(StrSql, cnTpForms)
            cmd11.Parameters.AddWithValue("@FromDate", mskFromDate.Text)
            cmd11.Parameters.AddWithValue("@ToDate", mskToDate.Text)
            ' A timeout of 0 lets the delete run with no time limit.
            cmd11.CommandTimeout = 0
            Dim AttendanceBldr As New SqlCommandBuilder
            ' The builder derives each INSERT from its adapter's SELECT. Update then has a command
            ' for the rows added in the loop.
            AttendanceBldr = New SqlCommandBuilder(daDailyAttendance)
            daDailyAttendance.InsertCommand = AttendanceBldr.GetInsertCommand()
            Dim TrackerBldr As SqlCommandBuilder
            TrackerBldr = New SqlCommandBuilder(daEmployeeAttendance)
            daEmployeeAttendance.InsertCommand = TrackerBldr.GetInsertCommand()
            ' While a local transaction is open on cnTpForms, SqlClient refuses any command on
            ' that connection whose Transaction is not set. That is why each command is enlisted
            ' below before anything runs.
            trnAttendance = cnTpForms.BeginTransaction()
            cmd11.Transaction = trnAttendance
            daDailyAttendance.SelectCommand.Transaction = trnAttendance
            daDailyAttendance.InsertCommand.Transaction = trnAttendance
            daEmployeeAttendance.SelectCommand.Transaction = trnAttendance
            daEmployeeAttendance.InsertCommand.Transaction = trnAttendance
            ' The delete must run before the inserts. It matches the same employee and range, so
            ' running it afterwards would remove the rows just written.
            cmd11.ExecuteNonQuery()
            ' Update sends INSERTs only for rows in the Added state. The rows read by Fill are
            ' Unchanged, so they are not re-sent, and they are gone from the database after the
            ' delete anyway.
            daDailyAttendance.Update(dsAttendance, "DailyAttendance")
            daEmployeeAttendance.Update(dsAttendance, "EmployeeAttendance")
            trnAttendance.Commit()

        End If
        ' Any failure above jumps to SaveError, skips this reset, and rolls back the delete if it
        ' had already run.
        blnAttendanceChanged = False
' Reached by the early exit, by normal completion, and by Resume from SaveError.
Xit:
        StrSql = Nothing
        Me.Cursor = Cursors.Default
        Exit Sub
SaveError:
        ' Once a SqlTransaction is committed or rolled back, its Connection is Nothing. The test
        ' therefore rolls back only a transaction that is still open, for example when an Update
        ' failed after the delete.
        If trnAttendance IsNot Nothing AndAlso trnAttendance.Connection IsNot Nothing Then trnAttendance.Rollback()
        LogError(Err.Description, "frmManualAttendanceEntry - btnSaveEmpAtt_Click", True)
        ' Logs the error and resumes at Xit, so the cursor is restored on every path.
        Resume Xit
    End Sub


    ''' <summary>
    ''' Any change made in a cell editor marks the grid dirty, so the next save rewrites the range.
    ''' </summary>
    Private Sub sprEmpAttendance_EditChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEmpAttendance.EditChange
        blnEmpAttendanceChanged = True
    End Sub


    ''' <summary>
    ''' The hover and leave effects come from shared helpers on frmAttaindenceRegForm. They apply
    ''' only when the colour theme is on.
    ''' </summary>
    Private Sub btnSaveEmpAtt_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveEmpAtt.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(Me.btnSaveEmpAtt)
        End If
    End Sub

    Private Sub btnSaveEmpAtt_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveEmpAtt.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(Me.btnSaveEmpAtt)
        End If
    End Sub

    ''' <summary>
    ''' Closing hides the panel and unchecks the check box. It does not save, and it leaves the grid
    ''' and blnEmpAttendanceChanged as they were.
    ''' </summary>
    Private Sub btnCloseEmpAtt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseEmpAtt.Click
        pnlEmployeewiseAttendance.Visible = False
        chkEmployeewiseAttendanceEntry.Checked = False
    End Sub
    Private Sub btnCloseEmpAtt_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseEmpAtt.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(Me.btnCloseEmpAtt)
        End If
    End Sub

    Private Sub btnCloseEmpAtt_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseEmpAtt.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(Me.btnCloseEmpAtt)
        End If
    End Sub
    ''' <summary>
    ''' Selecting all on focus lets the next keystrokes replace the whole date.
    ''' </summary>
    Private Sub mskFromDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskFromDate.GotFocus
        mskFromDate.SelectAll()
    End Sub

    Private Sub mskToDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskToDate.GotFocus
        mskToDate.SelectAll()
    End Sub

    ''' <summary>
    ''' Character 13 (Enter) moves focus to the To box without going through GetCustomDate. Every
    ''' other key is handed to GetCustomDate with this box.
    ''' </summary>
    Private Sub mskFromDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskFromDate.KeyPress
        If Asc(e.KeyChar) <> 13 Then GetCustomDate(mskFromDate, e.KeyChar)
        If Asc(e.KeyChar) = 13 Then
            mskToDate.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on a parseable To date reloads the grid by calling the selection handler directly. Any
    ''' other key, including Enter on an invalid date, goes to GetCustomDate.
    ''' </summary>
    Private Sub mskToDate_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskToDate.KeyPress
        If Asc(e.KeyChar) = 13 And IsDate(mskToDate.Text) = True Then
            Dim ea As New System.EventArgs
            cboEmployeeName_SelectedIndexChanged(sender, ea)
        Else
            GetCustomDate(mskToDate, e.KeyChar)
        End If
    End Sub

    ''' <summary>
    ''' Fills the employee grid with one row per day from the From date to the To date for the chosen
    ''' employee: a day with saved punches shows its IN/OUT times and the shift saved with them; any
    ''' other day shows the shift his rotation gives for it. Nothing loads until both dates parse.
    ''' </summary>
    Private Sub cboEmployeeName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmployeeName.SelectedIndexChanged
        On Error GoTo ShowError
        If cboEmployeeName.SelectedIndex = -1 OrElse IsDate(mskFromDate.Text) = False Or IsDate(mskToDate.Text) = False Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ' The employee ID is the first field of the selected combo item. The save and delete
        ' handlers read it the same way.
        Dim strEmployeeID As String = cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(0).ToString
        Dim dtFromDate As Date = DateValue(mskFromDate.Text)
        Dim dtToDate As Date = DateValue(mskToDate.Text)
        Dim dsShift As New DataSet
        Dim dsEmpAttendance As New DataSet
        Dim drDay() As DataRow, drShift() As DataRow
        Dim intRow As Integer, j As Integer

        ' Shift master rows with a real ShiftID. They are filtered per row further down by shift
        ' ID and branch name to supply the shift times.
        StrSql = "Select * From [ShiftMaster] Where DeductorAssesseeNo=@DeductorAssesseeNo And ShiftID Is Not Null And ShiftID <> 0"
        CheckDatabaseConnection()
        Dim daShift As New SqlDataAdapter(StrSql, cnTpForms)
        daShift.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        daShift.Fill(dsShift, "ShiftDetails")

        ' The same rows btnSaveEmpAtt_Click replaces for this employee and range.
        StrSql = "Select A.AttendanceDate As AttDate,A.AttendanceStatus,A.AttendanceTime,B.ShiftID,B.RotationID,B.Branch,B.Designation,B.Department,B.Category,B.ShiftName " & _
                 "From [Daily Attendance] A Inner Join [Employee Daily Attendance Details] B On Convert(nvarchar(10),A.AttendanceDate,103)=Convert(nvarchar(10),B.AttendanceDate,103) And A.EmployeeID=B.EmployeeID And A.DeductorAssesseeNo=B.DeductorAssesseeNo " & _
                 "Where A.DeductorAssesseeNo=@DeductorAssesseeNo And A.EmployeeID=@EmployeeID And Convert(datetime,A.AttendanceDate,103)>= Convert(datetime,@FromDate,103) And Convert(datetime,A.AttendanceDate,103)<= Convert(datetime,@ToDate,103) " & _
                 "Order By A.AttendanceDate,A.AttendanceTime"
        CheckDatabaseConnection()
        Dim daEmpAttendance As New SqlDataAdapter(StrSql, cnTpForms)
        daEmpAttendance.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        daEmpAttendance.SelectCommand.Parameters.AddWithValue("@EmployeeID", strEmployeeID)
        daEmpAttendance.SelectCommand.Parameters.AddWithValue("@FromDate", mskFromDate.Text)
        daEmpAttendance.SelectCommand.Parameters.AddWithValue("@ToDate", mskToDate.Text)
        daEmpAttendance.Fill(dsEmpAttendance, "EmpAttendance")

        ' The whole sheet is blanked before refilling, so days from an earlier load cannot survive
        ' in the cells.
        sprEmpAttendance_Sheet1.ClearRange(0, 0, sprEmpAttendance_Sheet1.RowCount, sprEmpAttendance_Sheet1.ColumnCount, True)
        intRow = 0
        ' One pass per day, with the end date included. Example: a To date three days after From
        ' gives rows 0 to 3. A To date earlier than From fills nothing.
        Do While dtFromDate.AddDays(intRow) <= dtToDate
            ' The row count grows one row at a time and never shrinks. Rows left from a longer
            ' earlier range stay, emptied by ClearRange.
            If intRow >= sprEmpAttendance_Sheet1.RowCount Then sprEmpAttendance_Sheet1.RowCount += 1
            sprEmpAttendance_Sheet1.Cells(intRow, 0).Value = dtFromDate.AddDays(intRow)
            ' DataTable filters take date literals between # signs in month/day/year order, hence
            ' the invariant-culture format. The half-open range from this day to the next catches
            ' punches whose stored date carries a time part.
            drDay = dsEmpAttendance.Tables(0).Select("AttDate >= #" & dtFromDate.AddDays(intRow).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "# And AttDate < #" & dtFromDate.AddDays(intRow + 1).ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "#")
            If drDay.Length > 0 Then
                For j = 0 To drDay.Length - 1
                    With drDay(j)
                        ' As on the day grid: the first IN goes to Office IN and every later punch to
                        ' Office OUT, so Office OUT ends with the last one.
                        If .Item("AttendanceStatus") = "IN" And Trim(sprEmpAttendance_Sheet1.Cells(intRow, 10).Text) = "" Then
                            sprEmpAttendance_Sheet1.Cells(intRow, 10).Value = .Item("AttendanceTime")
                        Else
                            sprEmpAttendance_Sheet1.Cells(intRow, 11).Value = .Item("AttendanceTime")
                        End If
                        ' Each punch row of the day writes these columns again, so the values from
                        ' the last row returned stay.
                        sprEmpAttendance_Sheet1.Cells(intRow, 1).Text = .Item("ShiftName").ToString
                        sprEmpAttendance_Sheet1.Cells(intRow, 2).Text = .Item("RotationID").ToString
                        sprEmpAttendance_Sheet1.Cells(intRow, 3).Text = .Item("ShiftID").ToString
                        sprEmpAttendance_Sheet1.Cells(intRow, 4).Text = .Item("Branch").ToString
                        sprEmpAttendance_Sheet1.Cells(intRow, 5).Text = .Item("Designation").ToString
                        sprEmpAttendance_Sheet1.Cells(intRow, 6).Text = .Item("Department").ToString
                        sprEmpAttendance_Sheet1.Cells(intRow, 7).Text = .Item("Category").ToString
                    End With
                Next
            Else
                ' Called only for days with no saved punch. It fills that row's shift columns.
                Call LoadEmployeeShiftDetails(intRow)
                ' Without a punch record, designation, department and class come from the employee
                ' list, as on the day grid.
                If dsEmployeeeList.Tables.Count > 0 AndAlso dsEmployeeeList.Tables(0).Select("EmployeeId=" & Val(strEmployeeID).ToString).Length > 0 Then
                    ' The first employee-list row with that ID supplies the values. Val makes the
                    ' filter a plain number.
                    With dsEmployeeeList.Tables(0).Select("EmployeeId=" & Val(strEmployeeID).ToString)(0)
                        sprEmpAttendance_Sheet1.Cells(intRow, 5).Text = .Item("Designation").ToString
                        sprEmpAttendance_Sheet1.Cells(intRow, 6).Text = .Item("Department").ToString
                        sprEmpAttendance_Sheet1.Cells(intRow, 7).Text = .Item("Class").ToString
                    End With
                End If
            End If
            ' Shift times, and the shift name where none was saved, come from the shift master by
            ' shift ID and branch.
            If Val(sprEmpAttendance_Sheet1.Cells(intRow, 3).Text) <> 0 Then
                ' Apostrophes in the branch name are doubled, so the name stays a single quoted
                ' literal in the filter. When several master rows match, the first one gives the
                ' times.
                drShift = dsShift.Tables(0).Select("ShiftID=" & Val(sprEmpAttendance_Sheet1.Cells(intRow, 3).Text).ToString & " And BranchName='" & Replace(sprEmpAttendance_Sheet1.Cells(intRow, 4).Text, "'", "''") & "'")
                If drShift.Length > 0 Then
                    sprEmpAttendance_Sheet1.Cells(intRow, 8).Value = drShift(0).Item("InTime")
                    sprEmpAttendance_Sheet1.Cells(intRow, 9).Value = drShift(0).Item("OutTime")
                    If Trim(sprEmpAttendance_Sheet1.Cells(intRow, 1).Text) = "" Then sprEmpAttendance_Sheet1.Cells(intRow, 1).Text = drShift(0).Item("ShiftName").ToString
                End If
            End If
            intRow += 1
        Loop

        ' The same access rule as the day grid: read-only or no access locks the time columns.
        If intAttendanceAccessStatus = UserAccessStatus.NotAuthorised Or blnAttendanceReadOnly = True Then
            sprEmpAttendance_Sheet1.Columns(10).Locked = True
            sprEmpAttendance_Sheet1.Columns(11).Locked = True
        End If
        ' The grid now matches the database, so a save right after loading writes nothing until a
        ' cell is edited.
        blnEmpAttendanceChanged = False
ExitLine:
        StrSql = Nothing
        Me.Cursor = Cursors.Default
        Exit Sub
ShowError:
        LogError(Err.Description, "frmManualAttendanceEntry - cboEmployeeName_SelectedIndexChanged", True)
        Resume ExitLine
    End Sub
    ''' <summary>
    ''' Pressing Enter with a code typed selects the first combo item whose EmpID equals the
    ''' upper-cased text, and that selection reloads the grid. A DBNull EmpID is compared as an
    ''' empty string. Only the typed side is upper-cased, so a stored code matches only if it is
    ''' already in capitals.
    ''' </summary>
    Private Sub txtEmpCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpCode.KeyPress
        On Error GoTo ShowError
        If Asc(e.KeyChar) = 13 And Trim(txtEmpCode.Text) <> "" Then
            Me.Cursor = Cursors.WaitCursor
            Dim i As Integer
            For i = 0 To cboEmployeeName.Items.Count - 1
                If UCase(txtEmpCode.Text) = IIf(IsDBNull(cboEmployeeName.Items(i)("EmpID")), "", cboEmployeeName.Items(i)("EmpID")) Then
                    cboEmployeeName.SelectedIndex = i
                    Exit For
                End If
            Next
        End If
ExitLine:
        Me.Cursor = Cursors.Default
        Exit Sub
ShowError:
        LogError(Err.Description, "txtEmpCode_KeyPress", True)
        Resume ExitLine
    End Sub

    ''' <summary>
    ''' Prints the day grid when it has focus and otherwise the employee grid. The header is built
    ''' from the organisation address fields on frmOrganisationIndex, followed by either the single
    ''' date or the employee and date range. A date box that CDate cannot read sends control to
    ''' ShowError, and nothing is printed.
    ''' </summary>
    Private Sub PrintSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintSheetToolStripMenuItem.Click
        Dim strHeader As String
        On Error GoTo ShowError
        If Me.ActiveControl.Name = "sprAttendanceEntry" Then

            strHeader = "/c/fz""13""/fb1 Attendance Details" & "/n" & _
    "/c/fz""10""/fb1 " & lblDeductorName.Text & "/n" & _
      "/c" & frmOrganisationIndex.txtAddress1.Text & "," & frmOrganisationIndex.txtAddress2.Text & " " & frmOrganisationIndex.txtAddress3.Text & "/n" & _
    "/c" & frmOrganisationIndex.txtAddress4.Text & "," & frmOrganisationIndex.cboCity.Text & "," & frmOrganisationIndex.cboState.Text & "/n" & "/fz""11""" & "/n" & "/fb1 Attendace Date: " & CDate(mskDate.Text).ToString("dd/MM/yyyy")
            PrintSpreadSheet(sprAttendanceEntry, strHeader, "TaxPro" & vbCrLf & "Generated on " & Date.Now.ToString)
        Else
            strHeader = "/c/fz""13""/fb1 Attendance Details" & "/n" & _
    "/c/fz""10""/fb1 " & lblDeductorName.Text & "/n" & _
      "/c" & frmOrganisationIndex.txtAddress1.Text & "," & frmOrganisationIndex.txtAddress2.Text & " " & frmOrganisationIndex.txtAddress3.Text & "/n" & _
    "/c" & frmOrganisationIndex.txtAddress4.Text & "," & frmOrganisationIndex.cboCity.Text & "," & frmOrganisationIndex.cboState.Text & "/n" & "/fz""11""" & "/n" & "/fb1 " & cboEmployeeName.Text & "Attendace fom: " & CDate(mskFromDate.Text).ToString("dd/MM/yyyy") & " to " & CDate(mskToDate.Text).ToString("dd/MM/yyyy")
            PrintSpreadSheet(sprEmpAttendance, strHeader, "TaxPro" & vbCrLf & "Generated on " & Date.Now.ToString)
        End If

ExitLine:
        Exit Sub
ShowError:
        LogError(Err.Description, "frmManualAttendanceEntry - PrintSheetToolStripMenuItem_Click", True)
        Resume ExitLine
    End Sub
    ''' <summary>
    ''' Deletes one day's records for one employee straight away, outside any transaction, then
    ''' removes the row from the grid. On the day grid the employee comes from column 0 and the date
    ''' from mskDate. On the employee grid the employee comes from the combo and the date from the
    ''' row's column 0.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRowToolStripMenuItem.Click
        Dim SelectedRow As Integer
        On Error GoTo ExitLine
        ' Answering No leaves before anything is touched.
        If MsgBox("Do you want to delete the Selected row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        If Me.ActiveControl.Name = "sprAttendanceEntry" Then
            SelectedRow = sprAttendanceEntry_Sheet1.ActiveRowIndex
            If SelectedRow < 0 Then GoTo Xit
            ' A day-grid row with no employee ID is neither deleted from the database nor removed
            ' from the grid.
            If Trim(sprAttendanceEntry_Sheet1.Cells(SelectedRow, 0).Text) <> "" Then
                StrSql = "Delete From [Daily Attendance] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(nvarchar(10),AttendanceDate,103)= Convert(nvarchar(10),@AttDate,103) And EmployeeID =" & Val(sprAttendanceEntry_Sheet1.Cells(SelectedRow, 0).Text).ToString & ""
                StrSql &= vbCrLf + "Delete From [Employee Daily Attendance Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(nvarchar(10),AttendanceDate,103)= Convert(nvarchar(10),@AttDate,103) And EmployeeID =" & Val(sprAttendanceEntry_Sheet1.Cells(SelectedRow, 0).Text).ToString & ""
                CheckDatabaseConnection()
                Dim cmd11 = New SqlCommand(StrSql, cnTpForms)
                cmd11.Parameters.AddWithValue("@AttDate", mskDate.Text)
                cmd11.CommandTimeout = 0
                cmd11.ExecuteNonQuery()
                sprAttendanceEntry_Sheet1.RemoveRows(SelectedRow, 1)
            End If
        Else
            SelectedRow = sprEmpAttendance_Sheet1.ActiveRowIndex
            ' With no active row, nothing is deleted.
            If SelectedRow < 0 Then GoTo Xit
            StrSql = "Delete From [Daily Attendance] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(nvarchar(10),AttendanceDate,103)= Convert(nvarchar(10),@AttDate,103) " & " And EmployeeID=" & cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(0).ToString & ""
            StrSql &= vbCrLf + "Delete From [Employee Daily Attendance Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(nvarchar(10),AttendanceDate,103)= Convert(nvarchar(10),@AttDate,103) " & "And EmployeeID = " & cboEmployeeName.Items(cboEmployeeName.SelectedIndex)(0).ToString & ""
            CheckDatabaseConnection()
            Dim cmd11 = New SqlCommand(StrSql, cnTpForms)
            cmd11.Parameters.AddWithValue("@AttDate", CStr(sprEmpAttendance_Sheet1.Cells(SelectedRow, 0).Value))
            cmd11.CommandTimeout = 0
            cmd11.ExecuteNonQuery()
            ' The grid row is removed only after the delete has run. If the delete raises an
            ' error, control goes to the log path and the row stays.
            sprEmpAttendance_Sheet1.RemoveRows(SelectedRow, 1)
        End If
Xit:
        StrSql = ""
        Exit Sub
ExitLine:
        LogError(Err.Description, "frmManualAttendanceEntry - DeleteRowToolStripMenuItem_Click", True)
        Resume Xit

    End Sub

    ''' <summary>
    ''' Exports only when focus is on a FarPoint grid. Otherwise the click does nothing.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If TypeOf (Me.ActiveControl) Is FarPoint.Win.Spread.FpSpread Then
            ExportoExcel(Me.ActiveControl)
        End If
    End Sub


    ''' <summary>
    ''' Keeps the combo text completed to the first item that starts with what was typed. Navigation
    ''' and delete keys are left alone, so backspacing is not undone by a new completion. Example:
    ''' with "ab" typed and an item "abcde" found, the text becomes "abcde" with "cde" selected
    ''' (start 2, length 3), so the next keystroke overwrites the completion.
    ''' </summary>
    Public Sub AutoCompleteCombo_KeyUp(ByVal cbo As ComboBox, ByVal e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Back, Keys.Left, Keys.Up, Keys.Right, Keys.Down, Keys.Delete
            Case Else
                ' The user is edditing the combo's text.
                ' See if it partially matches an item.
                ' Get the text that has been entered.
                Dim txt As String = cbo.Text

                ' Find a matching item.
                Dim i As Integer = cbo.FindString(txt)

                ' If we found one, display the rest of the entry.
                If i >= 0 Then
                    Dim item As Object = cbo.Items(i)
                    Dim txt2 As String = cbo.GetItemText(item).Substring(txt.Length)
                    cbo.Text = txt & txt2
                    cbo.SelectionStart = txt.Length
                    cbo.SelectionLength = txt2.Length
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Paired with AutoCompleteCombo_KeyUp. Text left only partly typed on leaving clears the
    ''' selection.
    ''' </summary>
    Public Sub AutoCompleteCombo_Leave(ByVal cbo As ComboBox)
        ' See if the text exactly matches an item.
        ' If Not, set the selected index to -1.
        Dim i As Integer = cbo.FindStringExact(cbo.Text)
        cbo.SelectedIndex = i
    End Sub

    ''' <summary>
    ''' When the shift picker on column 1 closes with a row selected, that row fills the edited grid
    ''' row. Picker column 5 goes to rotation (2), column 8 to shift ID (3), column 7 to branch (4),
    ''' and columns 2 and 3 to the shift times (8 and 9).
    ''' </summary>
    Private Sub sprEmpAttendance_SubEditorClosed(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorClosedEventArgs) Handles sprEmpAttendance.SubEditorClosed
        Dim sprActiveSheet As FarPoint.Win.Spread.FpSpread
        ' For this column the sub-editor is itself a FarPoint grid, so its active sheet can be
        ' read like any other.
        sprActiveSheet = CType(e.SubEditor, FarPoint.Win.Spread.FpSpread)
        If sprActiveSheet.ActiveSheet.SelectionCount > 0 Then
            Select Case e.Column
                Case 1
                    If sprActiveSheet.ActiveSheet.NonEmptyRowCount <> 0 Then
                        sprEmpAttendance_Sheet1.Cells(e.Row, 2).Text = sprActiveSheet.ActiveSheet.Cells(sprActiveSheet.ActiveSheet.ActiveRowIndex, 5).Text
                        sprEmpAttendance_Sheet1.Cells(e.Row, 3).Text = sprActiveSheet.ActiveSheet.Cells(sprActiveSheet.ActiveSheet.ActiveRowIndex, 8).Text
                        sprEmpAttendance_Sheet1.Cells(e.Row, 4).Text = sprActiveSheet.ActiveSheet.Cells(sprActiveSheet.ActiveSheet.ActiveRowIndex, 7).Text
                        sprEmpAttendance_Sheet1.Cells(e.Row, 8).Value = sprActiveSheet.ActiveSheet.Cells(sprActiveSheet.ActiveSheet.ActiveRowIndex, 2).Value
                        sprEmpAttendance_Sheet1.Cells(e.Row, 9).Value = sprActiveSheet.ActiveSheet.Cells(sprActiveSheet.ActiveSheet.ActiveRowIndex, 3).Value
                    End If
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Lays out the shift picker for column 1 before it appears. Its time columns get a 12-hour
    ''' format, and the columns the user does not need are hidden. The picker opens with no active
    ''' cell.
    ''' </summary>
    Private Sub sprEmpAttendance_SubEditorOpening(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles sprEmpAttendance.SubEditorOpening
        On Error GoTo ShowError
        Select Case e.Column

            Case 1
                Dim spr As FarPoint.Win.Spread.FpSpread
                Dim dtCellType As New FarPoint.Win.Spread.CellType.DateTimeCellType
                dtCellType.DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
                dtCellType.UserDefinedFormat = "hh:mm:ss tt"
                spr = CType(e.SubEditor, FarPoint.Win.Spread.FpSpread)
                spr.BorderStyle = BorderStyle.FixedSingle
                spr.Width = 650
                ' Columns 2 and 3 are the shift in and out times. They are the same two columns
                ' SubEditorClosed copies into grid columns 8 and 9.
                spr.ActiveSheet.Columns(2).CellType = dtCellType
                spr.ActiveSheet.Columns(3).CellType = dtCellType
                spr.ActiveSheet.Columns(4).Visible = False
                spr.ActiveSheet.Columns(5).Visible = False
                spr.ActiveSheet.Columns(6).Visible = False
                spr.ActiveSheet.Columns(8).Visible = False
                spr.ActiveSheet.Columns(9).Visible = False
                spr.ActiveSheet.Columns(10).Visible = False
                spr.ActiveSheet.Columns(11).Visible = False
                spr.ActiveSheet.Columns(12).Visible = False
                spr.ActiveSheet.Columns(13).Visible = False
                spr.ActiveSheet.Columns(14).Visible = False
                spr.ActiveSheet.Columns(15).Visible = False
                spr.ActiveSheet.Columns(17).Visible = False
                spr.ActiveSheet.Columns(18).Visible = False
                spr.ActiveSheet.Columns(19).Visible = False
                spr.ActiveSheet.Columns(16).Label = "Rotation Date"
                spr.ActiveSheet.Columns(0).Width = 75
                spr.ActiveSheet.Columns(1).Width = 55
                spr.ActiveSheet.Columns(2).Width = 72
                spr.ActiveSheet.Columns(3).Width = 73
                spr.ActiveSheet.Columns(5).Width = 75
                spr.ActiveSheet.Columns(7).Width = 75
                spr.ActiveSheet.Columns(8).Width = 75
                ' No row is preselected, so SubEditorClosed copies values only after the user has
                ' actually picked a shift.
                spr.ActiveSheet.ActiveRowIndex = -1
                spr.ActiveSheet.ActiveColumnIndex = -1
        End Select
ExitLine:
        Exit Sub
ShowError:
        LogError(Err.Description, "frmManualAttendanceEntry-sprEmpAttendance_SubEditorOpening", True)
        Resume ExitLine
    End Sub

End Class
