' Lets a user load an attendance-machine text file into a grid and import it as daily attendance
' for a chosen organisation. On load the form fills the organisation list from the database. In
' payroll mode it also fixes the period and organisation from the monthly register form. Choosing
' a file type switches between a fixed-position layout and a column-mapping layout, and reloads
' that type's saved layout from [Attendance File Setting], which SaveSetting rewrites. Viewing a
' file cuts each line into date, ID and time cells by the saved positions, and importing writes
' the valid grid rows to [Temp Attendance Machine Data] before calling SaveDailyAttendance.
Imports System.IO
Imports FarPoint.Win.Spread
Imports System.Data.SqlClient
Partial Public Class frmImportAttendance
    Inherits System.Windows.Forms.Form

    Private Sub frmImportAttendance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L1
        ' blnFormLoad stays True while the combos are bound and reset, and is cleared before the
        ' organisation and branch selections are made, so those two selections run with the flag
        ' off.
        blnFormLoad = True
        If blnApplyColorTheme = True Then
            Me.BackgroundImage = My.Forms.frmAttaindenceRegForm.Button5.BackgroundImage
            btnCancel.BackgroundImage = My.Forms.frmAttaindenceRegForm.Button6.BackgroundImage
            btnImport.BackgroundImage = My.Forms.frmAttaindenceRegForm.Button6.BackgroundImage
            butImportAttendanceData.BackgroundImage = My.Forms.frmAttaindenceRegForm.Button6.BackgroundImage
            butSaveSetting.BackgroundImage = My.Forms.frmAttaindenceRegForm.Button6.BackgroundImage
            butViewFile.BackgroundImage = My.Forms.frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        Dim da As New SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim dt As New DataTable
        ' Organisation name is built by concatenating the three name parts, and the left join
        ' keeps organisations that have no option row (their option columns come back as DBNull);
        ' rows without a DeductorId, or with 0, are left out.
        StrSql = "Select AssesseeNo,DeductorId,FirstName + MiddleName + LastName As OrgName,B.ExcludeBreakTimeFromDailyAttendance,B.UseMultipleInstanceAttRegister From [DeductorInfo] Left Join (Select ExcludeBreakTimeFromDailyAttendance,UseMultipleInstanceAttRegister,DeductorAssesseeNo From [Deductor Option Details]) B On  AssesseeNo=B.DeductorAssesseeNo Where DeductorId Is Not Null And DeductorId <> 0 "
        da = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        da.SelectCommand.CommandTimeout = 0
        ds.Clear()
        da.Fill(ds, "OrgInfo")
        dt = ds.Tables("OrgInfo")
        cboOrganisationList.DataSource = dt
        ' Column 2 is the computed OrgName, so the combo shows names while each item stays a
        ' DataRowView carrying AssesseeNo and the option flags.
        cboOrganisationList.DisplayMember = dt.Columns(2).ColumnName
        cboOrganisationList.SelectedIndex = -1
        cboAttendanceType.SelectedIndex = 0
        cboFileType.SelectedIndex = 0
        cboDateFormat.SelectedIndex = 0
        blnFormLoad = False
        cboOrganisationList.SelectedIndex = 0
        cboBranch.SelectedIndex = 0
        If blnImportAttendanceforPayrollModule = True Then
            ' In payroll mode the period comes from the Tag values of the monthly register's
            ' header row 1, from column 5 through the last column, and the date boxes are locked
            ' so the import cannot cover a different span.
            mskFromDate.Text = My.Forms.frmManualAttendanceRegister.sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, 5).Tag
            mskToDate.Text = My.Forms.frmManualAttendanceRegister.sprMonthlyRegister_Sheet1.ColumnHeader.Cells(1, My.Forms.frmManualAttendanceRegister.sprMonthlyRegister_Sheet1.ColumnCount - 1).Tag
            mskFromDate.Enabled = False
            mskToDate.Enabled = False
            ' Picks the organisation whose AssesseeNo equals intDeductorAssesseeNo; if none
            ' matches, the selection stays at index 0 set above.
            For intN As Integer = 0 To cboOrganisationList.Items.Count - 1
                If cboOrganisationList.Items(intN)!AssesseeNo = intDeductorAssesseeNo Then
                    cboOrganisationList.SelectedIndex = intN
                    Exit For
                End If
            Next
        End If
        If LicenseTPCRN = "1579421916" Or LicenseTPCRN = "1583082616" Then
            grpMachine.Visible = True
            ' From here on any error, including a failed registry read, is ignored rather than
            ' logged, leaving the connection string box as it was.
            On Error Resume Next
            txtConnectionString.Text = GetKeyValue("Software\Chartered Information System\TaxPro Enterprize", "MachineSQLConnectionString")
        End If
' Both the normal path and the error path pass through here, so blnFormLoad is cleared even if
' loading failed midway.
L0:
        blnFormLoad = False
        Exit Sub
L1:
        LogError(Err.Description, Me.Name.Replace("_", " ") & " - " & "lnkBrowseTextFile_LinkClicked", True)
        Resume L0
    End Sub

    Private Sub cboFileType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFileType.SelectedIndexChanged
        If cboFileType.SelectedIndex <> -1 Then
            ' Dropping to zero columns and back to 30 clears the grid's columns and their cell
            ' types before the layout for the new file type is shown.
            sprLoadTextFile_Sheet1.ColumnCount = 0
            sprLoadTextFile_Sheet1.ColumnCount = 30
            If cboFileType.SelectedIndex = 0 Then
                grpFixFormat.Visible = True
                grpTABDelimited.Visible = False
                grpFixFormat.BringToFront()
                ' Only the fixed-position choice resets the button caption, so the next view of a
                ' file starts a fresh grid instead of appending.
                butViewFile.Text = "View File"
            Else
                grpFixFormat.Visible = False
                grpTABDelimited.Visible = True
                grpTABDelimited.BringToFront()
            End If
            LoadFileSetting()
        End If
    End Sub
    ''' <summary>
    ''' Reads the single saved layout row for the selected file type; if no row exists, the boxes
    ''' keep their current text.
    ''' </summary>
    Private Sub LoadFileSetting()
        On Error GoTo L1
        StrSql = "Select * From [Attendance File Setting] Where FileType =" & cboFileType.SelectedIndex.ToString
        Dim cmd As New SqlCommand(StrSql, cnTpForms)
        cmd.CommandTimeout = 0
        Dim rsFileSetting As SqlDataReader = cmd.ExecuteReader
        If rsFileSetting.Read Then
            ' The first branch fills the fixed-position character ranges and the second fills the
            ' column-mapping names and the separate in/out flag, with DBNull read as empty text or
            ' False.
            If rsFileSetting!FileType = False Then
                txtEmployeeIDFrom.Text = IIf(IsDBNull(rsFileSetting!EmpIDFrom), "", rsFileSetting!EmpIDFrom)
                txtEmployeeIDTo.Text = IIf(IsDBNull(rsFileSetting!EmpIDTo), "", rsFileSetting!EmpIDTo)
                txtATTDateFrom.Text = IIf(IsDBNull(rsFileSetting!AttDateFrom), "", rsFileSetting!AttDateFrom)
                txtATTDateTo.Text = IIf(IsDBNull(rsFileSetting!AttDatTo), "", rsFileSetting!AttDatTo)
                txtATTTimeFrom.Text = IIf(IsDBNull(rsFileSetting!AttTimeFrom), "", rsFileSetting!AttTimeFrom)
                txtATTTimeTo.Text = IIf(IsDBNull(rsFileSetting!AttTimeTo), "", rsFileSetting!AttTimeTo)
            ElseIf rsFileSetting!FileType = True Then
                cboEmployeeID.Text = IIf(IsDBNull(rsFileSetting!EmpIDMapCol), "", rsFileSetting!EmpIDMapCol)
                cboATTDate.Text = IIf(IsDBNull(rsFileSetting!AttDateMapCol), "", rsFileSetting!AttDateMapCol)
                cboATTTime.Text = IIf(IsDBNull(rsFileSetting!AttTimeMapCol), "", rsFileSetting!AttTimeMapCol)
                chkSeparateInOutTime.Checked = IIf(IsDBNull(rsFileSetting!IsSeparateInOutColumn), False, rsFileSetting!IsSeparateInOutColumn)
                cboIntime.Text = IIf(IsDBNull(rsFileSetting!InTimeCol), "", rsFileSetting!InTimeCol)
                cboOutTime.Text = IIf(IsDBNull(rsFileSetting!OutTimeCol), "", rsFileSetting!OutTimeCol)
                ' The in/out column combos are usable only when separate in/out columns are
                ' flagged, matching the saved setting.
                If chkSeparateInOutTime.Checked = True Then
                    cboIntime.Enabled = True
                    cboOutTime.Enabled = True
                Else
                    cboIntime.Enabled = False
                    cboOutTime.Enabled = False
                End If
            End If
        End If
L0:
        ' The reader is closed on both the success and error paths, because the shared connection
        ' cannot run the next command while a reader is open.
        If rsFileSetting IsNot Nothing Then rsFileSetting.Close()
        Exit Sub
L1:
        LogError(Err.Description, Me.Name.Replace("_", " ") & " - " & "LoadFileSetting", True)
        Resume L0
    End Sub
    ''' <summary>
    ''' Keeps one row per file type by deleting that type's row and inserting a fresh one; an error
    ''' between the two statements leaves no row for the type.
    ''' </summary>
    Private Sub SaveSetting()
        On Error GoTo L1
        Select Case cboFileType.SelectedIndex
            Case 0
                StrSql = "Delete From [Attendance File Setting] Where FileType=" & cboFileType.SelectedIndex.ToString & ""
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
                StrSql = "Insert INTO [Attendance File Setting] (FileType,EmpIDFrom,EmpIDTo,AttDateFrom,AttDatTo,AttTimeFrom,AttTimeTo) Values (@FileType,@EmpIDFrom,@EmpIDTo,@AttDateFrom,@AttDatTo,@AttTimeFrom,@AttTimeTo)"
                Dim cmd As New SqlClient.SqlCommand(StrSql, cnTpForms)
                cmd.Parameters.Add("@FileType", SqlDbType.TinyInt).Value = Val(cboFileType.SelectedIndex)
                ' Val turns blank or non-numeric text into 0, so an empty position box is saved as
                ' 0.
                cmd.Parameters.Add("@EmpIDFrom", SqlDbType.Int).Value = Val(txtEmployeeIDFrom.Text)
                cmd.Parameters.Add("@EmpIDTo", SqlDbType.Int).Value = Val(txtEmployeeIDTo.Text)
                cmd.Parameters.Add("@AttDateFrom", SqlDbType.Int).Value = Val(txtATTDateFrom.Text)
                cmd.Parameters.Add("@AttDatTo", SqlDbType.Int).Value = Val(txtATTDateTo.Text)
                cmd.Parameters.Add("@AttTimeFrom", SqlDbType.Int).Value = Val(txtATTTimeFrom.Text)
                cmd.Parameters.Add("@AttTimeTo", SqlDbType.Int).Value = Val(txtATTTimeTo.Text)
                cmd.ExecuteNonQuery()
            Case 1
                StrSql = "Delete From [Attendance File Setting] Where FileType=" & cboFileType.SelectedIndex.ToString & ""
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
                StrSql = "Insert INTO [Attendance File Setting] (FileType,EmpIDMapCol,AttDateMapCol,AttTimeMapCol,IsSeparateInOutColumn,InTimeCol,OutTimeCol) Values (@FileType,@EmpIDMapCol,@AttDateMapCol,@AttTimeMapCol,@IsSeparateInOutColumn,@InTimeCol,@OutTimeCol)"
                Dim cmd As New SqlClient.SqlCommand(StrSql, cnTpForms)
                cmd.Parameters.Add("@FileType", SqlDbType.TinyInt).Value = Val(cboFileType.SelectedIndex)
                cmd.Parameters.Add("@EmpIDMapCol", SqlDbType.VarChar).Value = cboEmployeeID.Text
                cmd.Parameters.Add("@AttDateMapCol", SqlDbType.VarChar).Value = cboATTDate.Text
                cmd.Parameters.Add("@AttTimeMapCol", SqlDbType.VarChar).Value = cboATTTime.Text
                ' The check box is stored as a bit, 1 when checked and 0 otherwise.
                cmd.Parameters.Add("@IsSeparateInOutColumn", SqlDbType.Bit).Value = IIf(chkSeparateInOutTime.Checked = True, 1, 0)
                cmd.Parameters.Add("@InTimeCol", SqlDbType.NVarChar).Value = cboIntime.Text
                cmd.Parameters.Add("@OutTimeCol", SqlDbType.NVarChar).Value = cboOutTime.Text

                cmd.ExecuteNonQuery()
        End Select
L0:
        Exit Sub
L1:
        LogError(Err.Description, Me.Name.Replace("_", " ") & " - " & "SaveSetting", True)
        Resume L0
    End Sub

    Private Sub butViewFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butViewFile.Click
        On Error GoTo L1
        If txtTextFilePath.Text = "" Then
            MsgBox("Please Browse the Text File that you want to Import", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim intRow As Integer
        ' The caption doubles as the mode flag: "Append File" adds the new file's lines after the
        ' grid's last non-empty row, and any other caption starts a fresh 100-row grid.
        If butViewFile.Text = "Append File" Then
            ' strAppendFileName holds the path last loaded, so only an immediate repeat of the
            ' same path is refused.
            If txtTextFilePath.Text = strAppendFileName Then
                MsgBox("This file is already imported.", MsgBoxStyle.Information)
                Exit Sub
            Else
                ' With an empty grid, append behaves like a fresh load, rebuilding the rows and
                ' headers before reading.
                intRow = sprLoadTextFile_Sheet1.NonEmptyRowCount
                If intRow = 0 Then
                    sprLoadTextFile_Sheet1.RowCount = 0
                    sprLoadTextFile_Sheet1.RowCount = 100
                    Dim TxtCell1 As New FarPoint.Win.Spread.CellType.TextCellType
                    sprLoadTextFile_Sheet1.Columns(1).CellType = TxtCell1
                    sprLoadTextFile_Sheet1.Columns(2).CellType = TxtCell1

                    sprLoadTextFile_Sheet1.ColumnHeader.Cells(0, 0).Text = "Attendance Date"
                    sprLoadTextFile_Sheet1.ColumnHeader.Cells(0, 1).Text = "Employee Attendance ID"
                    sprLoadTextFile_Sheet1.ColumnHeader.Cells(0, 2).Text = "Attendance Time"
                End If
            End If
        Else
            strAppendFileName = ""
            sprLoadTextFile_Sheet1.RowCount = 0
            sprLoadTextFile_Sheet1.RowCount = 100
            Dim TxtCell1 As New FarPoint.Win.Spread.CellType.TextCellType
            sprLoadTextFile_Sheet1.Columns(1).CellType = TxtCell1
            sprLoadTextFile_Sheet1.Columns(2).CellType = TxtCell1
            intRow = 0

            sprLoadTextFile_Sheet1.ColumnHeader.Cells(0, 0).Text = "Attendance Date"
            sprLoadTextFile_Sheet1.ColumnHeader.Cells(0, 1).Text = "Employee Attendance ID"
            sprLoadTextFile_Sheet1.ColumnHeader.Cells(0, 2).Text = "Attendance Time"
        End If

        ' The whole file is read at once; the path is then remembered so the same file cannot be
        ' appended twice in a row.
        Dim lines As String() = System.IO.File.ReadAllLines(txtTextFilePath.Text)
        strAppendFileName = txtTextFilePath.Text
        For Each line As String In lines
            ' The grid grows one row at a time once the 100 preset rows are used up.
            If intRow >= sprLoadTextFile_Sheet1.RowCount Then
                sprLoadTextFile_Sheet1.RowCount = sprLoadTextFile_Sheet1.RowCount + 1
            End If
            If Trim(line) <> "" Then
                Dim dtRsltDate As Date = DateTime.MinValue
                ' Positions are 1-based and inclusive. For example, date From 5 To 12 gives
                ' Substring(4, 8), which is eight characters. Text that IsDate rejects is parsed
                ' as yyyyMMdd, and any other form raises an error that ends the load at the
                ' handler.
                If IsDate(line.Substring(Val(txtATTDateFrom.Text) - 1, Val(txtATTDateTo.Text) - Val(txtATTDateFrom.Text) + 1)) = False Then
                    dtRsltDate = DateTime.ParseExact(line.Substring(Val(txtATTDateFrom.Text) - 1, Val(txtATTDateTo.Text) - Val(txtATTDateFrom.Text) + 1), "yyyyMMdd", Nothing)
                Else
                    dtRsltDate = DateValue(line.Substring(Val(txtATTDateFrom.Text) - 1, Val(txtATTDateTo.Text) - Val(txtATTDateFrom.Text) + 1))
                End If
                ' Dates are written back as dd/MM/yyyy, whatever form the file used.
                sprLoadTextFile_Sheet1.Cells(intRow, 0).Text = Format(dtRsltDate, "dd/MM/yyyy")
                sprLoadTextFile_Sheet1.Cells(intRow, 1).Text = line.Substring(Val(txtEmployeeIDFrom.Text) - 1, Val(txtEmployeeIDTo.Text) - Val(txtEmployeeIDFrom.Text) + 1).ToString()
                sprLoadTextFile_Sheet1.Cells(intRow, 2).Text = line.Substring(Val(txtATTTimeFrom.Text) - 1, Val(txtATTTimeTo.Text) - Val(txtATTTimeFrom.Text) + 1)
                ' Blank lines are skipped without using a grid row.
                intRow = intRow + 1
            End If
        Next
        ' After the first successful load the button switches to append mode, so the next file is
        ' added below the existing rows.
        butViewFile.Text = "Append File"
L0:
        Exit Sub
L1:
        LogError(Err.Description, Me.Name.Replace("_", " ") & " - " & "butViewFile_Click", True)
        Resume L0
    End Sub

    Private Sub butSaveSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSaveSetting.Click
        SaveSetting()
    End Sub

    ''' <summary>
    ''' Puts the rows read from the file (date, employee attendance ID, time) into the machine data
    ''' table, in place of what it held, and builds the daily attendance of the period from them.
    ''' </summary>
    Private Sub butImportAttendanceData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butImportAttendanceData.Click
        Dim intRow As Integer
        Dim strDate, strTime As String
        Dim rowNew As DataRow
        ' Import needs an organisation, a valid period in both boxes and at least one non-empty
        ' grid row; otherwise it stops before anything is deleted.
        If cboOrganisationList.SelectedIndex = -1 Then
            MsgBox("Please select the Organisation.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If IsDate(mskFromDate.Text) = False Or IsDate(mskToDate.Text) = False Then
            MsgBox("Please enter the period to import.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If sprLoadTextFile_Sheet1.NonEmptyRowCount = 0 Then
            MsgBox("Please Browse the Text File that you want to Import", MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            ' The machine-data table is emptied first, so each import replaces whatever an earlier
            ' import left there.
            StrSql = "Delete From [Temp Attendance Machine Data]"
            Dim cmdDelete As New SqlClient.SqlCommand(StrSql, cnTpForms)
            cmdDelete.ExecuteNonQuery()

            ' Selecting from the just-emptied table gives an empty DataTable with the table's
            ' schema; the command builder later derives the insert command from this select.
            StrSql = "Select * From [Temp Attendance Machine Data]"
            Dim adMachineData As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            Dim dtMachineData As New DataTable
            adMachineData.Fill(dtMachineData)
            For intRow = 0 To sprLoadTextFile_Sheet1.NonEmptyRowCount - 1
                strDate = sprLoadTextFile_Sheet1.Cells(intRow, 0).Text.Trim
                strTime = sprLoadTextFile_Sheet1.Cells(intRow, 2).Text.Trim
                ' A time read as four digits (HHmm) gets its colon.
                If strTime Like "####" Then strTime = strTime.Substring(0, 2) & ":" & strTime.Substring(2)
                ' Rows whose date or time still fails IsDate are not imported and are painted red
                ' in the grid, so the user can see what was skipped.
                If IsDate(strDate) And IsDate(strTime) Then
                    rowNew = dtMachineData.NewRow
                    rowNew("AttendanceDate") = strDate
                    rowNew("EmployeeCode") = sprLoadTextFile_Sheet1.Cells(intRow, 1).Text.Trim
                    ' The stored time is a full date-time: the row's date plus the time of day
                    ' parsed from the time cell.
                    rowNew("AttendanceTime") = DateValue(strDate).Add(TimeValue(strTime).TimeOfDay)
                    dtMachineData.Rows.Add(rowNew)
                Else
                    sprLoadTextFile_Sheet1.Rows(intRow).BackColor = Color.Red
                End If
            Next
            Dim cbMachineData As New SqlClient.SqlCommandBuilder(adMachineData)
            ' Only the rows added in the loop are sent, each as an insert.
            adMachineData.Update(dtMachineData)
        Catch ex As Exception
            LogError(ex.Message, Me.Name.Replace("_", " ") & " - " & "butImportAttendanceData_Click", True)
            ' On any failure the error is logged and the daily attendance step is skipped; Finally
            ' still restores the cursor.
            Exit Sub
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
        ' Runs only after the machine data has been written, and builds the daily attendance from
        ' that table.
        SaveDailyAttendance()
    End Sub
End Class
