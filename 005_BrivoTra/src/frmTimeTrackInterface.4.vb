Imports System.Data.SqlClient
Partial Public Class frmTimeTrackInterface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Background download. It loads attendance and shift data for the current deductor, saves an
    ''' edited device list, reads logs from the ticked devices and stores matched punches.
    ''' blnLogDownloaded is set True only on the failure and not-connected paths.
    ''' </summary>
    Public Sub DownloadLog(ByVal bw As System.ComponentModel.BackgroundWorker)
        ' Every statement below, including the SQL fills and the file writes, falls under this
        ' handler. An error jumps to L1 and ends the sub with blnLogDownloaded still False, since
        ' that flag is only set True on the two paths noted above.
        On Error GoTo L1
        Dim strDevices As String
        System.Threading.Thread.Sleep(0)
        ' Reset at the start of each run so a True left by an earlier failed or unconnected run is
        ' not carried into this one.
        blnLogDownloaded = False
        ' The organisation keys come from the main form's current deductor, not from
        ' cboOrganisationList. A background run therefore replaces any organisation picked in the
        ' combo, and later manual downloads use these values until the combo changes again.
        intOrganisationAssesseeNo = TPFormMain.intDeductorAssesseeNo
        intOrganisationID = TPFormMain.intDeductorId
        ' The three adapters are dropped and rebuilt below for the current deductor.
        adEmpDailyAttendance = Nothing
        adDailyAttendance = Nothing
        adShiftMaster = Nothing

        ' Cleared before Fill so that rows from a previous run are not kept alongside the fresh
        ' ones.
        dsEmpDailyAttendance.Clear()
        dsDailyAttendance.Clear()
        dsShiftMaster.Clear()

        ' Every attendance-detail row of the deductor is loaded here. The organisation combo
        ' handler fills the same dataset with an EmployeeID=-1 filter instead.
        TPFormMain.StrSql = "Select DeductorAssesseeNo, EmployeeID, AttendanceDate, ShiftID, RotationID, Branch, Designation, Department, Category, ShiftName,NightShift From [Employee Daily Attendance Details] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & ""
        adEmpDailyAttendance = New SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
        adEmpDailyAttendance.Fill(dsEmpDailyAttendance, "EmpDailyAttendance")

        TPFormMain.StrSql = "Select DeductorAssesseeNo,EmployeeID, AttendanceDate , AttendanceStatus, AttendanceTime, ReasonIfAny From [Daily Attendance] Where DeductorAssesseeNo=" & intOrganisationAssesseeNo.ToString & ""

        adDailyAttendance = New SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
        adDailyAttendance.Fill(dsDailyAttendance, "DailyAttendance")

        ' Filtered on TPFormMain.intDeductorAssesseeNo directly, which holds the same number just
        ' copied into intOrganisationAssesseeNo.
        TPFormMain.StrSql = "Select * From [ShiftMaster] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " Order By BranchName,ShiftID"
        adShiftMaster = New SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
        adShiftMaster.Fill(dsShiftMaster, "ShiftMaster")
        Dim intRow As Integer
        Dim blnGetLogReturn As Boolean
        ' The flag is set by sprDevice_EditChange on any grid edit. It is cleared below, and also
        ' by Button2_Click after a restore.
        If blnDeviceChnages Then
            ' The old file is deleted first and rewritten only when the text is non-blank, so a
            ' grid with no rows leaves no file.
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\AttDevices.txt") Then
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\AttDevices.txt")
            End If
            ' The device file has one line per grid row, fields joined by "*$*". Column 0 goes
            ' through Val, so "7" is written as "7" and a non-numeric entry as "0".
            For intRow = 0 To sprDevice_Sheet1.NonEmptyRowCount - 1
                ' strDevices starts as Nothing, and Trim of Nothing gives an empty string, so the
                ' first row takes this branch and gets no leading line break. For example, a row
                ' 7, "A", "B", "" is written as "7*$*A*$*B*$*".
                If Trim(strDevices) = "" Then
                    strDevices = Val(sprDevice_Sheet1.Cells(intRow, 0).Text).ToString
                    strDevices = strDevices & "*$*" & sprDevice_Sheet1.Cells(intRow, 1).Text
                    strDevices = strDevices & "*$*" & sprDevice_Sheet1.Cells(intRow, 2).Text
                    strDevices = strDevices & "*$*" & sprDevice_Sheet1.Cells(intRow, 3).Text
                Else
                    ' vbNewLine puts a CR+LF between rows, which matches the vbCrLf split used
                    ' when Button2_Click reads the file back.
                    strDevices = strDevices & vbNewLine
                    strDevices = strDevices & Val(sprDevice_Sheet1.Cells(intRow, 0).Text).ToString
                    strDevices = strDevices & "*$*" & sprDevice_Sheet1.Cells(intRow, 1).Text
                    strDevices = strDevices & "*$*" & sprDevice_Sheet1.Cells(intRow, 2).Text
                    strDevices = strDevices & "*$*" & sprDevice_Sheet1.Cells(intRow, 3).Text
                End If
                ' In auto-download mode, every row with a positive first column and a non-blank
                ' third column is ticked in column 4, so the loop below reads it. This happens
                ' only when the grid was edited.
                If Val(sprDevice_Sheet1.Cells(intRow, 0).Text) > 0 And Trim(sprDevice_Sheet1.Cells(intRow, 2).Text) <> "" Then
                    If TPFormMain.blnAutoDownloadAttendanceLog Then
                        sprDevice_Sheet1.Cells(intRow, 4).Value = True
                    End If
                End If
            Next
            If Trim(strDevices) <> "" Then
                ' The False argument overwrites rather than appends. Together with the delete
                ' above, the file holds only this run's list.
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\AttDevices.txt", strDevices, False)
            End If
        End If
        ' Cleared here so the next background run does not rewrite the file unless the grid is
        ' edited again.
        blnDeviceChnages = False
        ' The background run always covers today only. The same dates are passed to
        ' AutoSaveAttendance.
        mskDateFrom.Text = Today.ToString("dd/MM/yyyy")
        mskDateTo.Text = Today.ToString("dd/MM/yyyy")
        ' Setting RowCount to 0 and then 100 drops the previous log rows, so NonEmptyRowCount
        ' later counts only rows filled by this run.
        sprLog_Sheet1.RowCount = 0
        sprLog_Sheet1.RowCount = 100
        ' A device row is read only if column 4 is ticked, column 0 is above zero and column 2 is
        ' non-blank. Any other row is skipped and its status in column 5 is left as it was.
        For intRow = 0 To sprDevice_Sheet1.NonEmptyRowCount - 1
            ' Only a cell whose value compares equal to True is read. An empty or unticked cell
            ' does not match.
            If sprDevice_Sheet1.Cells(intRow, 4).Value = True Then
                If Val(sprDevice_Sheet1.Cells(intRow, 0).Text) > 0 And Trim(sprDevice_Sheet1.Cells(intRow, 2).Text) <> "" Then
                    ' GetLog2 is tried with the same arguments only when GetLog returns False.
                    blnGetLogReturn = GetLog(Trim(sprDevice_Sheet1.Cells(intRow, 2).Text), Val(sprDevice_Sheet1.Cells(intRow, 0).Text))
                    If Not blnGetLogReturn Then
                        blnGetLogReturn = GetLog2(Trim(sprDevice_Sheet1.Cells(intRow, 2).Text), Val(sprDevice_Sheet1.Cells(intRow, 0).Text))
                    End If
                    ' Success is written to column 5, and the shared connected flag is raised. The
                    ' flag is checked after the loop to decide whether anything is stored.
                    If blnGetLogReturn = True Then
                        sprDevice_Sheet1.Cells(intRow, 5).Text = "Success"
                        TPFormMain.blnAttendanceMachineConnected = True
                    Else
                        ' The first failing device ends the whole background run. Devices after it
                        ' are not read, and punches already read from earlier devices are not
                        ' saved.
                        sprDevice_Sheet1.Cells(intRow, 5).Text = "Fail"
                        TPFormMain.blnAttendanceMachineConnected = False
                        blnLogDownloaded = True
                        Exit Sub

                    End If
                End If
            End If
        Next
        ' The connected flag is only changed inside the loop above. If no device row qualified,
        ' the flag keeps whatever value it had before this run, and that value alone picks between
        ' storing and setting blnLogDownloaded.
        If TPFormMain.blnAttendanceMachineConnected = True Then
            ' The empty branch means that when no punches were read, nothing is stored and
            ' blnLogDownloaded stays False.
            If sprLog_Sheet1.NonEmptyRowCount <= 0 Then
            Else
                Dim cbuAttendanceDetails As New SqlCommandBuilder
                Dim adAttendanceData As New SqlDataAdapter
                Dim dsAttendanceData As New DataSet
                Dim dtAttempData As New DataTable
                Dim rowNew As DataRow
                Dim varTime As DateTime
                Dim strLine, strSearch As String
                Dim lngLop As Long
                ' Both are cleared so that the Fill below does not add employee rows on top of
                ' those from an earlier run.
                dsEmployeeInfo.Clear()
                dtEmployeeInfo.Clear()

                ' intOrganisationID was set from the main form at the start of this run.
                TPFormMain.StrSql = "Select * From EmployeeInfo Where DeductorId =" & intOrganisationID.ToString()
                adEmployeeInfo = New SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
                adEmployeeInfo.Fill(dsEmployeeInfo, "EmpInfo")
                dtEmployeeInfo = dsEmployeeInfo.Tables(0)

                ' Style 103 converts dd/mm/yyyy text on both sides. Every row dated today or
                ' earlier is removed, so only rows dated after today survive before this run's
                ' punches are added. The manual download deletes every row instead.
                TPFormMain.StrSql = "Delete From [Temp Attendance Machine Data] Where Convert(datetime,AttendanceDate,103) <= Convert(datetime,'" & Today.ToString("dd/MM/yyyy") & "',103)"
                Dim cmdExecuteQuery As New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
                cmdExecuteQuery.ExecuteNonQuery()

                TPFormMain.StrSql = "Select * From [Temp Attendance Machine Data] "
                adAttendanceData = New SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
                ' Filling after the delete gives the table its columns for NewRow. Any rows still
                ' present load as unchanged, so Update does not rewrite them.
                adAttendanceData.Fill(dsAttendanceData, "AttendanceDetails")
                dtAttempData = dsAttendanceData.Tables("AttendanceDetails")

                ' Each punch is matched by EmpID or by EmployeeAttendanceID, depending on the
                ' setting. Unmatched punches get a red column 1 and are not stored.
                For lngLop = 0 To sprLog_Sheet1.NonEmptyRowCount - 1
                    If TPFormMain.blnUseEmployeeIDAsExternalAttendanceSystemID Then
                        ' The trimmed code from column 1 becomes a DataTable.Select filter. For
                        ' example, code 1023 gives EmpID='1023', or EmployeeAttendanceID='1023'
                        ' when the setting is off.
                        strSearch = "EmpID='" & sprLog_Sheet1.Cells(lngLop, 1).Text.Trim & "'"
                    Else
                        strSearch = "EmployeeAttendanceID='" & sprLog_Sheet1.Cells(lngLop, 1).Text.Trim & "'"
                    End If
                    ' Any number of matching employees counts as one match. Each log row adds at
                    ' most one punch, however many employee rows share the code.
                    If dsEmployeeInfo.Tables(0).Select(strSearch).Length > 0 Then
                        rowNew = dtAttempData.NewRow
                        ' Column 0 of the log grid holds the punch date-time text, and column 1
                        ' holds the employee code. btnLastDownlogs_Click fills the grid in the
                        ' same layout.
                        strLine = sprLog_Sheet1.Cells(lngLop, 0).Text.Trim
                        If cboDateFormat.Text <> "" Then
                            ConvertoDate(Trim(strLine), varTime, cboDateFormat.Text)
                        Else
                            ConvertoDate(Trim(strLine), varTime, "dd/MM/yyyy")
                        End If
                        ' The date is stored as dd/MM/yyyy text and the time as the full DateTime.
                        ' Both come from the same column 0 text, so the second conversion gives
                        ' the same value. An empty format box falls back to dd/MM/yyyy.
                        rowNew("AttendanceDate") = Format(varTime, "dd/MM/yyyy")
                        ' The stored code is taken from the cell Value, while the search above
                        ' used the cell Text.
                        rowNew("EmployeeCode") = CType(sprLog_Sheet1.Cells(lngLop, 1).Value, String).Trim
                        strLine = sprLog_Sheet1.Cells(lngLop, 0).Text.Trim
                        If cboDateFormat.Text <> "" Then
                            ConvertoDate(Trim(strLine), varTime, cboDateFormat.Text)
                        Else
                            ConvertoDate(Trim(strLine), varTime, "dd/MM/yyyy")
                        End If
                        rowNew("AttendanceTime") = varTime
                        ' Rows.Add marks the row as Added, which is what Update turns into an
                        ' INSERT.
                        dtAttempData.Rows.Add(rowNew)
                    Else
                        sprLog_Sheet1.Cells(lngLop, 1).BackColor = Color.Red
                    End If
                Next
                ' All rows in this table were added in this run, so Update sends only the INSERTs
                ' generated by this builder.
                Dim cbuUpdateAttendance As New SqlCommandBuilder(adAttendanceData)
                ' The adapter was built with only a SELECT. The command builder created just above
                ' must exist before this call, because it supplies the INSERT that Update runs for
                ' each Added row.
                adAttendanceData.Update(dsAttendanceData, "AttendanceDetails")
                ' Reached only when at least one log row was read and the insert raised no error.
                ' An error here goes to L1, so the attendance save is skipped.
                AutoSaveAttendance(mskDateFrom.Text, mskDateTo.Text)

            End If
        Else
            ' Reached when the connected flag is False. That includes a run in which no device row
            ' was ticked and the flag was already False from before.
            blnLogDownloaded = True

        End If
L0:
        ' L0 is also where Resume L0 returns after an error is logged, so both paths leave through
        ' this Exit Sub.
        Exit Sub
L1:
        ' Any error is logged and the method ends. Steps already done, such as the temp-table
        ' delete, are not undone.
        LogError(Err.Description, "frmTimeTrackInterface_Downloadlog", True)
        ' Resume clears the error state and continues at L0.
        Resume L0
    End Sub

    ''' <summary>
    ''' Any edit marks the device list for saving. A row with a positive column 0, a non-blank
    ''' column 2 and a blank column 3 gets "115200" in column 3.
    ''' </summary>
    Private Sub sprDevice_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDevice.EditChange
        blnDeviceChnages = True
        ' All three conditions must hold. A row that already has a column 3 value keeps it, and
        ' the edit flag is set even when nothing is filled in.
        If Trim(sprDevice_Sheet1.Cells(e.Row, 2).Text) <> "" And Val(sprDevice_Sheet1.Cells(e.Row, 0).Text) > 0 And Trim(sprDevice_Sheet1.Cells(e.Row, 3).Text) = "" Then
            sprDevice_Sheet1.Cells(e.Row, 3).Text = "115200"
        End If
    End Sub

    ''' <summary>
    ''' Manual download over the entered dates. Unlike the background path, a failing device is only
    ''' marked "Fail" and the remaining devices are still read.
    ''' </summary>
    Private Sub btnDownLoadLogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownLoadLogs.Click
        ' Errors go to L1, which logs them, and then to L0, which restores the default cursor on
        ' every exit path.
        On Error GoTo L1
        Dim strDevices As String
        Dim intRow As Integer
        Dim blnGetLogReturn As Boolean
        ' The device file is saved the same way as in DownloadLog, but rows are not ticked.
        ' blnDeviceChnages is not cleared here, so the next background run writes the file again.
        If blnDeviceChnages Then
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\AttDevices.txt") Then
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\AttDevices.txt")
            End If
            For intRow = 0 To sprDevice_Sheet1.NonEmptyRowCount - 1
                If Trim(strDevices) = "" Then
                    strDevices = Val(sprDevice_Sheet1.Cells(intRow, 0).Text).ToString
                    strDevices = strDevices & "*$*" & sprDevice_Sheet1.Cells(intRow, 1).Text
                    strDevices = strDevices & "*$*" & sprDevice_Sheet1.Cells(intRow, 2).Text
                    strDevices = strDevices & "*$*" & sprDevice_Sheet1.Cells(intRow, 3).Text
                Else
                    strDevices = strDevices & vbNewLine
                    strDevices = strDevices & Val(sprDevice_Sheet1.Cells(intRow, 0).Text).ToString
                    strDevices = strDevices & "*$*" & sprDevice_Sheet1.Cells(intRow, 1).Text
                    strDevices = strDevices & "*$*" & sprDevice_Sheet1.Cells(intRow, 2).Text
                    strDevices = strDevices & "*$*" & sprDevice_Sheet1.Cells(intRow, 3).Text
                End If
            Next
            If Trim(strDevices) <> "" Then
                My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\AttDevices.txt", strDevices, False)
            End If
        End If
        Cursor = Cursors.WaitCursor
        If Not (IsDate(mskDateFrom.Text)) Or Not IsDate(mskDateTo.Text) Then
            MsgBox("Please enter the proper dates.", MsgBoxStyle.Exclamation)
            mskDateFrom.Focus()
            Cursor = Cursors.Default
            Exit Sub
        ElseIf DateValue(mskDateTo.Text) <= DateValue(mskDateFrom.Text) Then
            MsgBox("Date to should be greater than date from.", MsgBoxStyle.Information)
            mskDateTo.Focus()
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' Only the auto-download flag is turned off. Timer1 and the start and stop buttons are
        ' left as they are.
        TPFormMain.blnAutoDownloadAttendanceLog = False

        sprLog_Sheet1.RowCount = 0
        sprLog_Sheet1.RowCount = 100
        ' The same qualifying rules as the background loop apply here. This loop never changes
        ' TPFormMain.blnAttendanceMachineConnected and never exits early.
        For intRow = 0 To sprDevice_Sheet1.NonEmptyRowCount - 1
            If sprDevice_Sheet1.Cells(intRow, 4).Value = True Then
                If Val(sprDevice_Sheet1.Cells(intRow, 0).Text) > 0 And Trim(sprDevice_Sheet1.Cells(intRow, 2).Text) <> "" Then
                    blnGetLogReturn = GetLog(Trim(sprDevice_Sheet1.Cells(intRow, 2).Text), Val(sprDevice_Sheet1.Cells(intRow, 0).Text))
                    If Not blnGetLogReturn Then
                        blnGetLogReturn = GetLog2(Trim(sprDevice_Sheet1.Cells(intRow, 2).Text), Val(sprDevice_Sheet1.Cells(intRow, 0).Text))
                    End If
                    If blnGetLogReturn = True Then
                        sprDevice_Sheet1.Cells(intRow, 5).Text = "Success"
                    Else
                        sprDevice_Sheet1.Cells(intRow, 5).Text = "Fail"
                    End If
                End If
            End If
        Next
        ' Nothing is stored and no message is shown when no device returned any log rows.
        If sprLog_Sheet1.NonEmptyRowCount > 0 Then
            Dim cbuAttendanceDetails As New SqlCommandBuilder
            Dim adAttendanceData As New SqlDataAdapter
            Dim dsAttendanceData As New DataSet
            Dim dtAttempData As New DataTable
            Dim rowNew As DataRow
            Dim varTime As DateTime
            Dim strLine, strSearch As String
            Dim lngLop As Long

            dtEmployeeInfo.Clear()
            ' intOrganisationID holds the value set last, either by the organisation combo or by
            ' the most recent background run.
            TPFormMain.StrSql = "Select * From EmployeeInfo Where DeductorId =" & intOrganisationID.ToString()
            adEmployeeInfo = New SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
            adEmployeeInfo.Fill(dsEmployeeInfo, "EmpInfo")
            dtEmployeeInfo = dsEmployeeInfo.Tables(0)

            ' Every row is removed here, so after Update the table holds only the punches from
            ' this download.
            TPFormMain.StrSql = "Delete From [Temp Attendance Machine Data]"
            Dim cmdExecuteQuery As New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
            cmdExecuteQuery.ExecuteNonQuery()

            TPFormMain.StrSql = "Select * From [Temp Attendance Machine Data] "
            adAttendanceData = New SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
            adAttendanceData.Fill(dsAttendanceData, "AttendanceDetails")
            dtAttempData = dsAttendanceData.Tables("AttendanceDetails")
            For lngLop = 0 To sprLog_Sheet1.NonEmptyRowCount - 1
                If TPFormMain.blnUseEmployeeIDAsExternalAttendanceSystemID Then
                    strSearch = "EmpID='" & sprLog_Sheet1.Cells(lngLop, 1).Text.Trim & "'"
                Else
                    strSearch = "EmployeeAttendanceID='" & sprLog_Sheet1.Cells(lngLop, 1).Text.Trim & "'"
                End If
                ' Index 0 of the branch list applies no filter. Any other choice also requires the
                ' employee's Branch to match.
                If cboBranch.SelectedIndex > 0 Then strSearch = strSearch & " And Branch='" & cboBranch.Text.Replace("'", "''") & "'"
                ' The lookup runs against the employee rows just loaded, and also checks the
                ' branch when one is chosen.
                If dsEmployeeInfo.Tables(0).Select(strSearch).Length > 0 Then

                    rowNew = dtAttempData.NewRow
                    strLine = sprLog_Sheet1.Cells(lngLop, 0).Text.Trim
                    If cboDateFormat.Text <> "" Then
                        ConvertoDate(Trim(strLine), varTime, cboDateFormat.Text)
                    Else
                        ConvertoDate(Trim(strLine), varTime, "dd/MM/yyyy")
                    End If
                    rowNew("AttendanceDate") = Format(varTime, "dd/MM/yyyy")
                    ' As in DownloadLog, the date text and the time are both derived from column
                    ' 0, while the code comes from the column 1 cell Value.
                    rowNew("EmployeeCode") = CType(sprLog_Sheet1.Cells(lngLop, 1).Value, String).Trim
                    strLine = sprLog_Sheet1.Cells(lngLop, 0).Text.Trim
                    If cboDateFormat.Text <> "" Then
                        ConvertoDate(Trim(strLine), varTime, cboDateFormat.Text)
                    Else
                        ConvertoDate(Trim(strLine), varTime, "dd/MM/yyyy")
                    End If
                    rowNew("AttendanceTime") = varTime
                    dtAttempData.Rows.Add(rowNew)
                Else
                    sprLog_Sheet1.Cells(lngLop, 1).BackColor = Color.Red
                End If
            Next
            Dim cbuUpdateAttendance As New SqlCommandBuilder(adAttendanceData)
            ' Only rows added in the loop above are inserted. Rows marked red are not stored.
            adAttendanceData.Update(dsAttendanceData, "AttendanceDetails")
            ' Shown whenever any log rows were read, even if every one was unmatched and nothing
            ' was inserted.
            MsgBox("Logs Downloaded Successfully", MsgBoxStyle.Information)
        End If
L0:
        Cursor = Cursors.Default
        Exit Sub
L1:
        LogError(Err.Description, "frmTimeTrackInterface - btnDownLoadLogs_Click", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Takes the organisation's assessee number and ID from the selected item and reloads its
    ''' branch list and the attendance and shift tables that the save reads.
    ''' </summary>
    Private Sub cboOrganisationList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOrganisationList.SelectedIndexChanged
        ' Selections made while blnTimeTrackFormLoad is True, or a cleared selection, do nothing.
        If cboOrganisationList.SelectedIndex = -1 Or blnTimeTrackFormLoad = True Then Exit Sub
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Each list item carries the assessee number at index 0 and the organisation ID at index 1.
            intOrganisationAssesseeNo = cboOrganisationList.Items.Item(cboOrganisationList.SelectedIndex)(0)
            intOrganisationID = cboOrganisationList.Items.Item(cboOrganisationList.SelectedIndex)(1)

            dsEmpDailyAttendance.Clear()
            dsDailyAttendance.Clear()
            dsShiftMaster.Clear()
            ' Only rows with EmployeeID -1 are loaded here, whereas DownloadLog refills these
            ' datasets with every row of its deductor.
            StrSql = "Select DeductorAssesseeNo, EmployeeID, AttendanceDate, ShiftID, RotationID, Branch, Designation, Department, Category, ShiftName, NightShift" & _
                     " From [Employee Daily Attendance Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=-1"
            adEmpDailyAttendance = New SqlDataAdapter(StrSql, cnTpForms)
            ' The assessee number is sent as a parameter, so its type is taken from the Integer
            ' field.
            adEmpDailyAttendance.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intOrganisationAssesseeNo)
            adEmpDailyAttendance.Fill(dsEmpDailyAttendance, "EmpDailyAttendance")

            StrSql = "Select DeductorAssesseeNo,EmployeeID, AttendanceDate, AttendanceStatus, AttendanceTime, ReasonIfAny" & _
                     " From [Daily Attendance] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=-1"
            adDailyAttendance = New SqlDataAdapter(StrSql, cnTpForms)
            adDailyAttendance.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intOrganisationAssesseeNo)
            adDailyAttendance.Fill(dsDailyAttendance, "DailyAttendance")

            StrSql = "Select * From [ShiftMaster] Where DeductorAssesseeNo=@DeductorAssesseeNo Order By BranchName,ShiftID"
            adShiftMaster = New SqlDataAdapter(StrSql, cnTpForms)
            adShiftMaster.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intOrganisationAssesseeNo)
            adShiftMaster.Fill(dsShiftMaster, "ShiftMaster")

            ' Index 0 is ALL, which the log download reads as no branch filter.
            StrSql = "Select Distinct BranchName From [Employee Branch Info] Where DeductorAssesseeNo=@DeductorAssesseeNo" & _
                     " And BranchName Is Not Null And BranchName <> '' Order By BranchName"
            Dim adBranch As New SqlDataAdapter(StrSql, cnTpForms)
            adBranch.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intOrganisationAssesseeNo)
            Dim dtBranch As New DataTable
            adBranch.Fill(dtBranch)
            ' The ALL row is inserted at position 0 after the fill, so it stays first despite the
            ' ORDER BY on the query.
            Dim drAll As DataRow = dtBranch.NewRow
            drAll.Item(0) = "ALL"
            dtBranch.Rows.InsertAt(drAll, 0)
            ' The data source is detached before Items.Clear, because a bound ComboBox does not
            ' allow its Items to be changed.
            cboBranch.DataSource = Nothing
            cboBranch.Items.Clear()
            cboBranch.DataSource = dtBranch
            cboBranch.DisplayMember = dtBranch.Columns(0).ColumnName
        Catch ex As Exception
            LogError(ex.Message, "frmTimeTrackInterface - cboOrganisationList_SelectedIndexChanged", True)
        Finally
            ' The shared StrSql is reset whether or not the fills succeeded, and the cursor is
            ' always restored.
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub mskDateFrom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskDateFrom.KeyPress
        ' Each key pressed in a date box is passed, together with its mask control, to
        ' GetCustomDate.
        GetCustomDate(mskDateFrom, e.KeyChar)
    End Sub

    Private Sub mskDateTo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskDateTo.KeyPress
        GetCustomDate(mskDateTo, e.KeyChar)
    End Sub

    ''' <summary>Builds the daily attendance of the period from the downloaded punches.</summary>
    Private Sub butTransferData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butTransferData.Click
        ' Only the date format is checked here. The from and to order is not compared, unlike in
        ' the download button.
        If Not IsDate(mskDateFrom.Text) Or Not IsDate(mskDateTo.Text) Then
            MsgBox("Please enter the proper dates.", MsgBoxStyle.Exclamation)
            mskDateFrom.Focus()
            Exit Sub
        End If
        ' Without a chosen organisation the click does nothing and shows no message.
        If cboOrganisationList.SelectedIndex = -1 Then Exit Sub
        SaveDailyAttendance()
    End Sub

    ''' <summary>Shows in the log grid the punches kept from the last download.</summary>
    Private Sub btnLastDownlogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLastDownlogs.Click
        Dim intRow As Integer = 0
        Try
            Me.Cursor = Cursors.WaitCursor
            sprLog_Sheet1.RowCount = 0
            sprLog_Sheet1.RowCount = 100
            ' Rows come back sorted by time, then by code, from whatever the temp table currently
            ' holds after the last download.
            StrSql = "Select EmployeeCode,AttendanceTime From [Temp Attendance Machine Data] Order By AttendanceTime,EmployeeCode"
            sqlCmd = New SqlCommand(StrSql, cnTpForms)
            sqlReader = sqlCmd.ExecuteReader
            Do While sqlReader.Read
                ' The grid grows by one row once intRow reaches RowCount - 1, so the last row
                ' always stays empty. With 100 rows, the 100th record sees intRow 99 and raises
                ' RowCount to 101 before it is written.
                If intRow >= sprLog_Sheet1.RowCount - 1 Then sprLog_Sheet1.RowCount = sprLog_Sheet1.RowCount + 1
                If Not IsDBNull(sqlReader.Item("AttendanceTime")) Then
                    ' A null time leaves column 0 blank, but the code in column 1 is still shown.
                    sprLog_Sheet1.Cells(intRow, 0).Text = CDate(sqlReader.Item("AttendanceTime")).ToString("dd/MM/yyyy HH:mm:ss")
                End If
                sprLog_Sheet1.Cells(intRow, 1).Text = sqlReader.Item("EmployeeCode").ToString
                intRow = intRow + 1
            Loop
            sqlReader.Close()
        Catch ex As Exception
            LogError(ex.Message, "frmTimeTrackInterface - btnLastDownlogs_Click", True)
        Finally
            StrSql = Nothing
            ' On the error path the reader may still be open. It is closed here so the shared
            ' connection can run later commands.
            If sqlReader IsNot Nothing AndAlso Not sqlReader.IsClosed Then sqlReader.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub butExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butExportToExcel.Click
        ' The log grid is passed to ExportoExcel as it stands, including any red cells marking
        ' unmatched codes.
        ExportoExcel(sprLog)
    End Sub

    Private Sub btnClearLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearLog.Click
        ' Resetting the row count to 0 and then 100 empties the grid, the same way the downloads
        ' do.
        sprLog_Sheet1.RowCount = 0
        sprLog_Sheet1.RowCount = 100
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>Backs up the device list (AttDevices.txt) to a file the user picks.</summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Nothing exists to back up until a download has written the device file.
        If Not My.Computer.FileSystem.FileExists(Application.StartupPath & "\AttDevices.txt") Then
            MsgBox("No device list is saved yet.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim dlgSave As New SaveFileDialog
        dlgSave.Filter = "Text Files (*.txt)|*.txt"
        dlgSave.FileName = "AttDevices.txt"
        If dlgSave.ShowDialog() = DialogResult.OK Then
            ' The True argument overwrites an existing file at the chosen path.
            My.Computer.FileSystem.CopyFile(Application.StartupPath & "\AttDevices.txt", dlgSave.FileName, True)
        End If
    End Sub

    ''' <summary>Restores the device list from a backed-up file and shows it again.</summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.Filter = "Text Files (*.txt)|*.txt"
        If dlgOpen.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The current device file is overwritten before it is read, so the restored list also
        ' becomes the saved list.
        My.Computer.FileSystem.CopyFile(dlgOpen.FileName, Application.StartupPath & "\AttDevices.txt", True)
        sprDevice_Sheet1.RowCount = 0
        sprDevice_Sheet1.RowCount = 10
        ' Split on vbCrLf matches the line breaks written by the downloads. Each line becomes one
        ' grid row at the same index, and blank lines leave their row empty.
        Dim strLines() As String = Split(My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\AttDevices.txt"), vbCrLf)
        For i As Integer = 0 To strLines.Length - 1
            ' The grid grows the same way as the log grid, keeping one spare row after the last
            ' line.
            If i >= sprDevice_Sheet1.RowCount - 1 Then sprDevice_Sheet1.RowCount = sprDevice_Sheet1.RowCount + 1
            If Trim(strLines(i)) <> "" Then
                ' VB's Split treats the whole "*$*" string as the delimiter.
                Dim strFields() As String = Split(Trim(strLines(i)), "*$*")
                ' Fields are capped at ColumnCount - 1. With 4 fields and 6 columns, Math.Min(4,
                ' 5) = 4 fills columns 0 to 3. With 7 fields, only columns 0 to 4 are filled.
                For j As Integer = 0 To Math.Min(strFields.Length, sprDevice_Sheet1.ColumnCount - 1) - 1
                    sprDevice_Sheet1.Cells(i, j).Text = Trim(strFields(j))
                Next
            End If
        Next
        ' Cleared because the file already matches the grid. Column 4 ticks are not part of the
        ' file, so they start empty.
        blnDeviceChnages = False
    End Sub

    ''' <summary>Each tick starts a background download unless one is still running.</summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' A tick that arrives while a download is still running is dropped, not queued.
        If Not BackgroundWorker1.IsBusy Then BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        DownloadLog(CType(sender, System.ComponentModel.BackgroundWorker))
    End Sub

    Private Sub butStartAutoDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStartAutoDownload.Click
        ' The flag makes DownloadLog tick qualifying rows of an edited device grid. The manual
        ' download clears it again.
        TPFormMain.blnAutoDownloadAttendanceLog = True
        Timer1.Enabled = True
        butStartAutoDownload.Enabled = False
        butStopAutoDownload.Enabled = True
    End Sub

    Private Sub butStopAutoDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butStopAutoDownload.Click
        Timer1.Enabled = False
        ' CancelAsync is only called when a download is running.
        If BackgroundWorker1.IsBusy Then BackgroundWorker1.CancelAsync()
        ' With the flag off, a background run no longer ticks rows, though rows already ticked are
        ' still read.
        TPFormMain.blnAutoDownloadAttendanceLog = False
        butStartAutoDownload.Enabled = True
        butStopAutoDownload.Enabled = False
    End Sub

    ''' <summary>
    ''' Each hover and leave handler applies frmAttaindenceRegForm's button effect only while
    ''' blnApplyColorTheme is True.
    ''' </summary>
    Private Sub Button1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(Button1)
        End If
    End Sub

    ''' <summary>
    ''' Undoes the hover effect on Button1 under the same theme check.
    ''' </summary>
    Private Sub Button1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(Button1)
        End If
    End Sub

    Private Sub Button2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(Button2)
        End If
    End Sub

    Private Sub Button2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(Button2)
        End If
    End Sub

    ''' <summary>
    ''' Same theme-dependent hover effect, applied to the close button.
    ''' </summary>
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

    ''' <summary>
    ''' Same theme-dependent hover effect, applied to btnDownLoad.
    ''' </summary>
    Private Sub btnDownLoad_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDownLoad.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnDownLoad)
        End If
    End Sub

    Private Sub btnDownLoad_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDownLoad.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnDownLoad)
        End If
    End Sub
End Class
