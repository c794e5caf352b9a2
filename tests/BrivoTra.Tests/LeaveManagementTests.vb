Imports BrivoTra

''' <summary>Leave management and the manual attendance entry of the test organisation (see Org).</summary>
<Collection("Program")>
Public Class LeaveManagementTests

    Public Sub New()
        ' xUnit makes a new instance of the class for each test, so Org.Ready runs before every
        ' test here.
        Org.Ready()
    End Sub

    ''' <summary>The leave management screen from its menu item, on August and the employee.</summary>
    Private Shared Function OpenLeaves(employeeId As Long) As frmLeaveManagement
        RunMenu("LeaveManagementToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmLeaveManagement
        ' The month and the employee are set inside Answering because changing either may raise
        ' messages; SelectedValue picks the employee by id, not by position.
        Answering(Sub() f.cboMonth.Text = "AUG")
        Answering(Sub() f.cboEmployeeName.SelectedValue = employeeId)
        Return f
    End Function

    <Fact>
    Public Sub LeavesAddedAndSubtractedForTheMonthAreSavedAndShownInTheHistoryAndTheRegister()
        ' Every leave row of the organisation is deleted, not only this employee's, so the reload
        ' shows just the two rows entered here.
        Exec("Delete From [LeaveManagement] Where DeductorAssesseeNo=@p0", AssesseeNo)
        Exec("Delete From [Manual Daily Attendance] Where DeductorAssesseeNo=@p0 And EmployeeID=603", AssesseeNo)
        ' Earned leave of 15 days a year in the employee's leave structure, as its screen saves it.
        If CInt(Scalar("Select Count(*) From [OrgEmpleaveMaster] Where DeductorAssesseeNo=@p0 And PaidLeave='Earned Leave'", AssesseeNo)) = 0 Then
            Exec("Insert Into [OrgEmpleaveMaster](DeductorAssesseeNo,PaidLeave,Remark) Values(@p0,'Earned Leave','EL')", AssesseeNo)
        End If
        Dim leaveId = Scalar("Select PaidLeaveID From [OrgEmpleaveMaster] Where DeductorAssesseeNo=@p0 And PaidLeave='Earned Leave'", AssesseeNo)
        ' Employee 603's structure is replaced by a single row that allows 15 Earned Leave days a
        ' year.
        Exec("Delete From [EmployeeWiseLeaveStructure] Where DeductorAssesseeNo=@p0 And EmployeeID=603", AssesseeNo)
        Exec("Insert Into [EmployeeWiseLeaveStructure](DeductorAssesseeNo,EmployeeID,PaidLeaveID,StructureEffectiveFY,AnnuallyAllowedLeaves) Values(@p0,603,@p1,@p2,15)",
             AssesseeNo, leaveId, FY() & "-" & (CInt(FY()) + 1))

        Dim f = OpenLeaves(603)
        Dim sheet = f.sprLeaveHistory_Sheet1
        ' Row 0 takes 2 days from the 3rd, and row 1 takes -1 with no date.
        sheet.Cells(0, 0).Text = "Earned Leave" : sheet.Cells(0, 3).Text = "2" : sheet.Cells(0, 4).Text = "03/08/" & FY()
        sheet.Cells(1, 0).Text = "Earned Leave" : sheet.Cells(1, 3).Text = "-1" ' subtracted, on the month's first day
        Assert.Contains("Leave details saved.", Press(f.btnSave))

        Answering(Sub() f.Close())
        f = OpenLeaves(603)
        sheet = f.sprLeaveHistory_Sheet1
        ' After reopening, the subtraction dated the 1st is row 0: 15 allowed, and 15 - 1 = 14
        ' left.
        Assert.Equal({"Earned Leave", "15", "14", "-1", "01/08/" & FY()}, {sheet.Cells(0, 0).Text, sheet.Cells(0, 1).Text, sheet.Cells(0, 2).Text, CStr(sheet.Cells(0, 3).Value), sheet.Cells(0, 4).Text})
        ' Row 1 is the two-day leave: 14 - 2 = 13 left, running from the 3rd to the 4th, since 3 +
        ' 2 - 1 = 4.
        Assert.Equal({"13", "2", "03/08/" & FY(), "04/08/" & FY()}, {sheet.Cells(1, 2).Text, CStr(sheet.Cells(1, 3).Value), sheet.Cells(1, 4).Text, sheet.Cells(1, 5).Text})

        ' The attendance register marks the leave days of the month.
        RunMenu("ToolStripMenuItem18_Click")
        Dim register = Global.BrivoTra.My.MyProject.Forms.frmManualAttendanceRegister
        ' Going through JUL makes AUG a change of month, so the register loads August even if it
        ' opened on August.
        Answering(Sub() register.cboMonth.Text = "JUL")
        Answering(Sub() register.cboMonth.Text = "AUG")
        Dim registerSheet = register.sprMonthlyRegister_Sheet1
        Dim row = Enumerable.Range(0, registerSheet.RowCount).First(Function(r) registerSheet.Cells(r, 0).Text = "603")
        ' Two cells of employee 603's row carry PL for the two leave days, and the next cell must
        ' not.
        Assert.Equal({"PL", "PL"}, {registerSheet.Cells(row, 7).Text, registerSheet.Cells(row, 8).Text})
        Assert.NotEqual("PL", registerSheet.Cells(row, 9).Text)
    End Sub

    <Fact>
    Public Sub ARowNeedsItsDaysAndASavedLeaveIsModifiedAndCancelled()
        Exec("Delete From [LeaveManagement] Where DeductorAssesseeNo=@p0", AssesseeNo)
        ' Only 604's screen is opened here; the delete before it clears every leave row of the
        ' organisation.
        Dim f = OpenLeaves(604)
        Dim sheet = f.sprLeaveHistory_Sheet1
        sheet.Cells(0, 0).Text = "Unpaid Leaves"
        ' A row with a leave type but no days is refused, and the message counts rows from 1, so
        ' sheet row 0 is row 1.
        Assert.Contains("Enter the leave type and the days in row 1.", Press(f.btnSave))
        sheet.Cells(0, 3).Text = "1"
        Press(f.btnSave)
        ' Modify acts on the active cell's row, so row 0 is made active before the menu handler is
        ' raised.
        sheet.SetActiveCell(0, 3)
        Raise(f, "mnuModify_Click", EventArgs.Empty)
        sheet.Cells(0, 3).Text = "3"
        Press(f.btnSave)
        Assert.Equal(3.0, CDbl(Scalar("Select LeaveDays From [LeaveManagement] Where DeductorAssesseeNo=@p0 And EmployeeID=604", AssesseeNo)))
        ' No start date was typed, so the leave starts on the month's first day, as the -1 row of
        ' the previous test did; three days then end on the 3rd, since 1 + 3 - 1 = 3.
        Assert.Equal("03/08/" & FY(), sheet.Cells(0, 5).Text)
        sheet.SetActiveCell(0, 0)
        ' mnuDelete_Click is private, so it is found and invoked by reflection, and "Yes" is given
        ' to its confirmation.
        Dim cancel = GetType(frmLeaveManagement).GetMethod("mnuDelete_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Answering(Sub() cancel.Invoke(f, {f, EventArgs.Empty}), answer:="Yes")
        ' The cancel removes the saved row itself: no LeaveManagement row stays for the
        ' organisation.
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [LeaveManagement] Where DeductorAssesseeNo=@p0", AssesseeNo)))
    End Sub

    <Fact>
    Public Sub ManualAttendanceEntryListsTheEmployeesAndSavesTheirTimes()
        Dim day = New Date(CInt(FY()), 8, 1)
        ' A shift of its own given to employee 601, as the shift and rotation screens save them.
        Exec("Delete From [ShiftMaster] Where DeductorAssesseeNo=@p0 And ShiftID=91", AssesseeNo)
        ' Shift 91 runs from 09:00 to 18:00; rotation 91 holds only that shift, and employee 601
        ' is put on it from 1 April.
        Exec("Insert Into [ShiftMaster](DeductorAssesseeNo,BranchName,ShiftID,ShiftName,ShiftCode,InTime,OutTime) Values(@p0,'',91,'Entry Shift','ES',@p1,@p2)", AssesseeNo, New Date(1900, 1, 1, 9, 0, 0), New Date(1900, 1, 1, 18, 0, 0))
        Exec("Delete From [RotationMaster] Where DeductorAssesseeNo=@p0 And RotationID=91", AssesseeNo)
        Exec("Insert Into [RotationMaster](DeductorAssesseeNo,RotationID,PatternName,RotationType,RotationPeriod,NoOfShift) Values(@p0,91,'Entry Shift',1,0,1)", AssesseeNo)
        Exec("Delete From [RotationDetails] Where DeductorAssesseeNo=@p0 And RotationID=91", AssesseeNo)
        Exec("Insert Into [RotationDetails](DeductorAssesseeNo,RotationID,Branch,ShiftID,SrNo) Values(@p0,91,'',91,1)", AssesseeNo)
        Exec("Delete From [EmployeeShiftDetails] Where DeductorAssesseeNo=@p0 And EmployeeID=601", AssesseeNo)
        Exec("Insert Into [EmployeeShiftDetails](DeductorAssesseeNo,EmployeeID,RotationID,RDate,CurrentShift) Values(@p0,601,91,@p1,1)", AssesseeNo, New Date(CInt(FY()), 4, 1))
        Exec("Delete From [Daily Attendance] Where DeductorAssesseeNo=@p0 And EmployeeID=601", AssesseeNo)

        RunMenu("ManualAttendanceEntryFormToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmManualAttendanceEntry
        Dim sheet = f.sprAttendanceEntry_Sheet1
        Assert.Equal(11, sheet.NonEmptyRowCount) ' listed as it opens
        f.mskDate.Text = day.ToString("dd/MM/yyyy")
        ' Enter in the date box, character 13, loads the sheet for the typed date.
        Raise(f, "mskDate_KeyPress", New KeyPressEventArgs(ChrW(13)))
        Dim row = Enumerable.Range(0, sheet.RowCount).First(Function(r) sheet.Cells(r, 0).Text = "601")
        ' Column 5 holds the shift's name and column 10 its id, both taken from the rotation.
        Assert.Equal({"Entry Shift", "91"}, {sheet.Cells(row, 5).Text, sheet.Cells(row, 10).Text})
        sheet.Cells(row, 8).Value = day.AddHours(9)
        sheet.Cells(row, 9).Value = day.AddHours(18)
        ' Both times are set, but the edit handler is raised only once, for the in-time column.
        Raise(f, "sprAttendanceEntry_EditChange", New FarPoint.Win.Spread.EditorNotifyEventArgs(row, 8))
        Press(f.btnSave)
        ' The save writes the out time as an OUT row of Daily Attendance, at 18:00 on the day, and
        ' one details row tied to shift 91.
        Assert.Equal(day.AddHours(18), CDate(Scalar("Select AttendanceTime From [Daily Attendance] Where DeductorAssesseeNo=@p0 And EmployeeID=601 And AttendanceStatus='OUT'", AssesseeNo)))
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [Employee Daily Attendance Details] Where DeductorAssesseeNo=@p0 And EmployeeID=601 And ShiftID=91", AssesseeNo)))
    End Sub

    <Fact>
    Public Sub ManualAttendanceEntryTakesTheShiftOfAShiftChangeRotationThatCoversTheDate()
        Dim day = New Date(CInt(FY()), 8, 5)
        ' Employee 605 works shift 93 until July and shift 94 from August, as the rotation screen saves a shift change.
        Exec("Delete From [ShiftMaster] Where DeductorAssesseeNo=@p0 And ShiftID In (93,94)", AssesseeNo)
        ' The second shift swaps the times: 18:00 in and 09:00 out.
        Exec("Insert Into [ShiftMaster](DeductorAssesseeNo,BranchName,ShiftID,ShiftName,ShiftCode,InTime,OutTime) Values(@p0,'',93,'Day Shift','DS',@p1,@p2),(@p0,'',94,'Night Shift','NS',@p2,@p1)", AssesseeNo, New Date(1900, 1, 1, 9, 0, 0), New Date(1900, 1, 1, 18, 0, 0))
        Exec("Delete From [RotationMaster] Where DeductorAssesseeNo=@p0 And RotationID=93", AssesseeNo)
        Exec("Insert Into [RotationMaster](DeductorAssesseeNo,RotationID,PatternName,RotationType,RotationPeriod,NoOfShift) Values(@p0,93,'Day To Night',2,0,2)", AssesseeNo)
        Exec("Delete From [RotationDetails] Where DeductorAssesseeNo=@p0 And RotationID=93", AssesseeNo)
        ' Shift 93 covers 1 April to 31 July, and shift 94 starts on 1 August with no end date, so
        ' it covers every later day.
        Exec("Insert Into [RotationDetails](DeductorAssesseeNo,RotationID,Branch,ShiftID,FomDate,ToDate,SrNo) Values(@p0,93,'',93,@p1,@p2,1),(@p0,93,'',94,@p3,Null,2)",
             AssesseeNo, New Date(CInt(FY()), 4, 1), New Date(CInt(FY()), 7, 31), New Date(CInt(FY()), 8, 1))
        Exec("Delete From [EmployeeShiftDetails] Where DeductorAssesseeNo=@p0 And EmployeeID=605", AssesseeNo)
        Exec("Insert Into [EmployeeShiftDetails](DeductorAssesseeNo,EmployeeID,RotationID,RDate,CurrentShift) Values(@p0,605,93,@p1,1)", AssesseeNo, New Date(CInt(FY()), 4, 1))
        Exec("Delete From [Daily Attendance] Where DeductorAssesseeNo=@p0 And EmployeeID=605", AssesseeNo)

        RunMenu("ManualAttendanceEntryFormToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmManualAttendanceEntry
        Dim sheet = f.sprAttendanceEntry_Sheet1
        f.mskDate.Text = day.ToString("dd/MM/yyyy")
        Raise(f, "mskDate_KeyPress", New KeyPressEventArgs(ChrW(13)))
        Dim row = Enumerable.Range(0, sheet.RowCount).First(Function(r) sheet.Cells(r, 0).Text = "605")
        ' 5 August is after 31 July and on or after 1 August, so only the second rotation row
        ' covers it, and the night shift is taken instead of the shift the employee started on.
        Assert.Equal({"Night Shift", "94"}, {sheet.Cells(row, 5).Text, sheet.Cells(row, 10).Text})
    End Sub
End Class
