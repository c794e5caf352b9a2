Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class frmAttendanceRegister
    Inherits System.Windows.Forms.Form

#Region "Control Variables"
#End Region

    ''' <summary>
    ''' Matching is exact and case-sensitive, so only uppercase codes such as "APR" match. "Apr",
    ''' Nothing or any other text returns 0. Callers must treat 0 as no month, since every real
    ''' month maps to 1 through 12.
    ''' </summary>
    Private Function FindMonth(ByVal strMonth As String) As Integer
        Select Case strMonth
            ' Codes are listed from April, but each returns its calendar month number, so "JAN"
            ' gives 1, not 10.
            Case "APR"
                Return 4
            Case "MAY"
                Return 5
            Case "JUN"
                Return 6
            Case "JUL"
                Return 7
            Case "AUG"
                Return 8
            Case "SEP"
                Return 9
            Case "OCT"
                Return 10
            Case "NOV"
                Return 11
            Case "DEC"
                Return 12
            Case "JAN"
                Return 1
            Case "FEB"
                Return 2
            Case "MAR"
                Return 3
            Case Else
                Return 0
        End Select
    End Function

#Region "Enum"
    Private Enum AttendanceCode
        PaidLeaves = 1
        UnpaidLeaves = 2
        WeekdayOff = 3
        CompansatoryOff = 4
        Holiday = 5
        OptionalHoliday = 6
        Vacation = 7
        OnDuty = 8
        OnTour = 9
        PresentMark = 10
        AbsentMark = 11
        FirstHalfPresent = 12
        SecondHalfPresent = 13
        TimeDeferment = 14
        ''' <summary>
        ''' No member has the value 15, and 0 is not a member either.
        ''' </summary>
        WeedayandHolidayOnSameDay = 16
    End Enum

#End Region

    Private Sub btnchk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        sprDatewise.Focus()
        sprDatewise.BringToFront()
    End Sub

    Private Sub chkRecalculatedAttendance_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRecalculatedAttendance.CheckedChanged
    End Sub

    Private Sub sprHorizontal_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprHorizontal.CellClick

    End Sub

#Region "Event handlers of the register buttons, menu and grids"
    ''' <summary>
    ''' The grid that shows the register for the selected type: the date-wise grid for Daily,
    ''' otherwise the horizontal or the monthly register.
    ''' </summary>
    Private Function ActiveRegisterSheet() As FarPoint.Win.Spread.FpSpread
        ' Daily is checked first, so the horizontal tick has no effect while the Daily type is
        ' selected.
        If cboAttendanceTYPE.SelectedIndex = 0 Then Return sprDatewise
        If chkHorizontalFormat.Checked = True Then Return sprHorizontal
        Return sprMonthlyRegister
    End Function

    Private Sub cboAttendanceTYPE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAttendanceTYPE.SelectedIndexChanged
        ' Index 0 of the type combo is Daily. Daily shows the single date box and the save button,
        ' and any other index shows the month and From/To range controls.
        Dim blnDaily As Boolean = (cboAttendanceTYPE.SelectedIndex = 0)
        lblDate.Visible = blnDaily
        mskAttenDate.Visible = blnDaily
        btnSaveRegister.Visible = blnDaily
        lblMonth.Visible = Not blnDaily
        cboMonth.Visible = Not blnDaily
        lblFrom.Visible = Not blnDaily
        lblTo.Visible = Not blnDaily
        mskDateFrom.Visible = Not blnDaily
        mskDateTo.Visible = Not blnDaily
        chkHorizontalFormat.Visible = Not blnDaily
        butShowResult.Visible = Not blnDaily
        ' Every change of register type clears the recalculated-attendance tick.
        chkRecalculatedAttendance.CheckState = CheckState.Unchecked
        sprDatewise.Visible = blnDaily
        ' Not binds tighter than And here, so the monthly grid shows only when the type is not
        ' Daily and the horizontal tick is clear. The next line is its mirror.
        sprMonthlyRegister.Visible = Not blnDaily And chkHorizontalFormat.Checked = False
        sprHorizontal.Visible = Not blnDaily And chkHorizontalFormat.Checked = True
        ' The register grids can be visible together, so the one matching the current choice is
        ' raised above the others.
        ActiveRegisterSheet.BringToFront()
    End Sub

    ''' <summary>
    ''' Fills the From and To dates with the pay period of the selected month, as set by the
    ''' month range read in LoadMonthCombo.
    ''' </summary>
    Private Sub cboMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonth.SelectedIndexChanged
        If cboMonth.SelectedIndex = -1 Then Exit Sub
        Dim intMonth As Integer = FindMonth(cboMonth.Text)
        ' Val reads only the leading digits of the first four characters of the financial year
        ' text. Non-numeric text gives 0, which the next check rejects.
        Dim intYear As Integer = Val(Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
        Dim dtFrom, dtTo As Date
        If intMonth = 0 Or intYear = 0 Then Exit Sub
        ' Months before the first month of the year (APR, or MAR) fall in the second year.
        If intMonth < IIf(intMonthRange = 1, 3, 4) Then intYear += 1
        If strMonthEnd = "Month End" Then
            ' Day 0 of the next month is the last day of the selected month. For DEC, month 13
            ' rolls into January of the next year, so dtTo is still 31 December.
            dtFrom = DateSerial(intYear, intMonth, 1)
            dtTo = DateSerial(intYear, intMonth + 1, 0)
        ElseIf MonthStartStatuas = MonthStart.From_Cureent_Month Then
            ' With a start day of 26 and an end day of 25, selecting JUN gives 26 June to 25 July.
            ' The period starts in the chosen month.
            dtFrom = DateSerial(intYear, intMonth, Val(strMonthStart))
            dtTo = DateSerial(intYear, intMonth + 1, Val(strMonthEnd))
        Else
            ' Otherwise the period ends in the chosen month, so JUN gives 26 May to 25 June. For
            ' JAN, month 0 rolls back to December of the previous year.
            dtFrom = DateSerial(intYear, intMonth - 1, Val(strMonthStart))
            dtTo = DateSerial(intYear, intMonth, Val(strMonthEnd))
        End If
        mskDateFrom.Text = dtFrom.ToString("dd/MM/yyyy")
        mskDateTo.Text = dtTo.ToString("dd/MM/yyyy")
    End Sub

    Private Sub chkHorizontalFormat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkHorizontalFormat.Click
        sprHorizontal.Visible = chkHorizontalFormat.Checked
        sprMonthlyRegister.Visible = Not chkHorizontalFormat.Checked
        ActiveRegisterSheet.BringToFront()
    End Sub

    ''' <summary>Load Register: the date-wise register loads as Enter in the date box does.</summary>
    Private Sub butShowResult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butShowResult.Click
        ' Nothing happens until a register type is chosen.
        If cboAttendanceTYPE.SelectedIndex = -1 Then Exit Sub
        If cboAttendanceTYPE.SelectedIndex = 0 Then
            ' A carriage return is passed so the daily register loads through the same path as
            ' pressing Enter in the date box.
            mskAttenDate_KeyPress(sender, New KeyPressEventArgs(vbCr))
            Exit Sub
        End If
        If Not IsDate(mskDateFrom.Text) Or Not IsDate(mskDateTo.Text) Then
            MsgBox("Enter valid From and To dates.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Equal From and To dates pass, giving a one-day range.
        If CDate(mskDateTo.Text) < CDate(mskDateFrom.Text) Then
            MsgBox("To date can not be before From date.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The range is passed only to PrepareMonthlyRegister, and the load call takes none of its
        ' own, so this order must be kept.
        PrepareMonthlyRegister(CDate(mskDateFrom.Text), CDate(mskDateTo.Text))
        LoadMonthlyAttendanceRegister()
    End Sub

    Private Sub btnSaveRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveRegister.Click
        ' A read-only user is blocked unless they also have admin level. Admins may save even when
        ' read-only is set.
        If blnReadOnly = True And blnAdminLevel = False Then
            MsgBox("You are not authorised user contact your administrator.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        SaveDailyAttendanceRegister()
        ' Clearing the change flag after saving stops sprDatewise_Leave from asking to save the
        ' same edits again.
        blnAttendanceChange = False
    End Sub

    Private Sub butCustomize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCustomize.Click
        ' Daily uses its own customize group, and every other type uses grpCustomize.
        If cboAttendanceTYPE.SelectedIndex = 0 Then
            grpCustomizeDailyReg.Visible = True
            grpCustomizeDailyReg.BringToFront()
        Else
            grpCustomize.Visible = True
            grpCustomize.BringToFront()
        End If
    End Sub

    ''' <summary>The ticks in the customize grid take effect when the register is laid out again.</summary>
    Private Sub butOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butOk.Click
        grpCustomize.Visible = False
        ' The register is re-run only if one of the grids already holds rows. butShowResult_Click
        ' then checks the dates again before laying it out.
        If sprMonthlyRegister_Sheet1.NonEmptyRowCount > 0 Or sprHorizontal_Sheet1.NonEmptyRowCount > 0 Then
            butShowResult_Click(sender, e)
        End If
    End Sub

    Private Sub butCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCancel.Click
        ' Hides the monthly customize group without reloading the register.
        grpCustomize.Visible = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Hides the daily customize group without reloading anything.
        grpCustomizeDailyReg.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub cmSpreadMenu_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmSpreadMenu.Opening
        ' Hiding columns works on the date-wise grid only.
        mnuHideColumn.Enabled = (Me.ActiveControl Is sprDatewise)
    End Sub

    Private Sub mnuExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExport.Click
        ' Exports whichever grid ActiveRegisterSheet picks for the current type and format.
        ExportoExcel(ActiveRegisterSheet)
    End Sub

    Private Sub mnuPrintPreviewSheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPreviewSheet.Click
        ' These are FarPoint print header codes: /c centres a line, /fz sets the font size, /fb1
        ' turns bold on and /n starts a new line. The title and company name always print, and a
        ' date line is added below.
        Dim strHeader As String = "/c/fz""13""/fb1 Attendance Register" & "/n/c/fz""10""/fb1 " & lblCompanyName.Text
        If cboAttendanceTYPE.SelectedIndex = 0 Then
            strHeader &= "/n/c/fz""10""/fb1 Attendance Date: " & mskAttenDate.Text
        Else
            strHeader &= "/n/c/fz""10""/fb1 Attendance Date from : " & mskDateFrom.Text & " to " & mskDateTo.Text
        End If
        ' The footer carries the moment of printing, taken from the local clock.
        PrintSpreadSheet(ActiveRegisterSheet, strHeader, "Generated on :" & DateTime.Now.ToString)
    End Sub

    Private Sub sprDatewise_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDatewise.ComboCloseUp
        ' Choosing from a cell combo counts as an edit, so sprDatewise_Leave will offer to save.
        blnAttendanceChange = True
    End Sub

    Private Sub sprDatewise_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDatewise.EditChange
        ' Typing in a cell also sets the change flag checked on leaving the grid.
        blnAttendanceChange = True
    End Sub

    Private Sub sprDatewise_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprDatewise.GotFocus
        ' Keeps the date-wise grid on top of the other grids whenever it takes focus.
        sprDatewise.BringToFront()
    End Sub

    Private Sub sprDatewise_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprDatewise.Leave
        ' No prompt appears unless a combo pick, edit or Delete has set the flag since the last
        ' save.
        If blnAttendanceChange = False Then Exit Sub
        ' A read-only non-admin leaves without a prompt, and the flag stays set.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        If MsgBox("Do you want to save the changes in Attendance Register.", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            SaveDailyAttendanceRegister()
        End If
        ' The flag is cleared whether or not the user saved. Answering No keeps the edits in the
        ' grid but stops the prompt until a new edit is made.
        blnAttendanceChange = False
    End Sub

    Private Sub sprDatewise_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprDatewise.KeyDown
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprDatewise, Keys.F)
        ElseIf e.KeyCode = Keys.Delete Then
            Dim intRow As Integer = sprDatewise_Sheet1.ActiveRowIndex
            Dim intCol As Integer = sprDatewise_Sheet1.ActiveColumnIndex
            ' An index of -1 means there is no active cell.
            If intRow <> -1 And intCol <> -1 Then
                If sprDatewise_Sheet1.IsSelected(intRow, intCol) And sprDatewise_Sheet1.Cells(intRow, intCol).Locked = False Then
                    sprDatewise_Sheet1.Cells(intRow, intCol).ResetText()
                    blnAttendanceChange = True
                End If
            End If
        End If
    End Sub

    Private Sub sprHorizontal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprHorizontal.KeyDown
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprHorizontal, Keys.F)
        End If
        ' This test does not look at modifiers, so N pressed with or without other keys calls the
        ' search with Keys.N.
        If e.KeyCode = Keys.N Then
            TPFormMain.SearchInSpreadSheet(sprHorizontal, Keys.N)
        End If
    End Sub

    ''' <summary>
    ''' Handles sprMonthly in the same way as sprHorizontal: Ctrl+F searches, and N with any
    ''' modifiers calls the search with Keys.N.
    ''' </summary>
    Private Sub sprMonthly_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprMonthly.KeyDown
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.F Then
            TPFormMain.SearchInSpreadSheet(sprMonthly, Keys.F)
        End If
        If e.KeyCode = Keys.N Then
            TPFormMain.SearchInSpreadSheet(sprMonthly, Keys.N)
        End If
    End Sub

#End Region
End Class
