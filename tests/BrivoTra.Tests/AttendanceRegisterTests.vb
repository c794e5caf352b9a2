Imports BrivoTra

''' <summary>The attendance registers of the test organisation (see Org): one employee's year, and the monthly register of the daily attendance.</summary>
<Collection("Program")>
Public Class AttendanceRegisterTests

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so Org.Ready runs before every test
    ''' here, not once for the class.
    ''' </summary>
    Public Sub New()
        Org.Ready()
    End Sub

    <Fact>
    Public Sub EmployeesYearListsEachMonthsAttendanceAndTotals()
        ' One less than FY(). The register rows below go under this earlier year, while the MAY
        ' row goes under FY() itself and must not show.
        Dim year = CStr(CInt(FY()) - 1)
        ' Clears employee 604's rows first, so a rerun does not add its months a second time to
        ' the totals asserted below.
        Exec("Delete From [Employee Attaindence Register] Where DeductorAssesseeNo=@p0 And EmployeeId=604", AssesseeNo)
        Exec("Insert Into [Employee Attaindence Register] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,WorhinkDays,PresentDays,Unpaidleaves,OvertimrHrs) Values (@p0,@p1,604,@p2,'APR',26,24,2,5)", AssesseeNo, DeductorId, year)
        ' The month name is stored as 'Jan' in mixed case, unlike 'APR'. The test still expects it
        ' in the January row, so the form matches month names regardless of case.
        Exec("Insert Into [Employee Attaindence Register] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,WorhinkDays,PresentDays) Values (@p0,@p1,604,@p2,'Jan',27,27)", AssesseeNo, DeductorId, year)
        Exec("Insert Into [Employee Attaindence Register] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,WorhinkDays,PresentDays) Values (@p0,@p1,604,@p2,'MAY',30,30)", AssesseeNo, DeductorId, FY()) ' another year
        RunMenu("EmployeeWiseAttendanceRegisterToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmEmployeeWiseAttendenceRegister
        ' The earlier year is picked before the employee, so choosing the employee loads that
        ' year's months.
        SettlementAndOvertimeTests.PickYear(f.cboFinancialYear, year)
        Answering(Sub() f.cboEmployee.SelectedValue = 604L)
        Dim sheet = f.sprEmployeeAttendance_Sheet1
        ' Row 0 is April. Columns 1, 2, 6 and 9 hold working days, present days, unpaid leaves and
        ' overtime hours, as inserted: 26, 24, 2 and 5.
        Assert.Equal({"APR", "26", "24", "2", "5"}, {sheet.Cells(0, 0).Text, CStr(sheet.Cells(0, 1).Value), CStr(sheet.Cells(0, 2).Value), CStr(sheet.Cells(0, 6).Value), CStr(sheet.Cells(0, 9).Value)})
        ' The rows run from April to March, so row 1 is May and row 9 is January. May's 30 days
        ' were entered under FY() and stay out.
        Assert.Equal({"", "27"}, {sheet.Cells(1, 1).Text, CStr(sheet.Cells(9, 1).Value)}) ' MAY of this year is not shown; JAN is
        ' Row 12 totals the shown months only: working days 26 + 27 = 53 and present days 24 + 27
        ' = 51, without May's 30.
        Assert.Equal({"Total", "53", "51"}, {sheet.Cells(12, 0).Text, CStr(sheet.Cells(12, 1).Value), CStr(sheet.Cells(12, 2).Value)})
        ' The export carries the totals too. The test reads the 53 one row lower, at row 13 of the
        ' workbook.
        Dim book = SettlementAndOvertimeTests.Export(f.btnExport)
        Assert.Equal("53", SettlementAndOvertimeTests.Cell(book, 13, 1))
    End Sub

    ''' <summary>
    ''' Opens the monthly register form and leaves it on May of FY(), the month each test below
    ''' works on unless it picks another.
    ''' </summary>
    Private Function Register() As frmAttendanceRegister
        RunMenu("AttendanceRegisterToolStripMenuItem1_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmAttendanceRegister
        ' Setting the same text again would raise no change. Going through APR first makes the MAY
        ' selection below refill the dates even when the form is already on May.
        Answering(Sub() f.cboMonth.Text = "APR") ' the form may stay open from an earlier test: MAY's dates afresh
        Answering(Sub() f.cboMonth.Text = "MAY")
        Return f
    End Function

    <Fact>
    Public Sub LoadRegisterShowsTheMonthsDailyAttendance()
        ' Each register test starts from an empty daily register for the organisation, so only its
        ' own inserted rows can appear.
        Exec("Delete From [Daily Attendance Register] Where DeductorAssesseeNo=@p0", AssesseeNo)
        Exec("Insert Into [Daily Attendance Register] (DeductorAssesseeNo,EmployeeID,Branch,Department,EmpCode,EmpName,AttendanceDate,InTime,OutTime,TotalWorkinhHr,AttendanceStatus) Values (@p0,605,'','','5','Emp5 Rao',@p1,@p2,@p3,8,'P')",
             AssesseeNo, New Date(CInt(FY()), 5, 2), New Date(CInt(FY()), 5, 2, 9, 0, 0), New Date(CInt(FY()), 5, 2, 17, 0, 0))
        Dim f = Register()
        ' Choosing May fills the period with its first and last days, and branch and department
        ' default to all.
        Assert.Equal({"ALL", "All", "01/05/" & FY(), "31/05/" & FY()}, {f.cboBranch.Text, f.cboDepartment.Text, f.mskDateFrom.Text, f.mskDateTo.Text})
        Answering(Sub() f.butShowResult.PerformClick())
        Dim sheet = f.sprMonthlyRegister_Sheet1
        ' Four leading columns, then five per day for a 31-day month: 4 + 5 × 31 = 159.
        Assert.Equal(4 + 5 * 31, sheet.ColumnCount)
        ' Day blocks start at column 4 and are five columns wide. 1 May takes columns 4 to 8, so 2
        ' May begins at column 9.
        Assert.Equal("02/05/" & FY(), sheet.ColumnHeader.Cells(0, 9).Text)
        ' Within a day's block, offset 0 holds the in time, offset 2 the hours worked and offset 3
        ' the status. For 2 May these are columns 9, 11 and 12.
        Assert.Equal({"Emp5 Rao", "5", "09:00:00", "8", "P"}, {sheet.Cells(0, 2).Text, sheet.Cells(0, 3).Text, sheet.Cells(0, 9).Text, sheet.Cells(0, 11).Text, sheet.Cells(0, 12).Text})
        ' 3 May's block is columns 14 to 18, so column 17 is its status.
        Assert.Equal("", sheet.Cells(0, 17).Text) ' no attendance on the 3rd
    End Sub

    <Fact>
    Public Sub LoadRegisterOfAnotherMonthOfTheSameLengthShowsThatMonthsDates()
        Exec("Delete From [Daily Attendance Register] Where DeductorAssesseeNo=@p0", AssesseeNo)
        Exec("Insert Into [Daily Attendance Register] (DeductorAssesseeNo,EmployeeID,Branch,Department,EmpCode,EmpName,AttendanceDate,InTime,OutTime,TotalWorkinhHr,AttendanceStatus) Values (@p0,605,'','','5','Emp5 Rao',@p1,@p2,@p3,8,'P')",
             AssesseeNo, New Date(CInt(FY()), 7, 2), New Date(CInt(FY()), 7, 2, 9, 0, 0), New Date(CInt(FY()), 7, 2, 17, 0, 0))
        Dim f = Register()
        ' The column count stays the same for July, so the test checks that the headers still move
        ' to July's dates.
        Answering(Sub() f.butShowResult.PerformClick()) ' May: 31 days
        Answering(Sub() f.cboMonth.Text = "JUL")        ' July: 31 days too
        Answering(Sub() f.butShowResult.PerformClick())
        Dim sheet = f.sprMonthlyRegister_Sheet1
        ' Column 4 opens the first day's block and column 9 the second, as for May.
        Assert.Equal({"01/07/" & FY(), "02/07/" & FY()}, {sheet.ColumnHeader.Cells(0, 4).Text, sheet.ColumnHeader.Cells(0, 9).Text})
        Assert.Equal({"Emp5 Rao", "09:00:00"}, {sheet.Cells(0, 2).Text, sheet.Cells(0, 9).Text})
    End Sub

    <Fact>
    Public Sub LoadRegisterLeavesOutTheFirstDayOfTheNextMonth()
        Exec("Delete From [Daily Attendance Register] Where DeductorAssesseeNo=@p0", AssesseeNo)
        ' One row is dated 2 May and the other 1 June, the day after the period's end of 31 May.
        Exec("Insert Into [Daily Attendance Register] (DeductorAssesseeNo,EmployeeID,EmpCode,EmpName,AttendanceDate,AttendanceStatus) Values (@p0,605,'5','Emp5 Rao',@p1,'P'),(@p0,606,'6','Emp6 Rao',@p2,'P')",
             AssesseeNo, New Date(CInt(FY()), 5, 2), New Date(CInt(FY()), 6, 1))
        Dim f = Register()
        Answering(Sub() f.butShowResult.PerformClick())
        Dim sheet = f.sprMonthlyRegister_Sheet1
        ' Only Emp5's row is filled, because the period's end of 31 May does not stretch into 1
        ' June.
        Assert.Equal(1, sheet.NonEmptyRowCount) ' Emp6 worked on 1 June only
        Assert.Equal("Emp5 Rao", sheet.Cells(0, 2).Text)
    End Sub

    <Fact>
    Public Sub ExpiredTrialLoadsTheRegisterOfTenEmployeesOnly()
        Exec("Delete From [Daily Attendance Register] Where DeductorAssesseeNo=@p0", AssesseeNo)
        ' Eleven employees, 601 to 611, each present on 4 May: one more than the count asserted
        ' below.
        For i = 1 To 11
            Exec("Insert Into [Daily Attendance Register] (DeductorAssesseeNo,EmployeeID,EmpCode,EmpName,AttendanceDate,AttendanceStatus) Values (@p0,@p1,@p2,@p3,@p4,'P')", AssesseeNo, 600 + i, CStr(i), "Emp" & i, New Date(CInt(FY()), 5, 4))
        Next
        Dim f = Register()
        ' The flag sits on TPFormMain, not on the form under test, so it outlives this test. The
        ' Finally block restores it even when the click throws.
        TPFormMain.TrialVersionExpired = True ' as the trial check leaves it after 365 days
        Try
            Answering(Sub() f.butShowResult.PerformClick())
        Finally
            TPFormMain.TrialVersionExpired = False
        End Try
        ' With the trial expired, the load stops at ten employees, though eleven have attendance
        ' in May.
        Assert.Equal(10, f.sprMonthlyRegister_Sheet1.NonEmptyRowCount)
    End Sub

    <Fact>
    Public Sub SavedVerticalRegisterShowsEachEmployeesOwnFiveRows()
        Exec("Delete From [EmpAtttendenceRegister] Where DeductorAssesseeNo=@p0", AssesseeNo)
        ' In SQL Server, IDENTITY_INSERT holds for one session, so the inserts run on the same
        ' open connection that switched it on.
        Using con = Open()
            ' Two employees' five rows each, stored in another order than they were numbered.
            Exec(con, "Set IDENTITY_INSERT [EmpAtttendenceRegister] ON")
            ' Slot is the outer loop, so rows go in as SrNo 1, 6, 2, 7, 3, 8 and so on. SrNo still
            ' numbers each employee's five rows together: employee 2's slot 3 gets (2 − 1) × 5 + 3
            ' = 8.
            For slot = 1 To 5
                For Each emp In {1, 2}
                    ' Day1 holds "emp-slot" for slots 1 to 3 and is empty for slots 4 and 5.
                    Exec(con, "Insert Into [EmpAtttendenceRegister] (SrNo,DeductorAssesseeNo,Code,EmpName,Day1,Month,FY,Type) Values (@p0,@p1,@p2,@p3,@p4,'MAY',@p5,'Vertical')",
                         (emp - 1) * 5 + slot, AssesseeNo, CStr(emp), "Emp" & emp, If(slot < 4, emp & "-" & slot, ""), FY())
                Next
            Next
        End Using
        Dim f = Register()
        ' The vertical format is the one whose rows are saved above with Type 'Vertical'.
        f.chkHorizontalFormat.Checked = False
        f.mskDateTo.Text = "02/05/" & FY()
        ' LoadAttendanceRegister is a private instance method, so it is reached by reflection with
        ' the Instance and NonPublic flags rather than through a button.
        Answering(Sub() GetType(frmAttendanceRegister).GetMethod("LoadAttendanceRegister", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, Nothing))
        Dim sheet = f.sprMonthlyRegister_Sheet1
        ' Each sheet row is one employee. The name is in column 2 and Day1 of slots 1, 2 and 3 is
        ' in columns 4, 5 and 6, in SrNo order rather than the order the rows were stored in.
        Assert.Equal({"Emp1|1-1|1-2|1-3", "Emp2|2-1|2-2|2-3"}, {0, 1}.Select(Function(r) String.Join("|", {2, 4, 5, 6}.Select(Function(c) sheet.Cells(r, c).Text))))
    End Sub

    <Fact>
    Public Sub LoadRegisterRefusesAPeriodEndingBeforeItStartsOrNotADate()
        Dim f = Register()
        ' A period from 31 May to 1 May ends before it starts.
        f.mskDateFrom.Text = "31/05/" & FY()
        f.mskDateTo.Text = "01/05/" & FY()
        Assert.Contains("To date can not be before From date.", Answering(Sub() f.butShowResult.PerformClick()))
        ' Month 13 makes the To date invalid, which brings the other message.
        f.mskDateTo.Text = "31/13/" & FY()
        Assert.Contains("Enter valid From and To dates.", Answering(Sub() f.butShowResult.PerformClick()))
    End Sub
End Class
