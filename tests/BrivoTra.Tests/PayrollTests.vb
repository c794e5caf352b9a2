Imports BrivoTra
Imports MainForm = BrivoTra.frmTaxProMainForm

''' <summary>
''' The organisation the payroll, attendance and TDS tests work in: the program started as a user starts it (demo),
''' an organisation with two employees in the tables the forms read, and the globals set as the organisation list
''' sets them when the organisation is picked.
''' </summary>
Public Module Org
    Public Const DeductorId As Long = 501, AssesseeNo As Long = 9501

    ''' <summary>
    ''' Seeding runs only when the main form is not shown or this deductor's row is missing, so
    ''' later calls reuse the started program and its rows. The culture, the open child forms and
    ''' the selection globals below are reset on every call, because each test's constructor calls
    ''' this method.
    ''' </summary>
    Public Sub Ready()
        If Not Global.BrivoTra.My.MyProject.Forms.frmTaxProMainForm.Visible OrElse CInt(Scalar("Select Count(*) From [DeductorInfo] Where DeductorId=@p0", DeductorId)) = 0 Then
            StartTests.StartProgram()
            Exec("Insert Into [DeductorInfo] (DeductorId,AssesseeNo,FirstName,OrgName,TAN,PAN,State) Values (@p0,@p1,'Acme Works','Acme Works','PNEA12345B','AAACA1234B','MAHARASHTRA')", DeductorId, AssesseeNo)
            ' EmployeeId runs from 601 to 611 and EmpID from "1" to "11". Each PAN has the EmpID
            ' spliced into its middle: for i = 2 it is 'ABCPR1232K'. The names run "Emp1" to
            ' "Emp11", which the bonus refusal message quotes.
            For i = 1 To 11 ' the demo's caps count to 10
                Exec("Insert Into [EmployeeInfo] (DeductorId,EmployeeId,AssesseeNo,EmpID,FirstName,LastName,PAN,Sex,DOB,JoinDate,Branch,Department,Designation,EmpStatus,EmpResStatus)" &
                     " Values (@p0,@p1,@p2,@p3,@p4,'Rao','ABCPR123' + @p3 + 'K','Male','01/01/1985','01/04/2020','','','Clerk','Employee','Resident')", DeductorId, 600 + i, AssesseeNo, CStr(i), "Emp" & i)
            Next
        End If
        ' xunit may run a test on another thread than the start's: the culture as the main form's Load sets it.
        Dim culture As New Globalization.CultureInfo(Globalization.CultureInfo.CurrentCulture.Name)
        ' The tests type dates such as "31/10/" & FY() into masked boxes and read labels back with
        ' DateValue, so day-first parsing has to hold on the test thread too.
        culture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        culture.DateTimeFormat.DateSeparator = "/"
        Threading.Thread.CurrentThread.CurrentCulture = culture
        ' Each test opens its forms afresh.
        Answering(Sub()
                      ' ToList copies the open forms first, because closing a form removes it from
                      ' Application.OpenForms while the loop is still running.
                      For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                          ' The organisation index stays open because FY() reads its
                          ' financial-year combo and its fields are set just below.
                          If f.IsMdiChild AndAlso Not TypeOf f Is frmOrganisationIndex Then f.Close()
                      Next
                  End Sub)
        ' As frmOrganisationIndex's selection leaves them for the admin.
        TPFormMain.intDeductorId = CInt(DeductorId)
        TPFormMain.intDeductorAssesseeNo = CInt(AssesseeNo)
        TPFormMain.strDeductorName = "Acme Works"
        ' These are set on the default instance, the same one FY() reads.
        Global.BrivoTra.My.MyProject.Forms.frmOrganisationIndex.strAccessUserLevel = "Admin"
        Global.BrivoTra.My.MyProject.Forms.frmOrganisationIndex.blnWorkInitialised = False
    End Sub

    ''' <summary>The financial year the organisation list shows, as the forms key it ("2026").</summary>
    Public Function FY() As String
        ' This takes the first four characters of the combo's text, so a year text that starts
        ' with "2026" gives "2026". The tests append this to "dd/MM/" dates and pass it as the FY
        ' parameter.
        Return Microsoft.VisualBasic.Left(Global.BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
    End Function

    ''' <summary>Runs a main-menu item's handler as its click does.</summary>
    Public Function RunMenu(handler As String, Optional onDialog As Action(Of Form) = Nothing) As List(Of String)
        Dim main = Global.BrivoTra.My.MyProject.Forms.frmTaxProMainForm
        ' NonPublic lets GetMethod find a Private handler. A misspelt name gives Nothing, and the
        ' Invoke then fails with a NullReferenceException.
        Dim m = GetType(MainForm).GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
        ' The main form is passed as sender with EventArgs.Empty, matching the (sender, e) handler
        ' signature. The call runs inside Answering together with onDialog, which the demo test
        ' uses to act on each dialog that opens.
        Return Answering(Sub() m.Invoke(main, {main, EventArgs.Empty}), onDialog)
    End Function

    ''' <summary>Runs a form's own event handler as the event does.</summary>
    Public Function Raise(f As Form, handler As String, e As EventArgs) As List(Of String)
        ' The handler is looked up on the form's runtime type, so handlers declared on the
        ' concrete form class are found.
        Dim m = f.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
        Return Answering(Sub() m.Invoke(f, {f, e}))
    End Function

    Public Function Press(b As Button) As List(Of String)
        Return Answering(Sub() b.PerformClick())
    End Function
End Module

''' <summary>
''' Every test class in the "Program" collection runs one after another, so no two tests drive the
''' single program and database at the same time.
''' </summary>
<Collection("Program")>
Public Class PayrollTests

    ''' <summary>
    ''' xunit builds a new instance for each fact, so Ready runs before every test.
    ''' </summary>
    Public Sub New()
        Org.Ready()
    End Sub

    <Fact>
    Public Sub MonthlyPaymentDetailsStaysBlockedInDemoUntilRegistration()
        Dim shown As New List(Of String)
        RunMenu("mnuMonthlyPaymentDetails_Click", Sub(f)
                                                  shown.Add(f.GetType().Name)
                                                  StartTests.SignIn(f)
                                              End Sub)
        ' The registration dialog appeared, and no payment-structure form was left open behind it.
        Assert.Contains("frmRegisterFreeLicense", shown)
        Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is frmDeductorWiseEmployeepaymentStructure)
    End Sub

    <Fact>
    Public Sub BonusSheetSavesBonusLessRecoveries()
        RunMenu("BonusSheetToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmBonusandIncentiveCalculation
        f.mskBonusDate.Text = "31/10/" & FY()
        f.txtBonusDescription.Text = "Diwali"
        ' Row 0 is the first employee (601). Columns 3, 4 and 5 take the bonus and the two
        ' recoveries, so the saved ActualBonus is 5000 - 1200 - 300 = 3500.
        f.sprBonus_Sheet1.Cells(0, 3).Value = 5000
        f.sprBonus_Sheet1.Cells(0, 4).Value = 1200
        f.sprBonus_Sheet1.Cells(0, 5).Value = 300
        Dim said = Press(f.btnSave)
        Assert.Contains("Bonus of 31/10/" & FY() & " saved.", said)
        Assert.Equal(3500.0, CDbl(Scalar("Select ActualBonus From [Bonus Details] Where DeductorAssesseeNo=@p0 And EmployeeID=601", AssesseeNo)))
        ' Only the edited row is written: the other employees' empty rows add nothing to the
        ' table.
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [Bonus Details] Where DeductorAssesseeNo=@p0", AssesseeNo)))
    End Sub

    <Fact>
    Public Sub BonusRefusesRecoveriesAboveTheBonus()
        RunMenu("BonusSheetToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmBonusandIncentiveCalculation
        f.mskBonusDate.Text = "30/11/" & FY()
        ' Row 1 is employee 602 ("Emp2"). Recoveries of 800 + 400 = 1200 exceed the 1000 bonus, so
        ' the save is refused and no row is written for him.
        f.sprBonus_Sheet1.Cells(1, 3).Value = 1000
        f.sprBonus_Sheet1.Cells(1, 4).Value = 800
        f.sprBonus_Sheet1.Cells(1, 5).Value = 400
        Assert.Contains(Press(f.btnSave), Function(m) m.StartsWith("Advance and loan adjusted for Emp2") AndAlso m.EndsWith("are more than the bonus."))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Bonus Details] Where DeductorAssesseeNo=@p0 And EmployeeID=602", AssesseeNo)))
    End Sub

    <Fact>
    Public Sub TargetSheetSavesTheMonthsTargets()
        RunMenu("EmployeeTargetSheetToolStripMenuItem_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmTargetSheet
        f.cboMonth.Text = "MAY"
        ' Row 1 is employee 602: column 2 holds the target and column 3 its unit.
        f.sprTargetSheet_Sheet1.Cells(1, 2).Value = 250
        f.sprTargetSheet_Sheet1.Cells(1, 3).Text = "Units"
        Assert.Contains("Targets for MAY saved.", Press(f.btnSave))
        Assert.Equal(250.0, CDbl(Scalar("Select Target From [Employee Target Sheet] Where DeductorAssesseeNo=@p0 And FY=@p1 And TargetMonth='MAY' And EmployeeID=602", AssesseeNo, FY())))
    End Sub

    <Fact>
    Public Sub SalaryControlStatementTotalsTheMonthsSalaries()
        ' Two May salaries give a gross of 20000 + 30000 = 50000, PF of 1800 + 1800 = 3600 and net
        ' pay of 18200 + 28200 = 46400. These are the sums the statement must show.
        For Each row In {New Object() {601, 20000.0, 1800.0, 18200.0}, New Object() {602, 30000.0, 1800.0, 28200.0}}
            Exec("Insert Into [Monthly Salary Details] (DeductorAssesseeNo,EmployeeID,FY,SalMonth,MonthID,GrossSalary,PF,NetSalary) Values (@p0,@p1,@p2,'May',2,@p3,@p4,@p5)", AssesseeNo, row(0), FY(), row(1), row(2), row(3))
        Next
        RunMenu("SalaryControlStatementToolStripMenuItem_Click")
        Dim sheet = Global.BrivoTra.My.MyProject.Forms.frmReportSalaryControl.sprSalaryControl_Sheet1
        ' The test expects MAY on row 1, with the employee count, gross and PF in columns 1 to 3,
        ' and the total row at row 12 with net pay in column 9.
        Assert.Equal("MAY", sheet.Cells(1, 0).Text)
        Assert.Equal({2.0, 50000.0, 3600.0}, {CDbl(sheet.Cells(1, 1).Value), CDbl(sheet.Cells(1, 2).Value), CDbl(sheet.Cells(1, 3).Value)})
        Assert.Equal("Total", sheet.Cells(12, 0).Text)
        Assert.Equal(46400.0, CDbl(sheet.Cells(12, 9).Value))
    End Sub

    <Fact>
    Public Sub WeeklyPaymentDetailsSavesTheWeeksWages()
        ' This guard lets the other weekly tests call this one without inserting the structure,
        ' the year settings and employee 612 a second time.
        If CInt(Scalar("Select Count(*) From [Deductor Salary Structure] Where AssesseeNo=@p0", AssesseeNo)) = 0 Then
            ' Months run from the 1st to the month end, and weeks run Monday to Sunday. The
            ' week-coverage test relies on this week layout.
            Exec("Insert Into [Deductor FY Range Info] (DeductorAssesseeNo,FinancialYear,StartingYear,MonthStartFrom,MonthEndAT,MonthOf,WeekStartFrom,WeekEndAt) Values (@p0,@p1,'APR','01','Month End','1','Monday','Sunday')", AssesseeNo, FY())
            Exec("Insert Into [Deductor Salary Structure] (AssesseeNo,DeductorId,FinancialYear,SalaryDetails,DeductionDetails) Values (@p0,@p1,@p2,'Basic','Canteen')", AssesseeNo, DeductorId, FY())
            ' Employee 612 is a daily-wage earner (PaymentType 1) and the only row the weekly
            ' sheet is expected to list.
            Exec("Insert Into [EmployeeInfo] (DeductorId,EmployeeId,AssesseeNo,EmpID,FirstName,LastName,JoinDate,PaymentType,EmployementType) Values (@p0,612,@p1,'12','Wage','Earner','01/04/2020',1,'On DailyWages')", DeductorId, AssesseeNo)
        End If
        RunMenu("mnuWeeklyPaymentDetails_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmWeeklyPaymentDetails
        ' Setting the month raises the combo's change events, so it runs inside Answering in case
        ' they show a message.
        Answering(Sub() f.cboMonth.Text = "MAY")
        Dim sheet = f.sprAttaindenceReg_Sheet1
        ' Week 1 lists employee 612 first, and column 3 must read 7, the length of a
        ' Monday-to-Sunday week. Val drops any text that follows the number.
        Assert.Equal({"Week 1", "612", "7"}, {f.cboWeek.Text, sheet.Cells(0, 0).Text, CStr(Val(sheet.Cells(0, 3).Text))})
        ' Setting the cell's Text does not raise the grid's events, so Enter and then EditChange
        ' are raised by hand, as typing in the grid would raise them.
        Raise(f, "sprAttaindenceReg_Enter", EventArgs.Empty)
        sheet.Cells(0, 4).Text = "6" ' days worked, typed: the editor puts the text in and raises EditChange
        Raise(f, "sprAttaindenceReg_EditChange", New FarPoint.Win.Spread.EditorNotifyEventArgs(0, 4))
        Press(f.btnSave)
        ' The first week is stored with WeekNo 0.
        Assert.Equal(6.0, CDbl(Scalar("Select ActualWorkingDays From [Weekly Payment Details] Where DeductorAssesseeNo=@p0 And EmployeeID=612 And FY=@p1 And SalMonth='MAY' And WeekNo=0", AssesseeNo, FY())))
    End Sub

    <Fact>
    Public Sub WeeklyPaymentDetailsListsAWageEarnerWhoLeavesAfterTheWeek()
        ' This leaves the weekly form open on May's first week with the structure seeded.
        WeeklyPaymentDetailsSavesTheWeeksWages() ' its structure and May's first week, open
        ' Employee 613 leaves in December, after May's week, so he still belongs on that week's
        ' list.
        Exec("Insert Into [EmployeeInfo] (DeductorId,EmployeeId,AssesseeNo,EmpID,FirstName,LastName,JoinDate,LeavingDate,PaymentType,EmployementType) Values (@p0,613,@p1,'13','Wage','Leaver','01/04/2020','31/12/' + @p2,1,'On DailyWages')", DeductorId, AssesseeNo, FY())
        Try
            Dim f = Global.BrivoTra.My.MyProject.Forms.frmWeeklyPaymentDetails
            ' Re-selecting the week reloads the sheet, which should now add 613 after 612.
            Raise(f, "cboWeek_SelectedIndexChanged", EventArgs.Empty)
            Assert.Equal("613", f.sprAttaindenceReg_Sheet1.Cells(1, 0).Text)
        Finally
            ' Finally removes 613 even if the assertion fails, so later tests sharing the database
            ' do not list him.
            Exec("Delete From [EmployeeInfo] Where EmployeeId=613")
        End Try
    End Sub

    <Fact>
    Public Sub WeeklyPaymentDetailsWeeksCoverTheWholeMonth()
        If CInt(Scalar("Select Count(*) From [Deductor Salary Structure] Where AssesseeNo=@p0", AssesseeNo)) = 0 Then WeeklyPaymentDetailsSavesTheWeeksWages()
        RunMenu("mnuWeeklyPaymentDetails_Click")
        Dim f = Global.BrivoTra.My.MyProject.Forms.frmWeeklyPaymentDetails
        Answering(Sub() f.cboMonth.Text = "NOV") ' 1 Nov 2026 is a Sunday and weeks start on Monday; 30 days
        ' The first week's start date is read before the last week is selected.
        Dim first = DateValue(f.lblDateFrom.Text)
        Answering(Sub() f.cboWeek.SelectedIndex = f.cboWeek.Items.Count - 1)
        ' The first week must begin on or before the month's first day, and the last week must end
        ' on or after its 30th, so no day of the month is left out.
        Assert.Equal({True, True}, {first <= New Date(CInt(FY()), 11, 1), DateValue(f.lblDateTo.Text) >= New Date(CInt(FY()), 11, 30)})
    End Sub
End Class
