Imports FarPoint.Win.Spread

''' <summary>The leave encashment paid with the month's salary.</summary>
<Collection("Program")>
Public Class LeaveEncashmentPayTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    <Fact>
    Public Sub LeaveEncashedInTheMonthIsPaidAtADaysBasicAndListedInTheRegister()
        FormsOrg.Open()
        Main.SalaryStructToolStripMenuItem.PerformClick()
        Dim s = BrivoTra.My.MyProject.Forms.frmDeductorSalaryStructure
        Answering(Sub() s.btnSave.PerformClick()) ' Basic Pay*, on which leave encashment is computed
        s.Close()
        ' The first four characters of the index's financial year text are the FY that the leave
        ' structure row is saved under.
        Dim fy = Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        ' Only employee 1 is in category Staff, and the Staff CL row allows 12 leaves a year with
        ' EncashFlag 1, so employee 1 is the one whose CL can be encashed.
        Exec("Update [EmployeeInfo] Set Class='Staff' Where EmployeeId=1")
        Exec("Insert Into [Organisation Leave Structure](DeductorAssesseeNo,FY,PaidLeave,CategoryName,AnnualLeaves,EncashFlag) Values(@p0,@p1,'CL','Staff',12,1)", FormsOrg.AssesseeNo, fy)
        Answering(Sub() Main.ToolStripMenuItem8.PerformClick())
        Dim pay = BrivoTra.My.MyProject.Forms.frmEmployeepayStructure
        ' Setting the cell in code is not a user edit, so the Change handler is called directly,
        ' with the same row and column.
        pay.sprPaymentStructure_Sheet1.Cells(0, 6).Text = "20000"
        Org.Raise(pay, "sprPaymentStructure_Change", New ChangeEventArgs(0, 6))
        Answering(Sub() pay.cmdSave.PerformClick())
        pay.Close()
        Dim f = FormsOrg.PaymentScreen("APR")
        Dim att = f.sprAttaindenceReg_Sheet1
        ' The encash column is found by its caption in header row 1, and the CL days sit in the
        ' column right after it.
        Dim encash = Enumerable.Range(0, att.ColumnCount).First(Function(c) att.ColumnHeader.Cells(1, c).Text = "Encash Leaves")
        att.Cells(0, encash).Value = True
        att.Cells(0, encash + 1).Text = "2" ' CL
        Org.Raise(f, "sprAttaindenceReg_EditChange", New EditorNotifyEventArgs(0, encash + 1))
        ' F5 on the form makes it work out and store the month; the figures are then read back
        ' from Monthly Salary Details.
        Org.Raise(f, "frmDeductorWiseEmployeepaymentStructure_KeyDown", New KeyEventArgs(Keys.F5))
        ' Two CL days on a basic of 20000: the expected amount equals 2 × 20000 / 30, rounded to
        ' two places.
        Assert.Equal({2.0, 1333.33}, {CDbl(Scalar("Select EncashedLeave From [Monthly Salary Details] Where DeductorAssesseeNo=@p0 And EmployeeID=1 And SalMonth='APR'", FormsOrg.AssesseeNo)),
                                      CDbl(Scalar("Select LeaveEncashment From [Monthly Salary Details] Where DeductorAssesseeNo=@p0 And EmployeeID=1 And SalMonth='APR'", FormsOrg.AssesseeNo))})
        Answering(Sub() f.Close())
        Main.mnuLeaveEncashment.PerformClick()
        Dim register = BrivoTra.My.MyProject.Forms.frmLeaveEncashment.sprLeaveEncashment_Sheet1
        ' E1 is the EmpID that FormsOrg.Employee gave employee 1; the register row carries the
        ' month and the same days and amount as the salary row.
        Assert.Equal({"E1", "APR", "2", "1333.33"}, {register.Cells(0, 0).Text, register.Cells(0, 2).Text, CStr(register.Cells(0, 4).Value), CStr(register.Cells(0, 5).Value)})
        BrivoTra.My.MyProject.Forms.frmLeaveEncashment.Close()
    End Sub

    ''' <summary>CL typed for an employee whose category has no CL in the leave structure: the entry is checked against
    ''' his balance and the row worked out again, as for any other employee.</summary>
    <Fact>
    Public Sub LeaveTypedForACategoryWithoutThatLeaveIsCheckedAgainstTheBalance()
        FormsOrg.Open()
        FormsOrg.AddHraHead()
        Dim fy = Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        ' Employee 2 is moved to Workers, a category with no CL row, so that employee's CL balance
        ' is 0.
        Exec("Update [EmployeeInfo] Set Class='Staff' Where EmployeeId=1; Update [EmployeeInfo] Set Class='Workers' Where EmployeeId=2")
        Exec("Insert Into [Organisation Leave Structure](DeductorAssesseeNo,FY,PaidLeave,CategoryName,AnnualLeaves,MonthlyLeaves) Values(@p0,@p1,'CL','Staff',12,2)", FormsOrg.AssesseeNo, fy)
        Dim f = FormsOrg.PaymentScreen("APR")
        Dim att = f.sprAttaindenceReg_Sheet1
        Dim field = Function(name As String) CInt(f.GetType().GetField(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(f))
        ' The CL column is searched only between the balance column and the paid leave column.
        ' Their positions are read from the form's private fields, and the range's count is their
        ' difference.
        Dim cl = Enumerable.Range(field("intPaidLeavesbalanceColumn"), field("intPaidLeaveColumn") - field("intPaidLeavesbalanceColumn")).First(Function(c) att.ColumnHeader.Cells(1, c).Text = "CL")
        Dim ravi = Enumerable.Range(0, att.RowCount).First(Function(r) att.Cells(r, 1).Text.StartsWith("Ravi"))
        att.Cells(ravi, cl).Text = "1"
        Assert.Equal({"Maximum Leaves can be utilised are 0"}, Answering(Sub() Org.Raise(f, "sprAttaindenceReg_EditChange", New EditorNotifyEventArgs(ravi, cl))))
        ' Val reads an empty cell as 0 as well, so either a cleared cell or a 0 passes.
        Assert.Equal(0.0, Val(att.Cells(ravi, cl).Text))
        Answering(Sub() f.Close())
    End Sub
End Class
