' Drives the attendance form's buttons and date-wise grid events. Showing results always rebuilds
' the monthly register layout before loading it. When recalculation is ticked and the user
' confirms, attendance is recalculated between those two steps. Printing chooses the date-wise
' grid or the monthly register from the attendance type and builds a page header from company and
' organisation address fields. Grid edits set the shared changed flag, which other code reads.
Imports Microsoft.Office.Interop
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread
Imports System.Data.SqlClient
Imports FarPoint.CalcEngine
Imports FarPoint.Win.Spread.CellType


Partial Public Class frmMultipleInstancesAttendanceCalculation
    Inherits System.Windows.Forms.Form

#Region " Spread Sheet for Date wise attendance - variables"
    ''' <summary>
    ''' Numeric attendance codes. Value 15 is not defined, so the values after TimeDeferment are not
    ''' contiguous.
    ''' </summary>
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
        WeedayandHolidayOnSameDay = 16
    End Enum

#End Region

#Region " Spread Sheet for Date wise attendance - Methods"
    Private Sub butShowResult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butShowResult.Click
        Try
            ' Declining the confirmation exits before any structure is built. Accepting runs
            ' structure creation, recalculation and loading in that order, so recalculation sees
            ' the rebuilt layout.
            If chkRecalculatedAttendance.CheckState = CheckState.Checked Then
                If MsgBox("This will delete the existing attendance details for the period from " & mskDateFrom.Text & " to " & mskDateTo.Text & " & freshly calculate from In & Out Times available." & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then
                    Exit Sub
                End If
                CreateMonthlyStructure()
                RecalculateMonthLyAttendance()
                LoadMonthlyRegister()
            Else
                CreateMonthlyStructure()
                LoadMonthlyRegister()
            End If
        Catch ex As Exception
            LogError(ex.Message, "butShowResult_Click", True)
        Finally
            ' Runs on success and on error, clearing the shared SQL text and command so stale
            ' values are not reused.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Any failing statement below, such as CDate on bad input, is skipped and execution
        ' carries on with the next line.
        On Error Resume Next
        Dim ReportTitle As String = ""
        Dim sheet As New SheetView
        Dim spreadname As FpSpread = Nothing

        ' Index 0 prints the single-date grid and index 1 prints the monthly register for a date
        ' range.
        If cboAttendanceTYPE.SelectedIndex = 0 Then
            If Not IsDate(mskAttenDate.Text) Then MsgBox("Please enter a valid attendance date.", MsgBoxStyle.Exclamation) : Exit Sub
            ' The slash sequences are FarPoint print header codes: /n starts a new line, /c
            ' centres, /fz sets the font size and /fb1 turns on bold.
            ReportTitle = "/c/fz""13""/fb1 Attendance Register" + "/n/c/fz""10""/fb1 " + lblCompanyName.Text + "/n/c" + _
            frmOrganisationIndex.txtAddress1.Text + "," + frmOrganisationIndex.txtAddress2.Text + " " + frmOrganisationIndex.txtAddress3.Text + "/n/c" + _
            frmOrganisationIndex.txtAddress4.Text + "," + frmOrganisationIndex.cboCity.Text + "," + frmOrganisationIndex.cboState.Text + "/n/fz""11""" + "/n/fb1 Attendace Date: " + CDate(mskAttenDate.Text).ToString("dd/MM/yyyy")

            ' The licence check runs after the title is built but before a grid is chosen, so an
            ' expired demo prints nothing.
            If LicenseType = License_Type.DEMO_EXPIRED Then MsgBox("Authorisation Faild") : Exit Sub
            spreadname = sprDatewise
        ElseIf cboAttendanceTYPE.SelectedIndex = 1 Then
            If Not IsDate(mskDateFrom.Text) OrElse Not IsDate(mskDateTo.Text) Then MsgBox("Please enter valid attendance dates.", MsgBoxStyle.Exclamation) : Exit Sub
            ReportTitle = "/c/fz""13""/fb1 Attendance Register" + "/n/c/fz""10""/fb1 " + lblCompanyName.Text + "/n/c" + _
            frmOrganisationIndex.txtAddress1.Text + "," + frmOrganisationIndex.txtAddress2.Text + " " + frmOrganisationIndex.txtAddress3.Text + "/n/c" + _
            frmOrganisationIndex.txtAddress4.Text + "," + frmOrganisationIndex.cboCity.Text + "," + frmOrganisationIndex.cboState.Text + "/n/c/fz""10""/fb1 Attendace Date from : " + CDate(mskDateFrom.Text).ToString("dd/MM/yyyy") + " to " + CDate(mskDateTo.Text).ToString("dd/MM/yyyy")

            If LicenseType = License_Type.DEMO_EXPIRED Then MsgBox("Authorisation Faild") : Exit Sub
            spreadname = sprMonthlyRegister
        End If

        Call PrintSpreadSheet(spreadname, ReportTitle, "Generated on :" & DateTime.Now.ToString)
    End Sub
    Private Sub sprDatewise_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDatewise.ComboCloseUp
        ' Only column 14 is handled. A blank selection neither stamps the second-to-last column
        ' with the login user name nor marks the grid changed.
        If e.Column = 14 Then
            If sprDatewise_Sheet1.Cells(e.Row, e.Column).Text <> "" Then
                sprDatewise_Sheet1.Cells(e.Row, sprDatewise_Sheet1.ColumnCount - 2).Text = strLoginUserName
                blnDailyAttendanceChanged = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Any keystroke edit flags the daily attendance as changed.
    ''' </summary>
    Private Sub sprDatewise_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDatewise.EditChange
        blnDailyAttendanceChanged = True
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
#End Region


End Class
