''' <summary>Professional tax and welfare fund forms, each opened by its menu item with an organisation picked.</summary>
<Collection("Program")>
Public Class ProfessionTaxTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    Private Shared Function Year() As String
        Return Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
    End Function

    Private Shared Sub Salary(employeeId As Integer, month As String, pt As Double)
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,PT,GrossSalary) Values(@p0,@p1,@p2,@p3,@p4,20000)", Org.AssesseeNo, employeeId, Year(), month, pt)
    End Sub

    <Fact>
    Public Sub Challan8SumsTheTaxOfTheMonthsAndPreviewsIt()
        Org.Open()
        Salary(1, "APR", 200) : Salary(2, "APR", 200) : Salary(1, "MAY", 200) : Salary(1, "JUN", 300)
        Main.Challan8ToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormChallan8
        f.cboPeriodTo.SelectedIndex = 1
        Assert.Equal("600", f.txtTaxAmount.Text)
        f.txtInterest.Text = "25"
        Assert.Equal("625", f.txtTotal.Text)
        f.btnPreview.PerformClick()
        Dim report = Org.Previewed()
        Assert.Equal("625", Org.Text(report, "txtTotal"))
        Assert.Equal("01/04/" & Year(), Org.Text(report, "txtPeriodFrom"))
        Assert.Equal("31/05/" & Year(), Org.Text(report, "txtPeriodTo"))
        ' A period that ends before it starts is moved to end where it starts.
        f.cboPeriodFrom.SelectedIndex = 2
        Assert.Equal(2, f.cboPeriodTo.SelectedIndex)
        Assert.Equal("300", f.txtTaxAmount.Text)
        ' An expired trial without the payroll module gives no challan.
        BrivoTra.TPFormMain.TrialVersionExpired = True
        Try
            Dim count = Application.OpenForms.OfType(Of BrivoTra.frmRepPreview)().Count()
            Assert.Contains("Trail Version of Payroll Module is Expired.Contact Northwind Traders.", Answering(Sub() f.btnPreview.PerformClick()))
            Assert.Equal(count, Application.OpenForms.OfType(Of BrivoTra.frmRepPreview)().Count())
        Finally
            BrivoTra.TPFormMain.TrialVersionExpired = False
        End Try
        f.Close()
    End Sub

    <Fact>
    Public Sub WelfareFundReturnCountsTheJuneEmployeesAndIsSaved()
        Org.Open()
        Salary(1, "JUN", 200) : Salary(2, "JUN", 200) : Salary(2, "JUL", 200)
        Main.WelfareFundToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmMahLabourWelfare
        Assert.Equal("2", f.txtNoOfEmployees.Text)
        f.txtEmployeeRate.Text = "6"
        f.txtEmployerRate.Text = "18"
        Assert.Equal("48", f.txtTotal.Text)
        Assert.Contains("Data Saved", Answering(Sub() f.btnSave.PerformClick()))
        Assert.Equal(48.0, CDbl(Scalar("Select TotalRs From [MLWBEmpDetails] Where AssesseeNo=@p0 And FY=@p1", Org.AssesseeNo, Year())))
        f.Close()
    End Sub
End Class
