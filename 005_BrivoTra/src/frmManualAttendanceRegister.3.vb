' Prepares the manual attendance register form when it loads. It fills the class and branch filter
' combos from the database, each with an "All" entry inserted first. It picks the month list from
' the deductor's financial-year range settings, places the attendance codes and their colours into
' fixed cells of the code sheet, and caches overtime minimums. It relies on shared state: the
' connection cnTpForms, intDeductorAssesseeNo, strLoginUserName, intOfficeType and the financial
' year chosen on frmOrganisationIndex. blnFormLoadInProgress stays true until after the combos are
' set to their first items, and it is cleared again in Finally.
Imports System.Data.SqlClient
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
Imports FarPoint.CalcEngine
Imports Microsoft.Office.Interop
Partial Public Class frmManualAttendanceRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each database step runs in order on the one connection, and any exception skips the
    ''' remaining steps. Whatever was already loaded stays on the form.
    ''' </summary>
    Private Sub frmManualAttendanceRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Shows a busy cursor for the whole load. Finally puts the default cursor back.
            Me.Cursor = Cursors.AppStarting
            FormSettings()
            ' The flag is raised only after FormSettings has run, and it stays true while
            ' SelectedIndex is set at the end.
            blnFormLoadInProgress = True
            ' Joins the three name parts with single spaces, so a blank middle name leaves two
            ' spaces between the first and last names.
            lblCompanyName.Text = (frmOrganisationIndex.txtFirstName.Text + Space(1) + frmOrganisationIndex.txtMiddleName.Text + Space(1) + frmOrganisationIndex.txtLastName.Text)
            ' Only the first four characters of strFY are used below, as the @FinancialYear bound
            ' for the range lookup.
            strFY = frmOrganisationIndex.cboFinancialYear.Text
            lblHeader.Visible = True
            Dim adClass As New SqlDataAdapter, adBranch As New SqlDataAdapter
            Dim dsClass As New DataSet, dsBranch As New DataSet
            Dim dtClass As New DataTable, dtBranch As New DataTable
            Dim drNewRowBranch As DataRow
            cboClass.Items.Clear()
            ' Blank and null class names are left out, so the list holds only real class names for
            ' this deductor.
            StrSql = "Select Distinct ClassName From [Employee Class Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And ClassName Is Not Null And ClassName <> ''"
            adClass = New SqlDataAdapter(StrSql, cnTpForms)
            adClass.Fill(dsClass, "ClassList")
            ' The new row follows the filled table's schema, so column 0 is ClassName and "All"
            ' becomes the first item.
            drNewRowBranch = dsClass.Tables(0).NewRow
            drNewRowBranch(0) = "All"
            dsClass.Tables(0).Rows.InsertAt(drNewRowBranch, 0)
            dtClass = dsClass.Tables("ClassList")
            cboClass.DataSource = dtClass
            cboClass.DisplayMember = dtClass.Columns(0).ColumnName
            ' Nothing is selected until the end of the load, after all lists are filled.
            cboClass.SelectedIndex = -1

            cboBranch.Items.Clear()
            ' intOfficeType chooses the branch table: 0 reads employee branches and 1 reads
            ' deductor sub-branches. Any other value builds no query and leaves the combo with
            ' only "ALL".
            Select Case intOfficeType
                Case 0
                    StrSql = "Select Distinct BranchName From [Employee Branch Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " "
                    ' Users other than ADMIN see only the branches listed for them in
                    ' UserBranchPermission. Both sides are upper-cased, so the name match ignores
                    ' case.
                    If UCase(strLoginUserName) <> "ADMIN" Then
                        StrSql = StrSql & " And BranchName In (Select Branchpermitted From UserBranchPermission " & _
                                          " Where Upper(UserName)=@UserName " & _
                                          " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    End If
                    ' The non-empty filter and Order By are appended after the optional permission
                    ' subquery, which keeps Order By last in the statement.
                    StrSql = StrSql & " And BranchName Is Not Null And BranchName <> '' Order By BranchName"
                Case 1
                    StrSql = "Select Distinct BranchName From [Deductor Sub Branch List] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
                    If UCase(strLoginUserName) <> "ADMIN" Then
                        StrSql = StrSql & " And BranchName In (Select Branchpermitted From UserBranchPermission " & _
                                          " Where Upper(UserName)=@UserName " & _
                                          " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
                    End If
                    StrSql = StrSql & " And BranchName Is Not Null And BranchName <> '' Order By BranchName"
                Case Else
                    StrSql = ""
            End Select

            If StrSql <> "" Then
                adBranch = New SqlDataAdapter(StrSql, cnTpForms)
                ' The parameter is always added. When the ADMIN query has no @UserName
                ' placeholder, it is simply not referenced.
                adBranch.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
                adBranch.Fill(dsBranch, "BranchList")
                drNewRowBranch = dsBranch.Tables(0).NewRow
                ' Branches use the upper-case "ALL", while the class list uses "All".
                drNewRowBranch(0) = "ALL"
                dsBranch.Tables(0).Rows.InsertAt(drNewRowBranch, 0)
                dtBranch = dsBranch.Tables("BranchList")
                cboBranch.DataSource = dtBranch
                cboBranch.DisplayMember = dtBranch.Columns(0).ColumnName
            Else
                ' With no query there is no DataSource, so the item is added directly.
                cboBranch.Items.Add("ALL")
            End If
            cboBranch.SelectedIndex = -1

            ' These defaults stay in force when no range row is found: a March-based year, months
            ' starting on day 01, and MonthStartStatus 1.
            strYearStart = "MAR"
            strMonthStart = "01"
            strMonthEnd = "Month End"
            MonthStartStatus = 1
            cboMonth.Items.Clear()
            ' Takes the row with the highest FinancialYear not above the selected year. For
            ' example, if rows exist for 2012 and 2014 and strFY begins with 2015, the 2014 row is
            ' used.
            StrSql = "Select * From [Deductor FY Range Info] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " " & _
                     "And FinancialYear=(Select Max(FinancialYear) From  [Deductor FY Range Info] WHere DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear<=@FinancialYear)"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(strFY, 4))
            ' A timeout of 0 lets the query wait without limit.
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.Read Then
                ' Each setting falls back to its default separately when its column is null.
                strYearStart = IIf(IsDBNull(sqlReaderTPForms("StartingYear")), "MAR", sqlReaderTPForms("StartingYear"))
                strMonthStart = IIf(IsDBNull(sqlReaderTPForms("MonthStartFrom")), "01", sqlReaderTPForms("MonthStartFrom"))
                strMonthEnd = IIf(IsDBNull(sqlReaderTPForms("MonthEndAT")), "Month End", sqlReaderTPForms("MonthEndAT"))
                MonthStartStatus = IIf(IsDBNull(sqlReaderTPForms("MonthOF")), MonthStart.From_Cureent_Month, sqlReaderTPForms("MonthOF"))
                ' Only "APR" selects MonthList. Any other start value, or no row at all, gives
                ' MonthListMAR.
                If strYearStart = "APR" Then
                    cboMonth.Items.AddRange(MonthList)
                Else
                    cboMonth.Items.AddRange(MonthListMAR)
                End If
            Else
                cboMonth.Items.AddRange(MonthListMAR)
            End If
            ' The reader must be closed before the next command runs on cnTpForms. Without
            ' multiple active result sets, an open reader would block it.
            sqlReaderTPForms.Close()

            ' The loop exits only through Exit Do, once code rows exist. If none exist,
            ' btnSaveCodes_Click is called and the query runs again.
            Do
                StrSql = "Select * From [ManualAttendanceCodes] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " "
                adAttendanceCode = New SqlDataAdapter(StrSql, cnTpForms)
                ' dsAttendanceCode and adAttendanceCode are form-level, so Fill adds rows to
                ' whatever that dataset already holds.
                adAttendanceCode.Fill(dsAttendanceCode, "AttendanceCode")
                If dsAttendanceCode.Tables(0).Rows.Count > 0 Then
                    For I = 0 To dsAttendanceCode.Tables(0).Rows.Count - 1
                        strColor = IIf(IsDBNull(dsAttendanceCode.Tables(0).Rows(I).Item("AttColor")), "", dsAttendanceCode.Tables(0).Rows(I).Item("AttColor"))
                        ' AttCodeID sets the cells used. IDs 1–4 go to rows 0–3 with code in
                        ' column 1 and colour in column 2. IDs 5–8 go to rows 0–3 of columns 5 and
                        ' 6. ID 9 goes to row 4 of columns 1 and 2. Other IDs are ignored.
                        Select Case dsAttendanceCode.Tables(0).Rows(I).Item("AttCodeID")
                            Case 1
                                sprCodeSheet_Sheet1.Cells(0, 1).Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Rows(I).Item("AttCode")), "", dsAttendanceCode.Tables(0).Rows(I).Item("AttCode"))
                                ' The colour is stored as a number in text. A blank value leaves
                                ' the cell's existing back colour unchanged.
                                If Trim(strColor) <> "" Then
                                    sprCodeSheet_Sheet1.Cells(0, 2).BackColor = System.Drawing.Color.FromArgb(Convert.ToInt64(strColor))
                                End If
                                ' Only IDs 1–7 are added to lstCodeList; IDs 8 and 9 fill the
                                ' sheet but not the list.
                                lstCodeList.Items.Add((sprCodeSheet_Sheet1.Cells(0, 1).Text))
                            Case 2
                                sprCodeSheet_Sheet1.Cells(1, 1).Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Rows(I).Item("AttCode")), "", dsAttendanceCode.Tables(0).Rows(I).Item("AttCode"))
                                If Trim(strColor) <> "" Then
                                    sprCodeSheet_Sheet1.Cells(1, 2).BackColor = System.Drawing.Color.FromArgb(Convert.ToInt64(strColor))
                                End If
                                lstCodeList.Items.Add((sprCodeSheet_Sheet1.Cells(1, 1).Text))
                            Case 3
                                sprCodeSheet_Sheet1.Cells(2, 1).Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Rows(I).Item("AttCode")), "", dsAttendanceCode.Tables(0).Rows(I).Item("AttCode"))
                                If Trim(strColor) <> "" Then
                                    sprCodeSheet_Sheet1.Cells(2, 2).BackColor = System.Drawing.Color.FromArgb(Convert.ToInt64(strColor))
                                End If
                                lstCodeList.Items.Add((sprCodeSheet_Sheet1.Cells(2, 1).Text))
                            Case 4
                                sprCodeSheet_Sheet1.Cells(3, 1).Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Rows(I).Item("AttCode")), "", dsAttendanceCode.Tables(0).Rows(I).Item("AttCode"))
                                If Trim(strColor) <> "" Then
                                    sprCodeSheet_Sheet1.Cells(3, 2).BackColor = System.Drawing.Color.FromArgb(Convert.ToInt64(strColor))
                                End If
                                lstCodeList.Items.Add((sprCodeSheet_Sheet1.Cells(3, 1).Text))
                            Case 5
                                sprCodeSheet_Sheet1.Cells(0, 5).Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Rows(I).Item("AttCode")), "", dsAttendanceCode.Tables(0).Rows(I).Item("AttCode"))
                                If Trim(strColor) <> "" Then
                                    sprCodeSheet_Sheet1.Cells(0, 6).BackColor = System.Drawing.Color.FromArgb(Convert.ToInt64(strColor))
                                End If
                                lstCodeList.Items.Add((sprCodeSheet_Sheet1.Cells(0, 5).Text))
                            Case 6
                                sprCodeSheet_Sheet1.Cells(1, 5).Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Rows(I).Item("AttCode")), "", dsAttendanceCode.Tables(0).Rows(I).Item("AttCode"))
                                If Trim(strColor) <> "" Then
                                    sprCodeSheet_Sheet1.Cells(1, 6).BackColor = System.Drawing.Color.FromArgb(Convert.ToInt64(strColor))
                                End If
                                lstCodeList.Items.Add((sprCodeSheet_Sheet1.Cells(1, 5).Text))
                            Case 7
                                sprCodeSheet_Sheet1.Cells(2, 5).Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Rows(I).Item("AttCode")), "", dsAttendanceCode.Tables(0).Rows(I).Item("AttCode"))
                                If Trim(strColor) <> "" Then
                                    sprCodeSheet_Sheet1.Cells(2, 6).BackColor = System.Drawing.Color.FromArgb(Convert.ToInt64(strColor))
                                End If
                                lstCodeList.Items.Add((sprCodeSheet_Sheet1.Cells(2, 5).Text))
                            Case 8
                                sprCodeSheet_Sheet1.Cells(3, 5).Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Rows(I).Item("AttCode")), "", dsAttendanceCode.Tables(0).Rows(I).Item("AttCode"))
                                If Trim(strColor) <> "" Then
                                    sprCodeSheet_Sheet1.Cells(3, 6).BackColor = System.Drawing.Color.FromArgb(Convert.ToInt64(strColor))
                                End If
                            Case 9
                                sprCodeSheet_Sheet1.Cells(4, 1).Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Rows(I).Item("AttCode")), "", dsAttendanceCode.Tables(0).Rows(I).Item("AttCode"))
                                If Trim(strColor) <> "" Then
                                    sprCodeSheet_Sheet1.Cells(4, 2).BackColor = System.Drawing.Color.FromArgb(Convert.ToInt64(strColor))
                                End If
                        End Select
                    Next I

                    ' Day-off, week-off and working-hour settings are read from the first code row
                    ' only.
                    cboDayOff.Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Rows(0).Item("DayOff")), "", dsAttendanceCode.Tables(0).Rows(0).Item("DayOff"))
                    cboWeekoffDay.Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Rows(0).Item("WeekDayOff1")), "", dsAttendanceCode.Tables(0).Rows(0).Item("WeekDayOff1"))
                    cboWeekOffday2.Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Rows(0).Item("WeekDayOff2")), "", dsAttendanceCode.Tables(0).Rows(0).Item("WeekDayOff2"))
                    ' Null hours show as 0 rather than blank.
                    txtFullDayHrs.Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Rows(0).Item("FullDayWorkingHrs")), 0, dsAttendanceCode.Tables(0).Rows(0).Item("FullDayWorkingHrs"))
                    txtHalfDayWorkingHrs.Text = IIf(IsDBNull(dsAttendanceCode.Tables(0).Rows(0).Item("HalfDayWorkingHrs")), 0, dsAttendanceCode.Tables(0).Rows(0).Item("HalfDayWorkingHrs"))
                    Exit Do
                Else
                    Call btnSaveCodes_Click(sender, e)
                End If
            Loop

            ' The read-only label is shown only to users who are not at admin level.
            If blnReadOnly = True And blnAdminLevel = False Then
                lblReadOnly.Visible = True
            End If

            ' Returns every FY up to the selected year for each employee, newest first, so the
            ' first row found per employee is its latest limit.
            StrSql = "Select Distinct EmployeeID,FY,MinOTHrs From [Employee Overtime Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY<=@FY Order By  EmployeeID,FY DESC"
            adOvertime = New SqlDataAdapter(StrSql, cnTpForms)
            ' The year is read from the organisation form's combo again here rather than from
            ' strFY, using the same first four characters.
            adOvertime.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left((frmOrganisationIndex.cboFinancialYear.Text), 4))
            adOvertime.Fill(dsOvertime, "OvertimeLimit")

            ' Index 0 is the inserted "ALL"/"All" row, or the single added "ALL" item. It is
            ' chosen while blnFormLoadInProgress is still true.
            cboBranch.SelectedIndex = 0
            cboClass.SelectedIndex = 0
            cboMonth.SelectedIndex = 0

            blnFormLoadInProgress = False

            If blnAttendanceModule = True Then
                ' The import button is hidden when the attendance module flag is set.
                btnImportAttendance.Visible = False
            End If

            ' Exit Sub inside Try still runs the Finally block.
            Exit Sub
        Catch ex As Exception
            ' The error is logged under this handler's name, and loading goes no further.
            LogError(ex.Message, "frmManualAttendanceRegister_Load", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' The reader may already be closed on the normal path. This also closes it when an
            ' exception interrupted the range lookup.
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
            ' The flag is cleared on the error path as well, so it cannot stay true after a failed
            ' load.
            blnFormLoadInProgress = False
        End Try
    End Sub
End Class
