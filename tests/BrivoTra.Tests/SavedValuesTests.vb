Imports System.Reflection

''' <summary>
''' Values that jobs save and then read back, or save a second time: each fails where the database lacks a column or
''' key that the job writes, or holds a value in a type the code cannot compare or show as it does.
''' </summary>
<Collection("Program")>
Public Class SavedValuesTests
    ''' <summary>
    ''' The main form's default instance, whose menu items open the screens under test.
    ''' </summary>
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>
    ''' The first four characters of the organisation screen's financial-year text; the tests key
    ''' the rows they insert and read on this value.
    ''' </summary>
    Private Shared Function Year() As String
        Return Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
    End Function

    ''' <summary>
    ''' Inserts the year-range row for the assessee and Year(): April start, close at month end, and
    ''' weeks from Monday to Sunday. The pay scale and voucher screens are opened only after it.
    ''' </summary>
    Private Shared Sub YearSettings(assesseeNo As Long)
        Exec("Insert Into [Deductor FY Range Info] (DeductorAssesseeNo,FinancialYear,StartingYear,MonthStartFrom,MonthEndAT,MonthOf,WeekStartFrom,WeekEndAt) Values (@p0,@p1,'APR','01','Month End','1','Monday','Sunday')", assesseeNo, Year())
    End Sub

    <Fact>
    Public Sub OrganisationSettingsAreAllLoadedWhenTheOrganisationIsPickedAndShownAgain()
        OrganisationTests.Restart()
        OrganisationTests.AddOrganisation("Acme Works")
        Dim org = OrganisationTests.Org
        Answering(Sub() org.btnOrganisationSettings.PerformClick())
        Dim opts = BrivoTra.My.MyProject.Forms.frmDeductorOptions
        opts.txtRetiermentAge.Text = "58"
        opts.chkSHowLogoinPayslip.Checked = True
        opts.chkUseIDAsExterNalEmpID.Checked = True
        opts.chkGenerateEmployeeID.Checked = True
        opts.txtEmployeePrefix.Text = "HO-"
        Answering(Sub() opts.btnOk.PerformClick())
        ' Deselecting and then reselecting the first organisation raises the selection change that
        ' reloads its settings into TPFormMain's shared flags.
        Dim item = org.lstAssesseeDisplay.Items(0)
        Answering(Sub()
                      item.Selected = False
                      item.Selected = True
                  End Sub)
        ' The logo flag is read before the attendance ID option; both come through.
        Assert.True(BrivoTra.TPFormMain.blnShowLogo)
        Assert.True(BrivoTra.TPFormMain.blnUseEmployeeIDAsExternalAttendanceSystemID)
        ' OK may or may not have closed the options form, so it is closed only if it is still
        ' showing.
        If opts.Visible Then Answering(Sub() opts.Close())
        ' The reopened form is read again from My.Forms, so the checks see values loaded afresh
        ' from the saved settings.
        Answering(Sub() org.btnOrganisationSettings.PerformClick())
        opts = BrivoTra.My.MyProject.Forms.frmDeductorOptions
        Assert.Equal("58", opts.txtRetiermentAge.Text)
        Assert.True(opts.chkSHowLogoinPayslip.Checked)
        Assert.Equal("HO-", opts.txtEmployeePrefix.Text)
        Answering(Sub() opts.Close())
        ' The employee screen's Add numbers a new employee after the saved prefix.
        Answering(Sub() Main.EmployeeDetailsToolStripMenuItem_Click(Nothing, EventArgs.Empty))
        Dim emp = BrivoTra.My.MyProject.Forms.frmEmployeeIndex
        Answering(Sub() emp.cmdAddEmployee1.PerformClick())
        ' With ID generation on and the prefix HO-, the first new employee is numbered HO-1.
        Assert.Equal("HO-1", emp.txtEmployeeId.Text)
        Answering(Sub() emp.Close())
    End Sub

    <Fact>
    Public Sub TheESICAndPFPanelsSaveAgainOverTheEmployeesRow()
        EmployeeTests.OpenEmployees()
        ' The ESIC and PF panels belong to frmEmployeeInfoUpdate, which the employee screen's
        ' detail buttons show.
        Dim emp = BrivoTra.My.MyProject.Forms.frmEmployeeIndex, upd = BrivoTra.My.MyProject.Forms.frmEmployeeInfoUpdate
        Answering(Sub()
                      emp.cmdAddEmployee1.PerformClick()
                      emp.txtEmpFirstName.Text = "Asha"
                      emp.txtempJoinDate.Text = "01/04/2024"
                      emp.cmdAddUpdateEmployee1.PerformClick()
                  End Sub)
        Dim item = emp.lstAssesseeDisplay.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(4).Text.StartsWith("Asha"))
        Answering(Sub() item.Selected = True)
        ' Round 2 saves over the row written by round 1. The reg number and PF account end in the
        ' round number, so the stored values show which save won.
        For Each no In {"1", "2"}
            Answering(Sub() emp.btnEmployeeESICDetails.PerformClick())
            upd.chkESICApplicable.Checked = True
            upd.txtESICRegNo.Text = "310000000" & no
            Assert.Equal({"ESIC Details Modified Sucessfully"}, Answering(Sub() upd.btnSaveESIC.PerformClick()))
            Answering(Sub() emp.btnEmployeePFDetails.PerformClick())
            upd.chkEmpPFApplicable.Checked = True
            upd.txtEmployeePFAccountNo.Text = "MH/BOM/" & no
            Assert.Equal({"PF / VPF Details Modified Sucessfully"}, Answering(Sub() upd.btnSavePFVPFDet.PerformClick()))
        Next
        Assert.Equal("3100000002", Scalar("Select ESICID From [Employee ESIC Details] Where DeductorAssesseeNo=@p0", BrivoTra.TPFormMain.intDeductorAssesseeNo))
        Assert.Equal("MH/BOM/2", Scalar("Select PFAccountNo From [Employee PFVPF Details] Where DeductorAssesseeNo=@p0", BrivoTra.TPFormMain.intDeductorAssesseeNo))
        ' One row in each table, counted across all organisations, shows that the second save
        ' updated its row instead of adding another.
        Assert.Equal(2, CInt(Scalar("Select (Select Count(*) From [Employee ESIC Details]) + (Select Count(*) From [Employee PFVPF Details])")))
        Answering(Sub() upd.Close())
    End Sub

    <Fact>
    Public Sub APayScaleSavedTwiceKeepsWhoChangedItAndLogsEachSave()
        FormsOrg.Open()
        YearSettings(FormsOrg.AssesseeNo)
        ' Each round opens the pay structure screen, marks row 0 as modified through the private
        ' method, saves and closes. The first save adds the row and the second changes it.
        For Each round In {1, 2}
            Answering(Sub() Main.ToolStripMenuItem8.PerformClick())
            Dim f = BrivoTra.My.MyProject.Forms.frmEmployeepayStructure
            ' The method is private, so it is found by reflection with the Instance and NonPublic
            ' flags and invoked with row 0.
            f.GetType().GetMethod("MarkPayStructureRowModified", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {0})
            Answering(Sub() f.cmdSave.PerformClick())
            Answering(Sub() f.Close())
        Next
        ' After the second save, the row holds the login user as LastModifiedBy and the second
        ' save's remark.
        Assert.Equal(BrivoTra.TPFormMain.strLoginUserName & "|Modified / Changed", Scalar("Select LastModifiedBy+'|'+Remark From [Deductor Salray Detail] Where DeductorAssesseeNo=@p0", FormsOrg.AssesseeNo))
        ' Each save is logged with its remark: the first adds the row, the second changes it.
        For Each remark In {"Newly Added", "Modified / Changed"}
            Assert.Equal(1, CInt(Scalar("Select Count(*) From [PayscaleModifiedLog] Where DeductorId=@p0 And Remark=@p1", FormsOrg.DeductorId, remark)))
        Next
    End Sub

    <Fact>
    Public Sub APayScaleIsSavedWhenItsChangeTimeWasCleared()
        FormsOrg.Open()
        YearSettings(FormsOrg.AssesseeNo)
        Answering(Sub() Main.ToolStripMenuItem8.PerformClick())
        Dim f = BrivoTra.My.MyProject.Forms.frmEmployeepayStructure
        ' Row 1 is marked as modified in the same way, so the save has to write it.
        f.GetType().GetMethod("MarkPayStructureRowModified", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {1})
        ' Delete pressed on the second row's change time clears it.
        Dim timeColumn = CInt(f.GetType().GetField("intSalaryModifiedByColumn", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)) + 1
        f.sprPaymentStructure_Sheet1.SetActiveCell(1, timeColumn)
        ' The grid's KeyDown handler is raised with Delete while the active cell is the change
        ' time.
        Org.Raise(f, "sprPaymentStructure_KeyDown", New KeyEventArgs(Keys.Delete))
        Assert.Equal("", f.sprPaymentStructure_Sheet1.Cells(1, timeColumn).Text)
        Answering(Sub() f.cmdSave.PerformClick())
        Answering(Sub() f.Close())
        ' Even with its change time cleared, the saved row must still get a LastModifiedOn.
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [Deductor Salray Detail] Where DeductorAssesseeNo=@p0 And LastModifiedOn Is Not Null", FormsOrg.AssesseeNo)))
    End Sub

    <Fact>
    Public Sub TheProfessionTaxReturnShowsItsSavedPeriodsAgain()
        FormsOrg.Open()
        Main.MAHARASHTRAToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormProfessionTax
        ' The period and the dated range cover April of Year(), written day first.
        f.tpdtPeriodFrom.Text = "01/04/" & Year() : f.tpdtPeriodTo.Text = "30/04/" & Year()
        f.tpdtDatedfrom.Text = "01/04/" & Year() : f.tpdtDatedto.Text = "30/04/" & Year()
        Answering(Sub() f.butSave1.PerformClick())
        ' Moving to another month and back reloads month 0 from what was saved.
        f.cboMonths.SelectedIndex = 1
        f.cboMonths.SelectedIndex = 0
        ' Builds each expected date by appending Year() to its day and month.
        Assert.Equal({"01/04/", "30/04/", "01/04/", "30/04/"}.Select(Function(d) d & Year()), {f.tpdtPeriodFrom.Text, f.tpdtPeriodTo.Text, f.tpdtDatedfrom.Text, f.tpdtDatedto.Text})
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub FormIIIBKeepsItsLateFeeAndVerifierWhenItIsLoadedAgain()
        FormsOrg.Open()
        Main.MAHARASHTRANewReturnToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormIIIB
        f.txtInterestAmount.Text = "50" : f.txtLateFee.Text = "100" : f.txtVerName.Text = "R. Rao"
        Assert.Empty(Answering(Sub() f.butSave1.PerformClick()))
        ' Clearing the late fee and the verifier before switching months means the reload has to
        ' bring them back from the database.
        f.txtLateFee.Text = "" : f.txtVerName.Text = ""
        f.cboMonths.SelectedIndex = 1
        f.cboMonths.SelectedIndex = 0
        ' The penalty was never typed in, yet it must load as 0.
        Assert.Equal({"50", "100", "R. Rao", "0"}, {f.txtInterestAmount.Text, f.txtLateFee.Text, f.txtVerName.Text, f.txtPenalty.Text})
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub KarnatakaForm5AListsTheSlabsInForceForTheMonth()
        FormsOrg.Open()
        ' Two Karnataka slabs in force from 1 April 2015 are inserted: 0 to 14999 with nothing
        ' payable, and 15000 to Above with 200 payable.
        Exec("Insert Into [PT Slabs Details] (DeductorAssesseeNo,FromRs,ToRs,PtPayable,intRowNO,State,PTWEF,SlabCount,SlabPeriod) Values (@p0,'0','14999',0,1,'KARNATAKA',@p1,2,0),(@p0,'15000','Above',200,2,'KARNATAKA',@p1,2,0)", FormsOrg.AssesseeNo, New Date(2015, 4, 1))
        Main.KARNATAKAToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmForm5AKarnataka
        ' Moving to another month and back lists the slabs in force for month 0.
        f.cboMonths.SelectedIndex = 1
        f.cboMonths.SelectedIndex = 0
        Assert.Equal({"Rs.0/- to 14999/-", "Rs.15000/- to Above"}, {f.SprPFTax_Sheet1.Cells(0, 0).Text, f.SprPFTax_Sheet1.Cells(1, 0).Text})
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub TheSalaryVoucherSumsTheLifeInsuranceBenefitFundAndFestivalAdvance()
        FormsOrg.Open()
        YearSettings(FormsOrg.AssesseeNo)
        ' A single April salary row carries the three amounts that the voucher must sum into its
        ' rows.
        Exec("Insert Into [Monthly Salary Details] (DeductorAssesseeNo,EmployeeID,FY,SalMonth,GrossSalary,[Life Insurance Premia],[Staff Benefit Fund],[Festival Advance]) Values (@p0,1,@p1,'APR',20000,750,300,400)", FormsOrg.AssesseeNo, Year())
        Main.EmployeeSalaryVoucherToolStripMenuItem.PerformClick()
        Dim v = BrivoTra.My.MyProject.Forms.frmEmpSalaryVoucher
        v.cboMonth.SelectedIndex = 1
        v.cboMonth.SelectedIndex = 0
        ' Rows 3, 5 and 9 of column 4 must show the three amounts with two decimals, in the order
        ' they were inserted.
        Assert.Equal({"750.00", "300.00", "400.00"}, {3, 5, 9}.Select(Function(r) v.sprSalaryVoucher_Sheet1.Cells(r, 4).Text))
        Answering(Sub() v.Close())
    End Sub

    <Fact>
    Public Sub LinkingSalaryForActualTdsWritesTheDeclaredInvestmentsAndOtherIncome()
        FormsOrg.Open()
        ' Employee 1's April salary row, and below it a declaration of 50000 under Int80CCE plus
        ' 3000 of other income described as Interest.
        Exec("Insert Into [Monthly Salary Details] (DeductorAssesseeNo,EmployeeID,FY,SalMonth,GrossSalary,PT,TDS,PF) Values (@p0,1,@p1,'APR',90000,200,500,1800)", FormsOrg.AssesseeNo, Year())
        Exec("Insert Into [Employee Declaration] (DeductorAssesseeNo,EmployeeID,FY,Int80CCE,OtherDesc1,OtherIncome1) Values (@p0,1,@p1,50000,'Interest',3000)", FormsOrg.AssesseeNo, Year())
        RunMenu("DefineTDSDetailsToolStripMenuItem1_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmTDSComputation
        Dim sheet = f.sprEmployeeTDSSheet_Sheet1
        ' Column 8 of the first employee row must read "1".
        Assert.Equal("1", sheet.Cells(0, 8).Text)
        sheet.Cells(0, 5).Value = True ' Y to D basis
        Assert.Contains("Salary details linked for income tax computation of 1 employee(s).", Press(f.btnAutocalculateTDSForAllEmployees))
        ' Column 26 holds the assessee number under which the linking writes the investment and
        ' income rows read next.
        Dim assessee = sheet.Cells(0, 26).Text
        ' The declared 80CCE amount is stored with the description Others.
        Assert.Equal(50000.0, CDbl(Scalar("Select InvestmentAmt From [Investment80CCE] Where AssesseeNo=@p0 And InvestmentDesc='Others'", assessee)))
        Assert.Equal(3000.0, CDbl(Scalar("Select OthIncome From [OthIncome] Where AssesseeNo=@p0 And strOthIncomeSource='Interest'", assessee)))
    End Sub

    <Fact>
    Public Sub TheLeaveTemplateReplacesAnEmployeesSavedStructure()
        Org.Ready()
        ' Sick Leave is added only when it is missing, so reruns do not create a second leave with
        ' that name.
        If CInt(Scalar("Select Count(*) From [OrgEmpleaveMaster] Where DeductorAssesseeNo=@p0 And PaidLeave='Sick Leave'", AssesseeNo)) = 0 Then
            Exec("Insert Into [OrgEmpleaveMaster](DeductorAssesseeNo,PaidLeave,Remark) Values(@p0,'Sick Leave','SL')", AssesseeNo)
        End If
        Dim leave = Scalar("Select PaidLeaveID From [OrgEmpleaveMaster] Where DeductorAssesseeNo=@p0 And PaidLeave='Sick Leave'", AssesseeNo)
        ' Turns the FY into a range; for example, 2024 gives 2024-2025.
        Dim year = FY() & "-" & (CInt(FY()) + 1)
        ' Clearing the organisation's structures makes the count after the import exact.
        Exec("Delete From [EmployeeWiseLeaveStructure] Where DeductorAssesseeNo=@p0", AssesseeNo)
        ' The saved structure for employee 601, with 12 annual leaves and the remark saved, is
        ' what the import has to replace.
        Exec("Insert Into [EmployeeWiseLeaveStructure](DeductorAssesseeNo,EmployeeID,PaidLeaveID,StructureEffectiveFY,AnnuallyAllowedLeaves,Remark) Values(@p0,601,@p1,@p2,12,'saved')", AssesseeNo, leave, year)
        ' A GUID in the file name keeps the template unique in the temp folder.
        Dim file = Path.Combine(Path.GetTempPath(), "leave-" & Guid.NewGuid().ToString("N") & ".xls")
        ' NPOI's HSSF workbook writes the older binary .xls format that the template is saved in.
        Dim book As New NPOI.HSSF.UserModel.HSSFWorkbook()
        ' A header row plus one row for employee code 1, with 10 annual leaves and the remark from
        ' template.
        Dim rows = {({"EmpCode", "Name", "FY", "Leave", "CarryForward", "Encash", "Monthly", "Annual", "Continuation", "Balance", "Remark"}),
                    ({"1", "Emp1 Rao", year, "Sick Leave", "Yes", "No", "1", "10", "3", "2", "from template"})}
        Dim sheet = book.CreateSheet("Sheet1")
        For r = 0 To rows.Length - 1
            Dim row = sheet.CreateRow(r)
            For c = 0 To rows(r).Length - 1
                ' Every value, numbers included, is written as a text cell.
                row.CreateCell(c).SetCellValue(rows(r)(c))
            Next
        Next
        Using fs = IO.File.Create(file)
            book.Write(fs)
        End Using
        RunMenu("EmployeewiseLeaveStructureToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmEmployeeWiseLeaveStructure
        ' The second argument picks the template in the file dialog, and Yes answers the
        ' confirmation.
        Assert.Contains("Records Imported Successfully", Answering(Sub() f.btnReplaceLeaveStructure.PerformClick(), Sub(d) ChooseFile(d, file), "Yes"))
        ' Exactly one row may remain, and it must be the template's, with 10 leaves and its
        ' remark; the row for employee 601 must be gone.
        Assert.Equal("1|10|from template", Scalar("Select Count(*) From [EmployeeWiseLeaveStructure] Where DeductorAssesseeNo=@p0", AssesseeNo).ToString() & "|" &
                     Scalar("Select AnnuallyAllowedLeaves From [EmployeeWiseLeaveStructure] Where DeductorAssesseeNo=@p0", AssesseeNo).ToString() & "|" &
                     Scalar("Select Remark From [EmployeeWiseLeaveStructure] Where DeductorAssesseeNo=@p0", AssesseeNo).ToString())
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub ALeaveWithAnApostropheIsImportedFromTheTemplate()
        Org.Ready()
        ' In the SQL literal the apostrophe is doubled, so the stored name is Mother's Leave.
        If CInt(Scalar("Select Count(*) From [OrgEmpleaveMaster] Where DeductorAssesseeNo=@p0 And PaidLeave='Mother''s Leave'", AssesseeNo)) = 0 Then
            Exec("Insert Into [OrgEmpleaveMaster](DeductorAssesseeNo,PaidLeave,Remark) Values(@p0,'Mother''s Leave','ML')", AssesseeNo)
        End If
        Dim leave = Scalar("Select PaidLeaveID From [OrgEmpleaveMaster] Where DeductorAssesseeNo=@p0 And PaidLeave='Mother''s Leave'", AssesseeNo)
        Dim year = FY() & "-" & (CInt(FY()) + 1)
        Exec("Delete From [EmployeeWiseLeaveStructure] Where DeductorAssesseeNo=@p0", AssesseeNo)
        Dim file = Path.Combine(Path.GetTempPath(), "leave-" & Guid.NewGuid().ToString("N") & ".xls")
        Dim book As New NPOI.HSSF.UserModel.HSSFWorkbook()
        Dim rows = {({"EmpCode", "Name", "FY", "Leave", "CarryForward", "Encash", "Monthly", "Annual", "Continuation", "Balance", "Remark"}),
                    ({"1", "Emp1 Rao", year, "Mother's Leave", "Yes", "No", "1", "10", "3", "2", "from template"})}
        Dim sheet = book.CreateSheet("Sheet1")
        For r = 0 To rows.Length - 1
            Dim row = sheet.CreateRow(r)
            For c = 0 To rows(r).Length - 1
                row.CreateCell(c).SetCellValue(rows(r)(c))
            Next
        Next
        Using fs = IO.File.Create(file)
            book.Write(fs)
        End Using
        RunMenu("EmployeewiseLeaveStructureToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmEmployeeWiseLeaveStructure
        Answering(Sub() f.btnReplaceLeaveStructure.PerformClick(), Sub(d) ChooseFile(d, file), "Yes")
        ' The imported row is found by the leave's ID and must carry the template's 10 annual
        ' leaves.
        Assert.Equal(10.0, CDbl(Scalar("Select AnnuallyAllowedLeaves From [EmployeeWiseLeaveStructure] Where DeductorAssesseeNo=@p0 And PaidLeaveID=@p1", AssesseeNo, leave)))
        IO.File.Delete(file)
    End Sub
End Class
