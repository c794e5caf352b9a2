Imports System.Data.SqlClient

''' <summary>
''' Pay sheet, attendance register and machine-log paths over the salary structure, the saved day register and the
''' table the organisation list creates.
''' </summary>
<Collection("Program")>
Public Class PayrollFollowUpTests
    ''' <summary>
    ''' This reads the My.Forms main form once per test instance. xUnit creates a new instance of
    ''' the class for each test.
    ''' </summary>
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    <Fact>
    Public Sub PaySheetOfAnOrganisationWithHeadsButNoLeavesListsItsEmployee()
        FormsOrg.Open()
        Dim year = Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        ' The HRA head gives Deductor Salray Detail the HRA column that the insert below fills.
        FormsOrg.AddHraHead()
        Exec("Insert Into [Deductor Salray Detail] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,MonthNo,[Basic Pay*],[HRA]) Values (@p0,@p1,1,@p2,'APR',1,20000,5000)", FormsOrg.AssesseeNo, FormsOrg.DeductorId, year)
        ' The attendance row has 30 working days and 28 present. The organisation has no leave
        ' rows at all.
        Exec("Insert Into [Employee Attaindence Register] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,WorhinkDays,PresentDays) Values (@p0,@p1,1,@p2,'APR',30,28)", FormsOrg.AssesseeNo, FormsOrg.DeductorId, year)
        Assert.Empty(Answering(Sub() Main.PaySheetToolStripMenuItem.PerformClick()))
        Dim sheet = BrivoTra.My.MyProject.Forms.frmEmpPaysheet.sprPaysheet_Sheet1
        ' Row 0 carries the name and present days. Row 1 carries basic 20000 in column 4 and HRA
        ' 5000 in column 5.
        Assert.Equal({"Asha Rao", "28", "20000", "5000"}, {sheet.Cells(0, 2).Text, sheet.Cells(0, 4).Text, sheet.Cells(1, 4).Text, sheet.Cells(1, 5).Text})
        BrivoTra.My.MyProject.Forms.frmEmpPaysheet.Close()
    End Sub

    <Fact>
    Public Sub PaySheetOfOneDepartmentListsItsEmployee()
        FormsOrg.Open()
        Dim year = Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        FormsOrg.AddHraHead()
        ' Employee 1 is put in Accounts so that the department filter has someone to list.
        Exec("Update [EmployeeInfo] Set Department='Accounts' Where DeductorId=@p0 And EmployeeId=1", FormsOrg.DeductorId)
        Exec("Insert Into [Deductor Salray Detail] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,MonthNo,[Basic Pay*],[HRA]) Values (@p0,@p1,1,@p2,'APR',1,20000,5000)", FormsOrg.AssesseeNo, FormsOrg.DeductorId, year)
        Exec("Insert Into [Employee Attaindence Register] (DeductorAssesseeNo,DeductorId,EmployeeId,AY,MonthName,WorhinkDays,PresentDays) Values (@p0,@p1,1,@p2,'APR',30,28)", FormsOrg.AssesseeNo, FormsOrg.DeductorId, year)
        Assert.Empty(Answering(Sub() Main.PaySheetToolStripMenuItem.PerformClick()))
        Dim f = BrivoTra.My.MyProject.Forms.frmEmpPaysheet
        ' Typing the department into the box must rebuild the sheet without any message.
        Assert.Empty(Answering(Sub() f.cboDepartment.Text = "Accounts"))
        Assert.Equal({"Asha Rao", "20000"}, {f.sprPaysheet_Sheet1.Cells(0, 2).Text, f.sprPaysheet_Sheet1.Cells(1, 4).Text})
        f.Close()
    End Sub

    <Fact>
    Public Sub SavedDayWithCombinedGraceLoadsTicked()
        Org.Ready()
        ' The day is 4 May of the year that FY gives.
        Dim day = New Date(CInt(FY()), 5, 4)
        ' Day rows left by earlier tests for the organisation are removed, so the sheet's first
        ' row is the one inserted here.
        Exec("Delete From [Daily Attendance Register] Where DeductorAssesseeNo=@p0", Org.AssesseeNo)
        ' As the register's save writes a day whose shift rule gives a combined grace period.
        Exec("Insert Into [Daily Attendance Register] (DeductorAssesseeNo,EmployeeID,EmpCode,EmpName,AttendanceDate,CombineGraceApplicable,CombineGracePeriod) Values (@p0,601,'1','Emp1 Rao',@p1,1,15)", Org.AssesseeNo, day)
        RunMenu("AttendanceRegisterToolStripMenuItem1_Click")
        Dim f = BrivoTra.My.MyProject.Forms.frmAttendanceRegister
        Answering(Sub() f.cboAttendanceTYPE.SelectedIndex = 0)
        f.mskAttenDate.Text = day.ToString("dd/MM/yyyy")
        ' Enter, character 13, in the date box loads the rows saved for that date.
        Raise(f, "mskAttenDate_KeyPress", New KeyPressEventArgs(ChrW(13)))
        ' Column 5 shows the name and column 31 the combined grace of 15. Column 30 is ticked for
        ' combined grace applicable.
        Assert.Equal({"Emp1 Rao", "15"}, {f.sprDatewise_Sheet1.Cells(0, 5).Text, f.sprDatewise_Sheet1.Cells(0, 31).Text})
        Assert.Equal(True, f.sprDatewise_Sheet1.Cells(0, 30).Value)
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub MachineLogsTheOrganisationListCreatesCanBeFlaggedAsImported()
        BrivoTra.My.MyProject.Forms.frmOrganisationIndex.Dispose() ' as in a new process, the start loads the list afresh
        StartTests.StartProgram()
        ' The machine-log download (frmOrganisationIndex.8.vb) reads the unflagged logs with this query and saves their
        ' import flags through a command builder, which needs the table's key.
        Using con As SqlConnection = Open(), da As New SqlDataAdapter("Select Distinct * From [AttendanceMachineLogs] Where IsNull(ImportFlag,0) = 0 And convert(datetime,AttendanceDate, 103) >= Convert(datetime,'26/03/2019',103) Order By EmployeeCode,AttendanceDate,AttendanceTime", con)
            ' A command builder can build an UPDATE only when the selected table has a key, and
            ' GetUpdateCommand throws otherwise. The WHERE checked here is built from that key.
            Assert.Contains("WHERE", New SqlCommandBuilder(da).GetUpdateCommand().CommandText.ToUpper())
        End Using
    End Sub
End Class
