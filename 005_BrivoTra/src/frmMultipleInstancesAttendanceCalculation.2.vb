Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports FarPoint.Win

Partial Public Class frmMultipleInstancesAttendanceCalculation
    Inherits System.Windows.Forms.Form

    Private Sub cboAttendanceTYPE_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAttendanceTYPE.SelectedIndexChanged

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

            ' The string is built day/month/year and DateValue parses it with the current culture,
            ' so both dates follow that culture.
            mskDateFrom.Text = DateValue("01/" & Month(Today).ToString & "/" & Year(Today).ToString)
            ' DaysInMonth gives the last day, e.g. 29 for February 2024.
            mskDateTo.Text = DateValue(Date.DaysInMonth(Year(Today), Month(Today)).ToString & "/" & Month(Today).ToString & "/" & Year(Today).ToString)
            chkRecalculatedAttendance.CheckState = CheckState.Unchecked
            sprMonthlyRegister.Visible = True
            sprDatewise.Visible = False

            btnSaveRegister.Visible = False
            butShowResult.Visible = True

            ' This must run after both date boxes are filled, because it reads their text.
            CreateMonthlyStructure()

        End If

    End Sub
    Private Sub CreateMonthlyStructure()
        Dim dt As Date
        Dim dtSearchDate As Date
        Dim iTotalDays As Integer
        Dim iCount As Integer
        Dim iColumnCount As Integer

        Try
            Cursor = Cursors.WaitCursor

            ' This leaves silently on a bad date; Finally still restores the cursor.
            If IsDate(mskDateTo.Text) = False Or IsDate(mskDateFrom.Text) = False Then
                Exit Sub
            End If

            ' If To is before From, the grid is left as it was.
            If DateValue(mskDateTo.Text) >= DateValue(mskDateFrom.Text) Then

                dt = DateValue(mskDateFrom.Text)
                dtSearchDate = DateValue(mskDateTo.Text)


                ' The count includes both ends: 01 to 31 gives DateDiff 30, plus 1 = 31.
                iTotalDays = DateDiff(DateInterval.Day, dt, dtSearchDate) + 1

                ' Dropping to the three fixed columns first clears the previous day columns before
                ' the grid is widened.
                sprMonthlyRegister_Sheet1.ColumnCount = 3
                ' Columns 0–2 are fixed, then one column per day, then Total last; 31 days gives
                ' 35 columns with days in 3–33 and Total in 34.
                sprMonthlyRegister_Sheet1.ColumnCount = 4 + iTotalDays

                ' This is incremented before use, so the first day lands in column 3.
                iColumnCount = 2
                ' Clearing to 0 drops old rows before 50 blank rows are added.
                sprMonthlyRegister_Sheet1.RowCount = 0
                sprMonthlyRegister_Sheet1.RowCount = 50
                sprMonthlyRegister_Sheet1.Columns(0, 1).AllowAutoFilter = True

                For iCount = 1 To iTotalDays

                    iColumnCount = iColumnCount + 1
                    sprMonthlyRegister_Sheet1.Columns(iColumnCount).Label = dt.ToString("dd")
                    ' The Tag keeps the full date, while the label shows only the day.
                    sprMonthlyRegister_Sheet1.Columns(iColumnCount).Tag = dt.ToString("dd/MM/yyyy")
                    sprMonthlyRegister_Sheet1.Columns(iColumnCount).Width = 35

                    dt = dt.AddDays(1)

                Next


                sprMonthlyRegister_Sheet1.Columns(sprMonthlyRegister_Sheet1.ColumnCount - 1).Label = "Total"
                sprMonthlyRegister_Sheet1.Columns(sprMonthlyRegister_Sheet1.ColumnCount - 1).Width = 40


                ' This range covers the day columns and Total, and locks them against typing.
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


End Class
