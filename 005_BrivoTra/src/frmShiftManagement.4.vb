' Shift setup form logic: the form load fills the branch list and holiday patterns, and a branch
' change loads that branch's shifts and rebuilds the department/level list. Save, delete and print
' actions then work on whatever branch and department/level are currently selected. The handlers
' share module-level state: the read-only/admin flags, blnFormLoadInProgress, and the reusable
' sqlCmdTPForms and sqlReaderTPForms objects. The SQL text that the save routines use is built
' once during load. Load raises blnFormLoadInProgress while the branch combo is bound, so the
' branch handler runs only once, through the explicit call made after the flag is cleared.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType

Partial Public Class frmShiftManagement
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies one stored shift from dsPreviousData into the first row of the shift grid. It does
    ''' nothing unless the copy-from-previous-branch flag is set and the dataset has rows.
    ''' </summary>
    Private Sub LoadDataFromPreviousBranch()
        Dim i As Integer
        Try
            If blnCopyFromPreviousBranch = True And dsPreviousData.Tables(0).Rows.Count > CInt(0) Then
                For i = CInt(0) To dsPreviousData.Tables(0).Rows.Count - CInt(1)
                    ' A row is chosen if its ShiftName equals the text already in cell (0,0), or
                    ' if its Flag is not 1 (a null Flag counts as 0). For example, if rows 0 and 1
                    ' have Flag 1 and row 2 has a null Flag, row 2 is chosen unless an earlier
                    ' row's name matches. Only the first match is used.
                    If (((Trim(sprShiftDetails_Sheet1.Cells(CInt(0), CInt(0)).Text) = Trim(IIf(IsDBNull(dsPreviousData.Tables(0).Rows(i).Item("ShiftName")) = True, "", dsPreviousData.Tables(0).Rows(i).Item("ShiftName")))))) Or (IIf(IsDBNull(dsPreviousData.Tables(0).Rows(i).Item("Flag")) = True, CInt(0), dsPreviousData.Tables(0).Rows(i).Item("Flag")) <> CInt(1)) Then
                        ' Text columns map null database values to empty strings. The time columns
                        ' below are assigned as raw values, so a null passes straight into the
                        ' cell.
                        sprShiftDetails_Sheet1.Cells(CInt(0), CInt(0)).Text = (IIf(IsDBNull(dsPreviousData.Tables(0).Rows(i).Item("ShiftName")) = True, "", dsPreviousData.Tables(0).Rows(i).Item("ShiftName")))
                        sprShiftDetails_Sheet1.Cells(CInt(0), CInt(1)).Text = (IIf(IsDBNull(dsPreviousData.Tables(0).Rows(i).Item("ShiftCode")) = True, "", dsPreviousData.Tables(0).Rows(i).Item("ShiftCode")))
                        sprShiftDetails_Sheet1.Cells(CInt(0), CInt(2)).Text = (IIf(IsDBNull(dsPreviousData.Tables(0).Rows(i).Item("WeekDayOff1")) = True, "", dsPreviousData.Tables(0).Rows(i).Item("WeekDayOff1")))
                        sprShiftDetails_Sheet1.Cells(CInt(0), CInt(3)).Text = (IIf(IsDBNull(dsPreviousData.Tables(0).Rows(i).Item("WeekDayOff2")) = True, "", dsPreviousData.Tables(0).Rows(i).Item("WeekDayOff2")))
                        sprShiftDetails_Sheet1.Cells(CInt(0), CInt(4)).Value = dsPreviousData.Tables(0).Rows(i).Item("InTime")
                        sprShiftDetails_Sheet1.Cells(CInt(0), CInt(5)).Value = dsPreviousData.Tables(0).Rows(i).Item("OutTime")
                        sprShiftDetails_Sheet1.Cells(CInt(0), CInt(6)).Value = dsPreviousData.Tables(0).Rows(i).Item("LunchTimeFrom")
                        sprShiftDetails_Sheet1.Cells(CInt(0), CInt(7)).Value = dsPreviousData.Tables(0).Rows(i).Item("LunchTimeTo")
                        sprShiftDetails_Sheet1.Cells(CInt(0), CInt(8)).Value = dsPreviousData.Tables(0).Rows(i).Item("HalfDay")
                        ' The half-day timing cells are cleared first so that values from an
                        ' earlier shift do not remain when the new shift has no half day.
                        sprShiftDetails_Sheet1.Cells(CInt(0), CInt(9)).ResetText()
                        sprShiftDetails_Sheet1.Cells(CInt(0), CInt(10)).ResetText()
                        sprShiftDetails_Sheet1.Cells(CInt(0), CInt(11)).ResetText()
                        sprShiftDetails_Sheet1.Cells(CInt(0), CInt(12)).ResetText()
                        ' Half-day in/out and lunch times are copied only when the half-day cell
                        ' ends up with non-empty text.
                        If Trim(sprShiftDetails_Sheet1.Cells(CInt(0), CInt(8)).Text) <> "" Then
                            sprShiftDetails_Sheet1.Cells(CInt(0), CInt(9)).Value = dsPreviousData.Tables(0).Rows(i).Item("HalfDayIn")
                            sprShiftDetails_Sheet1.Cells(CInt(0), CInt(10)).Value = dsPreviousData.Tables(0).Rows(i).Item("HalfDayOut")
                            sprShiftDetails_Sheet1.Cells(CInt(0), CInt(11)).Value = dsPreviousData.Tables(0).Rows(i).Item("HalfDayLunchFrom")
                            sprShiftDetails_Sheet1.Cells(CInt(0), CInt(12)).Value = dsPreviousData.Tables(0).Rows(i).Item("HalfDayLunchTo")
                        End If
                        ' The shift colour is kept in the cell Tag as a number and is turned into
                        ' the cell background only when the Tag text is not blank.
                        sprShiftDetails_Sheet1.Cells(CInt(0), CInt(13)).Tag = dsPreviousData.Tables(0).Rows(i).Item("ShiftColor")
                        If Trim(sprShiftDetails_Sheet1.Cells(CInt(0), CInt(13)).Tag) <> "" Then
                            sprShiftDetails_Sheet1.Cells(CInt(0), CInt(13)).BackColor = Color.FromArgb(Convert.ToInt64(sprShiftDetails_Sheet1.Cells(CInt(0), CInt(13)).Tag))
                        End If
                        ' Marking the row with Flag 1 and accepting changes makes the next call
                        ' skip this row, unless its name matches the grid text. Repeated calls
                        ' therefore step through the unused rows one at a time.
                        dsPreviousData.Tables(CInt(0)).Rows(i).Item("Flag") = CInt(1)
                        dsPreviousData.AcceptChanges()
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            LogError(ex.Message, "LoadDataFromPreviousBranch", True)
        Finally
            ' The next-record flag is cleared whether or not a row was copied or an error
            ' occurred.
            blnShowNext = False
        End Try
    End Sub

    Private Sub frmShiftManagement_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F5 saves the shift details and F6 saves the shift rules. Both keys are ignored for
        ' read-only users who are not admins.
        If (e.KeyCode = Keys.F5 Or e.KeyCode = Keys.F6) And blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        If e.KeyCode = Keys.F5 Then
            SaveShiftDetails(0, cboBranch.Text)
        ElseIf e.KeyCode = Keys.F6 Then
            ' RuleRow is passed as the row whose rules are saved. Both saves apply to the branch
            ' shown in the combo.
            SaveShiftRules(RuleRow, cboBranch.Text)
        End If
    End Sub

    ''' <summary>
    ''' Prepares the form. It applies the theme images, shows the deductor's full name, sets the
    ''' time cell format, builds the save SQL, fills the branch and holiday-pattern lists, and then
    ''' loads the first branch.
    ''' </summary>
    Private Sub frmShiftManagement_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim _FormatRulesUpdate As DateTimeCellType
        Dim _FormatRulesUpdate21 As DateTimeCellType
        Try
            ' The theme images are borrowed from buttons on the attendance register form, so that
            ' form must already exist.
            If blnApplyColorTheme = True Then
                Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnSaveRule.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnCopy.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' While this flag is true, cboBranch_SelectedIndexChanged does nothing. This stops
            ' binding the data source from starting a branch load halfway through setup.
            blnFormLoadInProgress = True
            strDeductorName = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
            lblDeductorName.Text = strDeductorName
            ToolTip1.ForeColor = Color.Red
            ' The time columns use either a 24-hour "HH:mm:ss" format or a 12-hour format with an
            ' AM/PM designator, depending on the global setting.
            If blnUse24HrsFormat = True Then
                _FormatRulesUpdate = New DateTimeCellType
                _FormatRulesUpdate.DateTimeFormat = DateTimeFormat.UserDefined
                _FormatRulesUpdate.UserDefinedFormat = "HH:mm:ss"
                sprShiftDetails_Sheet1.Columns(CInt(4)).CellType = _FormatRulesUpdate
                sprShiftDetails_Sheet1.Columns(CInt(5)).CellType = _FormatRulesUpdate
                sprShiftDetails_Sheet1.Columns(CInt(7)).CellType = _FormatRulesUpdate
                sprShiftDetails_Sheet1.Columns(CInt(8)).CellType = _FormatRulesUpdate
                sprShiftDetails_Sheet1.Columns(CInt(9)).CellType = _FormatRulesUpdate
                sprShiftDetails_Sheet1.Columns(CInt(10)).CellType = _FormatRulesUpdate
            Else
                _FormatRulesUpdate21 = New DateTimeCellType
                _FormatRulesUpdate21.DateTimeFormat = DateTimeFormat.UserDefined
                _FormatRulesUpdate21.UserDefinedFormat = "hh:mm:ss tt"
                sprShiftDetails_Sheet1.Columns(CInt(4)).CellType = _FormatRulesUpdate21
                sprShiftDetails_Sheet1.Columns(CInt(5)).CellType = _FormatRulesUpdate21
                sprShiftDetails_Sheet1.Columns(CInt(7)).CellType = _FormatRulesUpdate21
                sprShiftDetails_Sheet1.Columns(CInt(8)).CellType = _FormatRulesUpdate21
                sprShiftDetails_Sheet1.Columns(CInt(9)).CellType = _FormatRulesUpdate21
                sprShiftDetails_Sheet1.Columns(CInt(10)).CellType = _FormatRulesUpdate21
            End If
            ' Rule update SQL used by the rule save routine. Branch, department and level are
            ' compared in upper case, so case differences in stored names still match.
            UpdateString = "Update ShiftRules Set HPattern=@HPattern,TimeFlexibility=@TimeFlexibility,HalfDayWorkingHrs=@HalfDayWorkingHrs, " & _
                           "FullDayWorkingHrs=@FullDayWorkingHrs,GraceTimeIN=@GraceTimeIN,GraceTimeOut=@GraceTimeOut, " & _
                           "CombineGracePeriod=@CombineGracePeriod,FullDayLateMark=@FullDayLateMark,HalfDayLateMark=@HalfDayLateMark, " & _
                           "TotalRelaxationHrs=@TotalRelaxationHrs,LateEarlyAllowableHrs=@LateEarlyAllowableHrs,LateEarlyTimes=@LateEarlyTimes," & _
                           "ConsiderExtraHour=@ConsiderExtraHour Where DeductorAssesseeNo=@DeductorAssesseeNo " & _
                           "And  Upper(BranchName)=Upper(@BranchName) And Upper(Department)=Upper(@Department) And " & _
                           "Upper(Level)=Upper(@Level) And ShiftID=@ShiftID"

            InsertString = "Insert Into ShiftRules (DeductorAssesseeNo,BranchName,Department,Level,ShiftID,HPattern,TimeFlexibility," & _
                           "HalfDayWorkingHrs,FullDayWorkingHrs, " & _
                           "GraceTimeIN,GraceTimeOut,CombineGracePeriod,FullDayLateMark,HalfDayLateMark," & _
                           "TotalRelaxationHrs,LateEarlyAllowableHrs,LateEarlyTimes,ConsiderExtraHour) Values (@DeductorAssesseeNo,@BranchName," & _
                           "@Department,@Level,@ShiftID,@HPattern,@TimeFlexibility,@HalfDayWorkingHrs,@FullDayWorkingHrs, @GraceTimeIN,@GraceTimeOut," & _
                           "@CombineGracePeriod,@FullDayLateMark,@HalfDayLateMark,@TotalRelaxationHrs,@LateEarlyAllowableHrs,@LateEarlyTimes,@ConsiderExtraHour)"

            ' The shift master update matches on deductor, upper-cased branch and ShiftID. The
            ' insert supplies the same columns plus the key columns.
            UpdateShift = "Update ShiftMaster Set ShiftName=@ShiftName,ShiftCode=@ShiftCode,WeekDayOff1=@WeekDayOff1,WeekDayOff2=@WeekDayOff2,InTime=@InTime,OutTime=@OutTime,HalfDay=@HalfDay,HalfDayIn=@HalfDayIn,HalfDayOut=@HalfDayOut,LunchTimeFrom=@LunchTimeFrom,LunchTimeTo=@LunchTimeTo,ShiftColor=@ShiftColor Where DeductorAssesseeNo=@DeductorAssesseeNo And Upper(BranchName)=Upper(@BranchName) And ShiftID=@ShiftID"
            InsertShift = "Insert Into ShiftMaster (DeductorAssesseeNo,BranchName,ShiftID,ShiftName,ShiftCode,WeekDayOff1,WeekDayOff2,InTime,OutTime,LunchTimeFrom,LunchTimeTo,ShiftColor,HalfDay,HalfDayIn,HalfDayOut) Values (@DeductorAssesseeNo,@BranchName,@ShiftID,@ShiftName,@ShiftCode,@WeekDayOff1,@WeekDayOff2,@InTime,@OutTime,@LunchTimeFrom,@LunchTimeTo,@ShiftColor,@HalfDay,@HalfDayIn,@HalfDayOut)"

            Dim daBranchList As New SqlDataAdapter
            Dim dsBranchList As New DataSet
            Dim dtBranchList As New DataTable

            cboBranch.Visible = True
            lblBranch.Visible = True
            ' The branch source depends on the organisation's office type. Head offices list
            ' employee branches, and branch offices list their sub-branches.
            Select Case frmOrganisationIndex.cboOfficeType.Text
                Case "Head Office"
                    StrSql = "Select Distinct BranchName From [Employee Branch Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  BranchName Is Not Null And BranchName <> ' ' Order By BranchName"
                    Dim daBranch As New SqlDataAdapter(StrSql, cnTpForms)
                    daBranch.Fill(dsBranchList, "BranchList")
                    dtBranchList = dsBranchList.Tables("BranchList")
                    cboBranch.DataSource = dtBranchList
                    cboBranch.DisplayMember = dtBranchList.Columns(0).ColumnName
                Case "Branch Office"
                    StrSql = "Select Distinct BranchName From [Deductor Sub Branch List] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  BranchName Is Not Null And BranchName <> ' ' Order By BranchName"
                    Dim daSubBranch As New SqlDataAdapter(StrSql, cnTpForms)
                    daSubBranch.Fill(dsBranchList, "BranchList")
                    dtBranchList = dsBranchList.Tables("BranchList")
                    cboBranch.DataSource = dtBranchList
                    cboBranch.DisplayMember = dtBranchList.Columns(0).ColumnName
                ' Any other office type gets a single "StandAlone" entry. The branch selector and
                ' the copy button are hidden, and Save moves to take the copy button's place.
                Case Else
                    cboBranch.Items.Add("StandAlone")
                    btnSave.Location = New Point(863, 3)
                    btnCopy.Visible = False
                    cboBranch.Visible = False
                    lblBranch.Visible = False
            End Select
            ' Holiday patterns are read once into the pattern combo. Null and blank patterns are
            ' filtered out in SQL.
            StrSql = "Select Distinct HPattern From [HoliDayPattern] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And HPattern Is Not Null And HPattern <> ' '"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' A CommandTimeout of 0 lets the query run without a time limit. The same setting is
            ' used on every command in this form.
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            If sqlReaderTPForms.HasRows = True Then
                Do While sqlReaderTPForms.Read
                    cboHoliDayPattern1.Items.Add(sqlReaderTPForms.Item("HPattern"))
                Loop
            End If
            sqlReaderTPForms.Close()
            sqlCmdTPForms = Nothing
            StrSql = Nothing
            blnFormLoadInProgress = False
            ' The flag is cleared before index 0 is selected. The handler is also called directly,
            ' so the first branch loads even if setting the index raises no change event.
            cboBranch.SelectedIndex = CInt(0)
            ' Read-only non-admin users see a "(Read Only)" suffix after the deductor name, and
            ' the save and delete handlers return early for them.
            If blnReadOnly = True And blnAdminLevel = False Then
                lblDeductorName.Text = lblDeductorName.Text & " (Read Only)"
            End If
            cboBranch_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "frmShiftManagement_Load", True)
        Finally
            ' The shared command and reader are released even if loading failed. The reader is
            ' closed here because an exception may skip the earlier Close.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then
                sqlReaderTPForms.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reloads everything for the selected branch: the shift grid through LoadShiftDetails, then
    ''' the department/level combo.
    ''' </summary>
    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        Dim i As Integer
        If cboBranch.SelectedIndex <> -1 And blnFormLoadInProgress = False Then
            ' A branch change cancels any pending copy from a previous branch, so
            ' LoadDataFromPreviousBranch will not fill this branch's grid.
            blnCopyFromPreviousBranch = False
            Call LoadShiftDetails(cboBranch.Text)
            cboDepartmentLevel1.Items.Clear()
            ' The first entry is always the default rule, in the same "department | level" form
            ' that the delete handler splits on "|".
            cboDepartmentLevel1.Items.Add("Default Rule | Default Rule")
            ' Every department is paired with every class of the deductor. A left join adds any
            ' department/level that already has rules for this branch, so pairs without rules are
            ' still listed.
            StrSql = "Select X.DepartmentName,X.CLassName,P.Department,P.[Level] From (Select Departmentname," & _
                     "B.CLassName,B.ClassDeductorAssNo From [Employee Department Info] A Join (Select ClassName," & _
                     "DeductorAssesseeNo AS ClassDeductorAssNo From [Employee Class Info] Where DeductorAssesseeNo =" & intDeductorAssesseeNo.ToString() & ") B On A.DeductorAssesseeNo=B.ClassDeductorAssNo" & _
                     " Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ") X Left Join (Select Distinct Department ,[Level] From [ShiftRules]" & _
                     " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Upper(BranchName)=@BranchName) P On X.DEpartmentName=P.Department And X.ClassName=P.[Level] Order By X.DepartmentName,X.CLassName "
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' The branch name is upper-cased here and compared with Upper(BranchName), which makes
            ' the match case-insensitive.
            sqlCmdTPForms.Parameters.AddWithValue("@BranchName", UCase(cboBranch.Text))
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            If sqlReaderTPForms.HasRows = True Then
                Do While sqlReaderTPForms.Read
                    i = i + 1
                    ' Entries look like "Sales | Grade A | ". Splitting on "|" gives the
                    ' department at index 0 and the level at index 1, and both are trimmed before
                    ' use.
                    cboDepartmentLevel1.Items.Add(sqlReaderTPForms.Item("DepartmentName") + " | " + sqlReaderTPForms.Item("ClassName") + " | ")
                Loop
            End If
            sqlReaderTPForms.Close()
            ' The list always holds at least the default entry, so the first item is selected
            ' after each rebuild.
            If cboDepartmentLevel1.Items.Count > 0 Then
                cboDepartmentLevel1.SelectedIndex = CInt(0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlocks a saved shift row so it can be edited in the grid. Read-only non-admin users cannot
    ''' do this.
    ''' </summary>
    Private Sub ModifySHiftDetailsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModifySHiftDetailsToolStripMenuItem.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Dim RowNo As Integer
        RowNo = sprShiftDetails_Sheet1.ActiveRowIndex
        ' The row must be inside the filled rows and currently locked. An unlocked row is already
        ' editable, so it is reported as an invalid selection.
        If RowNo = -1 OrElse RowNo >= sprShiftDetails_Sheet1.NonEmptyRowCount OrElse sprShiftDetails_Sheet1.Rows(RowNo).Locked = False Then
            MsgBox("Invalid Shift Selection.", MsgBoxStyle.Information)
            Exit Sub
        End If
        sprShiftDetails_Sheet1.Rows(RowNo).Locked = False
        ' Focus moves to the row's first cell so editing starts at the shift name.
        sprShiftDetails_Sheet1.SetActiveCell(RowNo, CInt(0))
    End Sub

    ''' <summary>
    ''' Prints a preview of the shift grid, but only when that grid has focus.
    ''' </summary>
    Private Sub PrintPreviewShiftDetailsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintPreviewShiftDetailsToolStripMenuItem.Click
        Dim strHeader As String
        Select Case Me.ActiveControl.Name
            Case "sprShiftDetails"
                ' Spread print header codes: /fz sets the font size, /c centres, /n starts a new
                ' line, and /fb1 and /fb0 turn bold on and off. The header is the title, the
                ' deductor name and the branch on separate centred lines.
                strHeader = "/fz""11""/c/fb1Shift Details" & _
                                       "/n/fz""11""/n/c/fb1" & strDeductorName & _
                                       "/fz""11""/n/c/fb0" & _
                                       "/n/fz""11""/n/c/fb1" & cboBranch.Text
                PrintSpreadSheet(sprShiftDetails, strHeader, "Generated On:" & CStr(DateTime.Now))
        End Select
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        ' Same save as F5 and the Save button, for the current branch.
        SaveShiftDetails(CInt(0), cboBranch.Text)
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        SaveShiftDetails(CInt(0), cboBranch.Text)
    End Sub

    ''' <summary>
    ''' Deletes the selected row from whichever grid has focus: a shift rule or an hour/day
    ''' bifurcation slab, scoped to the current branch, department and level.
    ''' </summary>
    Private Sub DeleteShiftRulesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteShiftRulesToolStripMenuItem.Click
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Dim arrDepartmentLevel1(3) As String
        Dim i As Integer
        ' The department is taken from part 0 and the level from part 1 of the selected
        ' "department | level" text.
        arrDepartmentLevel1 = Split(cboDepartmentLevel1.Text, "|")
        Select Case CStr(Me.ActiveControl.Name)
            Case "sprShiftRules"
                i = sprShiftRules_Sheet1.ActiveRowIndex
                ' Nothing happens if no row is active or the active row lies beyond the filled
                ' rows.
                If i >= sprShiftRules_Sheet1.NonEmptyRowCount Or i = CInt(-1) Then
                    Exit Sub
                Else
                    If MsgBox("Do you want to delete the selected Shift Timing Slabs?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                    ' The ShiftID comes from the Tag of the row's first cell. Val turns a blank or
                    ' non-numeric Tag into 0.
                    StrSql = "Delete From ShiftRules Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                             " And Upper(BranchName)=@BranchName" & _
                             " And Upper(Department)=@Department And " & _
                             " Upper(Level)=@Level And ShiftID=" & Val(sprShiftRules_Sheet1.Cells(i, CInt(0)).Tag).ToString
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@BranchName", UCase(cboBranch.Text))
                    sqlCmdTPForms.Parameters.AddWithValue("@Department", UCase(arrDepartmentLevel1(0).Trim))
                    sqlCmdTPForms.Parameters.AddWithValue("@Level", UCase(arrDepartmentLevel1(1).ToString.Trim))
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()
                    ' Re-running the department/level handler refreshes the grids after the
                    ' delete.
                    cboDepartmentLevel1_SelectedIndexChanged(sender, e)
                End If
            Case "sprHrBIfurcation"
                i = sprHrBIfurcation_Sheet1.ActiveRowIndex
                If i >= sprHrBIfurcation_Sheet1.NonEmptyRowCount Or i = CInt(-1) Then
                    Exit Sub
                Else
                    If MsgBox("Do you want to delete the Day / Hour Slabs?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                    ' The bifurcation table names its branch column Branch, not BranchName. Here
                    ' the Tag is used as text directly, without Val.
                    StrSql = "Delete From [Shift Hour Day Bifurcation] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                             " And Upper(Branch)=@BranchName And Upper(Department)=@Department And " & _
                             "Upper(Level)=@Level And ShiftID=" & sprHrBIfurcation_Sheet1.Cells(i, CInt(0)).Tag.ToString
                    sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@BranchName", UCase(cboBranch.Text))
                    sqlCmdTPForms.Parameters.AddWithValue("@Department", UCase(arrDepartmentLevel1(0).Trim))
                    sqlCmdTPForms.Parameters.AddWithValue("@Level", UCase(arrDepartmentLevel1(1).Trim))
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.ExecuteNonQuery()
                    cboDepartmentLevel1_SelectedIndexChanged(sender, e)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' A button click in the rules grid marks the rules as changed. For column 1 it also runs the
    ''' grid's Enter-key handling, just as if Enter had been pressed.
    ''' </summary>
    Private Sub sprShiftRules_ButtonClicked(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprShiftRules.ButtonClicked
        blnRuleChanged = True
        Select Case e.Column
            Case CInt(1)
                Dim e1 As KeyEventArgs
                e1 = New KeyEventArgs(Keys.Enter)
                blnRuleChanged = True
                sprShiftRules_KeyDown(sender, e1)
        End Select
    End Sub

    ''' <summary>
    ''' Clicking any cell in column 1 does the same as its button: it marks the rules changed and
    ''' sends an Enter key to sprShiftRules_KeyDown.
    ''' </summary>
    Private Sub sprShiftRules_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprShiftRules.CellClick
        Select Case e.Column
            Case CInt(1)
                Dim e1 As KeyEventArgs
                e1 = New KeyEventArgs(Keys.Enter)
                blnRuleChanged = True
                sprShiftRules_KeyDown(sender, e1)
        End Select
    End Sub

End Class
