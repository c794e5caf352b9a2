Imports BrivoTra

''' <summary>Two employees added on the employee screen: their device punches downloaded and transferred, and Delete All.</summary>
<Collection("Program")>
Public Class TransferAndDeleteTests

    ''' <summary>
    ''' Each read returns the project's default instance, so a test keeps working with whichever
    ''' employee screen is current.
    ''' </summary>
    Private Shared ReadOnly Property Emp As frmEmployeeIndex
        Get
            Return Global.BrivoTra.My.MyProject.Forms.frmEmployeeIndex
        End Get
    End Property

    ''' <summary>One shift given to both employees from April 2024, as the shift and rotation screens save it.</summary>
    Private Shared Sub OneShiftForBoth()
        Dim assesseeNo = TPFormMain.intDeductorAssesseeNo
        ' Only the time part of the in and out times matters; 1 January 1900 serves as their date
        ' part.
        Exec("Insert Into [ShiftMaster](DeductorAssesseeNo,BranchName,ShiftID,ShiftName,ShiftCode,InTime,OutTime) Values(@p0,'',1,'General','G',@p1,@p2)", assesseeNo, New Date(1900, 1, 1, 9, 0, 0), New Date(1900, 1, 1, 18, 0, 0))
        Exec("Insert Into [RotationMaster](DeductorAssesseeNo,RotationID,PatternName,RotationType,RotationPeriod,NoOfShift) Values(@p0,1,'General',1,0,1)", assesseeNo)
        Exec("Insert Into [RotationDetails](DeductorAssesseeNo,RotationID,Branch,ShiftID,SrNo) Values(@p0,1,'',1,1)", assesseeNo)
        Exec("Insert Into [EmployeeShiftDetails](DeductorAssesseeNo,EmployeeID,RotationID,RDate,CurrentShift) Values(@p0,1,1,@p1,1),(@p0,2,1,@p1,1)", assesseeNo, #4/1/2024#)
    End Sub

    ''' <summary>
    ''' Runs a save of Asha's punches of the day while the database refuses her day row: another organisation has her
    ''' employee number on that day under a unique index. Returns the messages and whether her attendance stored
    ''' before for that day (an IN at 07:00) is still there.
    ''' </summary>
    Private Shared Function SaveRefusedKeepsTheDay(day As Date, save As Func(Of frmTimeTrackInterface, List(Of String))) As (said As List(Of String), kept As Boolean)
        ' The order matters: employees, their shift, then Asha's stored 07:00 IN, then another
        ' organisation's row for her employee number, and the unique index last.
        TwoEmployees()
        OneShiftForBoth()
        Dim assesseeNo = TPFormMain.intDeductorAssesseeNo
        Exec("Insert Into [Daily Attendance](DeductorAssesseeNo,EmployeeID,AttendanceDate,AttendanceStatus,AttendanceTime) Values(@p0,1,@p1,'IN',@p2)", assesseeNo, day, day.AddHours(7))
        ' The row goes under assesseeNo + 1, so with the index on EmployeeID and AttendanceDate
        ' alone, any insert of employee 1's row for that day fails.
        Exec("Insert Into [Employee Daily Attendance Details](DeductorAssesseeNo,EmployeeID,AttendanceDate,ShiftID,RotationID) Values(@p0,1,@p1,1,1)", assesseeNo + 1, day)
        Exec("Create Unique Index [IX_EmployeeDay] On [Employee Daily Attendance Details](EmployeeID,AttendanceDate)")
        Try
            ' The old default screen is disposed, so the menu builds a new one for the current
            ' organisation instead of reusing one from an earlier test.
            Global.BrivoTra.My.MyProject.Forms.frmTimeTrackInterface.Dispose()
            RunMenu("ToolStripMenuItem5_Click")
            Dim said = save(Global.BrivoTra.My.MyProject.Forms.frmTimeTrackInterface)
            ' kept is True only if exactly one attendance row still carries the 07:00 time,
            ' meaning the failed save did not remove it.
            Return (said, CInt(Scalar("Select Count(*) From [Daily Attendance] Where DeductorAssesseeNo=@p0 And AttendanceTime=@p1", assesseeNo, day.AddHours(7))) = 1)
        Finally
            ' The index and the other organisation's row are removed even when the save throws, so
            ' later tests can write day rows again.
            Exec("Drop Index [IX_EmployeeDay] On [Employee Daily Attendance Details]")
            Exec("Delete From [Employee Daily Attendance Details] Where DeductorAssesseeNo=@p0", assesseeNo + 1)
        End Try
    End Function

    ''' <summary>A fresh start, Acme Works picked, Asha and Ravi added with the device codes 101 and 102.</summary>
    Private Shared Sub TwoEmployees()
        EmployeeTests.OpenEmployees()
        ' Each pair is a first name and the attendance ID that the device punches use, 101 for
        ' Asha and 102 for Ravi.
        For Each e In {({"Asha", "101"}), ({"Ravi", "102"})}
            ' No message may appear while adding, so a validation warning fails the test here.
            Assert.Empty(Answering(Sub()
                                       Emp.cmdAddEmployee1.PerformClick()
                                       Emp.txtEmpFirstName.Text = e(0)
                                       Emp.txtempJoinDate.Text = "01/04/2024"
                                       Emp.txtAttendanceID.Text = e(1)
                                       Emp.cmdAddUpdateEmployee1.PerformClick()
                                   End Sub))
        Next
    End Sub

    <Fact>
    Public Sub TransferredPunchesAreSavedWithTheirDatesAndASecondTransferReplacesThem()
        TwoEmployees()
        OneShiftForBoth()
        Dim device = Path.Combine(Path.GetTempPath(), "device-punches.txt")
        File.WriteAllLines(device, {"101,2025-05-12 09:00", "102,2025-05-12 09:05", "101,2025-05-12 18:00", "102,2025-05-12 17:55",
                                    "101,2025-05-13 09:02", "102,2025-05-13 08:58", "101,2025-05-13 18:01", "102,2025-05-13 18:03"})
        ' The variable names the punch file the download reads; it is cleared right after, so
        ' later downloads do not pick it up.
        Environment.SetEnvironmentVariable("ZKEM_LOG_FILE", device)
        Global.BrivoTra.My.MyProject.Forms.frmTimeTrackInterface.Dispose() ' one an earlier test left open on its organisation
        RunMenu("ToolStripMenuItem5_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmTimeTrackInterface
        f.sprDevice_Sheet1.Cells(0, 0).Text = "1" : f.sprDevice_Sheet1.Cells(0, 2).Text = "127.0.0.1" : f.sprDevice_Sheet1.Cells(0, 4).Value = True
        ' Dates are entered day first, so 12/05/2025 is 12 May.
        f.mskDateFrom.Text = "12/05/2025" : f.mskDateTo.Text = "13/05/2025"
        Assert.Contains("Logs Downloaded Successfully", Press(f.btnDownLoadLogs))
        Environment.SetEnvironmentVariable("ZKEM_LOG_FILE", Nothing)
        For i = 1 To 2
            Assert.Contains(Press(f.butTransferData), Function(m) m.StartsWith("Attendance Details for the Period from 12/05/2025 to 13/05/2025 imported successfully."))
            For Each day In {#5/12/2025#, #5/13/2025#} ' an IN and an OUT of each employee, and each one's shift of the day
                Assert.Equal(4, CInt(Scalar("Select Count(*) From [Daily Attendance] Where AttendanceDate=@p0", day)))
                Assert.Equal(2, CInt(Scalar("Select Count(*) From [Employee Daily Attendance Details] Where AttendanceDate=@p0", day)))
            Next
            ' 8 in total is 4 rows for each of the two days, so no rows from the first pass remain
            ' beside the second.
            Assert.Equal(8, CInt(Scalar("Select Count(*) From [Daily Attendance]")))
        Next
    End Sub

    <Fact>
    Public Sub TransferTheDatabaseRefusesKeepsTheAttendanceStoredForThePeriod()
        Dim device = Path.Combine(Path.GetTempPath(), "device-one-day.txt")
        File.WriteAllLines(device, {"101,2025-05-12 09:00", "101,2025-05-12 18:00"})
        Environment.SetEnvironmentVariable("ZKEM_LOG_FILE", device)
        Try
            Dim r = SaveRefusedKeepsTheDay(#5/12/2025#, Function(f)
                                                            f.sprDevice_Sheet1.Cells(0, 0).Text = "1" : f.sprDevice_Sheet1.Cells(0, 2).Text = "127.0.0.1" : f.sprDevice_Sheet1.Cells(0, 4).Value = True
                                                            f.mskDateFrom.Text = "12/05/2025" : f.mskDateTo.Text = "13/05/2025"
                                                            Assert.Contains("Logs Downloaded Successfully", Press(f.btnDownLoadLogs))
                                                            Return Press(f.butTransferData)
                                                        End Function)
            ' Only the success line is ruled out; whatever error text the refused save shows is
            ' not checked.
            Assert.DoesNotContain(r.said, Function(m) m.StartsWith("Attendance Details for the Period"))
            Assert.True(r.kept)
        Finally
            ' Cleared in Finally, so a failed assertion does not leave later downloads reading
            ' this file.
            Environment.SetEnvironmentVariable("ZKEM_LOG_FILE", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub DownloadWhoseSaveTheDatabaseRefusesKeepsTodaysStoredAttendance()
        Dim device = Path.Combine(Path.GetTempPath(), "device-today.txt")
        File.WriteAllLines(device, {"101," & Today.ToString("yyyy-MM-dd") & " 09:00", "101," & Today.ToString("yyyy-MM-dd") & " 18:00"})
        Environment.SetEnvironmentVariable("ZKEM_LOG_FILE", device)
        Try
            Dim r = SaveRefusedKeepsTheDay(Today, Function(f)
                                                      f.sprDevice_Sheet1.Cells(0, 0).Text = "1" : f.sprDevice_Sheet1.Cells(0, 2).Text = "127.0.0.1" : f.sprDevice_Sheet1.Cells(0, 4).Value = True
                                                      ' DownloadLog is called directly with Nothing, so
                                                      ' only the download and its save run, without the
                                                      ' transfer button.
                                                      Return Answering(Sub() f.DownloadLog(Nothing))
                                                  End Function)
            Assert.DoesNotContain("Attendance Imported Successfully", r.said)
            Assert.True(r.kept)
        Finally
            Environment.SetEnvironmentVariable("ZKEM_LOG_FILE", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub DeleteAllEmployeesLeavesNoRowOfThem()
        TwoEmployees()
        Dim assesseeNo = TPFormMain.intDeductorAssesseeNo
        ' Rows of theirs in tables that each batch of the delete picks through [EmployeeInfo], named before and after it.
        Exec("Insert Into [SalDetail](AssesseeNo,AY) Select AssesseeNo,'2025' From [EmployeeInfo]")
        Exec("Insert Into [Employee TDS Computation Details](EmployeeAssesseeNo,FY) Select AssesseeNo,'2025' From [EmployeeInfo]")
        Exec("Insert Into [Employee Attached Documents](DeductorAssesseeNo,EmployeeID,DocName) Select @p0,EmployeeID,'offer.txt' From [EmployeeInfo]", assesseeNo)
        Exec("Insert Into [LeaveManagement](DeductorAssesseeNo,EmployeeID,LeaveType,LeaveDays) Select @p0,EmployeeID,'Sick Leave',1 From [EmployeeInfo]", assesseeNo)
        Dim deleteAll = GetType(frmEmployeeIndex).GetMethod("DeleteAllEmployeesToolStripMenuItem_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        ' The private handler is invoked by reflection; answering "Yes" confirms the delete, and
        ' exactly one message, the confirmation, is expected.
        Assert.Single(Answering(Sub() deleteAll.Invoke(Emp, {Emp, EventArgs.Empty}), answer:="Yes"))
        For Each table In {"EmployeeInfo", "SalDetail", "Employee TDS Computation Details", "Employee Attached Documents", "LeaveManagement"}
            ' The table name is part of both sides of the comparison, so a failure names the table
            ' that still has rows.
            Assert.Equal(table & ": 0", table & ": " & CStr(Scalar("Select Count(*) From [" & table & "]")))
        Next
    End Sub
End Class
