''' <summary>The PF forms, each opened by its menu item with an organisation picked.</summary>
<Collection("Program")>
Public Class PfTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    Private Shared Sub Salary(employeeId As Integer, fy As String, month As String, wages As Double, pf As Double)
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,Wages,PF,GrossSalary) Values(@p0,@p1,@p2,@p3,@p4,@p5,@p4)", Org.AssesseeNo, employeeId, fy, month, wages, pf)
    End Sub

    <Fact>
    Public Sub MonthlyChallanIsComputedFromTheSalariesAndSaved()
        Org.Open()
        Main.MonthlyChallanToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmChallanForEmployeePF
        Dim fy = Left(f.cboAY.Text, 4)
        Salary(1, fy, "APR", 10000, 1200)
        Salary(2, fy, "APR", 12000, 1440)
        Salary(2, fy, "MAY", 9000, 1080)
        f.cboMonth.SelectedIndex = 0
        Answering(Sub() f.btnNew.PerformClick())
        f.txtChallanBranch.Text = "ALL" ' as the branch picker leaves it with ALL checked
        Answering(Sub() f.btnFromComputation.PerformClick())
        Assert.Equal("22000", f.txtTotalWagesAC1.Text)
        Assert.Equal("2", f.txtTotalSubscriberAC1.Text)
        ' 12% of each wage from employee and employer; 8.33% of the employer's share goes to pension.
        Assert.Equal("2640", f.txtEmployeeContShare1.Text)
        Assert.Equal(CStr(833 + 1000), f.txtEmployerContShare2.Text)
        Assert.Equal(CStr(2640 - 1833), f.txtEmployerContShare1.Text)
        Answering(Sub() f.cmdSave1.PerformClick())
        Assert.Equal(22000.0, CDbl(Scalar("Select AC1Wages From [Employee Provident Fund Challan Details] Where AssesseeNo=@p0 And AY=@p1 And Month='APR'", Org.AssesseeNo, fy)))
        f.Close()
    End Sub
End Class
