Imports BrivoTra

''' <summary>Jobs of the leave, attendance and approval forms of the test organisation (see Org).</summary>
<Collection("Program")>
Public Class AttendanceJobTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so Org.Ready runs before every test in this
    ''' class.
    ''' </summary>
    Public Sub New()
        Org.Ready()
    End Sub

    ''' <summary>
    ''' Counts the leave-structure rows of one employee in the test organisation. It shows both the
    ''' save for 601 and the copy to the others.
    ''' </summary>
    Private Shared Function Leaves(employeeId As Integer) As Integer
        Return CInt(Scalar("Select Count(*) From [EmployeeWiseLeaveStructure] Where DeductorAssesseeNo=@p0 And EmployeeID=@p1", AssesseeNo, employeeId))
    End Function

    ''' <summary>
    ''' A structure saved for 601 is checked for its yearly allowance and its monthly min/max flag.
    ''' It is then copied to the other employees through the copy panel.
    ''' </summary>
    <Fact>
    Public Sub LeaveStructureIsSavedForTheEmployeeAndCopiedToTheTickedOnes()
        ' Sick Leave is added to the leave master only when absent, so repeated runs keep one
        ' entry.
        If CInt(Scalar("Select Count(*) From [OrgEmpleaveMaster] Where DeductorAssesseeNo=@p0 And PaidLeave='Sick Leave'", AssesseeNo)) = 0 Then
            Exec("Insert Into [OrgEmpleaveMaster](DeductorAssesseeNo,PaidLeave,Remark) Values(@p0,'Sick Leave','SL')", AssesseeNo)
        End If
        ' All structures of the organisation are cleared, so the counts of 1 below come from this
        ' test alone.
        Exec("Delete From [EmployeeWiseLeaveStructure] Where DeductorAssesseeNo=@p0", AssesseeNo)
        RunMenu("EmployeewiseLeaveStructureToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmEmployeeWiseLeaveStructure
        Dim sheet = f.sprLeaveStructure_Sheet1
        ' The year is written yyyy-yyyy: a start year of 2025 gives "2025-2026".
        Dim year = FY() & "-" & (CInt(FY()) + 1)
        ' Column 5 carries the yearly allowance of 12 that the query on AnnuallyAllowedLeaves
        ' reads back.
        sheet.Cells(0, 0).Text = year : sheet.Cells(0, 1).Text = "Sick Leave" : sheet.Cells(0, 5).Text = "12"
        sheet.Cells(1, 0).Text = FY() : sheet.Cells(1, 1).Text = "Sick Leave" ' a year not written yyyy-yyyy is not saved
        ' The active cell sits on row 0, so the min/max menu marks that row; SetMnthlyLeaveMinMax
        ' is then expected true.
        sheet.SetActiveCell(0, 1)
        Raise(f, "mnuSetMonthlyLeaveMinMax_Click", EventArgs.Empty)
        Assert.Contains("Leave Structure saved successfully.", Press(f.btnSave))
        ' Only row 0 is saved, because row 1's bare year is refused; the count is therefore 1 and
        ' not 2.
        Assert.Equal(1, Leaves(601))
        Assert.Equal(12.0, CDbl(Scalar("Select AnnuallyAllowedLeaves From [EmployeeWiseLeaveStructure] Where EmployeeID=601 And StructureEffectiveFY=@p0", year)))
        Assert.True(CBool(Scalar("Select SetMnthlyLeaveMinMax From [EmployeeWiseLeaveStructure] Where EmployeeID=601")))
        ' Copied: the panel lists the other ten employees; all are ticked at once.
        Raise(f, "btnCopy_Click", EventArgs.Empty)
        Assert.Equal(10, f.sprEmpList_Sheet1.RowCount)
        f.CheckBox1.Checked = True
        ' CheckBox1 ticks all ten listed employees at once, and the message gives that count.
        Assert.Contains("Leave Structure copied to 10 employee(s).", Press(f.btnApply))
        Assert.Equal(1, Leaves(611))
        Assert.False(f.pnlCopyLeaveStructure.Visible)
    End Sub

    ''' <summary>
    ''' Employee 602 asks for two days of Sick Leave on 11 and 12 May. Approving it sets the status
    ''' to 1, grants 2 leave days and leaves a message for him. The request then cannot be deleted,
    ''' and a further message needs text.
    ''' </summary>
    <Fact>
    Public Sub ApprovedLeaveRequestIsGrantedAndTheEmployeeIsToldAndAMessageNeedsAText()
        Dim year = CInt(FY())
        Exec("Delete From [Employee Request] Where DeductorAssesseeNo=@p0", AssesseeNo)
        Exec("Delete From [LeaveManagement] Where DeductorAssesseeNo=@p0", AssesseeNo)
        Exec("Insert Into [Employee Request](DeductorAssesseeNo,EmployeeID,RequestTypeID,LeaveType,NoOfDay,DateFrom,DateTo,RequestDate) Values(@p0,602,1,'Sick Leave',2,@p1,@p2,@p3)",
             AssesseeNo, New Date(year, 5, 11), New Date(year, 5, 12), New Date(year, 5, 10))
        RunMenu("RequestApprovalToolStripMenuItem1_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmRequestApproval
        ' Choosing MAY lists the requests of that month; Answering absorbs any message the change
        ' raises.
        Answering(Sub() f.cboMonth.Text = "MAY")
        Dim sheet = f.sprApprovalList_Sheet1
        ' Column 0 holds the employee ID and column 6 the leave type of the listed request.
        Assert.Equal({"602", "Sick Leave"}, {sheet.Cells(0, 0).Text, sheet.Cells(0, 6).Text})
        sheet.SetActiveCell(0, 4)
        Raise(f, "mnuApproveRequest_Click", EventArgs.Empty)
        Assert.Equal(1, CInt(Scalar("Select ApproveStatus From [Employee Request] Where DeductorAssesseeNo=@p0 And EmployeeID=602", AssesseeNo)))
        ' The 2.0 granted days match NoOfDay, covering 11 to 12 May.
        Assert.Equal(2.0, CDbl(Scalar("Select LeaveDays From [LeaveManagement] Where DeductorAssesseeNo=@p0 And EmployeeID=602 And LeaveType='Sick Leave'", AssesseeNo)))
        Assert.Contains("has been approved.", CStr(Scalar("Select MessageText From [Employee Message Management] Where DeductorAssesseeNo=@p0 And ToEmployeeID=602", AssesseeNo)))
        ' An approved request stays: it is locked against deletion.
        Raise(f, "mnuDeleteRows_Click", EventArgs.Empty)
        ' The count stays 1 after the delete menu, because an approved row is locked.
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [Employee Request] Where DeductorAssesseeNo=@p0", AssesseeNo)))
        ' A message to the employee is sent only with a text.
        Raise(f, "SendMessageToolStripMenuItem_Click", EventArgs.Empty)
        ' With the text box empty, the send button refuses and asks for the message.
        Assert.Contains("Please write the message.", Press(f.btnSandMessage))
        f.txtMessageText.Text = "Get well soon"
        Assert.Contains("Message sent.", Press(f.btnSandMessage))
        ' Two messages now exist for 602: the approval notice and the one just sent.
        Assert.Equal(2, CInt(Scalar("Select Count(*) From [Employee Message Management] Where DeductorAssesseeNo=@p0 And ToEmployeeID=602", AssesseeNo)))
    End Sub

    ''' <summary>The approval list of May with one request of 608 (type 1 leave or 2 unpaid) from 13 to 14 May.</summary>
    Private Shared Function RequestOf608(type As Integer, Optional status As Object = Nothing) As frmRequestApproval
        ' Requests and granted leave are both cleared, so the list shows this one request as row
        ' 0.
        Dim year = CInt(FY())
        Exec("Delete From [Employee Request] Where DeductorAssesseeNo=@p0", AssesseeNo)
        Exec("Delete From [LeaveManagement] Where DeductorAssesseeNo=@p0", AssesseeNo)
        ' The two-argument If stores DBNull when no status is given; passing 0 stores a real zero,
        ' which the pending test relies on.
        Exec("Insert Into [Employee Request](DeductorAssesseeNo,EmployeeID,RequestTypeID,LeaveType,NoOfDay,DateFrom,DateTo,RequestDate,ApproveStatus) Values(@p0,608,@p1,'Sick Leave',2,@p2,@p3,@p4,@p5)",
             AssesseeNo, type, New Date(year, 5, 13), New Date(year, 5, 14), New Date(year, 5, 10), If(status, DBNull.Value))
        RunMenu("RequestApprovalToolStripMenuItem1_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmRequestApproval
        Answering(Sub() f.cboMonth.Text = "MAY")
        ' Row 0's cell is made active because the approve and delete menus act on the active row.
        f.sprApprovalList_Sheet1.SetActiveCell(0, 4)
        Return f
    End Function

    ''' <summary>
    ''' The number of leave grants of 608, used to tell whether an approval granted anything.
    ''' </summary>
    Private Shared Function Granted() As Integer
        Return CInt(Scalar("Select Count(*) From [LeaveManagement] Where DeductorAssesseeNo=@p0 And EmployeeID=608", AssesseeNo))
    End Function

    <Fact>
    Public Sub LeaveOverlappingDaysAlreadyGrantedIsNotGrantedAgain()
        Dim f = RequestOf608(1)
        ' The earlier grant runs from 11 to 13 May and overlaps the request (13 to 14 May) on the
        ' 13th.
        Exec("Insert Into [LeaveManagement](DeductorAssesseeNo,FY,EmployeeID,LeaveType,LeaveDays,FromDate,ToDate,LeaveStatus) Values(@p0,@p1,608,'Sick Leave',3,@p2,@p3,1)",
             AssesseeNo, FY(), New Date(CInt(FY()), 5, 11), New Date(CInt(FY()), 5, 13)) ' 11 to 13 May granted before
        ' Raise returns the messages shown; one of them must report the leave already taken.
        Assert.Contains(Raise(f, "mnuApproveRequest_Click", EventArgs.Empty), Function(m) m.Contains("has already taken the leave(s)"))
        ' The count stays 1, the earlier grant, so nothing was added for the overlap.
        Assert.Equal(1, Granted())
    End Sub

    <Fact>
    Public Sub DisapprovedUnpaidLeaveIsNotGranted()
        Dim f = RequestOf608(2)
        ' "N" in column 17 marks the type-2 request as disapproved before the approve menu runs.
        f.sprApprovalList_Sheet1.Cells(0, 17).Text = "N"
        Raise(f, "mnuApproveRequest_Click", EventArgs.Empty)
        Assert.Equal(0, Granted())
        ' IsNull maps a stored null to 0; the test only requires that the status did not become 1.
        Assert.NotEqual(1, CInt(Scalar("Select IsNull(ApproveStatus,0) From [Employee Request] Where DeductorAssesseeNo=@p0 And EmployeeID=608", AssesseeNo)))
    End Sub

    <Fact>
    Public Sub RequestStoredWithStatusZeroIsListedAsPendingAndCanBeApproved()
        Dim f = RequestOf608(1, 0)
        ' A stored 0 shows as a blank status, the same as a null pending request.
        Assert.Equal("", f.sprApprovalList_Sheet1.Cells(0, 17).Text)
        Raise(f, "mnuApproveRequest_Click", EventArgs.Empty)
        Assert.Equal(1, CInt(Scalar("Select ApproveStatus From [Employee Request] Where DeductorAssesseeNo=@p0 And EmployeeID=608", AssesseeNo)))
    End Sub

    <Fact>
    Public Sub RequestWithItsDateClearedIsStillGrantedWhenApproved()
        Dim f = RequestOf608(1)
        ' Only the sheet cell is emptied; the stored request keeps its dates, and approval must
        ' still grant it.
        f.sprApprovalList_Sheet1.Cells(0, 3).Text = ""
        Raise(f, "mnuApproveRequest_Click", EventArgs.Empty)
        Assert.Equal(1, Granted())
    End Sub

    ''' <summary>
    ''' Customising the list with nothing ticked saves an empty column list to Request
    ''' Structure.txt. On reopening, January must still be dated in the year after the start year.
    ''' </summary>
    <Fact>
    Public Sub ApprovalListCustomisedWithNoColumnHiddenStillPutsJanuaryInTheYearsSecondHalf()
        RunMenu("RequestApprovalToolStripMenuItem1_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmRequestApproval
        Raise(f, "btnCustomize_Click", EventArgs.Empty)
        Raise(f, "butOk_Click", EventArgs.Empty) ' nothing ticked: the saved list is empty
        f.Close()
        Try
            RunMenu("RequestApprovalToolStripMenuItem1_Click")
            f = Global.BrivoTra.My.MyProject.Forms.frmRequestApproval
            Answering(Sub() f.cboMonth.Text = "JAN")
            ' A start year of 2025 gives a from date of "01/01/2026".
            Assert.Equal("01/01/" & (CInt(FY()) + 1), f.mskFromdate.Text)
        Finally
            ' The saved list is removed even if the assert fails, so later openings of the form do
            ' not read it.
            File.Delete(Path.Combine(Application.StartupPath, "Request Structure.txt"))
        End Try
    End Sub

    <Fact>
    Public Sub ImportedMachinePunchesOfAKnownEmployeeAreTakenInAndABadLineIsMarked()
        AttendanceDateTests.ShiftFor601()
        Dim day = "05/05/" & FY()
        RunMenu("ImportAttendanceToolStripMenuItem1_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmImportAttendance
        ' The period is checked before anything else: with no from date, the import stops at that
        ' message.
        f.mskFromDate.Text = "" ' the period is asked for first
        Assert.Contains("Please enter the period to import.", Press(f.butImportAttendanceData))
        f.mskFromDate.Text = day : f.mskToDate.Text = day
        ' The period is filled but the sheet is still empty, so the import asks for the text file.
        Assert.Contains("Please Browse the Text File that you want to Import", Press(f.butImportAttendanceData))
        ' Three lines are loaded: a time written "0915" with no colon, "18:05", and 31 February,
        ' which is no date.
        For Each punch In {({day, "A1", "0915"}), ({day, "A1", "18:05"}), ({"31/02/" & FY(), "A1", "09:00"})} ' as the text file's lines are loaded
            ' NonEmptyRowCount is the next free row, so the punches land in rows 0, 1 and 2 in
            ' order.
            Dim row = f.sprLoadTextFile_Sheet1.NonEmptyRowCount
            For c = 0 To 2 : f.sprLoadTextFile_Sheet1.Cells(row, c).Text = punch(c) : Next
        Next
        Dim said = Press(f.butImportAttendanceData) ' the organisation's employee with code A1 is found
        Assert.Contains(said, Function(m) m.StartsWith("Attendance Details for the Period from " & day & " to " & day & " imported successfully."))
        ' Both punches of 5 May reach the temporary table and the 31 February line does not, so
        ' the colon-less time is accepted.
        Assert.Equal(2, CInt(Scalar("Select Count(*) From [Temp Attendance Machine Data] Where EmployeeCode='A1'")))
        Assert.Equal(2, CInt(Scalar("Select Count(*) From [Daily Attendance] Where EmployeeID=601 And AttendanceDate=@p0", CDate(day))))
        ' The bad-date line, row 2, is the one painted red.
        Assert.Equal(System.Drawing.Color.Red, f.sprLoadTextFile_Sheet1.Rows(2).BackColor)
    End Sub

    ''' <summary>
    ''' The day row of 601 is made to fail on insert. The import must then neither report success
    ''' nor lose the 07:00 IN row already stored for that day.
    ''' </summary>
    <Fact>
    Public Sub ImportTheDatabaseRefusesKeepsTheAttendanceStoredForThePeriod()
        AttendanceDateTests.ShiftFor601()
        Dim day = New Date(CInt(FY()), 5, 9)
        ' This existing 07:00 punch is what the final assert expects to survive.
        Exec("Insert Into [Daily Attendance](DeductorAssesseeNo,EmployeeID,AttendanceDate,AttendanceStatus,AttendanceTime) Values(@p0,601,@p1,'IN',@p2)", AssesseeNo, day, day.AddHours(7))
        ' The database refuses the day row: another organisation has the employee number on that day under a unique index.
        Exec("Insert Into [Employee Daily Attendance Details](DeductorAssesseeNo,EmployeeID,AttendanceDate) Values(@p0,601,@p1)", AssesseeNo + 1, day)
        ' The index spans organisations, so the other organisation's row for 601 on that day
        ' blocks the import's day row.
        Exec("Create Unique Index [IX_EmployeeDay] On [Employee Daily Attendance Details](EmployeeID,AttendanceDate)")
        Try
            RunMenu("ImportAttendanceToolStripMenuItem1_Click")
            Dim f = Global.BrivoTra.My.MyProject.Forms.frmImportAttendance
            f.mskFromDate.Text = day.ToString("dd/MM/yyyy") : f.mskToDate.Text = day.ToString("dd/MM/yyyy")
            For Each punch In {"09:15", "18:05"}
                Dim row = f.sprLoadTextFile_Sheet1.NonEmptyRowCount
                f.sprLoadTextFile_Sheet1.Cells(row, 0).Text = f.mskFromDate.Text : f.sprLoadTextFile_Sheet1.Cells(row, 1).Text = "A1" : f.sprLoadTextFile_Sheet1.Cells(row, 2).Text = punch
            Next
            Assert.DoesNotContain(Press(f.butImportAttendanceData), Function(m) m.StartsWith("Attendance Details for the Period"))
            Assert.Equal(1, CInt(Scalar("Select Count(*) From [Daily Attendance] Where DeductorAssesseeNo=@p0 And EmployeeID=601 And AttendanceTime=@p1", AssesseeNo, day.AddHours(7))))
        Finally
            ' Dropping the index and the other organisation's row lets later tests write days for
            ' 601 again.
            Exec("Drop Index [IX_EmployeeDay] On [Employee Daily Attendance Details]")
            Exec("Delete From [Employee Daily Attendance Details] Where DeductorAssesseeNo=@p0", AssesseeNo + 1)
        End Try
    End Sub

    ''' <summary>
    ''' FindShiftApplicableToTime is called directly with hand-built rotation, shift-master and
    ''' daily tables.
    ''' </summary>
    <Fact>
    Public Sub ShiftForAPunchNoShiftFitsIsTheRotationsEvenWhenTheShiftMasterLacksIt()
        Dim rotation As New DataSet, master As New DataSet, daily As New DataTable
        rotation.Tables.Add().Columns.AddRange({New DataColumn("EmployeeID", GetType(Long)), New DataColumn("RDate", GetType(Date)), New DataColumn("ShiftID", GetType(Integer)), New DataColumn("SrNo", GetType(Integer)), New DataColumn("Branch")})
        rotation.Tables(0).Rows.Add(1, New Date(2025, 4, 1), 1, 1, "Main")
        ' Employee 1's rotation from 1 April lists shift 1 as SrNo 1 and shift 2 as SrNo 2.
        rotation.Tables(0).Rows.Add(1, New Date(2025, 4, 1), 2, 2, "Main") ' shift 2 is not in the shift master
        master.Tables.Add().Columns.AddRange({New DataColumn("BranchName"), New DataColumn("ShiftID", GetType(Integer)), New DataColumn("HalfDay"), New DataColumn("HalfDayIn", GetType(Date)), New DataColumn("HalfDayOUT", GetType(Date)), New DataColumn("InTime", GetType(Date)), New DataColumn("OutTime", GetType(Date))})
        ' The master knows only shift 1, 09:00 to 18:00, in branch Main.
        master.Tables(0).Rows.Add("Main", 1, "", DBNull.Value, DBNull.Value, New Date(1900, 1, 1, 9, 0, 0), New Date(1900, 1, 1, 18, 0, 0))
        daily.Columns.AddRange({New DataColumn("EmployeeID", GetType(Long)), New DataColumn("AttendanceDate", GetType(Date)), New DataColumn("NightShift", GetType(Integer)), New DataColumn("ShiftID", GetType(Integer))})
        Dim day = New Date(2025, 5, 5)
        ' 05:00 lies outside 09:00 to 18:00; the expected answer is shift 2, a shift only the
        ' rotation holds.
        Assert.Equal(2, frmImportAttendance.FindShiftApplicableToTime(day.AddHours(5), day, rotation, 1, day, daily, master)) ' 05:00 fits neither shift
        ' Employee 3 has no rotation row, and the result is 0.
        Assert.Equal(0, frmImportAttendance.FindShiftApplicableToTime(day.AddHours(5), day, rotation, 3, day, daily, master)) ' no rotation row
    End Sub

    <Fact>
    Public Sub MonthFirstDatesWithAOneDigitDayAreRead()
        Dim read As Date
        ' Month comes first in the format and neither part needs two digits: "5/3/2025" is read as
        ' 3 May, not 5 March.
        Assert.True(frmTimeTrackInterface.ConvertoDate("5/3/2025 09:15", read, "MM/dd/yyyy"))
        Assert.Equal(New Date(2025, 5, 3, 9, 15, 0), read)
        Assert.True(frmImportAttendance.ConvertoDate("5/3/2025", read, "MM/dd/yyyy"))
        Assert.Equal(New Date(2025, 5, 3), read)
    End Sub

    <Fact>
    Public Sub MultipleInstanceRegisterOpensOnTodayAndShowsTheDaysInAndOutOnEnter()
        Dim day = New Date(CInt(FY()), 5, 6)
        Exec("Insert Into [Daily Attendance Register](DeductorAssesseeNo,EmployeeID,AttendanceDate,AttendanceStatus) Values(@p0,601,@p1,'P')", AssesseeNo, day)
        Exec("Insert Into [Daily Attendance](DeductorAssesseeNo,EmployeeID,AttendanceDate,AttendanceStatus,AttendanceTime) Values(@p0,601,@p1,'IN',@p2),(@p0,601,@p1,'OUT',@p3)", AssesseeNo, day, day.AddHours(9), day.AddHours(18))
        ' With the option set, the same menu item opens frmMultipleInstancesAttendanceCalculation;
        ' AttendanceDateTests reaches frmAttendanceRegister through it with the option off.
        TPFormMain.blnUseMultipleInstanceAttendanceRegister = True ' the organisation's option, as its selection reads it
        ' The shared flag is reset in Finally, so tests that follow get the single register even
        ' if opening throws.
        Try
            RunMenu("AttendanceRegisterToolStripMenuItem1_Click")
        Finally
            TPFormMain.blnUseMultipleInstanceAttendanceRegister = False
        End Try
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmMultipleInstancesAttendanceCalculation
        ' The form opens on today's date with branch ALL; the date is then moved to 6 May.
        Assert.Equal(Today.ToString("dd/MM/yyyy"), f.mskAttenDate.Text)
        Assert.Equal("ALL", f.cboBranch.Text)
        f.mskAttenDate.Text = day.ToString("dd/MM/yyyy")
        ' Enter (character 13) in the date box loads the chosen day.
        Raise(f, "mskAttenDate_KeyPress", New KeyPressEventArgs(ChrW(13)))
        Dim sheet = f.sprDatewise_Sheet1
        Assert.Equal({"601", "1"}, {sheet.Cells(0, 0).Text, sheet.Cells(0, 1).Text})
        ' Columns 6 and 7 carry the day's IN and OUT times as dates: 09:00 and 18:00 from the
        ' Daily Attendance rows.
        Assert.Equal({day.AddHours(9), day.AddHours(18)}, {CDate(sheet.Cells(0, 6).Value), CDate(sheet.Cells(0, 7).Value)})
    End Sub

    <Fact>
    Public Sub MultipleInstanceRegisterSaysSavedOnlyWhenTheDayIsSaved()
        Dim day = New Date(CInt(FY()), 5, 8)
        ' Only this organisation's rows for the day are cleared, so Max(OutTime) sees just 602's
        ' row.
        Exec("Delete From [Daily Attendance Register] Where DeductorAssesseeNo=@p0 And AttendanceDate=@p1", AssesseeNo, day)
        Exec("Insert Into [Daily Attendance Register](DeductorAssesseeNo,EmployeeID,AttendanceDate,InTime,OutTime,AttendanceStatus) Values(@p0,602,@p1,@p2,@p3,'P')", AssesseeNo, day, day.AddHours(9), day.AddHours(18))
        TPFormMain.blnUseMultipleInstanceAttendanceRegister = True
        Try
            RunMenu("AttendanceRegisterToolStripMenuItem1_Click")
        Finally
            TPFormMain.blnUseMultipleInstanceAttendanceRegister = False
        End Try
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmMultipleInstancesAttendanceCalculation
        f.mskAttenDate.Text = day.ToString("dd/MM/yyyy")
        Raise(f, "mskAttenDate_KeyPress", New KeyPressEventArgs(ChrW(13)))
        f.sprDatewise_Sheet1.Cells(0, 7).Value = day.AddHours(19) ' the out time corrected
        ' EditChange is raised by hand because setting Value in code does not go through the
        ' editor.
        Raise(f, "sprDatewise_EditChange", New FarPoint.Win.Spread.EditorNotifyEventArgs(0, 7))
        Dim said = Raise(f, "btnSaveRegister_Click", EventArgs.Empty)
        Dim saved = CDate(Scalar("Select Max(OutTime) From [Daily Attendance Register] Where DeductorAssesseeNo=@p0 And EmployeeID=602 And AttendanceDate=@p1", AssesseeNo, day)) = day.AddHours(19)
        ' The message must appear exactly when the 19:00 out time was stored: both or neither.
        Assert.Equal(saved, said.Contains("Attendance Register Saved Successfully."))
    End Sub

    <Fact>
    Public Sub TimeTrackShowsTheLastDownloadedLogsAndClearsThemAndTransfersOnlyWithDates()
        Dim punch = New Date(CInt(FY()), 5, 7, 9, 5, 0)
        Exec("Delete From [Temp Attendance Machine Data]")
        ' A7's single punch at 09:05 on 7 May, with the date stored as dd/MM/yyyy text.
        Exec("Insert Into [Temp Attendance Machine Data](AttendanceDate,EmployeeCode,AttendanceTime) Values(@p0,'A7',@p1)", punch.ToString("dd/MM/yyyy"), punch)
        ' Without AttDevices.txt there is no saved device list, which the last assert expects the
        ' form to say.
        File.Delete(Path.Combine(Application.StartupPath, "AttDevices.txt"))
        RunMenu("ToolStripMenuItem5_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmTimeTrackInterface
        Raise(f, "btnLastDownlogs_Click", EventArgs.Empty)
        ' The last downloaded logs show the punch's full date and time, then the employee code.
        Assert.Equal({punch.ToString("dd/MM/yyyy HH:mm:ss"), "A7"}, {f.sprLog_Sheet1.Cells(0, 0).Text, f.sprLog_Sheet1.Cells(0, 1).Text})
        Raise(f, "btnClearLog_Click", EventArgs.Empty)
        Assert.Equal(0, f.sprLog_Sheet1.NonEmptyRowCount)
        f.mskDateFrom.Text = ""
        ' An empty from date stops the transfer before any data is moved.
        Assert.Contains("Please enter the proper dates.", Raise(f, "butTransferData_Click", EventArgs.Empty))
        Assert.Contains("No device list is saved yet.", Raise(f, "Button1_Click", EventArgs.Empty))
    End Sub

    <Fact>
    Public Sub DownloadFromATerminalWithANonNumericCodeListsEachPunchOnce()
        Dim device = Path.Combine(Path.GetTempPath(), "device-mixed-codes.txt")
        ' Three punches fall within 11 to 13 May; the download must show each of them once.
        File.WriteAllLines(device, {"101,2025-05-12 09:00", "A5,2025-05-12 09:10", "102,2025-05-12 18:00"}) ' A5 hands the read to the fallback reader
        Environment.SetEnvironmentVariable("ZKEM_LOG_FILE", device)
        Try
            ' Disposing the default instance makes RunMenu open a fresh form, with an empty log
            ' sheet and device list.
            Global.BrivoTra.My.MyProject.Forms.frmTimeTrackInterface.Dispose()
            RunMenu("ToolStripMenuItem5_Click")
            Dim f = Global.BrivoTra.My.MyProject.Forms.frmTimeTrackInterface
            ' One device is ticked in column 4, with address 127.0.0.1.
            f.sprDevice_Sheet1.Cells(0, 0).Text = "1" : f.sprDevice_Sheet1.Cells(0, 2).Text = "127.0.0.1" : f.sprDevice_Sheet1.Cells(0, 4).Value = True
            f.mskDateFrom.Text = "11/05/2025" : f.mskDateTo.Text = "13/05/2025"
            Press(f.btnDownLoadLogs)
            ' Exactly three rows, one per device line, so no punch is listed twice.
            Assert.Equal(3, f.sprLog_Sheet1.NonEmptyRowCount)
        Finally
            ' Clearing the variable keeps later downloads from reading this file.
            Environment.SetEnvironmentVariable("ZKEM_LOG_FILE", Nothing)
        End Try
    End Sub
End Class

''' <summary>The muster roll cum wages register of an organisation with its year settings and salary structure.</summary>
<Collection("Program")>
Public Class MusterRollTests

    ''' <summary>
    ''' Column 2 is hidden and saved, and must stay hidden after the form reopens. Restoring the
    ''' default shows it again and removes the saved settings. Deleting the month then removes its
    ''' saved register rows.
    ''' </summary>
    <Fact>
    Public Sub MusterRollKeepsTheHiddenColumnsSavedUntilTheDefaultIsRestoredAndDeletesTheMonth()
        FormsOrg.Open() ' with the year's months and a salary structure, as the register reads them
        Dim year = Left(Global.BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        ' The year's range starts in April on day 01 and ends at month end; the register reads its
        ' months from this row.
        Exec("Insert Into [Deductor FY Range Info] (DeductorAssesseeNo,FinancialYear,StartingYear,MonthStartFrom,MonthEndAT,MonthOf,WeekStartFrom,WeekEndAt) Values (@p0,@p1,'APR','01','Month End','1','Monday','Sunday')", FormsOrg.AssesseeNo, year)
        Exec("Insert Into [Deductor Salary Structure](AssesseeNo,DeductorId,FinancialYear,SalaryDetails,PFApplicable) Values(@p0,@p1,@p2,'Wages','1')", FormsOrg.AssesseeNo, FormsOrg.DeductorId, year)
        RunMenu("MusterRollCumWagesRegisterToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmMasterRollCumWagesRegister
        Dim sheet = f.sprMasterCumWagReg_Sheet1
        sheet.Columns(2).Visible = False ' hidden by the user
        ' Saving stores the sheet's column settings; they are read back when the form next opens.
        Assert.Contains("Settings saved successfully.", Press(f.btnSaveSetting))
        Answering(Sub() f.Close())
        RunMenu("MusterRollCumWagesRegisterToolStripMenuItem_Click")
        f = Global.BrivoTra.My.MyProject.Forms.frmMasterRollCumWagesRegister
        Assert.False(f.sprMasterCumWagReg_Sheet1.Columns(2).Visible)
        ' Column 1 stays visible after reopening, so only the hidden column was changed.
        Assert.True(f.sprMasterCumWagReg_Sheet1.Columns(1).Visible)
        Raise(f, "RestoreDefaultSettingToolStripMenuItem_Click", EventArgs.Empty)
        Assert.True(f.sprMasterCumWagReg_Sheet1.Columns(2).Visible)
        ' The restore also removes the saved rows for sprMasterCumWagReg, so the next opening uses
        ' the defaults.
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Spread Settings] Where DeductorAssesseeNo=@p0 And SpreadName='sprMasterCumWagReg'", FormsOrg.AssesseeNo)))
        ' The month's saved register is deleted once the question is answered yes.
        Exec("Insert Into [MRCWREmlpoyeeDetails](EmployeeID,DeductorAssesseeNo,Month,FY,FullNameOfEmp) Values(1,@p0,@p1,@p2,'Emp1 Rao')", FormsOrg.AssesseeNo, f.cboMonth.Text, year)
        Assert.Contains(Press(f.btnDelete), Function(m) m.StartsWith("Are you sure you want to delete the saved Muster Roll cum Wages Register of "))
        ' No saved register rows remain for the organisation after the delete.
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [MRCWREmlpoyeeDetails] Where DeductorAssesseeNo=@p0", FormsOrg.AssesseeNo)))
    End Sub
End Class
