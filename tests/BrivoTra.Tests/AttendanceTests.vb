Imports BrivoTra

''' <summary>Holidays, attendance, leave structure and shifts of the test organisation (see Org).</summary>
<Collection("Program")>
Public Class AttendanceTests

    ''' <summary>
    ''' A fresh instance is made per test, so Org.Ready runs before each one.
    ''' </summary>
    Public Sub New()
        Org.Ready()
    End Sub

    ''' <summary>
    ''' Opens the holiday list from its menu and returns the form it shows.
    ''' </summary>
    Private Function Holidays() As frmHolidayList
        RunMenu("HolidayControlToolStripMenuItem_Click")
        Return Global.BrivoTra.My.MyProject.Forms.frmHolidayList
    End Function

    <Fact>
    Public Sub HolidayListSavesTheYearsHolidays()
        Dim f = Holidays()
        f.sprHolidayList_Sheet1.Cells(0, 0).Text = "Republic Day"
        ' A date in January of the calendar year after FY(). The check below finds it stored under
        ' FY = FY().
        f.sprHolidayList_Sheet1.Cells(0, 1).Text = "26/01/" & (CInt(FY()) + 1)
        ' Column 3 is the applicable flag, read back as HApplicable in HoliDayPattern.
        f.sprHolidayList_Sheet1.Cells(0, 3).Value = True
        Assert.Contains("Holiday list saved.", Press(f.btnSave))
        Assert.Equal(New Date(CInt(FY()) + 1, 1, 26), CDate(Scalar("Select HDate From [HoliDayMaster] Where DeductorAssesseeNo=@p0 And FY=@p1 And HName='Republic Day'", AssesseeNo, FY())))
        Assert.True(CBool(Scalar("Select HApplicable From [HoliDayPattern] Where DeductorAssesseeNo=@p0 And HDay='Republic Day'", AssesseeNo)))
        ' After the save, the grid still shows the holiday.
        Assert.Equal("Republic Day", f.sprHolidayList_Sheet1.Cells(0, 0).Text)
    End Sub

    <Fact>
    Public Sub HolidayListRefusesANameTwiceAndADateOutsideTheYear()
        Dim f = Holidays()
        ' Rows 5 and 6 hold the same name in different case, on different dates.
        f.sprHolidayList_Sheet1.Cells(5, 0).Text = "Holi"
        f.sprHolidayList_Sheet1.Cells(5, 1).Text = "14/03/" & (CInt(FY()) + 1)
        f.sprHolidayList_Sheet1.Cells(6, 0).Text = "holi"
        f.sprHolidayList_Sheet1.Cells(6, 1).Text = "15/03/" & (CInt(FY()) + 1)
        ' The message quotes the later entry, "holi", so names are compared regardless of case.
        Assert.Contains("holi is entered more than once.", Press(f.btnSave))
        f.sprHolidayList_Sheet1.Cells(6, 0).Text = "Diwali"
        ' November of the next calendar year falls outside the year, though January of it is
        ' accepted in the test above.
        f.sprHolidayList_Sheet1.Cells(6, 1).Text = "01/11/" & (CInt(FY()) + 1)
        Assert.Contains("The date of Diwali is not in F.Y. " & f.cboFinancialYear.Text & ".", Press(f.btnSave))
        ' Neither refused save wrote anything, not even Holi, whose own row was valid.
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [HoliDayMaster] Where DeductorAssesseeNo=@p0 And HName In ('Holi','Diwali')", AssesseeNo)))
    End Sub

    <Fact>
    Public Sub LeaveStructureSavesTheOrganisationsLeaveTypes()
        RunMenu("EmployeewiseLeaveStructureToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmEmployeeWiseLeaveStructure
        ' The link's handler takes a LinkLabelLinkClickedEventArgs, and one built with Nothing for
        ' the link is enough to open the list.
        Raise(f, "LinkLabel1_LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing)) ' opens the organisation's leave list
        f.sprOrgLeaves_Sheet1.Cells(0, 1).Text = "Casual Leave" ' typed
        f.sprOrgLeaves_Sheet1.Cells(0, 2).Text = "CL"
        ' The test raises EditChange for row 0, column 1 itself, as typing into that cell would.
        Raise(f, "sprOrgLeaves_EditChange", New FarPoint.Win.Spread.EditorNotifyEventArgs(0, 1))
        Press(f.btnSaveLeave)
        ' The short code from column 2 is stored as Remark against the leave's name.
        Assert.Equal("CL", Scalar("Select Remark From [OrgEmpleaveMaster] Where DeductorAssesseeNo=@p0 And PaidLeave='Casual Leave'", AssesseeNo))
        ' Each leave type gets its column in the monthly attendance register.
        Assert.Equal(1, CInt(Scalar("Select Count(*) From INFORMATION_SCHEMA.COLUMNS Where Table_name='Employee Attaindence Register' And Column_name='Casual Leave'")))
    End Sub

    <Fact>
    Public Sub ManualAttendanceRegisterSavesTheMonthAndReadsItBack()
        RunMenu("ToolStripMenuItem18_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmManualAttendanceRegister
        Dim sheet = f.sprMonthlyRegister_Sheet1
        Answering(Sub() f.cboMonth.Text = "MAY")
        ' Row 0 is employee 601.
        Assert.Equal("601", sheet.Cells(0, 0).Text)
        ' The second header row carries each day's date in its Tag. Day columns start at column 5,
        ' so column 7 is the 3rd.
        Assert.Equal("03/05/" & FY(), CStr(sheet.ColumnHeader.Cells(1, 7).Tag))
        sheet.Cells(0, 7).Text = "A"
        Answering(Sub() f.cmdSave.PerformClick())
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [Manual Daily Attendance] Where DeductorAssesseeNo=@p0 And EmployeeID=601 And AttCode='A'", AssesseeNo)))
        ' The save writes a row for each of May's 31 days for the employee, not only for the
        ' changed cell.
        Assert.Equal(31, CInt(Scalar("Select Count(*) From [Manual Daily Attendance] Where DeductorAssesseeNo=@p0 And EmployeeID=601", AssesseeNo)))
        ' Switching to June and back reloads May from the table.
        Answering(Sub() f.cboMonth.Text = "JUN")
        Answering(Sub() f.cboMonth.Text = "MAY")
        ' 2 May, never marked, comes back as P, while 3 May keeps the saved A.
        Assert.Equal({"P", "A"}, {sheet.Cells(0, 6).Text, sheet.Cells(0, 7).Text})
    End Sub

    <Fact>
    Public Sub ManualAttendanceRegisterShowsASavedDayInItsDatesColumn()
        RunMenu("ToolStripMenuItem18_Click")
        ' The form is opened before the row is inserted, so the month switch below is what loads
        ' it.
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmManualAttendanceRegister
        ' Only the 3rd of May is saved for employee 606, with the code list the register keeps.
        Exec("Delete From [Manual Daily Attendance] Where DeductorAssesseeNo=@p0 And EmployeeID=606", AssesseeNo)
        ' AttCode and AttCodeID are copied from the organisation's code 'A' in
        ' ManualAttendanceCodes, so the row refers to an existing code.
        Exec("Insert Into [Manual Daily Attendance](DeductorAssesseeNo,EmployeeID,AttendanceDate,AttCode,AttCodeID) Select DeductorAssesseeNo,606,@p1,AttCode,AttCodeID From [ManualAttendanceCodes] Where DeductorAssesseeNo=@p0 And AttCode='A'",
             AssesseeNo, New Date(CInt(FY()), 5, 3))
        Answering(Sub() f.cboMonth.Text = "JUN")
        Answering(Sub() f.cboMonth.Text = "MAY")
        Dim sheet = f.sprMonthlyRegister_Sheet1
        Dim row = Enumerable.Range(0, sheet.RowCount).First(Function(r) sheet.Cells(r, 0).Text = "606")
        ' Column 5 is 1 May, empty since no row was saved for it, and column 7 is 3 May.
        Assert.Equal({"", "A"}, {sheet.Cells(row, 5).Text, sheet.Cells(row, 7).Text})
    End Sub

    <Fact>
    Public Sub ManualAttendanceRegisterMarksTheWeeklyOffsOfARuleFromAnEarlierMonth()
        ' Employee 607 has had Sundays off since April, as the employee screen saves the pattern.
        Exec("Delete From [EmployeeWiseWeeklyOff] Where DeductorAssesseeNo=@p0 And EmployeeID=607", AssesseeNo)
        ' WEF is 1 April, a month before the register's month, so the rule must carry forward into
        ' May.
        Exec("Insert Into [EmployeeWiseWeeklyOff](DeductorAssesseeNo,EmployeeID,WeeklyOffType,WeeklyOff,WeeklyOffInstance,WEF) Values(@p0,607,1,'Sunday','Every Week',@p1)", AssesseeNo, New Date(CInt(FY()), 4, 1))
        RunMenu("ToolStripMenuItem18_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmManualAttendanceRegister
        Answering(Sub() f.cboMonth.Text = "JUN")
        Answering(Sub() f.cboMonth.Text = "MAY")
        Raise(f, "RefreshEmployeeAttendenceAsErToolStripMenuItem_Click", EventArgs.Empty)
        Dim sheet = f.sprMonthlyRegister_Sheet1
        Dim row = Enumerable.Range(0, sheet.RowCount).First(Function(r) sheet.Cells(r, 0).Text = "607")
        ' Searches from column 5, the first day column, for the first header date that falls on a
        ' Sunday.
        Dim sunday = Enumerable.Range(5, sheet.ColumnCount - 5).First(Function(c) CDate(sheet.ColumnHeader.Cells(1, c).Tag).DayOfWeek = DayOfWeek.Sunday)
        ' There is one column per day, so seven columns on is the following Sunday, and both must
        ' show WO.
        Assert.Equal({"WO", "WO"}, {sheet.Cells(row, sunday).Text, sheet.Cells(row, sunday + 7).Text})
    End Sub

    <Fact>
    Public Sub ShiftManagementSavesAShiftAndRefusesOneWithoutTimings()
        RunMenu("ShiftControlToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmShiftManagement
        Dim sheet = f.sprShiftDetails_Sheet1
        sheet.Cells(0, 0).Text = "General"
        sheet.Cells(0, 1).Text = "G"
        sheet.Cells(0, 4).Text = "09:00"
        ' An in time without an out time is refused. The message counts rows from 1, so row index
        ' 0 is Row No.1.
        Assert.Contains(Press(f.btnSave), Function(m) m.StartsWith("Improper shift details in Row No.1"))
        sheet.Cells(0, 5).Text = "18:00"
        Press(f.btnSave)
        Assert.Equal("G", Scalar("Select ShiftCode From [ShiftMaster] Where DeductorAssesseeNo=@p0 And ShiftName='General'", AssesseeNo))
    End Sub

    <Fact>
    Public Sub ShiftManagementRemovesAnHourDaySplitWhoseCellsAreAllCleared()
        RunMenu("ShiftControlToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmShiftManagement
        ' Clears shift 95 and every split of the organisation, so the inserts below do not meet
        ' rows from an earlier run.
        Exec("Delete From [ShiftMaster] Where DeductorAssesseeNo=@p0 And ShiftID=95; Delete From [Shift Hour Day Bifurcation] Where DeductorAssesseeNo=@p0", AssesseeNo)
        ' The branch comes from the form's own combo, so the shift belongs to the branch the form
        ' shows. The 1900 dates carry only the times 09:00 and 18:00.
        Exec("Insert Into [ShiftMaster](DeductorAssesseeNo,BranchName,ShiftID,ShiftName,ShiftCode,InTime,OutTime) Values(@p0,@p1,95,'Split','S',@p2,@p3)", AssesseeNo, f.cboBranch.Text, New Date(1900, 1, 1, 9, 0, 0), New Date(1900, 1, 1, 18, 0, 0))
        Exec("Insert Into [Shift Hour Day Bifurcation](DeductorAssesseeNo,Branch,Department,Level,ShiftID,NoOfHR,NoOfDaysToConsider,HourlyCalculationApplicable) Values(@p0,@p1,'Default Rule','Default Rule',95,8,1,1)", AssesseeNo, f.cboBranch.Text)
        Try
            ' Selecting the first department level and raising its event loads the splits into the
            ' sheet, where the inserted 'Default Rule' row is expected.
            f.cboDepartmentLevel1.SelectedIndex = 0
            Raise(f, "cboDepartmentLevel1_SelectedIndexChanged", EventArgs.Empty)
            Dim sheet = f.sprHrBIfurcation_Sheet1
            ' Column 0 shows the shift code S and column 8 the inserted 1.
            Assert.Equal({"S", "1"}, {sheet.Cells(0, 0).Text, sheet.Cells(0, 8).Text})
            sheet.Cells(0, 8).Text = "" ' the only slab cleared
            Raise(f, "sprHrBIfurcation_EditChange", New FarPoint.Win.Spread.EditorNotifyEventArgs(0, 8))
            Press(f.btnSaveRule)
            ' With its only slab cleared, the split's row is deleted on save, leaving none for the
            ' organisation.
            Assert.Equal(0, CInt(Scalar("Select Count(*) From [Shift Hour Day Bifurcation] Where DeductorAssesseeNo=@p0", AssesseeNo)))
        Finally
            Exec("Delete From [ShiftMaster] Where DeductorAssesseeNo=@p0 And ShiftID=95", AssesseeNo) ' the shift screen's other test starts from no shift
        End Try
    End Sub
End Class
