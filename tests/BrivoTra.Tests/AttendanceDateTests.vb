Imports BrivoTra

''' <summary>Attendance saved from machine logs carries its dates.</summary>
<Collection("Program")>
Public Class AttendanceDateTests

    Public Sub New()
        Org.Ready()
    End Sub

    ''' <summary>A shift (09:00-18:00) given to employee 601 from April, as the shift and rotation screens save it; his device code A1.</summary>
    Friend Shared Sub ShiftFor601()
        Exec("Delete From [ShiftMaster] Where DeductorAssesseeNo=@p0 And ShiftID=92; Delete From [RotationMaster] Where DeductorAssesseeNo=@p0 And RotationID=92; Delete From [RotationDetails] Where DeductorAssesseeNo=@p0 And RotationID=92; Delete From [EmployeeShiftDetails] Where DeductorAssesseeNo=@p0 And EmployeeID=601", AssesseeNo)
        Exec("Insert Into [ShiftMaster](DeductorAssesseeNo,BranchName,ShiftID,ShiftName,ShiftCode,InTime,OutTime) Values(@p0,'',92,'General','G',@p1,@p2)", AssesseeNo, New Date(1900, 1, 1, 9, 0, 0), New Date(1900, 1, 1, 18, 0, 0))
        Exec("Insert Into [RotationMaster](DeductorAssesseeNo,RotationID,PatternName,RotationType,RotationPeriod,NoOfShift) Values(@p0,92,'General',1,0,1)", AssesseeNo)
        Exec("Insert Into [RotationDetails](DeductorAssesseeNo,RotationID,Branch,ShiftID,SrNo) Values(@p0,92,'',92,1)", AssesseeNo)
        Exec("Insert Into [EmployeeShiftDetails](DeductorAssesseeNo,EmployeeID,RotationID,RDate,CurrentShift) Values(@p0,601,92,@p1,1)", AssesseeNo, New Date(CInt(FY()), 4, 1))
        Exec("Update [EmployeeInfo] Set EmployeeAttendanceID='A1' Where EmployeeId=601")
    End Sub

    <Fact>
    Public Sub MachineLogsLoadedFromTheOrganisationListAreSavedWithTheirDate()
        ShiftFor601()
        Dim day = New Date(CInt(FY()), 5, 12)
        ' The log table, as the organisation list's Load creates it (a test before may have made the database anew).
        GetType(frmOrganisationIndex).GetMethod("UpdateTableInfo", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(OrganisationTests.Org, Nothing)
        Exec("Delete From [Daily Attendance] Where EmployeeID=601; Delete From [Employee Daily Attendance Details] Where EmployeeID=601; Delete From [AttendanceMachineLogs]")
        Exec("Insert Into [AttendanceMachineLogs](EmployeeCode,AttendanceDate,AttendanceTime) Values('A1',@p0,@p1),('A1',@p0,@p2)", day.ToString("dd/MM/yyyy"), day.AddHours(9), day.AddHours(18))
        ' The organisation list's button, shown to some licences only, runs this job.
        Assert.Contains("Attendance Imported Successfully", Raise(OrganisationTests.Org, "btnLoadAttendanceMachineLogs_Click", EventArgs.Empty))
        ' The daily register of that day shows him in and out.
        RunMenu("AttendanceRegisterToolStripMenuItem1_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmAttendanceRegister
        Answering(Sub() f.cboAttendanceTYPE.SelectedIndex = 0)
        f.mskAttenDate.Text = day.ToString("dd/MM/yyyy")
        Raise(f, "mskAttenDate_KeyPress", New KeyPressEventArgs(ChrW(13)))
        Dim sheet = f.sprDatewise_Sheet1
        Assert.Equal({"Emp1 Rao", "12/05/" & FY(), "09:00:00", "18:00:00", "9.00", "P"}, {5, 6, 7, 8, 13, 15}.Select(Function(c) sheet.Cells(0, c).Text))
        ' Out at 13:00 and back in at 14:05: the hour and five minutes away is the delay column's, in hours.minutes.
        Exec("Insert Into [Daily Attendance](DeductorAssesseeNo,EmployeeID,AttendanceDate,AttendanceStatus,AttendanceTime) Values(@p0,601,@p1,'OUT',@p2),(@p0,601,@p1,'IN',@p3)", AssesseeNo, day, day.AddHours(13), day.AddMinutes(14 * 60 + 5))
        Raise(f, "mskAttenDate_KeyPress", New KeyPressEventArgs(ChrW(13)))
        Assert.Equal({"09:00:00", "18:00:00"}, {7, 8}.Select(Function(c) sheet.Cells(0, c).Text))
        Assert.Equal(1.05, CDbl(sheet.Cells(0, 35).Value))
        Answering(Sub() f.Close())
    End Sub

    ''' <summary>The machine logs of 601 on a day, loaded from the organisation list.</summary>
    Private Shared Sub LoadLogs(day As Date)
        GetType(frmOrganisationIndex).GetMethod("UpdateTableInfo", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(OrganisationTests.Org, Nothing)
        Exec("Delete From [Daily Attendance] Where EmployeeID=601; Delete From [Employee Daily Attendance Details] Where EmployeeID=601; Delete From [AttendanceMachineLogs]")
        Exec("Insert Into [AttendanceMachineLogs](EmployeeCode,AttendanceDate,AttendanceTime) Values('A1',@p0,@p1),('A1',@p0,@p2)", day.ToString("dd/MM/yyyy"), day.AddHours(9), day.AddHours(18))
        Raise(OrganisationTests.Org, "btnLoadAttendanceMachineLogs_Click", EventArgs.Empty)
    End Sub

    ''' <summary>Two punches of a day give one IN and one OUT, not a set for each log row.</summary>
    <Fact>
    Public Sub EachPunchOfADayIsSavedOnce()
        ShiftFor601()
        LoadLogs(New Date(CInt(FY()), 5, 14))
        Assert.Equal(2, CInt(Scalar("Select Count(*) From [Daily Attendance] Where EmployeeID=601")))
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [Daily Attendance] Where EmployeeID=601 And AttendanceStatus='IN'")))
    End Sub

    ''' <summary>With two shifts rotated each half month from 1 May, the punches of 20 May are in the second shift.</summary>
    <Fact>
    Public Sub PunchesInTheSecondHalfOfAMonthTakeTheHalfMonthsShift()
        ShiftFor601()
        Exec("Delete From [ShiftMaster] Where DeductorAssesseeNo=@p0 And ShiftID=93", AssesseeNo)
        Exec("Insert Into [ShiftMaster](DeductorAssesseeNo,BranchName,ShiftID,ShiftName,ShiftCode,InTime,OutTime) Values(@p0,'',93,'First','F',@p1,@p2)", AssesseeNo, New Date(1900, 1, 1, 9, 0, 0), New Date(1900, 1, 1, 18, 0, 0))
        Exec("Update [RotationMaster] Set RotationPeriod=1, NoOfShift=2 Where DeductorAssesseeNo=@p0 And RotationID=92; Update [RotationDetails] Set ShiftID=93 Where DeductorAssesseeNo=@p0 And RotationID=92", AssesseeNo)
        Exec("Insert Into [RotationDetails](DeductorAssesseeNo,RotationID,Branch,ShiftID,SrNo) Values(@p0,92,'',92,2)", AssesseeNo)
        Exec("Update [EmployeeShiftDetails] Set RDate=@p1 Where DeductorAssesseeNo=@p0 And EmployeeID=601", AssesseeNo, New Date(CInt(FY()), 5, 1))
        LoadLogs(New Date(CInt(FY()), 5, 20))
        Dim shift = Scalar("Select ShiftID From [Employee Daily Attendance Details] Where EmployeeID=601")
        Exec("Delete From [ShiftMaster] Where DeductorAssesseeNo=@p0 And ShiftID=93", AssesseeNo)
        ShiftFor601()
        Assert.Equal(92, CInt(shift))
    End Sub
End Class
