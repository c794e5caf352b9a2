' Shows one deductor's monthly register in two grids, attendance in sprMasterCumWagReg and pay in
' fpSalarySheet, and lets the user switch between them, save, delete, export, print and keep a
' column layout. Each combo change, sheet tick and refresh runs the same reload:
' LoadMRCWRfromSavedData first, then LoadMasterRollDetails only when blnCheckSavedData comes back
' False. Sheet ticks and refresh also run SpreadSettingLoad at the end. Saving copies grid cells
' by fixed column positions into DataSet rows, which an adapter writes back, matched within the
' month and deductor by SrNo. The handlers share the form fields StrSql and cnTpForms, and
' intDeductorAssesseeNo limits every query written here.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Partial Public Class frmMasterRollCumWagesRegister
    Inherits System.Windows.Forms.Form


    Private Sub ExportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToolStripMenuItem.Click
        ' Picks the grid to export from the name of the control that holds focus, and hands that
        ' grid to ExportoExcel. When focus is on any other control, Case Else exports nothing.
        Dim strCtrlName As String = Me.ActiveControl.Name
        Select Case (strCtrlName)
            Case "sprMasterCumWagReg"
                Call ExportoExcel(sprMasterCumWagReg)
            Case "fpSalarySheet"
                Call ExportoExcel(fpSalarySheet)
            Case Else

        End Select
    End Sub


    ''' <summary>
    ''' Copies the organisation name and address text from frmOrganisationIndex's boxes into the
    ''' shared fields strOrgName and strAddr1 to strAddr4. These fields are only ever assigned here
    ''' and never cleared. A blank first-name box, or a blank first, third or fourth address box,
    ''' therefore leaves the value the field held before.
    ''' </summary>
    Private Sub loadfromComputation()
        ' Comparing a String with Nothing treats Nothing as an empty string, so each test skips a
        ' blank box. The last name is appended whether or not a middle name is present.
        If frmOrganisationIndex.txtFirstName.Text <> Nothing Then
            strOrgName = frmOrganisationIndex.txtFirstName.Text
            If frmOrganisationIndex.txtMiddleName.Text <> Nothing Then
                strOrgName = strOrgName + " " + frmOrganisationIndex.txtMiddleName.Text
            End If
            If frmOrganisationIndex.txtLastName.Text <> Nothing Then
                strOrgName = strOrgName + " " + frmOrganisationIndex.txtLastName.Text
            End If
        End If
        If frmOrganisationIndex.txtAddress1.Text <> Nothing Then
            strAddr1 = frmOrganisationIndex.txtAddress1.Text
        End If
        If frmOrganisationIndex.txtAddress2.Text = frmOrganisationIndex.txtAddress2.Text Then
            strAddr2 = frmOrganisationIndex.txtAddress2.Text
        End If
        If frmOrganisationIndex.txtAddress3.Text <> Nothing Then
            strAddr3 = frmOrganisationIndex.txtAddress3.Text
        End If
        If frmOrganisationIndex.txtAddress4.Text <> Nothing Then
            strAddr4 = frmOrganisationIndex.txtAddress4.Text
        End If


    End Sub

    Private Sub chkAttendSheet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAttendSheet.CheckedChanged
        ' Ticking one sheet unticks the other. That nested CheckedChanged runs with Checked False,
        ' so its handler does nothing and the two handlers do not bounce off each other. Unticking
        ' the only ticked box leaves both grids as they were.
        If chkAttendSheet.Checked = True Then
            chkSalarySheet.Checked = False
            sprMasterCumWagReg.Visible = True
            fpSalarySheet.Visible = False
            ' blnCheckSavedData is read straight after LoadMRCWRfromSavedData, so that call must
            ' leave it set for the current month and filters. Only when it is False is the
            ' register built by LoadMasterRollDetails. SpreadSettingLoad runs last, after
            ' whichever loader filled the grid.
            Call LoadMRCWRfromSavedData()
            If blnCheckSavedData = False Then
                Call LoadMasterRollDetails()
            End If
            Call SpreadSettingLoad()
        End If
    End Sub

    Private Sub chkSalarySheet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSalarySheet.CheckedChanged
        ' Mirror of chkAttendSheet_CheckedChanged with the two grids swapped.
        If chkSalarySheet.Checked = True Then
            chkAttendSheet.Checked = False
            sprMasterCumWagReg.Visible = False
            fpSalarySheet.Visible = True
            Call LoadMRCWRfromSavedData()
            If blnCheckSavedData = False Then
                Call LoadMasterRollDetails()
            End If
            Call SpreadSettingLoad()
        End If
    End Sub

    ''' <summary>
    ''' Prints a picture of the whole form, not the grid's data. The form is drawn into a bitmap of
    ''' its own size, then scaled down to fit 96% of the page's margin area, anchored at the
    ''' top-left margin corner.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim bm As New Bitmap(Me.Width, Me.Height)
        Dim rSize As System.Drawing.Size = e.MarginBounds.Size
        Dim scaleFactor As Double = 1.0
        Me.DrawToBitmap(bm, New Rectangle(Point.Empty, Me.Size))
        ' Shrinking to 96% leaves a small gap inside the margins. For example, margins of 800 by
        ' 1000 give a target of 768 by 960.
        rSize.Width = CInt(rSize.Width * 0.96)
        rSize.Height = CInt(rSize.Height * 0.96)
        e.Graphics.TranslateTransform(e.MarginBounds.Left, e.MarginBounds.Top)
        ' Width is checked first. A form 1200 wide gets scaleFactor 768 / 1200 = 0.64, while a
        ' form narrower than the target keeps 1.0.
        If bm.Width > rSize.Width Then
            scaleFactor = CDbl(rSize.Width / bm.Width)
            e.Graphics.ScaleTransform(scaleFactor, scaleFactor)
        End If
        ' ScaleTransform multiplies onto the transform already set, so this pass compares the
        ' already scaled height and adds only the extra shrink needed. Example: a 1200 by 2000
        ' form scaled by 0.64 is 1280 high, which is over 960. scaleFactor becomes 960 / 1280 =
        ' 0.75, the net scale is 0.48, and the image ends up 960 high.
        If bm.Height * scaleFactor > rSize.Height Then
            scaleFactor = CDbl(rSize.Height / (bm.Height * scaleFactor))
            e.Graphics.ScaleTransform(scaleFactor, scaleFactor)
        End If
        e.Graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.HighQuality
        ' Drawing at Point.Empty lands on the margin corner because of the earlier
        ' TranslateTransform. HasMorePages is never set, so the document ends after this single
        ' page.
        e.Graphics.DrawImage(bm, Point.Empty)

        bm.Dispose()
    End Sub

    Private Sub PrintFitToPageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintFitToPageToolStripMenuItem.Click
        If PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            PrintDocument1.Print()
        End If
    End Sub

    ''' <summary>
    ''' Maps an English weekday name to 1 for Monday through 7 for Sunday; both "Thursday" and
    ''' "Thrusday" give 4. Any unrecognised text falls to Case Else and also returns 7, so it cannot
    ''' be told apart from Sunday.
    ''' </summary>
    Private Function ConvertDayToInt(ByVal DayOfWeekk As String) As Integer
        Select Case DayOfWeekk
            Case "Monday"
                Return 1
            Case "Tuesday"
                Return 2
            Case "Wednesday"
                Return 3
            Case "Thursday", "Thrusday"
                Return 4
            Case "Friday"
                Return 5
            Case "Saturday"
                Return 6
            Case "Sunday"
                Return 7
            Case Else
                Return 7
        End Select

    End Function

    Private Sub cboBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBranch.SelectedIndexChanged
        ' SelectedIndex is -1 when the combo has no selection, and then nothing is reloaded.
        ' Unlike the sheet ticks and refresh, the combo handlers do not call SpreadSettingLoad
        ' afterwards, so column visibility and widths stay as they were.
        If cboBranch.SelectedIndex <> -1 Then
            Call LoadMRCWRfromSavedData()
            If blnCheckSavedData = False Then
                Call LoadMasterRollDetails()
            End If

        End If
    End Sub

    Private Sub cboWorkingAT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboWorkingAT.SelectedIndexChanged
        ' Same reload rule as cboBranch_SelectedIndexChanged, run when the working-at selection
        ' changes.
        If cboWorkingAT.SelectedIndex <> -1 Then
            Call LoadMRCWRfromSavedData()
            If blnCheckSavedData = False Then
                Call LoadMasterRollDetails()
            End If
        End If
    End Sub

    Private Sub cboDepartment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDepartment.SelectedIndexChanged
        ' Same reload rule as cboBranch_SelectedIndexChanged, run when the department selection
        ' changes.
        If cboDepartment.SelectedIndex <> -1 Then
            Call LoadMRCWRfromSavedData()
            If blnCheckSavedData = False Then
                Call LoadMasterRollDetails()
            End If

        End If
    End Sub

    Private Sub cboClass_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboClass.SelectedIndexChanged
        ' Same reload rule as cboBranch_SelectedIndexChanged, run when the class selection
        ' changes.
        If cboClass.SelectedIndex <> -1 Then
            Call LoadMRCWRfromSavedData()
            If blnCheckSavedData = False Then
                Call LoadMasterRollDetails()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes whichever sheet is ticked back to its table for the selected month and deductor. The
    ''' saved rows are fetched into a DataSet; each grid row then either updates the saved row whose
    ''' SrNo matches or is added as a new row, and the adapter sends the changes. With neither sheet
    ''' ticked, nothing is saved and no message appears.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim daMRCWR As New SqlDataAdapter
        Dim dsMRCWR As New DataSet
        Dim drMRCWR As DataRow

        Dim dCommand As New SqlCommandBuilder
        Dim IntCnt As Integer = 0

        Dim daMRCWRSalary As New SqlDataAdapter
        Dim dsMRCWRSalary As New DataSet
        Dim drMRCWRSalary As DataRow
        Dim strPkey As String = String.Empty
        Dim intSRNO As Integer = 0

        If chkAttendSheet.Checked = True Then
            ' Only this month's rows for this deductor are fetched, so the SrNo lookups below can
            ' only match within that scope.
            StrSql = "select * from MRCWREmlpoyeeDetails where Month = @Month And DeductorAssesseeNo = @DeductorAssesseeNo"
            daMRCWR = New SqlDataAdapter(StrSql, cnTpForms)
            daMRCWR.SelectCommand.Parameters.AddWithValue("@Month", cboMonth.Text)
            daMRCWR.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            dsMRCWR.Clear()
            daMRCWR.Fill(dsMRCWR, "AttendanceDetails")

            ' Visits grid rows 0 to NonEmptyRowCount - 1. Rows with no employee ID are passed over
            ' further down.
            Dim inttotalRows As Integer = sprMasterCumWagReg_Sheet1.NonEmptyRowCount - 1
            For IntCnt = 0 To inttotalRows
                ' Column 40 carries the saved row's SrNo, and Val turns a blank cell into 0.
                ' Example: a cell reading 12 gives the filter " SrNo = 12". A saved row with SrNo
                ' 12 is then updated; otherwise a new row is added, provided column 0 holds an
                ' employee ID.
                intSRNO = Val(sprMasterCumWagReg_Sheet1.Cells(IntCnt, 40).Text)

                strPkey = " SrNo = " & intSRNO.ToString & ""
                If dsMRCWR.Tables(0).Select(strPkey).Length > 0 Then
                    ' A SrNo of 0 comes from a blank column 40. If the table holds a row with SrNo
                    ' 0, the grid row is skipped here entirely; otherwise it goes to the insert
                    ' branch below.
                    If intSRNO <> 0 Then

                        ' An updated row keeps its EmployeeID, Month and DeductorAssesseeNo. Only
                        ' FY, name, age, work, joining date, the four hour cells and the 31 day
                        ' cells are overwritten.
                        drMRCWR = dsMRCWR.Tables(0).Select(strPkey)(0)
                        drMRCWR("FullNameOfEmp") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 1).Text
                        drMRCWR("Age") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 2).Text
                        drMRCWR("FY") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        drMRCWR("NatOfWork&Desg") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 3).Text
                        drMRCWR("DateOfJoining") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 4).Text
                        drMRCWR("workinghrsFrom") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 5).Text
                        drMRCWR("WorkinghrsTo") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 6).Text
                        drMRCWR("Lunchtimefrom") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 7).Text
                        drMRCWR("LunchtimeTo") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 8).Text

                        ' Day n comes from column n + 8; for example, Day15 is read from column 23
                        ' and Day31 from column 39. Every cell is copied as its text.
                        drMRCWR("Day1") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 9).Text
                        drMRCWR("Day2") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 10).Text
                        drMRCWR("Day3") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 11).Text
                        drMRCWR("Day4") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 12).Text
                        drMRCWR("Day5") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 13).Text
                        drMRCWR("Day6") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 14).Text
                        drMRCWR("Day7") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 15).Text
                        drMRCWR("Day8") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 16).Text
                        drMRCWR("Day9") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 17).Text
                        drMRCWR("Day10") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 18).Text
                        drMRCWR("Day11") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 19).Text
                        drMRCWR("Day12") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 20).Text
                        drMRCWR("Day13") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 21).Text
                        drMRCWR("Day14") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 22).Text
                        drMRCWR("Day15") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 23).Text
                        drMRCWR("Day16") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 24).Text
                        drMRCWR("Day17") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 25).Text
                        drMRCWR("Day18") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 26).Text
                        drMRCWR("Day19") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 27).Text
                        drMRCWR("Day20") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 28).Text
                        drMRCWR("Day21") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 29).Text
                        drMRCWR("Day22") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 30).Text
                        drMRCWR("Day23") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 31).Text
                        drMRCWR("Day24") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 32).Text
                        drMRCWR("Day25") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 33).Text
                        drMRCWR("Day26") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 34).Text
                        drMRCWR("Day27") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 35).Text
                        drMRCWR("Day28") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 36).Text
                        drMRCWR("Day29") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 37).Text
                        drMRCWR("Day30") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 38).Text
                        drMRCWR("Day31") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 39).Text

                    Else
                    End If

                Else
                    ' A grid row with no employee ID in column 0 is not added.
                    If sprMasterCumWagReg_Sheet1.Cells(IntCnt, 0).Text <> "" Then

                        ' A new row takes its key fields from the grid and the form: EmployeeID
                        ' from column 0, Month from cboMonth, FY from the first four characters of
                        ' cboFinancialYear, and the deductor number as text. SrNo is not set here.
                        drMRCWR = dsMRCWR.Tables(0).NewRow
                        drMRCWR("EmployeeID") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 0).Text
                        drMRCWR("DeductorAssesseeNo") = intDeductorAssesseeNo.ToString
                        drMRCWR("Month") = cboMonth.Text
                        drMRCWR("FY") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        drMRCWR("FullNameOfEmp") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 1).Text
                        drMRCWR("Age") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 2).Text
                        drMRCWR("NatOfWork&Desg") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 3).Text
                        drMRCWR("DateOfJoining") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 4).Text
                        drMRCWR("workinghrsFrom") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 5).Text
                        drMRCWR("WorkinghrsTo") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 6).Text
                        drMRCWR("Lunchtimefrom") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 7).Text
                        drMRCWR("LunchtimeTo") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 8).Text

                        drMRCWR("Day1") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 9).Text
                        drMRCWR("Day2") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 10).Text
                        drMRCWR("Day3") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 11).Text
                        drMRCWR("Day4") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 12).Text
                        drMRCWR("Day5") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 13).Text
                        drMRCWR("Day6") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 14).Text
                        drMRCWR("Day7") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 15).Text
                        drMRCWR("Day8") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 16).Text
                        drMRCWR("Day9") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 17).Text
                        drMRCWR("Day10") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 18).Text
                        drMRCWR("Day11") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 19).Text
                        drMRCWR("Day12") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 20).Text
                        drMRCWR("Day13") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 21).Text
                        drMRCWR("Day14") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 22).Text
                        drMRCWR("Day15") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 23).Text
                        drMRCWR("Day16") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 24).Text
                        drMRCWR("Day17") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 25).Text
                        drMRCWR("Day18") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 26).Text
                        drMRCWR("Day19") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 27).Text
                        drMRCWR("Day20") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 28).Text
                        drMRCWR("Day21") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 29).Text
                        drMRCWR("Day22") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 30).Text
                        drMRCWR("Day23") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 31).Text
                        drMRCWR("Day24") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 32).Text
                        drMRCWR("Day25") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 33).Text
                        drMRCWR("Day26") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 34).Text
                        drMRCWR("Day27") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 35).Text
                        drMRCWR("Day28") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 36).Text
                        drMRCWR("Day29") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 37).Text
                        drMRCWR("Day30") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 38).Text
                        drMRCWR("Day31") = sprMasterCumWagReg_Sheet1.Cells(IntCnt, 39).Text

                        dsMRCWR.Tables(0).Rows.Add(drMRCWR)

                    End If
                End If
                ' SqlCommandBuilder derives the adapter's insert and update commands from its
                ' select statement, and Update sends every added or changed row in the table.
                ' Because this runs inside the loop, each row's change reaches the database before
                ' the next grid row is read. An exception from Update leaves the handler with the
                ' earlier rows already written.
                dCommand = New SqlCommandBuilder(daMRCWR)
                daMRCWR.Update(dsMRCWR, "AttendanceDetails")
            Next
            MsgBox("Attendance Details Saved Sucessfully")
            Call LoadMRCWRfromSavedData()

        ElseIf chkSalarySheet.Checked = True Then
            StrSql = Nothing
            ' The salary table's deductor column is spelled DeductorAssesseNo, unlike the
            ' attendance table's DeductorAssesseeNo. Statements on this table must use that
            ' spelling, as here and in btnDelete_Click.
            StrSql = "select * from MRCWRSalaryDetails where Month = @Month And DeductorAssesseNo = @DeductorAssesseNo"
            daMRCWRSalary = New SqlDataAdapter(StrSql, cnTpForms)
            daMRCWRSalary.SelectCommand.Parameters.AddWithValue("@Month", cboMonth.Text)
            daMRCWRSalary.SelectCommand.Parameters.AddWithValue("@DeductorAssesseNo", intDeductorAssesseeNo)
            dsMRCWRSalary.Clear()
            daMRCWRSalary.Fill(dsMRCWRSalary, "SalaryDetails")

            ' The range ends at NonEmptyRowCount - 2, one row earlier than the attendance loop, so
            ' the last non-empty salary row is not written.
            Dim inttotalRows As Integer = fpSalarySheet_Sheet1.NonEmptyRowCount - 2
            For IntCnt = 0 To inttotalRows
                ' On the salary sheet the SrNo is read from column 30, where the attendance sheet
                ' uses column 40.
                intSRNO = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 30).Text)

                strPkey = " SrNo = " & intSRNO.ToString & ""
                If dsMRCWRSalary.Tables(0).Select(strPkey).Length > 0 Then
                    If intSRNO <> 0 Then

                        ' Salary columns 1 to 28 map in order onto the pay fields.
                        ' MinRatesOfWagesPay (column 2) and DateOfPayofWag (column 28) are stored
                        ' as text; every other cell goes through Val, which reads only the leading
                        ' number, so "1,500" is stored as 1 and a blank as 0. Unlike the
                        ' attendance update, this update also rewrites Month.
                        drMRCWRSalary = dsMRCWRSalary.Tables(0).Select(strPkey)(0)
                        drMRCWRSalary("Month") = cboMonth.Text
                        drMRCWRSalary("FY") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        drMRCWRSalary("TotDaysWorked") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 1).Text)
                        drMRCWRSalary("MinRatesOfWagesPay") = fpSalarySheet_Sheet1.Cells(IntCnt, 2).Text
                        drMRCWRSalary("ActualRatesOfWagesPay") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 3).Text)
                        drMRCWRSalary("AllowancesPay") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 4).Text)
                        drMRCWRSalary("Total") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 5).Text)
                        drMRCWRSalary("TotalProdInPieceRate") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 6).Text)
                        drMRCWRSalary("TotalOvertimeHrsWorked") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 7).Text)
                        drMRCWRSalary("NormalEarnings") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 8).Text)
                        drMRCWRSalary("AllowancesEarnings") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 9).Text)
                        drMRCWRSalary("HRA") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 10).Text)
                        drMRCWRSalary("CA") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 11).Text)
                        drMRCWRSalary("MedicalAllowances") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 12).Text)
                        drMRCWRSalary("EducationAllowance") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 13).Text)
                        drMRCWRSalary("PersonalAllowance") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 14).Text)
                        drMRCWRSalary("TotalAllowance") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 15).Text)
                        drMRCWRSalary("TotPayIncAllowance") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 16).Text)
                        drMRCWRSalary("OvertimeEarnings") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 17).Text)
                        drMRCWRSalary("GrossWagesPayable") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 18).Text)
                        drMRCWRSalary("Advance") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 19).Text)
                        drMRCWRSalary("PF") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 20).Text)
                        drMRCWRSalary("ESIC") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 21).Text)
                        drMRCWRSalary("PT") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 22).Text)
                        drMRCWRSalary("OtherDedOfPermNature") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 23).Text)
                        drMRCWRSalary("TotDeduction") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 24).Text)
                        drMRCWRSalary("NetWagespaid") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 25).Text)
                        drMRCWRSalary("PreviousBal") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 26).Text)
                        drMRCWRSalary("AccFurtherEnjoyed") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 27).Text)
                        drMRCWRSalary("DateOfPayofWag") = fpSalarySheet_Sheet1.Cells(IntCnt, 28).Text
                    Else
                    End If

                Else
                    If fpSalarySheet_Sheet1.Cells(IntCnt, 0).Text <> "" Then

                        ' A new salary row also takes EmployeeID from column 0 and stores the
                        ' deductor number as text in DeductorAssesseNo.
                        drMRCWRSalary = dsMRCWRSalary.Tables(0).NewRow
                        drMRCWRSalary("EmployeeID") = fpSalarySheet_Sheet1.Cells(IntCnt, 0).Text
                        drMRCWRSalary("DeductorAssesseNo") = intDeductorAssesseeNo.ToString
                        drMRCWRSalary("Month") = cboMonth.Text
                        drMRCWRSalary("FY") = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        drMRCWRSalary("TotDaysWorked") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 1).Text)
                        drMRCWRSalary("MinRatesOfWagesPay") = fpSalarySheet_Sheet1.Cells(IntCnt, 2).Text
                        drMRCWRSalary("ActualRatesOfWagesPay") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 3).Text)
                        drMRCWRSalary("AllowancesPay") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 4).Text)
                        drMRCWRSalary("Total") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 5).Text)
                        drMRCWRSalary("TotalProdInPieceRate") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 6).Text)
                        drMRCWRSalary("TotalOvertimeHrsWorked") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 7).Text)
                        drMRCWRSalary("NormalEarnings") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 8).Text)
                        drMRCWRSalary("AllowancesEarnings") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 9).Text)
                        drMRCWRSalary("HRA") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 10).Text)
                        drMRCWRSalary("CA") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 11).Text)
                        drMRCWRSalary("MedicalAllowances") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 12).Text)
                        drMRCWRSalary("EducationAllowance") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 13).Text)
                        drMRCWRSalary("PersonalAllowance") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 14).Text)
                        drMRCWRSalary("TotalAllowance") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 15).Text)
                        drMRCWRSalary("TotPayIncAllowance") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 16).Text)
                        drMRCWRSalary("OvertimeEarnings") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 17).Text)
                        drMRCWRSalary("GrossWagesPayable") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 18).Text)
                        drMRCWRSalary("Advance") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 19).Text)
                        drMRCWRSalary("PF") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 20).Text)
                        drMRCWRSalary("ESIC") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 21).Text)
                        drMRCWRSalary("PT") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 22).Text)
                        drMRCWRSalary("OtherDedOfPermNature") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 23).Text)
                        drMRCWRSalary("TotDeduction") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 24).Text)
                        drMRCWRSalary("NetWagespaid") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 25).Text)
                        drMRCWRSalary("PreviousBal") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 26).Text)
                        drMRCWRSalary("AccFurtherEnjoyed") = Val(fpSalarySheet_Sheet1.Cells(IntCnt, 27).Text)
                        drMRCWRSalary("DateOfPayofWag") = fpSalarySheet_Sheet1.Cells(IntCnt, 28).Text
                        dsMRCWRSalary.Tables(0).Rows.Add(drMRCWRSalary)

                    End If
                End If
                ' Same per-row builder and Update as the attendance branch.
                dCommand = New SqlCommandBuilder(daMRCWRSalary)
                daMRCWRSalary.Update(dsMRCWRSalary, "SalaryDetails")
            Next
            MsgBox("Salary Details Saved Sucessfully")
            Call LoadMRCWRfromSavedData()

        End If


    End Sub

    ''' <summary>The register on screen: the attendance sheet or the salary sheet.</summary>
    Private Function ActiveRegister() As FarPoint.Win.Spread.FpSpread
        If chkSalarySheet.Checked = True Then Return fpSalarySheet
        Return sprMasterCumWagReg
    End Function

    Private Sub HideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideToolStripMenuItem.Click
        ' Works on the sheet of whichever register ActiveRegister reports as shown. A selection
        ' can span several columns, and each selected block is handled in turn.
        Dim shtRegister As FarPoint.Win.Spread.SheetView = ActiveRegister.ActiveSheet
        For Each crSelected As FarPoint.Win.Spread.CellRange In shtRegister.GetSelections()
            ' A selection of whole rows (Column -1) hides nothing.
            If crSelected.Column >= 0 Then
                ' Math.Min keeps the range inside the sheet. Example: a selection starting at
                ' column 38 and spanning 5 columns, on a 41-column sheet, hides columns 38, 39 and
                ' 40.
                For intCol As Integer = crSelected.Column To Math.Min(crSelected.Column + crSelected.ColumnCount, shtRegister.ColumnCount) - 1
                    shtRegister.Columns(intCol).Visible = False
                Next
            End If
        Next
    End Sub

    Private Sub UnhideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnhideToolStripMenuItem.Click
        Dim shtRegister As FarPoint.Win.Spread.SheetView = ActiveRegister.ActiveSheet
        ' Unhides every column of the shown register only; the other register keeps any hidden
        ' columns.
        For intCol As Integer = 0 To shtRegister.ColumnCount - 1
            shtRegister.Columns(intCol).Visible = True
        Next
    End Sub

    ''' <summary>Reloads the register as ticking its sheet does: saved rows first, else the master roll.</summary>
    Private Sub RefreshF5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshF5ToolStripMenuItem.Click
        Call LoadMRCWRfromSavedData()
        If blnCheckSavedData = False Then
            Call LoadMasterRollDetails()
        End If
        ' SpreadSettingLoad runs last, after whichever loader filled the grid.
        Call SpreadSettingLoad()
    End Sub

    ''' <summary>
    ''' Saves the column labels, visibility and widths of both registers as the deductor's
    ''' [Spread Settings], in place of the ones saved before.
    ''' </summary>
    Private Sub btnSaveSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveSetting.Click
        Dim cmdSetting As SqlCommand
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Both grids are saved, whichever one is on screen. For each grid, the deductor's old
            ' rows for that grid's name are deleted, then one row is inserted per column, in
            ' column order.
            For Each sprRegister As FarPoint.Win.Spread.FpSpread In New FarPoint.Win.Spread.FpSpread() {sprMasterCumWagReg, fpSalarySheet}
                Dim shtRegister As FarPoint.Win.Spread.SheetView = sprRegister.ActiveSheet
                StrSql = "Delete From [Spread Settings] Where DeductorAssesseeNo=@DeductorAssesseeNo And SpreadName=@SpreadName"
                cmdSetting = New SqlCommand(StrSql, cnTpForms)
                cmdSetting.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                cmdSetting.Parameters.AddWithValue("@SpreadName", sprRegister.Name)
                cmdSetting.ExecuteNonQuery()
                StrSql = "Insert Into [Spread Settings] (DeductorAssesseeNo,SpreadName,ColumnName,ColumnVisibleValue,ColumnWidth) " & _
                         "Values (@DeductorAssesseeNo,@SpreadName,@ColumnName,@ColumnVisibleValue,@ColumnWidth)"
                For intCol As Integer = 0 To shtRegister.ColumnCount - 1
                    ' The insert text is reused, but a fresh command with its own parameters is
                    ' built for every column.
                    cmdSetting = New SqlCommand(StrSql, cnTpForms)
                    cmdSetting.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
                    cmdSetting.Parameters.AddWithValue("@SpreadName", sprRegister.Name)
                    ' Appending "" turns a missing label into an empty string. CInt rounds the
                    ' width to a whole number, with halves going to the even neighbour, so 80.5 is
                    ' stored as 80.
                    cmdSetting.Parameters.AddWithValue("@ColumnName", shtRegister.Columns(intCol).Label & "")
                    cmdSetting.Parameters.AddWithValue("@ColumnVisibleValue", shtRegister.Columns(intCol).Visible)
                    cmdSetting.Parameters.AddWithValue("@ColumnWidth", CInt(shtRegister.Columns(intCol).Width))
                    cmdSetting.ExecuteNonQuery()
                Next
            Next
            ' The DataSet is cleared before Fill so the refill does not pile onto its previous
            ' contents.
            dsReportStructure.Clear()
            adReportStructure.Fill(dsReportStructure, "SpreadSettings")
            MsgBox("Settings saved successfully.", MsgBoxStyle.Information)
        Catch ex As Exception
            LogError(ex.Message, "btnSaveSetting_Click", True)
        Finally
            ' Finally clears the shared StrSql and restores the cursor, even after an error.
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub RestoreDefaultSettingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreDefaultSettingToolStripMenuItem.Click
        Try
            ' Removes the saved layouts of both grids in one statement, matching the two grid
            ' names through the IN list.
            StrSql = "Delete From [Spread Settings] Where DeductorAssesseeNo=@DeductorAssesseeNo And SpreadName In (@Attendance,@Salary)"
            Dim cmdSetting As New SqlCommand(StrSql, cnTpForms)
            cmdSetting.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            cmdSetting.Parameters.AddWithValue("@Attendance", sprMasterCumWagReg.Name)
            cmdSetting.Parameters.AddWithValue("@Salary", fpSalarySheet.Name)
            cmdSetting.ExecuteNonQuery()
            ' Clear empties every table in dsReportStructure, and nothing refills it here. On
            ' screen, only column visibility is reset; labels and widths stay as they are until
            ' the grids are next set up.
            dsReportStructure.Clear()
            For Each sprRegister As FarPoint.Win.Spread.FpSpread In New FarPoint.Win.Spread.FpSpread() {sprMasterCumWagReg, fpSalarySheet}
                For intCol As Integer = 0 To sprRegister.ActiveSheet.ColumnCount - 1
                    sprRegister.ActiveSheet.Columns(intCol).Visible = True
                Next
            Next
        Catch ex As Exception
            LogError(ex.Message, "RestoreDefaultSettingToolStripMenuItem_Click", True)
        Finally
            StrSql = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the register saved for the month and shows the one worked out from the master roll.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' A read-only user leaves at once unless they also have admin level. Nothing happens while
        ' no month is selected.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        If cboMonth.SelectedIndex = -1 Then Exit Sub
        ' With DeleteSecurity on, dlgCheckWhileDeletion is shown modally, and
        ' TPFormMain.ExitWithoutDeletion, read afterwards, decides whether to go on.
        If TPFormMain.DeleteSecurity = True Then
            dlgCheckWhileDeletion.ShowDialog()
            If TPFormMain.ExitWithoutDeletion = True Then Exit Sub
        End If
        If MsgBox("Are you sure you want to delete the saved Muster Roll cum Wages Register of " & cboMonth.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        Try
            ' Both deletes travel in one command batch, separated by a line break, and share
            ' @Month and @DeductorAssesseeNo. The second statement matches that parameter against
            ' the salary table's DeductorAssesseNo column.
            StrSql = "Delete From MRCWREmlpoyeeDetails Where Month=@Month And DeductorAssesseeNo=@DeductorAssesseeNo" & vbCrLf & _
                     "Delete From MRCWRSalaryDetails Where Month=@Month And DeductorAssesseNo=@DeductorAssesseeNo"
            Dim cmdDelete As New SqlCommand(StrSql, cnTpForms)
            cmdDelete.Parameters.AddWithValue("@Month", cboMonth.Text)
            cmdDelete.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            cmdDelete.ExecuteNonQuery()
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
            ' After a failed delete the grid is not reloaded.
            Exit Sub
        Finally
            StrSql = Nothing
        End Try
        ' LoadMRCWRfromSavedData is not called because the saved rows were just removed. The
        ' register is rebuilt straight from the master roll, and then the column settings are
        ' applied.
        Call LoadMasterRollDetails()
        Call SpreadSettingLoad()
    End Sub
End Class
