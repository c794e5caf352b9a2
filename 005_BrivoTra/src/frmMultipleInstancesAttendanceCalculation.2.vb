' Shows a daily attendance register for one date or a monthly register over a date range on the
' same form. The type combo decides which date inputs, grid and button are visible, and picking
' the monthly type also fills in the current month and rebuilds the monthly grid's columns. Load
' fills the branch and department lists, sets today's date and then selects the daily type, which
' raises the combo's change handler. In the daily view, pressing Enter in the date box either
' loads the saved register or computes it.
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports FarPoint.Win

Partial Public Class frmMultipleInstancesAttendanceCalculation
    Inherits System.Windows.Forms.Form

    Private Sub cboAttendanceTYPE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAttendanceTYPE.SelectedIndexChanged

        ' Index 0 is the daily view, with a single date box, the datewise grid and the save
        ' button. Any other index is the monthly view, which shows From and To boxes and the Show
        ' Result button.
        If cboAttendanceTYPE.SelectedIndex = 0 Then
            lblDate.Visible = True
            mskAttenDate.Visible = True
            lblFrom.Visible = False
            lblTo.Visible = False
            chkRecalculatedAttendance.CheckState = CheckState.Unchecked

            sprDatewise.Visible = True
            sprMonthlyRegister.Visible = False
            sprDatewise.BringToFront()

            btnSaveRegister.Visible = True
            butShowResult.Visible = False

            mskDateFrom.Visible = False
            mskDateTo.Visible = False

        Else
            lblDate.Visible = False
            mskAttenDate.Visible = False
            lblFrom.Visible = True
            lblTo.Visible = True

            mskDateFrom.Visible = True
            mskDateTo.Visible = True

            ' Both ends are built as day/month/year text for the current month. For example, in
            ' February of a leap year DaysInMonth gives 29, so the To box gets 29 of that month.
            mskDateFrom.Text = DateValue("01/" & Month(Today).ToString & "/" & Year(Today).ToString)
            mskDateTo.Text = DateValue(Date.DaysInMonth(Year(Today), Month(Today)).ToString & "/" & Month(Today).ToString & "/" & Year(Today).ToString)
            chkRecalculatedAttendance.CheckState = CheckState.Unchecked
            sprMonthlyRegister.Visible = True
            sprDatewise.Visible = False

            btnSaveRegister.Visible = False
            butShowResult.Visible = True

            ' The monthly columns are rebuilt at once so they match the range just filled in.
            CreateMonthlyStructure()

        End If

    End Sub
    ''' <summary>
    ''' Columns 0 to 2 are fixed, one column per day starts at index 3, and the last column is
    ''' Total. For 1 to 30 of a month, iTotalDays is 30 and ColumnCount is 34. The days fill columns
    ''' 3 to 32, and Total is column 33.
    ''' </summary>
    Private Sub CreateMonthlyStructure()
        Dim dt As Date
        Dim dtSearchDate As Date
        Dim iTotalDays As Integer
        Dim iCount As Integer
        Dim iColumnCount As Integer

        Try
            Cursor = Cursors.WaitCursor

            ' With an unreadable date the method returns without changing the grid, and Finally
            ' still resets the cursor.
            If IsDate(mskDateTo.Text) = False Or IsDate(mskDateFrom.Text) = False Then
                Exit Sub
            End If

            ' A range that ends before it starts leaves the grid as it was.
            If DateValue(mskDateTo.Text) >= DateValue(mskDateFrom.Text) Then

                dt = DateValue(mskDateFrom.Text)
                dtSearchDate = DateValue(mskDateTo.Text)


                iTotalDays = DateDiff(DateInterval.Day, dt, dtSearchDate) + 1

                ' Shrinking the grid to the three fixed columns before growing it drops the day
                ' columns of the previous range.
                sprMonthlyRegister_Sheet1.ColumnCount = 3
                sprMonthlyRegister_Sheet1.ColumnCount = 4 + iTotalDays

                iColumnCount = 2
                ' Clearing the rows first and then setting 50 leaves only blank rows.
                sprMonthlyRegister_Sheet1.RowCount = 0
                sprMonthlyRegister_Sheet1.RowCount = 50
                sprMonthlyRegister_Sheet1.Columns(0, 1).AllowAutoFilter = True

                For iCount = 1 To iTotalDays

                    iColumnCount = iColumnCount + 1
                    sprMonthlyRegister_Sheet1.Columns(iColumnCount).Label = dt.ToString("dd")
                    ' The label shows only the day number, so the full date of the column is kept
                    ' in Tag.
                    sprMonthlyRegister_Sheet1.Columns(iColumnCount).Tag = dt.ToString("dd/MM/yyyy")
                    sprMonthlyRegister_Sheet1.Columns(iColumnCount).Width = 35

                    dt = dt.AddDays(1)

                Next


                sprMonthlyRegister_Sheet1.Columns(sprMonthlyRegister_Sheet1.ColumnCount - 1).Label = "Total"
                sprMonthlyRegister_Sheet1.Columns(sprMonthlyRegister_Sheet1.ColumnCount - 1).Width = 40


                ' The day columns and Total are centred and locked, so the user cannot edit them.
                sprMonthlyRegister_Sheet1.Columns(3, sprMonthlyRegister_Sheet1.ColumnCount - 1).HorizontalAlignment = CellHorizontalAlignment.Center
                sprMonthlyRegister_Sheet1.Columns(3, sprMonthlyRegister_Sheet1.ColumnCount - 1).VerticalAlignment = CellVerticalAlignment.Center
                sprMonthlyRegister_Sheet1.Columns(3, sprMonthlyRegister_Sheet1.ColumnCount - 1).Locked = True

            End If
        Catch Ex As Exception
            Errors.LogError(Ex.Message, "CreateMonthlyStructure", True)
        Finally
            Cursor = Cursors.Default
        End Try


    End Sub

    Private Sub frmMultipleInstancesAttendanceCalculation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtList As DataTable
        Dim drAll As DataRow
        Try
            Me.Cursor = Cursors.WaitCursor
            ' A single & would be read as a mnemonic marker by the label, so it is doubled to show
            ' literally.
            lblCompanyName.Text = Replace(strDeductorName, "&", "&&")

            ' Index 0 of both filter lists is ALL, which the loads read as no filter.
            StrSql = "Select Distinct BranchName From [Employee Branch Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And BranchName Is Not Null Order By BranchName"
            Dim adBranch As New SqlDataAdapter(StrSql, cnTpForms)
            adBranch.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            dtList = New DataTable
            adBranch.Fill(dtList)
            ' ALL is inserted after Fill, so it comes before the sorted names.
            drAll = dtList.NewRow()
            drAll(0) = "ALL"
            dtList.Rows.InsertAt(drAll, 0)
            cboBranch.DataSource = dtList
            cboBranch.DisplayMember = dtList.Columns(0).ColumnName

            StrSql = "Select Distinct Departmentname From [Employee Department Info] Where DeductorAssesseeNo=@DeductorAssesseeNo And Departmentname Is Not Null Order By Departmentname"
            Dim adDept As New SqlDataAdapter(StrSql, cnTpForms)
            adDept.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            dtList = New DataTable
            adDept.Fill(dtList)
            drAll = dtList.NewRow()
            drAll(0) = "ALL"
            dtList.Rows.InsertAt(drAll, 0)
            cboDepartment.DataSource = dtList
            cboDepartment.DisplayMember = dtList.Columns(0).ColumnName

            mskAttenDate.Text = DateTime.Today.ToString("dd/MM/yyyy")
            ' Changing the index from its unset value raises SelectedIndexChanged, which lays out
            ' the daily view.
            cboAttendanceTYPE.SelectedIndex = 0
        Catch ex As Exception
            LogError(ex.Message, "frmMultipleInstancesAttendanceCalculation_Load", True)
        Finally
            ' StrSql is cleared whether or not the loads succeeded.
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Enter loads the saved register of the date; with Recalculate ticked, or when nothing is
    ''' saved for the date, it is worked out from the in and out times. Other keys go to GetCustomDate.
    ''' </summary>
    Private Sub mskAttenDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mskAttenDate.KeyPress
        ' Any key other than Enter is passed to GetCustomDate and does nothing more here.
        If Asc(e.KeyChar) <> 13 Then
            GetCustomDate(mskAttenDate, e.KeyChar)
            Exit Sub
        End If
        If Not IsDate(mskAttenDate.Text) Then Exit Sub
        ' The licence limit applies only to these two licence types, and only when the selected
        ' financial year text compares at or above LicenseFY. In that case a date after
        ' LicenseValidUpto is refused.
        If (LicenseType = License_Type.LIC_VER Or LicenseType = License_Type.LIC_MULTICO_VER) And frmOrganisationIndex.cboFinancialYear.Text >= LicenseFY Then
            If IsDate(LicenseValidUpto) Then
                If DateValue(mskAttenDate.Text) > LicenseValidUpto Then
                    MsgBox("You can not process attendance from " & LicenseValidUpto.ToString("dd-MMM-yyyy") & " onwards.", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Recalculating replaces the register with values worked out from the in and out times, so
        ' the user must confirm it first. Answering No restores the cursor and leaves the grid
        ' untouched.
        If chkRecalculatedAttendance.CheckState = CheckState.Checked Then
            If MsgBox("This will recalculate the attendance of all employees of selected critera for date " & mskAttenDate.Text & " from the In & Out Times available." & vbNewLine & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ComputeDailyAttendanceRegister()
            blnDailyAttendanceChanged = True
        Else
            ' The grid is emptied before loading, so a NonEmptyRowCount of 0 afterwards means
            ' nothing is saved for the date. In that case the register is computed instead, and
            ' the changed flag is set as it is after a recalculation.
            sprDatewise_Sheet1.RowCount = 0
            sprDatewise_Sheet1.RowCount = 50
            LoadDailyAttendanceRegister()
            If sprDatewise_Sheet1.NonEmptyRowCount = 0 Then
                ComputeDailyAttendanceRegister()
                blnDailyAttendanceChanged = True
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub
End Class
