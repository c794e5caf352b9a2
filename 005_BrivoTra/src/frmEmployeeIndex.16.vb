Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Public Class frmEmployeeIndex
    Inherits System.Windows.Forms.Form

#Region "Weekly off panel"
    ' The employee's weekly offs as the attendance registers read them from [EmployeeWiseWeeklyOff]:
    ' WeeklyOffType True is a fixed pattern (WeeklyOff is the day name, WeeklyOffInstance the
    ' week(s) of the month), False a flexible off on WeeklyDate; every row of one pattern has the
    ' same WEF, the 1st of the month chosen as "effective from".

    ''' <summary>
    ''' Colour of a date marked as a flexible weekly off in the month sheet.
    ''' </summary>
    Private ReadOnly clrWeeklyOffDate As Color = Color.LightSalmon

    ''' <summary>
    ''' The date the pattern shown takes effect from: the 1st of the "effective from" month of the
    ''' year shown; Nothing when no month is chosen.
    ''' </summary>
    Private Function WeeklyOffWEF() As Date
        ' A Date cannot hold a null, so Nothing here gives the type's default value; the save and
        ' copy handlers test the combo's index before calling, so they never receive it.
        If cboWeeklyOffDate.SelectedIndex = -1 Then Return Nothing
        ' The combo index is the zero-based month: index 0 is January, and index 3 gives the 1st
        ' of April of the year in txtYear.
        Return New Date(CInt(txtYear.Value), cboWeeklyOffDate.SelectedIndex + 1, 1)
    End Function

    ''' <summary>
    ''' Returns every row of the employee under the current organisation, across all WEFs and both
    ''' pattern types; callers filter in memory. The select's column order matters, because the save
    ''' and copy handlers add rows to this table by position in the same order.
    ''' </summary>
    Private Function ReadWeeklyOff(ByVal lngEmployeeId As Long) As DataTable
        Dim dtWeeklyOff As New DataTable
        ' Called before every use of cnTpForms in this region.
        CheckDatabaseConnection()
        Dim adWeeklyOff As New SqlDataAdapter("Select DeductorAssesseeNo,EmployeeID,WeeklyOffType,WeeklyOff,WeeklyOffInstance,Remark,WeeklyDate,WEF From [EmployeeWiseWeeklyOff] " & _
                                              "Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID", cnTpForms)
        adWeeklyOff.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intOrganisationAssesseeNo)
        adWeeklyOff.SelectCommand.Parameters.AddWithValue("@EmployeeID", lngEmployeeId)
        ' Fill builds the table's columns from the select list, so the table passed back to
        ' WriteWeeklyOff has exactly the columns that method reads by name.
        adWeeklyOff.Fill(dtWeeklyOff)
        Return dtWeeklyOff
    End Function

    ''' <summary>
    ''' Replaces the employee's weekly off rows with those of dtWeeklyOff.
    ''' </summary>
    Private Sub WriteWeeklyOff(ByVal lngEmployeeId As Long, ByVal dtWeeklyOff As DataTable)
        ' Builds one command text: a Delete followed by one Insert per row, run by a single
        ' ExecuteNonQuery. The shared @DeductorAssesseeNo and @EmployeeID are added once and used
        ' by every statement. Each row's own parameters carry the row index as a suffix so their
        ' names stay distinct: row 2 uses @Type2, @Off2 and so on. For 3 rows that makes 2 + 3 × 6
        ' = 20 parameters.
        Dim cmdParams As New List(Of SqlParameter)
        ' StrSql is a field, not a local, so it is set to Nothing again once the command has run.
        StrSql = "Delete From [EmployeeWiseWeeklyOff] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID"
        cmdParams.Add(New SqlParameter("@DeductorAssesseeNo", intOrganisationAssesseeNo))
        cmdParams.Add(New SqlParameter("@EmployeeID", lngEmployeeId))
        ' With zero rows the batch is only the Delete, and the employee is left with no weekly off
        ' rows at all.
        For i As Integer = 0 To dtWeeklyOff.Rows.Count - 1
            With dtWeeklyOff.Rows(i)
                ' The EmployeeID column of the rows is never read; every insert uses
                ' lngEmployeeId, so the table may come from another employee, as the copy handler
                ' relies on.
                StrSql = StrSql & vbCrLf & "Insert Into [EmployeeWiseWeeklyOff](DeductorAssesseeNo,EmployeeID,WeeklyOffType,WeeklyOff,WeeklyOffInstance,Remark,WeeklyDate,WEF) " & _
                         "Values (@DeductorAssesseeNo,@EmployeeID,@Type" & i & ",@Off" & i & ",@Instance" & i & ",@Remark" & i & ",@Date" & i & ",@WEF" & i & ")"
                ' DBNull.Value cells are sent as SQL NULL, which is how flexible rows store no day
                ' and fixed rows store no date.
                cmdParams.Add(New SqlParameter("@Type" & i, .Item("WeeklyOffType")))
                cmdParams.Add(New SqlParameter("@Off" & i, .Item("WeeklyOff")))
                cmdParams.Add(New SqlParameter("@Instance" & i, .Item("WeeklyOffInstance")))
                cmdParams.Add(New SqlParameter("@Remark" & i, .Item("Remark")))
                cmdParams.Add(New SqlParameter("@Date" & i, .Item("WeeklyDate")))
                cmdParams.Add(New SqlParameter("@WEF" & i, .Item("WEF")))
            End With
        Next
        CheckDatabaseConnection()
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddRange(cmdParams.ToArray())
        sqlCmdTPForms.ExecuteNonQuery()
        ' Both shared fields are cleared so no later code can pick up this command or its text.
        StrSql = Nothing
        sqlCmdTPForms = Nothing
    End Sub

    ''' <summary>
    ''' Only the date part is compared. A row whose WEF is NULL never matches, so save and copy
    ''' never remove it and the panel never shows it, yet WriteWeeklyOff writes it back each time.
    ''' </summary>
    Private Function IsWEF(ByVal drWeeklyOff As DataRow, ByVal dtWEF As Date) As Boolean
        Return Not IsDBNull(drWeeklyOff("WEF")) AndAlso CDate(drWeeklyOff("WEF")).Date = dtWEF
    End Function

    ''' <summary>
    ''' A NULL type counts as fixed, so such a row appears in the fixed sheet and is always removed
    ''' when its WEF is saved.
    ''' </summary>
    Private Function IsFixedWeeklyOff(ByVal drWeeklyOff As DataRow) As Boolean
        Return IsDBNull(drWeeklyOff("WeeklyOffType")) OrElse CBool(drWeeklyOff("WeeklyOffType"))
    End Function

    ''' <summary>
    ''' Opens the weekly off panel with the employee's latest pattern.
    ''' </summary>
    Private Sub btnWeeklyOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWeeklyOff.Click
        Try
            If intEmployeeId <= 0 Then
                MsgBox("Select Employee.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The flag stays True while the panel's controls are filled and is reset in Finally,
            ' even when loading fails.
            blnOrganisationDataLoadInProgress = True
            Dim dtWeeklyOff As DataTable = ReadWeeklyOff(intEmployeeId)
            ' This is the default WEF (1st of the current month), used when no row has a WEF.
            Dim dtWEF As Date = New Date(Today.Year, Today.Month, 1)
            Dim blnFound As Boolean = False
            For Each drWeeklyOff As DataRow In dtWeeklyOff.Rows
                ' The first row with a WEF always replaces the default, even if it is earlier than
                ' the current month; later rows replace it only when later still. For WEFs of 1
                ' Jan and 1 Mar this yields 1 Mar. Without blnFound, a past WEF could never be
                ' chosen. Or is safe here because the null test before AndAlso has already passed.
                If Not IsDBNull(drWeeklyOff("WEF")) AndAlso (Not blnFound Or CDate(drWeeklyOff("WEF")).Date > dtWEF) Then
                    dtWEF = CDate(drWeeklyOff("WEF")).Date
                    blnFound = True
                End If
            Next
            ' Pointing the year and the effective-from month at the chosen WEF means that saving
            ' without changes writes back under the same WEF.
            txtYear.Value = dtWEF.Year
            cboWeeklyOffDate.SelectedIndex = dtWEF.Month - 1
            ' The final True limits the clear to the cells' data, removing day and instance text
            ' left from a previous employee.
            sprFixedWeeklyOff_Sheet1.ClearRange(0, 0, sprFixedWeeklyOff_Sheet1.RowCount, sprFixedWeeklyOff_Sheet1.ColumnCount, True)
            chkUseFixedWeeklyOff.Checked = False
            chkUseFlexibleWeeklyOff.Checked = False
            txtMonthlyNote.Text = ""
            Dim intRow As Integer = 0
            For Each drWeeklyOff As DataRow In dtWeeklyOff.Rows
                If IsWEF(drWeeklyOff, dtWEF) Then
                    ' Every row of a pattern carries the remark, so the last matching row's remark
                    ' is the one shown.
                    txtMonthlyNote.Text = drWeeklyOff("Remark").ToString
                    ' One WEF can hold both fixed and flexible rows, in which case both boxes end
                    ' up ticked.
                    If IsFixedWeeklyOff(drWeeklyOff) Then
                        chkUseFixedWeeklyOff.Checked = True
                        If intRow >= sprFixedWeeklyOff_Sheet1.RowCount Then sprFixedWeeklyOff_Sheet1.RowCount = intRow + 1
                        sprFixedWeeklyOff_Sheet1.Cells(intRow, 0).Text = drWeeklyOff("WeeklyOff").ToString
                        sprFixedWeeklyOff_Sheet1.Cells(intRow, 1).Text = drWeeklyOff("WeeklyOffInstance").ToString
                        intRow = intRow + 1
                    Else
                        chkUseFlexibleWeeklyOff.Checked = True
                    End If
                End If
            Next
            ' Going through -1 first makes the next assignment raise SelectedIndexChanged even
            ' when the combo already shows that month, so the calendar is redrawn for this
            ' employee.
            cboMonth.SelectedIndex = -1
            cboMonth.SelectedIndex = dtWEF.Month - 1
            ' Sizes the panel to the furthest right and bottom edge of its controls plus an
            ' 8-pixel margin. The copy group is left out because it is hidden here.
            Dim intWidth As Integer = 0, intHeight As Integer = 0
            For Each ctlPanel As Control In pnlWeeklyOff.Controls
                If ctlPanel IsNot grpCopyCriteria Then
                    intWidth = Math.Max(intWidth, ctlPanel.Right)
                    intHeight = Math.Max(intHeight, ctlPanel.Bottom)
                End If
            Next
            pnlWeeklyOff.Size = New Size(intWidth + 8, intHeight + 8)
            grpCopyCriteria.Visible = False
            pnlWeeklyOff.Visible = True
            pnlWeeklyOff.BringToFront()
        Catch ex As Exception
            LogError(ex.Message, "btnWeeklyOff_Click", True)
        Finally
            blnOrganisationDataLoadInProgress = False
        End Try
    End Sub

    ''' <summary>
    ''' Lays the month chosen out as a calendar (Sunday first) and marks the employee's flexible
    ''' weekly offs in it.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        Try
            If cboMonth.SelectedIndex = -1 Then Exit Sub
            Dim dtFirst As New Date(CInt(txtYear.Value), cboMonth.SelectedIndex + 1, 1)
            ' DayOfWeek counts Sunday as 0, so this is the column of the 1st in a Sunday-first
            ' week.
            Dim intOffset As Integer = dtFirst.DayOfWeek
            Dim intDays As Integer = Date.DaysInMonth(dtFirst.Year, dtFirst.Month)
            ' Rows = ceiling((offset + days) / 7). A 31-day month starting on Saturday gives (6 +
            ' 31 + 6) \ 7 = 6 rows; a 28-day month starting on Sunday gives (0 + 28 + 6) \ 7 = 4.
            sprWeeklyOffDates_Sheet1.RowCount = (intOffset + intDays + 6) \ 7
            ' Every cell is blanked and uncoloured, so marks from the previous month or employee,
            ' and unsaved clicks, are dropped.
            For intRow As Integer = 0 To sprWeeklyOffDates_Sheet1.RowCount - 1
                For intCol As Integer = 0 To 6
                    sprWeeklyOffDates_Sheet1.Cells(intRow, intCol).Text = ""
                    sprWeeklyOffDates_Sheet1.Cells(intRow, intCol).BackColor = Color.Empty
                Next
            Next
            For intDay As Integer = 1 To intDays
                ' Day d sits at index offset + d − 1, with row = index \ 7 and column = index Mod
                ' 7. With the 1st on Wednesday (offset 3), day 1 goes to (0,3) and day 5 (index 7)
                ' to (1,0), a Sunday.
                sprWeeklyOffDates_Sheet1.Cells((intOffset + intDay - 1) \ 7, (intOffset + intDay - 1) Mod 7).Text = intDay.ToString
            Next
            ' With no employee the calendar stays blank and unmarked.
            If intEmployeeId <= 0 Then Exit Sub
            For Each drWeeklyOff As DataRow In ReadWeeklyOff(intEmployeeId).Rows
                ' The rows are not filtered by WEF, so flexible dates of this month are marked
                ' whatever pattern they were saved under.
                If Not IsFixedWeeklyOff(drWeeklyOff) AndAlso Not IsDBNull(drWeeklyOff("WeeklyDate")) Then
                    Dim dtOff As Date = CDate(drWeeklyOff("WeeklyDate"))
                    If dtOff.Year = dtFirst.Year And dtOff.Month = dtFirst.Month Then
                        sprWeeklyOffDates_Sheet1.Cells((intOffset + dtOff.Day - 1) \ 7, (intOffset + dtOff.Day - 1) Mod 7).BackColor = clrWeeklyOffDate
                    End If
                End If
            Next
        Catch ex As Exception
            LogError(ex.Message, "cboMonth_SelectedIndexChanged", True)
        End Try
    End Sub

    ''' <summary>
    ''' A click on a date marks it as a flexible weekly off, or unmarks it.
    ''' </summary>
    Private Sub sprWeeklyOffDates_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprWeeklyOffDates.CellClick
        ' Negative row or column indexes are ignored.
        If e.Row < 0 Or e.Column < 0 Then Exit Sub
        ' Blank cells before the 1st or after the last day have a Val of 0 and cannot be marked.
        If Val(sprWeeklyOffDates_Sheet1.Cells(e.Row, e.Column).Text) = 0 Then Exit Sub
        ' The back colour is the only record of a mark; the save handler reads the marks back from
        ' it.
        If sprWeeklyOffDates_Sheet1.Cells(e.Row, e.Column).BackColor = clrWeeklyOffDate Then
            sprWeeklyOffDates_Sheet1.Cells(e.Row, e.Column).BackColor = Color.Empty
        Else
            sprWeeklyOffDates_Sheet1.Cells(e.Row, e.Column).BackColor = clrWeeklyOffDate
        End If
        ' Any click, even one that unmarks a date, makes the pattern flexible.
        chkUseFlexibleWeeklyOff.Checked = True
    End Sub

    ''' <summary>
    ''' Choosing a day or an instance in the fixed sheet makes the pattern a fixed one.
    ''' </summary>
    Private Sub sprFixedWeeklyOff_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprFixedWeeklyOff.ComboCloseUp
        chkUseFixedWeeklyOff.Checked = True
    End Sub

    ''' <summary>
    ''' Saves the pattern shown under its WEF: the fixed days, or the dates marked in the month
    ''' shown (the flexible dates of other months under the same WEF stay).
    ''' </summary>
    Private Sub btnSaveWeeklyOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveWeeklyOff.Click
        Try
            ' Users with read-only access to employee data may save only at admin level.
            If blnEmpReadOnly = True And blnAdminLevel = False Then
                MsgBox("Employee Master Information is Read Only for " & strLoginUserName & ". Contact your administrator.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If intEmployeeId <= 0 Then
                MsgBox("Select Employee.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If cboWeeklyOffDate.SelectedIndex = -1 Then
                MsgBox("Select the month from which the Weekly Off pattern is effective.", MsgBoxStyle.Information)
                cboWeeklyOffDate.Focus()
                Exit Sub
            End If
            If Not chkUseFixedWeeklyOff.Checked And Not chkUseFlexibleWeeklyOff.Checked Then
                MsgBox("Select the Weekly Off(s) pattern type.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If chkUseFlexibleWeeklyOff.Checked And cboMonth.SelectedIndex = -1 Then
                MsgBox("Select the month of the Flexible Weekly Off(s).", MsgBoxStyle.Information)
                cboMonth.Focus()
                Exit Sub
            End If
            ' The WEF comes from the combos and may differ from the one the panel loaded, so a
            ' pattern can be saved under a new effective month.
            Dim dtWEF As Date = WeeklyOffWEF()
            Dim dtWeeklyOff As DataTable = ReadWeeklyOff(intEmployeeId)
            ' The loop runs backwards because RemoveAt shifts the rows after the removed one.
            For intRow As Integer = dtWeeklyOff.Rows.Count - 1 To 0 Step -1
                Dim drWeeklyOff As DataRow = dtWeeklyOff.Rows(intRow)
                If IsWEF(drWeeklyOff, dtWEF) Then
                    ' For a fixed save, every row under this WEF goes, so a fixed pattern replaces
                    ' any flexible one. For a flexible save, fixed rows and undated rows under
                    ' this WEF also go.
                    If chkUseFixedWeeklyOff.Checked OrElse IsFixedWeeklyOff(drWeeklyOff) OrElse IsDBNull(drWeeklyOff("WeeklyDate")) Then
                        dtWeeklyOff.Rows.RemoveAt(intRow)
                    ElseIf CDate(drWeeklyOff("WeeklyDate")).Year = txtYear.Value And CDate(drWeeklyOff("WeeklyDate")).Month = cboMonth.SelectedIndex + 1 Then
                        dtWeeklyOff.Rows.RemoveAt(intRow)
                    End If
                End If
            Next
            ' When both boxes are ticked, only the fixed sheet is saved and the calendar marks are
            ' ignored.
            If chkUseFixedWeeklyOff.Checked Then
                For intRow As Integer = 0 To sprFixedWeeklyOff_Sheet1.RowCount - 1
                    ' Rows with no day are skipped, and a blank instance is stored as "Every
                    ' Week".
                    If Trim(sprFixedWeeklyOff_Sheet1.Cells(intRow, 0).Text) <> "" Then
                        ' The values are given by position in the order of ReadWeeklyOff's select:
                        ' organisation, employee, type, day, instance, remark, date, WEF.
                        dtWeeklyOff.Rows.Add(intOrganisationAssesseeNo, intEmployeeId, True, sprFixedWeeklyOff_Sheet1.Cells(intRow, 0).Text, _
                                             IIf(sprFixedWeeklyOff_Sheet1.Cells(intRow, 1).Text = "", "Every Week", sprFixedWeeklyOff_Sheet1.Cells(intRow, 1).Text), _
                                             txtMonthlyNote.Text, DBNull.Value, dtWEF)
                    End If
                Next
            Else
                For intRow As Integer = 0 To sprWeeklyOffDates_Sheet1.RowCount - 1
                    For intCol As Integer = 0 To 6
                        ' A date is saved only if its cell holds a day number and has the mark
                        ' colour; the day is read back from the cell text to build the date.
                        If Val(sprWeeklyOffDates_Sheet1.Cells(intRow, intCol).Text) > 0 And sprWeeklyOffDates_Sheet1.Cells(intRow, intCol).BackColor = clrWeeklyOffDate Then
                            dtWeeklyOff.Rows.Add(intOrganisationAssesseeNo, intEmployeeId, False, DBNull.Value, DBNull.Value, txtMonthlyNote.Text, _
                                                 New Date(CInt(txtYear.Value), cboMonth.SelectedIndex + 1, CInt(Val(sprWeeklyOffDates_Sheet1.Cells(intRow, intCol).Text))), dtWEF)
                        End If
                    Next
                Next
            End If
            ' The whole table is written back, so rows under other WEFs are deleted and reinserted
            ' unchanged.
            WriteWeeklyOff(intEmployeeId, dtWeeklyOff)
            MsgBox("Weekly Off details saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "btnSaveWeeklyOff_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the copy panel: the criteria (branch, department, designation, class) offer the
    ''' organisation's lists, and the other employees are listed to be ticked.
    ''' </summary>
    Private Sub btnCopyWeeklyOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopyWeeklyOff.Click
        Try
            If intEmployeeId <= 0 Then
                MsgBox("Select Employee.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The order of these combos fixes criteria rows 0–3, and must match the column names
            ' in ListEmployeesToCopy.
            Dim cboLists As ComboBox() = {cboBranch, cboDepartment, cboDesignation, cboClass}
            For intRow As Integer = 0 To cboLists.Length - 1
                Dim lstItems As New List(Of String)
                ' The leading blank item stands for "any value" of that criterion.
                lstItems.Add("")
                For Each objItem As Object In cboLists(intRow).Items
                    lstItems.Add(cboLists(intRow).GetItemText(objItem))
                Next
                Dim cmbCriteria As New FarPoint.Win.Spread.CellType.ComboBoxCellType()
                cmbCriteria.Items = lstItems.ToArray()
                sprCopyCriteria_Sheet1.Cells(intRow, 1).CellType = cmbCriteria
                ' The criteria are reset each time the panel opens.
                sprCopyCriteria_Sheet1.Cells(intRow, 1).Text = ""
            Next
            sprCopyEmpList_Sheet1.Columns(3).CellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
            ListEmployeesToCopy()
            grpCopyCriteria.Visible = True
            grpCopyCriteria.BringToFront()
        Catch ex As Exception
            LogError(ex.Message, "btnCopyWeeklyOff_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' Lists the organisation's employees, other than the one shown, that fit the criteria given.
    ''' </summary>
    Private Sub ListEmployeesToCopy()
        Dim dtEmployees As New DataTable
        CheckDatabaseConnection()
        Dim adEmployees As New SqlDataAdapter("Select EmployeeId,FirstName,MiddleName,LastName,EmpID,Branch,Department,Designation,Class From [EmployeeInfo] " & _
                                              "Where DeductorId=@DeductorId Order By FirstName,MiddleName,LastName", cnTpForms)
        adEmployees.SelectCommand.Parameters.AddWithValue("@DeductorId", intOrganisationID)
        adEmployees.Fill(dtEmployees)
        Dim strColumns As String() = {"Branch", "Department", "Designation", "Class"}
        Dim intListRow As Integer = 0
        sprCopyEmpList_Sheet1.RowCount = 0
        sprCopyEmpList_Sheet1.RowCount = dtEmployees.Rows.Count
        For Each drEmployee As DataRow In dtEmployees.Rows
            ' The employee shown is never offered as a copy target.
            Dim blnFits As Boolean = (Val(drEmployee("EmployeeId").ToString) <> intEmployeeId)
            For intCriteria As Integer = 0 To strColumns.Length - 1
                Dim strCriteria As String = Trim(sprCopyCriteria_Sheet1.Cells(intCriteria, 1).Text)
                ' All non-blank criteria must match (AND). Values are trimmed and compared
                ' case-insensitively, so a Branch criterion of "north" matches "North ".
                If strCriteria <> "" And UCase(Trim(drEmployee(strColumns(intCriteria)).ToString)) <> UCase(strCriteria) Then blnFits = False
            Next
            If blnFits Then
                sprCopyEmpList_Sheet1.Cells(intListRow, 0).Text = drEmployee("EmployeeId").ToString
                sprCopyEmpList_Sheet1.Cells(intListRow, 1).Text = Trim(drEmployee("FirstName").ToString & " " & drEmployee("MiddleName").ToString & " " & drEmployee("LastName").ToString)
                sprCopyEmpList_Sheet1.Cells(intListRow, 2).Text = drEmployee("EmpID").ToString
                ' Every rebuild unticks all rows, so changing a criterion clears earlier ticks.
                sprCopyEmpList_Sheet1.Cells(intListRow, 3).Value = False
                intListRow = intListRow + 1
            End If
        Next
        sprCopyEmpList_Sheet1.RowCount = intListRow
    End Sub

    Private Sub sprCopyCriteria_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprCopyCriteria.ComboCloseUp
        Try
            ListEmployeesToCopy()
        Catch ex As Exception
            LogError(ex.Message, "sprCopyCriteria_ComboCloseUp", True)
        End Try
    End Sub

    ''' <summary>
    ''' Gives the ticked employees the saved pattern of the employee shown under the WEF shown,
    ''' replacing theirs under that WEF.
    ''' </summary>
    Private Sub btnSaveCopyLeave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCopyLeave.Click
        Try
            If blnEmpReadOnly = True And blnAdminLevel = False Then
                MsgBox("Employee Master Information is Read Only for " & strLoginUserName & ". Contact your administrator.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If cboWeeklyOffDate.SelectedIndex = -1 Then
                MsgBox("Select the month from which the Weekly Off pattern is effective.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim dtWEF As Date = WeeklyOffWEF()
            ' The source is read from the database, so only the saved rows under the WEF shown are
            ' copied, not unsaved edits in the panel.
            Dim dtSource As DataTable = ReadWeeklyOff(intEmployeeId)
            For intRow As Integer = dtSource.Rows.Count - 1 To 0 Step -1
                If Not IsWEF(dtSource.Rows(intRow), dtWEF) Then dtSource.Rows.RemoveAt(intRow)
            Next
            If dtSource.Rows.Count = 0 Then
                MsgBox("Save the Weekly Off details of " & strEmployeeName & " first.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            Dim intCopied As Integer = 0
            For intListRow As Integer = 0 To sprCopyEmpList_Sheet1.RowCount - 1
                ' Only ticked rows with a positive employee id are copied to.
                If sprCopyEmpList_Sheet1.Cells(intListRow, 3).Value = True And Val(sprCopyEmpList_Sheet1.Cells(intListRow, 0).Text) > 0 Then
                    Dim lngTarget As Long = Val(sprCopyEmpList_Sheet1.Cells(intListRow, 0).Text)
                    Dim dtTarget As DataTable = ReadWeeklyOff(lngTarget)
                    ' Only the target's rows under this WEF are replaced; its other WEFs are kept.
                    For intRow As Integer = dtTarget.Rows.Count - 1 To 0 Step -1
                        If IsWEF(dtTarget.Rows(intRow), dtWEF) Then dtTarget.Rows.RemoveAt(intRow)
                    Next
                    For Each drSource As DataRow In dtSource.Rows
                        ' The source rows are copied with the target's id and the current
                        ' organisation.
                        dtTarget.Rows.Add(intOrganisationAssesseeNo, lngTarget, drSource("WeeklyOffType"), drSource("WeeklyOff"), drSource("WeeklyOffInstance"), _
                                          drSource("Remark"), drSource("WeeklyDate"), drSource("WEF"))
                    Next
                    ' Each target is written by its own batch, so an exception stops the loop
                    ' after the earlier targets have already been saved.
                    WriteWeeklyOff(lngTarget, dtTarget)
                    intCopied = intCopied + 1
                End If
            Next
            Me.Cursor = Cursors.Default
            ' The cursor has already been reset, so this early exit leaves it normal.
            If intCopied = 0 Then
                MsgBox("Tick the Employee(s) to copy to.", MsgBoxStyle.Information)
                Exit Sub
            End If
            MsgBox("Weekly Off details copied to " & intCopied & " Employee(s).", MsgBoxStyle.Information)
            grpCopyCriteria.Visible = False
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            LogError(ex.Message, "btnSaveCopyLeave_Click", True)
        End Try
    End Sub
#End Region

#Region "Attached documents"
    ' The employee's documents are kept in [Employee Attached Documents] (DocName, DocContent).

    ''' <summary>
    ''' Lists the names of the employee's documents.
    ''' </summary>
    Private Sub LoadEmployeeDocuments()
        ' The list is cleared first, so with no employee it is left empty.
        lstDocList.Items.Clear()
        If intEmployeeId <= 0 Then Exit Sub
        ' DocContent is not selected, so listing does not load the files' bytes.
        dtDocs = New DataTable
        CheckDatabaseConnection()
        adDocs = New SqlDataAdapter("Select DocName,DocAddedOn,DocAddedBy From [Employee Attached Documents] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID Order By DocName", cnTpForms)
        adDocs.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intOrganisationAssesseeNo)
        adDocs.SelectCommand.Parameters.AddWithValue("@EmployeeID", intEmployeeId)
        adDocs.Fill(dtDocs)
        For Each drDoc As DataRow In dtDocs.Rows
            ' The name shown is the only key the open and delete handlers use to find the document
            ' again.
            lstDocList.Items.Add(drDoc("DocName").ToString)
        Next
    End Sub

    ''' <summary>
    ''' Writes the selected document to the temporary folder and opens it with its program.
    ''' </summary>
    Private Sub btnOpenDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenDocument.Click
        Try
            If lstDocList.SelectedItems.Count = 0 Then
                MsgBox("Select the Document.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim strDocName As String = lstDocList.SelectedItems(0).Text
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand("Select DocContent From [Employee Attached Documents] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And DocName=@DocName", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intOrganisationAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEmployeeId)
            sqlCmdTPForms.Parameters.AddWithValue("@DocName", strDocName)
            ' ExecuteScalar returns the first column of the first row: Nothing when no row
            ' matches, DBNull when the content is NULL. When two documents share a name, only one
            ' of them is returned.
            Dim objContent As Object = sqlCmdTPForms.ExecuteScalar()
            If objContent Is Nothing OrElse IsDBNull(objContent) Then
                MsgBox("The Document has no content.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The temporary file takes the document's name, and WriteAllBytes overwrites any file
            ' already there with that name.
            Dim strFileName As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), strDocName)
            System.IO.File.WriteAllBytes(strFileName, CType(objContent, Byte()))
            ' Starting a document path opens it with the program associated with its file type.
            Process.Start(strFileName)
        Catch ex As Exception
            LogError(ex.Message, "btnOpenDocument_Click", True)
        Finally
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub btnDeleteDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteDocument.Click
        Try
            If blnEmpReadOnly = True And blnAdminLevel = False Then
                MsgBox("Employee Master Information is Read Only for " & strLoginUserName & ". Contact your administrator.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If lstDocList.SelectedItems.Count = 0 Then
                MsgBox("Select the Document.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim strDocName As String = lstDocList.SelectedItems(0).Text
            If MsgBox("Delete the Document " & strDocName & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub
            CheckDatabaseConnection()
            ' Every row with this name for the employee is deleted.
            sqlCmdTPForms = New SqlCommand("Delete From [Employee Attached Documents] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And DocName=@DocName", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intOrganisationAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEmployeeId)
            sqlCmdTPForms.Parameters.AddWithValue("@DocName", strDocName)
            sqlCmdTPForms.ExecuteNonQuery()
            LoadEmployeeDocuments()
        Catch ex As Exception
            LogError(ex.Message, "btnDeleteDocument_Click", True)
        Finally
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Adds the chosen file to the employee's documents under its file name.
    ''' </summary>
    Private Sub btnAddDoc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDoc.Click
        Try
            If blnEmpReadOnly = True And blnAdminLevel = False Then
                MsgBox("Employee Master Information is Read Only for " & strLoginUserName & ". Contact your administrator.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If intEmployeeId <= 0 Then
                MsgBox("Select Employee.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim dlgDoc As New OpenFileDialog
            If dlgDoc.ShowDialog() <> DialogResult.OK Then Exit Sub
            CheckDatabaseConnection()
            sqlCmdTPForms = New SqlCommand("Insert Into [Employee Attached Documents] (DeductorAssesseeNo,EmployeeID,DocName,DocContent,DocAddedOn,DocAddedBy) " & _
                                           "Values (@DeductorAssesseeNo,@EmployeeID,@DocName,@DocContent,GetDate(),@DocAddedBy)", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", intOrganisationAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", intEmployeeId)
            ' Only the file name is stored; the folder path is dropped.
            sqlCmdTPForms.Parameters.AddWithValue("@DocName", System.IO.Path.GetFileName(dlgDoc.FileName))
            ' The whole file is read into memory and stored as bytes.
            sqlCmdTPForms.Parameters.AddWithValue("@DocContent", System.IO.File.ReadAllBytes(dlgDoc.FileName))
            sqlCmdTPForms.Parameters.AddWithValue("@DocAddedBy", strLoginUserName)
            sqlCmdTPForms.ExecuteNonQuery()
            ' The list is reloaded so the new name appears.
            LoadEmployeeDocuments()
        Catch ex As Exception
            LogError(ex.Message, "btnAddDoc_Click", True)
        Finally
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    Private Sub btnCloseDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseDocument.Click
        ' This only hides the panel; the list and any opened temporary files stay as they are.
        pnlDocumentAttatched.Visible = False
    End Sub
#End Region

End Class
