''' <summary>PF Form 12A, the monthly return, opened by its menu item with an organisation picked.</summary>
<Collection("Program")>
Public Class Form12ATests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>
    ''' Picks the test organisation, opens Form 12A from its menu item, and returns the form's
    ''' default instance.
    ''' </summary>
    Private Function OpenForm() As BrivoTra.frmForm12A
        FormsOrg.Open()
        Main.FormNo12AToolStripMenuItem1.PerformClick()
        Return BrivoTra.My.MyProject.Forms.frmForm12A
    End Function

    <Fact>
    Public Sub ReturnIsFilledFromTheSalariesSavedReloadedPreviewedAndDeleted()
        Dim f = OpenForm()
        ' The salary rows must be stored under the first four characters of the year combo for the
        ' form to find them.
        Dim fy = Left(f.cboAY.Text, 4)
        ' Two April rows are inserted with wages 10000 and 20000 and PF at 12% of each, 1200 and
        ' 2400.
        For Each s In {({1, 10000}), ({2, 20000})}
            Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,Wages,PF,GrossSalary) Values(@p0,@p1,@p2,'APR',@p3,@p4,@p3)", FormsOrg.AssesseeNo, s(0), fy, s(1), s(1) * 0.12)
        Next
        f.cboMonth.Text = "APR"
        ' New must come before a save; without it the save is refused, as
        ' SaveNeedsNewAndACodeNumber shows.
        f.btnNew.PerformClick()
        f.txtChallanBranch.Text = "ALL"
        f.txtCodeNo.Text = "MH/12345"
        Answering(Sub() f.btnFromComputation.PerformClick())
        f.cmdSave1.PerformClick()
        ' Wages01 holds the total of the two wages, 10000+20000.
        Assert.Equal(30000.0, CDbl(Scalar("Select Wages01 From [Form No 12A] Where AssesseeNo=@p0 And AY=@p1 And MonthOfStatement='APR'", FormsOrg.AssesseeNo, fy)))

        ' Listed for its month and shown again from the saved row.
        f.cboMonth.Text = "MAY"
        ' The challan list holds only returns of the chosen month: none for May, the saved one for
        ' April.
        Assert.Equal(0, f.cboChallanList1.Items.Count)
        f.cboMonth.Text = "APR"
        Assert.Equal(1, f.cboChallanList1.Items.Count)
        Dim p = f.sprPartcularDetails_Sheet1
        ' Wages over 15000 count 15000 towards pension; 12% of all wages, less 1.16% of the excess.
        Assert.Equal({30000.0, 25000, 3542}, {Val(p.Cells(0, 1).Text), Val(p.Cells(1, 1).Text), Val(p.Cells(0, 2).Text)})
        Assert.Equal({"MH/12345", "2"}, {f.txtCodeNo.Text, f.txtTotalNoOfEmployees.Text})

        f.cmdPreview1.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.IsType(Of BrivoTra.Form_12A)(report)
        Assert.Equal(30000.0, Val(FormsOrg.Text(report, "txtWages01")))
        Assert.Equal(3542.0, Val(FormsOrg.Text(report, "txtWorkerSharePayable1")))
        ' The establishment name on the report is the organisation's.
        Assert.Equal("Acme Works", FormsOrg.Text(report, "txtEsttname1"))

        Answering(Sub() f.btndelete.PerformClick())
        ' The count has no filter, so after delete the table must be empty for every organisation.
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Form No 12A]")))
        Assert.Equal(0, f.cboChallanList1.Items.Count)
        f.Close()
    End Sub

    <Fact>
    Public Sub PensionShareGoesOnlyToThoseUnder58InCompletedYears()
        Dim f = OpenForm()
        Dim fy = Left(f.cboAY.Text, 4)
        ' Asha is 60; Ravi turns 58 tomorrow, so he is still 57 and still pays into the pension fund.
        Exec("Update [EmployeeInfo] Set DOB=@p0 Where EmployeeID=1", Today.AddYears(-60).ToString("dd/MM/yyyy"))
        Exec("Update [EmployeeInfo] Set DOB=@p0 Where EmployeeID=2", Today.AddYears(-58).AddDays(1).ToString("dd/MM/yyyy"))
        For Each s In {({1, 20000}), ({2, 10000})}
            Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,Wages,PF,GrossSalary) Values(@p0,@p1,@p2,'APR',@p3,@p4,@p3)", FormsOrg.AssesseeNo, s(0), fy, s(1), s(1) * 0.12)
        Next
        f.cboMonth.Text = "APR"
        f.btnNew.PerformClick()
        f.txtChallanBranch.Text = "ALL"
        Answering(Sub() f.btnFromComputation.PerformClick())
        ' Pension (A/c 10) is 8.33% of Ravi's 10000; the employer's A/c 1 share is the rest of 12% of both wages.
        Dim p = f.sprPartcularDetails_Sheet1
        ' Pension is 8.33% of 10000, which is 833. The A/c 1 share is 12% of 30000, 3600, less
        ' 833, which leaves 2767. Asha's 20000 adds nothing to the pension.
        Assert.Equal({833.0, 2767}, {Val(p.Cells(1, 3).Text), Val(p.Cells(0, 3).Text)})
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub StatewiseSubscribersCountOnlyTheSelectedStatesBranches()
        Dim f = OpenForm()
        Dim index = BrivoTra.My.MyProject.Forms.frmOrganisationIndex
        index.cboOfficeType.SelectedIndex = 0 ' a head office: the states come from its branches
        ' PUNE lies in Maharashtra and PANAJI in Goa. The update below puts employee 1 at PUNE and
        ' employee 2 at PANAJI.
        index.sprBranchInfo_Sheet1.Cells(0, 0).Text = "PUNE" : index.sprBranchInfo_Sheet1.Cells(0, 3).Text = "MAHARASHTRA"
        index.sprBranchInfo_Sheet1.Cells(1, 0).Text = "PANAJI" : index.sprBranchInfo_Sheet1.Cells(1, 3).Text = "GOA"
        Exec("Update [EmployeeInfo] Set Branch=Case EmployeeId When 1 Then 'PUNE' Else 'PANAJI' End Where DeductorId=@p0", FormsOrg.DeductorId)
        ' Both employees are PF-applicable and both have April wages, so only the state filter can
        ' bring the count down to 1.
        Exec("Insert Into [Employee PFVPF Details](EmployeeID,DeductorAssesseeNo,PFApplicable) Values(1,@p0,1),(2,@p0,1)", FormsOrg.AssesseeNo)
        For Each id In {1, 2}
            Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,Wages,PF,GrossSalary) Values(@p0,@p1,@p2,'APR',10000,1200,10000)", FormsOrg.AssesseeNo, id, Left(f.cboAY.Text, 4))
        Next
        ' May is the return month, so April's salaries are the previous month's.
        f.cboMonth.Text = "MAY"
        ' Maharashtra is added to the state combo and selected directly.
        f.cboState.Items.Add("MAHARASHTRA")
        f.cboState.SelectedIndex = 0
        f.chkStateWise.Checked = True
        f.txtChallanBranch.Text = "ALL"
        ' As a listed return with no saved row fills it: April's salaries of the state's branches are last month's subscribers.
        GetType(BrivoTra.frmForm12A).GetMethod("FillFromAttreg", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, Nothing)
        ' There is one subscriber: employee 1 at PUNE. Employee 2 at PANAJI is in Goa.
        Assert.Equal("1", f.sprSubscribersDetails_Sheet1.Cells(0, 1).Text)
        Answering(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub SaveNeedsNewAndACodeNumber()
        Dim f = OpenForm()
        f.cboMonth.Text = "APR"
        f.txtCodeNo.Text = "MH/12345"
        ' A code number alone is not enough; without New the save is refused.
        Assert.Contains("Please click the 'New' button to prepare new return", Answering(Sub() f.cmdSave1.PerformClick()))
        f.btnNew.PerformClick()
        f.txtCodeNo.Text = ""
        Assert.Contains("Please Fill the Code No. ", Answering(Sub() f.cmdSave1.PerformClick()))
        ' Neither refused save wrote a row.
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Form No 12A]")))
        f.Close()
    End Sub
End Class
