Imports BrivoTra

''' <summary>
''' The daily and monthly attendance registers of the test organisation (see Org), the Early / Late report's mail to
''' each employee, and an organisation deleted from the organisation list.
''' </summary>
<Collection("Program")>
Public Class RegistersDeletionAndMailTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so Org.Ready runs before every test in this
    ''' class.
    ''' </summary>
    Public Sub New()
        Org.Ready()
    End Sub

    ''' <summary>Answers each InputBox with the text given.</summary>
    Private Shared Sub Typing(text As String, d As Form)
        ' Used as Answering's dialog handler: the first text box of the InputBox gets the text,
        ' then its accept button is pressed.
        d.Controls.OfType(Of TextBox)().First().Text = text
        d.AcceptButton.PerformClick()
    End Sub

    ''' <summary>The daily attendance register of the given day of May, with 601 and 602 (attendance codes A1 and A2)
    ''' on the 09:00-18:00 shift and only the given machine punches (code, hour of the day) loaded.</summary>
    Private Shared Function DailyRegisterOf(dayOfMay As Integer, ParamArray punches() As Tuple(Of String, Double)) As frmAttendanceRegister
        ' Employee 602 is given rotation 92 from 1 April, in step with 601's shift, and any
        ' earlier shift row of 602 is removed first so only this one applies.
        AttendanceDateTests.ShiftFor601()
        Exec("Delete From [EmployeeShiftDetails] Where DeductorAssesseeNo=@p0 And EmployeeID=602", AssesseeNo)
        Exec("Insert Into [EmployeeShiftDetails](DeductorAssesseeNo,EmployeeID,RotationID,RDate,CurrentShift) Values(@p0,602,92,@p1,1)", AssesseeNo, New Date(CInt(FY()), 4, 1))
        Dim day = New Date(CInt(FY()), 5, dayOfMay)
        ' The organisation form's private table refresh is invoked by reflection so the form sees
        ' the shift rows just written.
        GetType(frmOrganisationIndex).GetMethod("UpdateTableInfo", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(OrganisationTests.Org, Nothing)
        ' Daily attendance, machine logs and this organisation's register are all cleared, so only
        ' the punches passed in are loaded.
        Exec("Delete From [Daily Attendance] Where EmployeeID In (601,602); Delete From [Employee Daily Attendance Details] Where EmployeeID In (601,602); Delete From [AttendanceMachineLogs]; Delete From [Daily Attendance Register] Where DeductorAssesseeNo=@p0", AssesseeNo)
        For Each punch In punches
            ' The date is stored as dd/MM/yyyy text and the time as the day plus the given hours.
            ' For example, 9.5 becomes 09:30 and 18.25 becomes 18:15.
            Exec("Insert Into [AttendanceMachineLogs](EmployeeCode,AttendanceDate,AttendanceTime) Values(@p0,@p1,@p2)", punch.Item1, day.ToString("dd/MM/yyyy"), day.AddHours(punch.Item2))
        Next
        ' The machine logs are loaded through the organisation form's own click handler, as the
        ' button would load them.
        Raise(OrganisationTests.Org, "btnLoadAttendanceMachineLogs_Click", EventArgs.Empty)
        RunMenu("AttendanceRegisterToolStripMenuItem1_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmAttendanceRegister
        ' Choosing the daily type runs inside Answering because the change may show a message that
        ' would otherwise block.
        Answering(Sub() f.cboAttendanceTYPE.SelectedIndex = 0)
        f.mskAttenDate.Text = day.ToString("dd/MM/yyyy")
        ' An Enter key press (character 13) on the date box is what fills the register for that
        ' date.
        Raise(f, "mskAttenDate_KeyPress", New KeyPressEventArgs(ChrW(13)))
        Return f
    End Function

    <Fact>
    Public Sub DailyRegisterShowsNoFiguresForAnEmployeeWithoutPunches()
        Dim f = DailyRegisterOf(13, Tuple.Create("A1", 9.5), Tuple.Create("A1", 18.0))
        Dim sheet = f.sprDatewise_Sheet1
        ' Emp1 came at 09:30 for the 09:00-18:00 shift: late 0.30, worked 8.30; Emp2 has no punches that day.
        Assert.Equal({"Emp1 Rao", "0.3", "8.3"}, {5, 9, 13}.Select(Function(c) CStr(If(c = 5, sheet.Cells(0, c).Text, Val(sheet.Cells(0, c).Value)))))
        ' Employee 602's row is found by its code in column 0, since the row order is not relied
        ' on.
        Dim row = Enumerable.Range(0, sheet.RowCount).First(Function(r) sheet.Cells(r, 0).Text = "602")
        ' Without punches, the figures in columns 9, 10, 11 and 13 are all zero rather than
        ' derived from an empty time.
        Assert.Equal({0.0, 0.0, 0.0, 0.0}, {9, 10, 11, 13}.Select(Function(c) Val(sheet.Cells(row, c).Value)))
        Assert.Equal("A", sheet.Cells(row, 15).Text)
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub DailyRegisterKeepsOneRowForEachOfTwoEmployeesOfTheSameName()
        ' Employee 602 gets code A2 and the first name Emp1, so both employees share one full
        ' name. Finally restores only the first name.
        Exec("Update [EmployeeInfo] Set EmployeeAttendanceID='A2', FirstName='Emp1' Where EmployeeId=602") ' two of the name Emp1 Rao
        Try
            Dim f = DailyRegisterOf(15, Tuple.Create("A1", 9.0), Tuple.Create("A2", 9.25), Tuple.Create("A1", 18.0), Tuple.Create("A2", 18.25))
            Dim sheet = f.sprDatewise_Sheet1
            ' Only rows coded 601 or 602 are taken. Each must appear once with its own times: 601
            ' from 09:00 to 18:00, and 602 from 09:15 to 18:15 (9.25 and 18.25 hours).
            Assert.Equal({"601|09:00:00|18:00:00", "602|09:15:00|18:15:00"}, Enumerable.Range(0, sheet.NonEmptyRowCount).Where(Function(r) sheet.Cells(r, 0).Text = "601" Or sheet.Cells(r, 0).Text = "602").Select(Function(r) String.Join("|", {0, 7, 8}.Select(Function(c) sheet.Cells(r, c).Text))))
            Answering(Sub() f.Close())
        Finally
            Exec("Update [EmployeeInfo] Set FirstName='Emp2' Where EmployeeId=602")
        End Try
    End Sub

    <Fact>
    Public Sub MonthlyRegisterOpensWithTheDefaultCodesWhenNoneWereSaved()
        ' With no attendance codes saved for the organisation, the form must fall back to its
        ' default codes. One absent day on 2 May is the only register row.
        Exec("Delete From [AttendanceCode] Where DeductorAssesseeNo=@p0; Delete From [Daily Attendance Register] Where DeductorAssesseeNo=@p0", AssesseeNo)
        Exec("Insert Into [Daily Attendance Register] (DeductorAssesseeNo,EmployeeID,Branch,Department,EmpCode,EmpName,AttendanceDate,TotalWorkinhHr,AttendanceStatus,AttendanceCodeID) Values (@p0,605,'','','5','Emp5 Rao',@p1,0,'A',11)",
             AssesseeNo, New Date(CInt(FY()), 5, 2))
        RunMenu("AttendanceRegisterToolStripMenuItem1_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmAttendanceRegister
        Answering(Sub() f.cboMonth.Text = "MAY")
        ' Assert.Empty shows that Show Result raised no message box at all.
        Assert.Empty(Answering(Sub() f.butShowResult.PerformClick()))
        Dim sheet = f.sprMonthlyRegister_Sheet1
        Assert.Equal({"Emp5 Rao", "A"}, {sheet.Cells(0, 2).Text, sheet.Cells(0, 12).Text})
        ' The colours are compared by ARGB value, since Color equality also compares the colour's
        ' name, not only its value.
        Assert.Equal(System.Drawing.Color.LightCoral.ToArgb(), sheet.Cells(0, 12).BackColor.ToArgb())
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub EarlyLateReportMailsEachEmployeeHisOwnCount()
        ' A fresh folder per run, named by a GUID, so files left from an earlier run are never
        ' counted below.
        Dim pickup = Path.Combine(Path.GetTempPath(), "tst-outlook-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("OUTLOOK_PICKUP_DIR", pickup)
        Environment.SetEnvironmentVariable("OUTLOOK_ACCOUNTS", "pay@acme.example")
        Try
            Dim main = Global.BrivoTra.My.MyProject.Forms.frmTaxProMainForm
            main.MailSettingsToolStripMenuItem.PerformClick()
            Dim settings = Global.BrivoTra.My.MyProject.Forms.frmE_mailSetting
            settings.txtMailAddress.Text = "pay@acme.example"
            settings.optOutlook.Checked = True
            ' The mail settings are saved with the Outlook option and the same sender account
            ' listed in OUTLOOK_ACCOUNTS.
            Answering(Sub() settings.btnSave.PerformClick())
            settings.Close()
            ' Each address is built from the EmpID column, so employees 601 and 602 get the two
            ' addresses the asserts look for.
            Exec("Update [EmployeeInfo] Set EMail='emp' + EmpID + '@acme.example' Where EmployeeId In (601,602)")
            Exec("Delete From [Daily Attendance Register] Where DeductorAssesseeNo=@p0", AssesseeNo)
            Dim day = New Date(CInt(FY()), 5, 2)
            ' Employee 601 is late once and never early; employee 602 is late once and early once.
            ' The mails must carry these per-employee counts.
            Exec("Insert Into [Daily Attendance Register] (DeductorAssesseeNo,EmployeeID,AttendanceDate,NoHrLate,LateCount,NoHrEarlyGoing,EarlyCount) Values (@p0,601,@p1,0.3,1,0,0),(@p0,602,@p1,0.1,1,0.2,1)",
                 AssesseeNo, day)
            RunMenu("MISReportsNewToolStripMenuItem6_Click")
            Dim f = Global.BrivoTra.My.MyProject.Forms.frmMISReportNew
            ' The report asks for a date through an InputBox, which Typing answers with 2 May.
            Answering(Sub() f.EarlyLateCountReportToolStripMenuItem1.PerformClick(), Sub(d) Typing(day.ToString("dd/MM/yyyy"), d))
            Assert.Contains("Mail sent to 2 of 2 employee(s).", Answering(Sub() f.sprReport.ContextMenuStrip.Items("EMailEalryLateReportToAllEmployeesToolStripMenuItem").PerformClick()))
            ' Each file in the pickup folder is one mail; their texts are read so each recipient's
            ' body can be checked.
            Dim mails = Directory.GetFiles(pickup).Select(Function(p) File.ReadAllText(p)).ToArray()
            Assert.Single(mails, Function(m) m.Contains("To: emp1@acme.example") And m.Contains("Total Late Count : 1  Early Count : 0"))
            ' Assert.Single proves each employee got exactly one mail, and that it holds his own
            ' counts, not the other's.
            Assert.Single(mails, Function(m) m.Contains("To: emp2@acme.example") And m.Contains("Total Late Count : 1  Early Count : 1"))
            Answering(Sub() f.Close())
        Finally
            ' The variables and addresses are cleared in Finally, so later tests neither write
            ' mail files nor find addresses.
            Environment.SetEnvironmentVariable("OUTLOOK_PICKUP_DIR", Nothing)
            Environment.SetEnvironmentVariable("OUTLOOK_ACCOUNTS", Nothing)
            Exec("Update [EmployeeInfo] Set EMail=Null Where EmployeeId In (601,602)")
        End Try
    End Sub

    <Fact>
    Public Sub ADeletedOrganisationLeavesNoRowsToTheNextOne()
        ' Restart brings the organisation list back to a known state before two organisations are
        ' added.
        OrganisationTests.Restart()
        Dim org = OrganisationTests.Org
        OrganisationTests.AddOrganisation("Alpha")
        OrganisationTests.AddOrganisation("Beta")
        ' Beta's number is the one freed by the delete; the next organisation added must reuse it,
        ' so any leftover rows would show up under it.
        Dim deleted = CInt(Scalar("Select AssesseeNo From [DeductorInfo] Where FirstName='Beta'"))
        Dim kept = CInt(Scalar("Select AssesseeNo From [DeductorInfo] Where FirstName='Alpha'"))
        Exec("Insert Into [Deductor Option Details](DeductorAssesseeNo,City) Values(@p0,'Pune')", deleted)
        Exec("Insert Into [RecruitementAgencyDetails](DeductorAssesseeNo,RGroup,Name) Values(@p0,'Agency','Coastal Labour Co')", deleted)
        ' The work statuses, PT challans and Form 24G spell their key columns otherwise; Alpha's rows stay.
        For Each o In {deleted, kept}
            ' The DeductorId is looked up per organisation because Form24G is keyed by it as well
            ' as by the number.
            Dim id = CInt(Scalar("Select DeductorId From [DeductorInfo] Where AssesseeNo=@p0", o))
            ' The same rows go to both organisations, so a delete by the wrong key or by a
            ' too-wide filter shows as a wrong count below.
            Exec("Insert Into [Working Status](DedeductorAssesseeNo,DeducteeStatus,Status,Color) Values(@p0,0,'On Leave',0)", o)
            Exec("Insert Into [PTChallanDetails](AssesseNo,FY,ChalanNo) Values(@p0,@p1,'C1')", o, FY())
            Exec("Insert Into [Form24G](AssesseNo,OrganisationId,AY) Values(@p0,@p1,@p2)", o, id, FY())
        Next
        ' Beta is selected by its name column inside Answering, because selecting may raise a
        ' message.
        Answering(Sub() org.lstAssesseeDisplay.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(1).Text = "Beta").Selected = True)
        Dim delete = GetType(frmOrganisationIndex).GetMethod("PictureBox8_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        ' The delete handler is private, so it is invoked by reflection. answer:="Yes" confirms
        ' the delete question; the default close would not be a Yes.
        Answering(Sub() delete.Invoke(org, {org, EventArgs.Empty}), answer:="Yes")
        OrganisationTests.AddOrganisation("Epsilon Traders")
        ' Epsilon Traders must take the freed number, which makes the zero counts below checks of
        ' what the delete left behind.
        Assert.Equal(deleted, CInt(Scalar("Select AssesseeNo From [DeductorInfo] Where FirstName='Epsilon Traders'")))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Deductor Option Details] Where DeductorAssesseeNo=@p0", deleted)))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [RecruitementAgencyDetails] Where DeductorAssesseeNo=@p0", deleted)))
        For Each t In {"[Working Status] Where DedeductorAssesseeNo", "[PTChallanDetails] Where AssesseNo", "[Form24G] Where AssesseNo"}
            ' For each table, the deleted number must hold 0 rows while Alpha's single row
            ' remains, so the delete matched only its own organisation.
            Assert.Equal({0, 1}, {deleted, kept}.Select(Function(o) CInt(Scalar("Select Count(*) From " & t & "=@p0", o))))
        Next
    End Sub
End Class
