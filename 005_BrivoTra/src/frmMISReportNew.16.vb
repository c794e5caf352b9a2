' Builds a read-only shift report for one date that the user types in when the menu item is
' clicked. It rebuilds the sheet as 11 columns and loads the employees this login may see, sorted
' by the report's configured sort columns. For each employee it queries the rotation in force on
' or before that date and works out which shift of the rotation applies, cycling weekly,
' half-monthly, monthly or in ten-day blocks, or picking from explicit date ranges. Shift name,
' times and code come from ShiftMaster rows, loaded once before the loop and matched on shift ID
' and branch. Employees whose shift cannot be resolved get no row, so filled rows stay packed from
' the top.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

    Private Sub ShiftDetailsOfEmployeeToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ShiftDetailsOfEmployeeToolStripMenuItem1.Click
        ' The two tags identify this report in dsReportStructure; the sort lookup below filters on
        ' them as ReportParentID and ReportID.
        ParentTag = ToolStripDropDownButton1.Tag
        ChildTag = ShiftDetailsOfEmployeeToolStripMenuItem1.Tag
        Cursor = Cursors.WaitCursor
        FormDisplaySetting()
        filterPanel.Visible = False
        chkIncludeLeftEmployee.Visible = False
        ReportHeaderPanelSetting("Shift Details Report")
        sprReport_Sheet1.OperationMode = OperationMode.ReadOnly
        sprReport_Sheet1.ColumnHeader.Rows.Count = 1
        sprReport_Sheet1.ColumnHeader.Visible = True
        sprReport_Sheet1.RowHeader.Visible = False
        ' Setting the count to zero first discards every column left by an earlier report on the
        ' same sheet, so the 11 columns below start from defaults.
        sprReport_Sheet1.Columns.Count = 0
        sprReport_Sheet1.Columns.Count = 11
        sprReport_Sheet1.Columns(0).Label = "Emp.Code"
        ' Columns 0 to 6 carry tags that name employee fields, while the shift columns 7 to 10 get
        ' none.
        sprReport_Sheet1.Columns(0).Tag = "EmpID"
        sprReport_Sheet1.Columns(0).Width = 100
        sprReport_Sheet1.Columns(0).HorizontalAlignment = CellHorizontalAlignment.Center
        sprReport_Sheet1.Columns(1).Label = "Emp.Name"
        sprReport_Sheet1.Columns(1).Width = 100
        sprReport_Sheet1.Columns(1).Tag = "FirstName"
        sprReport_Sheet1.Columns(2).Label = "Group"
        sprReport_Sheet1.Columns(2).Tag = "Group"
        sprReport_Sheet1.Columns(2).AllowAutoFilter = True
        sprReport_Sheet1.Columns(3).Label = "Branch"
        sprReport_Sheet1.Columns(3).Tag = "Branch"
        sprReport_Sheet1.Columns(3).AllowAutoFilter = True
        sprReport_Sheet1.Columns(4).Label = "Department"
        sprReport_Sheet1.Columns(4).Tag = "Department"
        sprReport_Sheet1.Columns(4).AllowAutoFilter = True
        sprReport_Sheet1.Columns(5).Label = "Designation"
        sprReport_Sheet1.Columns(5).Tag = "Designation"
        sprReport_Sheet1.Columns(5).AllowAutoFilter = True
        sprReport_Sheet1.Columns(6).Label = "Class"
        sprReport_Sheet1.Columns(6).Tag = "Class"
        sprReport_Sheet1.Columns(6).AllowAutoFilter = True
        sprReport_Sheet1.Columns(7).Label = "Shift"
        sprReport_Sheet1.Columns(8).Label = "IN"
        sprReport_Sheet1.Columns(9).Label = "OUT"
        sprReport_Sheet1.Columns(9).Width = sprReport_Sheet1.Columns(9).GetPreferredWidth
        sprReport_Sheet1.Columns(10).Label = "Shift Code"
        Dim strDate As String
        ' The default text is today's date in day/month/year form. Cancel returns an empty string,
        ' which the next check rejects.
        strDate = InputBox("Enter the Date on which you want the Report.", "TaxPro EnterPrize", Format(Today, "dd/MM/yyyy"))
        ' Both empty and unparsable input end the handler before any query runs, and the cursor is
        ' put back first so it does not stay busy.
        If (Trim(strDate) = "" Or IsDate(strDate) = False) Then
            MsgBox("Invalid shift date format.", MsgBoxStyle.Information)
            Cursor = Cursors.Default
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Dim cmdData As New SqlDataAdapter
        Dim cmdRotation As New SqlDataAdapter
        Dim cmdShifts As New SqlDataAdapter
        Dim dtShift As New DataSet
        Dim dtEmp As New DataSet
        Dim dtShiftName As New DataSet

        Dim dtInDate As Date
        Dim dtRotationDate As Date
        ' CurrentShift is a 1-based position in the rotation's shift list. CurrentShift - 1
        ' indexes the rotation rows, which the query orders by SrNo.
        Dim CurrentShift As Short
        Dim RotationPeriod As Short
        Dim NoOfShift As Short
        Dim WSFDate As Date
        Dim RDate As Date
        Dim WSTDate As Date
        Dim I As Short
        ' -1 means no shift resolved yet; it is reset per employee and decides whether a row is
        ' written.
        Dim shiftId As Short = -1
        Dim shiftBranch As String
        ' The heading shows the date exactly as typed, not reformatted.
        ReportHeaderPanelSetting(lblHeading.Text & " On " & strDate)
        strSQL = "Select * From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " "
        ' Show_R keeps rows where ERUA is 1 or null, Show_U keeps ERUA = 0, and any other setting
        ' adds no ERUA filter.
        Select Case frmOrganisationIndex.varRUSDA
            Case frmOrganisationIndex.RUSDA.Show_R
                strSQL = strSQL & " And (ERUA=1 Or ERUA Is Null)"
            Case frmOrganisationIndex.RUSDA.Show_U
                strSQL = strSQL & " And ERUA=0"
        End Select
        ' Apart from the admin login, or office type index 2, employees are limited to branches
        ' granted to the user in UserBranchPermission. The user name goes in as the @UserName
        ' parameter, compared upper-cased on both sides.
        If UCase(strLoginUserName) <> "ADMIN" And frmOrganisationIndex.cboOfficeType.SelectedIndex <> 2 Then
            strSQL = strSQL & " And Branch In (Select Branchpermitted From UserBranchPermission Where Upper(UserName)=@UserName And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")"
        End If
        'Sort on Selected Columns
        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1 ").Length > 0 Then
            ' The same filtered, sorted Select is re-run on every use inside the loop. Each call
            ' yields the same row order, so introw indexes consistently.
            For introw = 0 To dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And SortOn = 1", "SortingOrder ASC").Length - 1
                ' Rows with a null or empty DBColumnName are skipped. For example, rows
                ' "Department" (order 1) and "FirstName" (order 2) build " Order By [Department] ,
                ' [FirstName]".
                If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID =" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(introw)("DBColumnName")), "", dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID =" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(introw)("DBColumnName")) <> "" Then
                    If strOrderBy = "" Then
                        strOrderBy = " Order By [" + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID =" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(introw)("DBColumnName") + "]"
                    Else
                        strOrderBy = strOrderBy + " , [" + dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID =" & ChildTag & " And SortOn = 1", "SortingOrder ASC")(introw)("DBColumnName") + "]"
                    End If
                End If
            Next
        End If
        ' When no sort column is configured, employees fall back to group, department,
        ' designation, class and then name order.
        If Trim(strOrderBy) <> "" Then
            strSQL = strSQL & strOrderBy
        Else
            strSQL = strSQL & "Order By [Group],Department,Designation,Class,FirstName,MiddleName,lastName"
        End If
        CheckDatabaseConnection()
        ' cnTpForms is the connection that both this adapter and the later adapters use.
        Dim cmdEmployees As New SqlDataAdapter(strSQL, cnTpForms)
        ' The parameter is added every time, but the SQL only refers to it when the branch
        ' restriction above was appended.
        cmdEmployees.SelectCommand.Parameters.AddWithValue("@UserName", UCase(strLoginUserName))
        cmdEmployees.Fill(dtEmp, "EmployeeList")
        ' strDate already passed IsDate, so DateValue parses it here. RDate is the date every
        ' rotation calculation below measures against.
        dtInDate = DateValue(strDate)
        RDate = dtInDate
        ' With no employees, the per-employee work is skipped and the sheet keeps only its headers
        ' before the final customisation.
        If dtEmp.Tables(0).Rows.Count > 0 Then
            ' ShiftMaster is read once for the assessee and searched in memory for each employee,
            ' instead of being queried per row.
            strSQL = "Select * From [ShiftMaster] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
            Dim cmdShiftMaster As New SqlDataAdapter(strSQL, cnTpForms)
            cmdShiftMaster.Fill(dtShiftName, "ShiftDetails")
            Dim shiftrow As Integer = 0
            ' iRow walks the employee list while shiftrow counts written rows. The two differ once
            ' any employee is skipped.
            For iRow = 0 To dtEmp.Tables(0).Rows.Count - 1
                shiftId = -1
                shiftBranch = ""
                ' Adds a row when the write position reaches the last row, so Cells(shiftrow, ...)
                ' below always addresses an existing row. With RowCount 0 and shiftrow 0 the test
                ' is true and RowCount becomes 1.
                If shiftrow >= sprReport_Sheet1.RowCount - 1 Then
                    sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + 1
                End If
                ' The inner queries take, per RotationID, the latest assignment dated on or before
                ' the report date, along with its CurrentShift and the RotationMaster settings.
                ' These are joined to that rotation's RotationDetails rows, ordered by SrNo, so
                ' the rotation date is never later than RDate.
                strSQL = "Select Rotation.RotationID, Rotation.RotationDate, " _
                       & "Rotation.RotationType,Rotation.RotationPeriod, Rotation.NoOfShift, " _
                       & " Rotation.CurrentShift, Shift.ShiftID, Shift.FomDate, Shift.Todate, Shift.SrNo,Shift.Branch" _
                       & " From RotationDetails as Shift Left Outer Join " _
                       & " (Select R.* , S.DeductorAssesseeNo, S.RotationType, S.RotationPeriod," _
                       & "S.NoOfShift, S.CurrentShift From " _
                       & " (Select RotationID , Max(RDate) RotationDate From dbo.EmployeeShiftDetails as P" _
                       & " Where(DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & ") And EmployeeID = " & dtEmp.Tables(0).Rows(iRow)("EmployeeID").ToString & " And RDate <= '" & Format(dtInDate, "MM/dd/yyyy") & "' Group By RotationID) as R Left Outer Join" _
                       & " (Select A.DeductorAssesseeNo, B.RotationID, B.RotationDate,B.CurrentShift, A.RotationType, " _
                       & " A.RotationPeriod, A.NoOfShift From dbo.RotationMaster as A Right Outer Join" _
                       & "(Select RotationID, CurrentShift , Max(RDate) RotationDate " _
                       & " From dbo.EmployeeShiftDetails " _
                       & " Where(DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & ") And EmployeeID = " & dtEmp.Tables(0).Rows(iRow)("EmployeeID").ToString & " And RDate <= '" & Format(dtInDate, "MM/dd/yyyy") & "' Group By RotationID, CurrentShift) as B on A.RotationID = B.RotationID) as S on" _
                       & " R.RotationID = S.RotationID and R.RotationDate = S.RotationDate " _
                       & " ) as Rotation on Shift.DeductorAssesseeNo = Rotation.DeductorAssesseeNo And " _
                       & " Rotation.RotationID = Shift.RotationID" _
                       & " Where(Shift.DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & ") And Shift.RotationID is NOT NULL And Rotation.RotationID IS NOT NULL" _
                       & " Order By Shift.SrNo"
                Dim cmdEmployeeShift As New SqlDataAdapter(strSQL, cnTpForms)
                ' dtShift is reused for every employee. Clearing it first stops the previous
                ' employee's rotation rows from mixing into this fill.
                dtShift.Clear()
                cmdEmployeeShift.Fill(dtShift, "Shift")
                'Set rotation weeks or no of shift
                If dtShift.Tables(0).Rows.Count > 0 Then
                    ' Rotation settings are read from the first row. A single-shift rotation skips
                    ' all cycling and takes that row's shift directly.
                    If dtShift.Tables(0).Rows(0)("NoOfShift") > 1 Then
                        Select Case dtShift.Tables(0).Rows(0)("RotationType")
                            ' RotationType 1 cycles through the shift list by period, counting
                            ' from the assignment date. RotationType 2 picks whichever listed date
                            ' range contains the report date. Any other type leaves the shift
                            ' unresolved.
                            Case 1
                                Select Case dtShift.Tables(0).Rows(0)("RotationPeriod")

                                    ' Weekly cycle: both dates are moved back to their week start,
                                    ' offset by intWeekstartFrom from Sunday (DayOfWeek 0). With
                                    ' intWeekstartFrom 1, a Wednesday moves back 3 days and
                                    ' forward 1, landing on Monday.
                                    Case 0
                                        WSTDate = RDate.AddDays(-RDate.DayOfWeek + intWeekstartFrom)
                                        NoOfShift = Val(dtShift.Tables(0).Rows(0)("NoOfShift"))
                                        dtRotationDate = dtShift.Tables(0).Rows(0)("RotationDate")

                                        WSFDate = dtRotationDate.AddDays(-dtRotationDate.DayOfWeek + intWeekstartFrom)
                                        CurrentShift = dtShift.Tables(0).Rows(0)("CurrentShift")
                                        ' Each step tries week i of the cycle; the step matches
                                        ' when the whole-day gap to the report week is a multiple
                                        ' of NoOfShift*7. Example with 3 shifts, rotation week Jan
                                        ' 1, CurrentShift 2 and report week Jan 15: a gap of 14
                                        ' fails and the shift moves to 3; a gap of 7 fails and it
                                        ' wraps to 1; a gap of 0 matches, so shift 1 is used.
                                        For i = 0 To NoOfShift - 1
                                            If DateDiff(DateInterval.Day, WSFDate.AddDays(7 * i), WSTDate) Mod (NoOfShift * 7) = 0 Then
                                                shiftId = dtShift.Tables(0).Rows(CurrentShift - 1)("ShiftID")
                                                shiftBranch = dtShift.Tables(0).Rows(CurrentShift - 1)("Branch")
                                                Exit For
                                            End If
                                            ' Advancing wraps from the last shift back to 1, so
                                            ' the index stays within 1 to NoOfShift.
                                            If CurrentShift = NoOfShift Then CurrentShift = 1 Else CurrentShift += 1
                                        Next

                                    Case 1
                                        dtRotationDate = dtShift.Tables(0).Rows(0)("RotationDate")

                                        NoOfShift = Val(dtShift.Tables(0).Rows(0)("NoOfShift"))
                                        ' Half-month anchor: a day of 16 or later maps to the
                                        ' 16th, anything earlier to the 1st. The 20th gives the
                                        ' 16th; the 9th gives the 1st. The report date gets the
                                        ' same treatment below, so both sides are compared as
                                        ' anchors.
                                        If dtRotationDate.Day >= 16 Then
                                            ' From the 16th or later, the rotation date moves back
                                            ' to the 16th of its month.
                                            WSFDate = dtRotationDate.AddDays(-(dtRotationDate.Day - 16))
                                        Else
                                            WSFDate = dtRotationDate.AddDays(-(dtRotationDate.Day) + 1)
                                        End If
                                        If RDate.Day >= 16 Then
                                            WSTDate = RDate.AddDays(-(RDate.Day - 16))
                                        Else
                                            WSTDate = RDate.AddDays(-(RDate.Day) + 1)
                                        End If
                                        CurrentShift = dtShift.Tables(0).Rows(0)("CurrentShift")
                                        ' i is the same variable as the declared I, since Visual
                                        ' Basic names ignore case.
                                        i = 0

                                        Dim FromDate As Date
                                        FromDate = WSFDate

                                        ' FromDate steps through half-month anchors (1st, 16th,
                                        ' next 1st and so on) while CurrentShift advances in step.
                                        ' NoOfShift tries are made before giving up with no shift.
                                        While i < NoOfShift
                                            If FromDate.Day = 1 Then
                                                ' Mod binds tighter than minus here. Because second
                                                ' halves run 13 to 16 days, gaps are not exact
                                                ' multiples of 15, so the first term also accepts a
                                                ' remainder above NoOfShift*15 - 15. Example with 2
                                                ' shifts, anchor Jan 1, shift 1 and report Jan 20
                                                ' (anchor Jan 16): a gap of 15 fails, FromDate
                                                ' becomes Jan 16 and the shift becomes 2, then the
                                                ' equal-date test matches.
                                                If NoOfShift * 15 - DateDiff(DateInterval.Day, FromDate, WSTDate) Mod (NoOfShift * 15) < 15 Or Format(FromDate, "dd/MM/yyyy") = Format(WSTDate, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, FromDate, WSTDate) Mod (NoOfShift * 15) = 0 Then
                                                    shiftId = dtShift.Tables(0).Rows(CurrentShift - 1)("ShiftID")
                                                    shiftBranch = dtShift.Tables(0).Rows(CurrentShift - 1)("Branch")
                                                    Exit While
                                                End If
                                                ' A 1st anchor is always followed by the 16th of the
                                                ' same month.
                                                FromDate = FromDate.AddDays(15)
                                                If CurrentShift = NoOfShift Then CurrentShift = 1 Else CurrentShift += 1
                                                i += 1
                                            Else
                                                If NoOfShift * 15 - DateDiff(DateInterval.Day, FromDate, WSTDate) Mod (NoOfShift * 15) < 15 Or Format(FromDate, "dd/MM/yyyy") = Format(WSTDate, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, FromDate, WSTDate) Mod (NoOfShift * 15) = 0 Then
                                                    shiftId = dtShift.Tables(0).Rows(CurrentShift - 1)("ShiftID")
                                                    shiftBranch = dtShift.Tables(0).Rows(CurrentShift - 1)("Branch")
                                                    Exit While
                                                End If
                                                ' From a 16th anchor, AddMonths(1) reaches the 16th
                                                ' of next month and subtracting 15 days lands on
                                                ' that month's 1st.
                                                FromDate = FromDate.AddMonths(1).AddDays(-FromDate.Day + 1)
                                                If CurrentShift = NoOfShift Then CurrentShift = 1 Else CurrentShift += 1
                                                i += 1
                                            End If
                                        End While
                                    ' Monthly cycle: both dates move to the 1st of their month and
                                    ' are compared by calendar-month difference. Example with 3
                                    ' shifts, rotation Mar 10, shift 1 and report Jul 5: Mar to
                                    ' Jul is 4 months, which fails and moves to shift 2; Apr to
                                    ' Jul is 3, which matches, so shift 2 is used.
                                    Case 2
                                        WSTDate = RDate.AddDays(-RDate.Day + 1)
                                        NoOfShift = Val(dtShift.Tables(0).Rows(0)("NoOfShift"))
                                        dtRotationDate = dtShift.Tables(0).Rows(0)("RotationDate")

                                        CurrentShift = dtShift.Tables(0).Rows(0)("CurrentShift")
                                        i = 0
                                        WSFDate = dtRotationDate.AddDays(-dtRotationDate.Day + 1)
                                        While i < NoOfShift
                                            If DateDiff(DateInterval.Month, WSFDate.AddMonths(1 * i), WSTDate) Mod (NoOfShift * 1) = 0 Then
                                                shiftId = dtShift.Tables(0).Rows(CurrentShift - 1)("ShiftID")
                                                shiftBranch = dtShift.Tables(0).Rows(CurrentShift - 1)("Branch")
                                                Exit While
                                            End If
                                            If CurrentShift = NoOfShift Then CurrentShift = 1 Else CurrentShift += 1
                                            i += 1
                                        End While
                                    ' Ten-day cycle: like the half-month case but with anchors on
                                    ' the 1st, 11th and 21st, and a cycle of NoOfShift*10 days.
                                    Case 3
                                        dtRotationDate = dtShift.Tables(0).Rows(0)("RotationDate")
                                        NoOfShift = Val(dtShift.Tables(0).Rows(0)("NoOfShift"))
                                        ' Ten-day anchor: days 11 to 20 map to the 11th, 21 onward
                                        ' to the 21st, earlier days to the 1st. The 14th gives the
                                        ' 11th; the 25th gives the 21st.
                                        If dtRotationDate.Day >= 11 And dtRotationDate.Day < 21 Then
                                            WSFDate = dtRotationDate.AddDays(-(dtRotationDate.Day - 11))
                                        ElseIf dtRotationDate.Day >= 21 Then
                                            WSFDate = dtRotationDate.AddDays(-(dtRotationDate.Day - 21))
                                        Else
                                            WSFDate = dtRotationDate.AddDays(-(dtRotationDate.Day) + 1)
                                        End If
                                        If RDate.Day >= 11 And RDate.Day < 21 Then
                                            WSTDate = RDate.AddDays(-(RDate.Day - 11))
                                        ElseIf RDate.Day >= 21 Then
                                            WSTDate = RDate.AddDays(-(RDate.Day - 21))
                                        Else
                                            WSTDate = RDate.AddDays(-(RDate.Day) + 1)
                                        End If
                                        CurrentShift = dtShift.Tables(0).Rows(0)("CurrentShift")
                                        i = 0
                                        Dim FromDate As Date
                                        FromDate = WSFDate
                                        ' Example with 3 shifts, rotation Jan 14 (anchor Jan 11),
                                        ' shift 2 and report Jan 25 (anchor Jan 21): a gap of 10
                                        ' fails, so FromDate becomes Jan 21 and the shift 3, where
                                        ' the equal-date test matches.
                                        While i < NoOfShift
                                            ' The 1st and 11th step forward 10 days. The 21st goes
                                            ' to the next month's 1st, because the last block runs
                                            ' 8 to 11 days.
                                            If FromDate.Day = 1 Or FromDate.Day = 11 Then
                                                If NoOfShift * 10 - DateDiff(DateInterval.Day, FromDate, WSTDate) Mod (NoOfShift * 10) < 10 Or Format(FromDate, "dd/MM/yyyy") = Format(WSTDate, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, FromDate, WSTDate) Mod (NoOfShift * 10) = 0 Then
                                                    shiftId = dtShift.Tables(0).Rows(CurrentShift - 1)("ShiftID")
                                                    shiftBranch = dtShift.Tables(0).Rows(CurrentShift - 1)("Branch")
                                                    Exit While
                                                End If
                                                FromDate = FromDate.AddDays(10)
                                                If CurrentShift = NoOfShift Then CurrentShift = 1 Else CurrentShift += 1
                                                i += 1
                                            Else
                                                If NoOfShift * 10 - DateDiff(DateInterval.Day, FromDate, WSTDate) Mod (NoOfShift * 10) < 10 Or Format(FromDate, "dd/MM/yyyy") = Format(WSTDate, "dd/MM/yyyy") Or DateDiff(DateInterval.Day, FromDate, WSTDate) Mod (NoOfShift * 10) = 0 Then
                                                    shiftId = dtShift.Tables(0).Rows(CurrentShift - 1)("ShiftID")
                                                    shiftBranch = dtShift.Tables(0).Rows(CurrentShift - 1)("Branch")
                                                    Exit While
                                                End If
                                                FromDate = FromDate.AddMonths(1).AddDays(-FromDate.Day + 1)
                                                If CurrentShift = NoOfShift Then CurrentShift = 1 Else CurrentShift += 1
                                                i += 1
                                            End If
                                        End While
                                End Select
                            Case 2
                                ' The first listed range that contains the report date wins, and
                                ' the bounds count as inside. A null ToDate leaves the range open
                                ' up to the report date itself.
                                For j = 0 To dtShift.Tables(0).Rows.Count - 1

                                    Dim WeekFromDate, WeekToDate As Date
                                    ' Each date goes through a day-level Format before being
                                    ' assigned back to a Date, so times of day do not affect the
                                    ' range test.
                                    WeekFromDate = Format(dtShift.Tables(0).Rows(j)("FomDate"), "dd/MM/yyyy")
                                    If IsDBNull(dtShift.Tables(0).Rows(j)("ToDate")) Then
                                        WeekToDate = Format(RDate, "dd/MM/yyyy")
                                    Else
                                        WeekToDate = Format(dtShift.Tables(0).Rows(j)("ToDate"), "dd/MM/yyyy")
                                    End If
                                    Dim AttDate As Date
                                    AttDate = Format(RDate, "dd/MM/yyyy")
                                    If AttDate >= WeekFromDate And AttDate <= WeekToDate Then
                                        shiftId = dtShift.Tables(0).Rows(j)("ShiftID")
                                        shiftBranch = dtShift.Tables(0).Rows(j)("Branch")
                                        Exit For
                                    End If
                                Next
                        End Select
                        CurrentShift = dtShift.Tables(0).Rows(0)("RotationID").ToString()
                    Else
                        shiftId = dtShift.Tables(0).Rows(0)("ShiftID")
                        shiftBranch = dtShift.Tables(0).Rows(0)("Branch")
                        CurrentShift = dtShift.Tables(0).Rows(0)("RotationID").ToString()
                    End If
                End If
                ' Only employees with a resolved shift are written. Their row index is shiftrow,
                ' not iRow.
                If shiftId <> -1 Then
                    sprReport_Sheet1.Cells(shiftrow, 0).Text = IIf(IsDBNull(dtEmp.Tables(0).Rows(iRow)("EmpID")), "", dtEmp.Tables(0).Rows(iRow)("EmpID"))
                    sprReport_Sheet1.Cells(shiftrow, 1).Text = IIf(IsDBNull(dtEmp.Tables(0).Rows(iRow)("FirstName")), "", dtEmp.Tables(0).Rows(iRow)("FirstName"))
                    ' Each name part is joined with a single space after trimming, so an empty
                    ' middle name does not leave a double space. "John", "" and "Smith" give "John
                    ' Smith".
                    sprReport_Sheet1.Cells(shiftrow, 1).Text = Trim(sprReport_Sheet1.Cells(shiftrow, 1).Text) + Space(1) + IIf(IsDBNull(dtEmp.Tables(0).Rows(iRow)("MiddleName")), "", dtEmp.Tables(0).Rows(iRow)("MiddleName"))
                    sprReport_Sheet1.Cells(shiftrow, 1).Text = Trim(sprReport_Sheet1.Cells(shiftrow, 1).Text) + Space(1) + IIf(IsDBNull(dtEmp.Tables(0).Rows(iRow)("LastName")), "", dtEmp.Tables(0).Rows(iRow)("LastName"))
                    sprReport_Sheet1.Cells(shiftrow, 1).Text = StanderdizeCapitalisation(sprReport_Sheet1.Cells(shiftrow, 1).Text)
                    sprReport_Sheet1.Cells(shiftrow, 2).Text = IIf(IsDBNull(dtEmp.Tables(0).Rows(iRow)("Group")), "", dtEmp.Tables(0).Rows(iRow)("Group"))
                    sprReport_Sheet1.Cells(shiftrow, 3).Text = IIf(IsDBNull(dtEmp.Tables(0).Rows(iRow)("Branch")), "", dtEmp.Tables(0).Rows(iRow)("Branch"))
                    sprReport_Sheet1.Cells(shiftrow, 4).Text = IIf(IsDBNull(dtEmp.Tables(0).Rows(iRow)("Department")), "", dtEmp.Tables(0).Rows(iRow)("Department"))
                    sprReport_Sheet1.Cells(shiftrow, 5).Text = IIf(IsDBNull(dtEmp.Tables(0).Rows(iRow)("Designation")), "", dtEmp.Tables(0).Rows(iRow)("Designation"))
                    sprReport_Sheet1.Cells(shiftrow, 6).Text = IIf(IsDBNull(dtEmp.Tables(0).Rows(iRow)("Class")), "", dtEmp.Tables(0).Rows(iRow)("Class"))

                    ' Doubling single quotes keeps a branch name such as O'Hara from ending the
                    ' quoted literal in the DataTable.Select filter below.
                    shiftBranch = Replace(shiftBranch, "'", "''")
                    ' The shift is looked up by both ShiftID and BranchName, and the first match
                    ' supplies all four shift cells. With no match the employee columns are still
                    ' filled, leaving the shift columns blank.
                    If dtShiftName.Tables(0).Select("ShiftID=" & shiftId.ToString & " And BranchName='" & shiftBranch & "'").Length > 0 Then
                        sprReport_Sheet1.Cells(shiftrow, 7).Text = IIf(IsDBNull(dtShiftName.Tables(0).Select("ShiftID=" & shiftId.ToString & " And BranchName='" & shiftBranch & "'")(0)("ShiftName")), "", dtShiftName.Tables(0).Select("ShiftID=" & shiftId.ToString & " And BranchName='" & shiftBranch & "'")(0)("ShiftName"))
                        ' In and out times are written as 12-hour clock text with seconds and an
                        ' AM/PM marker.
                        sprReport_Sheet1.Cells(shiftrow, 8).Value = Format(IIf(IsDBNull(dtShiftName.Tables(0).Select("ShiftID=" & shiftId.ToString & " And BranchName='" & shiftBranch & "'")(0)("InTime")), "", dtShiftName.Tables(0).Select("ShiftID=" & shiftId.ToString & " And BranchName='" & shiftBranch & "'")(0)("InTime")), "hh:mm:ss tt")
                        sprReport_Sheet1.Cells(shiftrow, 9).Value = Format(IIf(IsDBNull(dtShiftName.Tables(0).Select("ShiftID=" & shiftId.ToString & " And BranchName='" & shiftBranch & "'")(0)("OutTime")), "", dtShiftName.Tables(0).Select("ShiftID=" & shiftId.ToString & " And BranchName='" & shiftBranch & "'")(0)("OutTime")), "hh:mm:ss tt")
                        sprReport_Sheet1.Cells(shiftrow, 10).Text = IIf(IsDBNull(dtShiftName.Tables(0).Select("ShiftID=" & shiftId.ToString & " And BranchName='" & shiftBranch & "'")(0)("ShiftCode")), "", dtShiftName.Tables(0).Select("ShiftID=" & shiftId.ToString & " And BranchName='" & shiftBranch & "'")(0)("ShiftCode"))
                    End If
                    ' Only advances after a written row, so skipped employees leave no gaps in the
                    ' sheet.
                    shiftrow = shiftrow + 1
                End If

            Next

        End If
        ' Runs whether or not any rows were filled, with ParentTag and ChildTag still holding this
        ' report's tags.
        CustomizeReportStructure()
        Cursor = Cursors.Default

    End Sub
End Class
