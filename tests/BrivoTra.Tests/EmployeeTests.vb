''' <summary>
''' The employee screen as the main menu's Employee Details opens it for the organisation picked in the list: an
''' employee added through its fields and buttons, shown again, and the rules of its save and of the demo head count.
''' </summary>
<Collection("Program")>
Public Class EmployeeTests

    Private Shared ReadOnly Property Emp As BrivoTra.frmEmployeeIndex
        Get
            Return BrivoTra.My.MyProject.Forms.frmEmployeeIndex
        End Get
    End Property

    Private Shared Function OpenByMenu() As List(Of String)
        Return Answering(Sub() BrivoTra.My.MyProject.Forms.frmTaxProMainForm.EmployeeDetailsToolStripMenuItem_Click(Nothing, EventArgs.Empty))
    End Function

    ''' <summary>A fresh start, Acme Works added on the organisation list and picked, the employee screen opened.</summary>
    Friend Shared Sub OpenEmployees()
        If BrivoTra.My.MyProject.Forms.frmEmployeeIndex.Visible Then Emp.Close()
        OrganisationTests.Restart()
        OrganisationTests.AddOrganisation("Acme Works")
        Assert.Empty(OpenByMenu())
        Assert.Equal("Acme Works", Emp.cboCompanyList.Text)
    End Sub

    ''' <summary>Add, the fields, Add / Update, as a user adds an employee; returns the messages shown.</summary>
    Private Shared Function AddEmployee(firstName As String, joinDate As String, pan As String) As List(Of String)
        Return Answering(Sub()
                             Emp.cmdAddEmployee1.PerformClick()
                             Emp.txtEmpFirstName.Text = firstName
                             Emp.txtEmpLastName.Text = "Rao"
                             Emp.txtempJoinDate.Text = joinDate
                             Emp.txtEmpPAN.Text = pan
                             Emp.cmdAddUpdateEmployee1.PerformClick()
                         End Sub)
    End Function

    Private Shared Function EmployeeCount() As Integer
        Return CInt(Scalar("Select Count(*) From [EmployeeInfo]"))
    End Function

    <Fact>
    Public Sub AnEmployeeAddedOnTheScreenIsSavedAndShownWhenTheScreenIsOpenedAgain()
        OpenEmployees()
        Assert.Empty(AddEmployee("Asha", "01/04/2024", "abcpr1234k"))
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [EmployeeInfo] Where DeductorId=@p0 And EmployeeId=1 And AssesseeNo>0 And FirstName='Asha' And LastName='Rao' And PAN='abcpr1234k' And JoinDate='01/04/2024'", BrivoTra.TPFormMain.intDeductorId)))

        Emp.Close()
        Assert.Empty(OpenByMenu())
        Dim item = Emp.lstAssesseeDisplay.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(4).Text.StartsWith("Asha"))
        Answering(Sub() item.Selected = True)
        Assert.Equal("Asha", Emp.txtEmpFirstName.Text)
        Assert.Equal("01/04/2024", Emp.txtempJoinDate.Text)
    End Sub

    <Fact>
    Public Sub SaveNeedsAFirstNameAValidJoiningDateAndAPanOfTheRightShape()
        OpenEmployees()
        Assert.Equal({"Name filed can not keep blank."}, AddEmployee("", "01/04/2024", ""))
        Emp.txtEmpFirstName.Text = "Asha"
        Emp.txtempJoinDate.Text = "31/02/2024"
        Assert.Equal({"Enter a valid Joining Date (dd/mm/yyyy)."}, Answering(Sub() Emp.cmdAddUpdateEmployee1.PerformClick()))
        Emp.txtempJoinDate.Text = "01/04/2024"
        Emp.txtEmpPAN.Text = "ABCP12345K"
        Assert.Equal({"Invalid PAN."}, Answering(Sub() Emp.cmdAddUpdateEmployee1.PerformClick()))
        Assert.Equal(0, EmployeeCount())
    End Sub

    <Fact>
    Public Sub TheDemoTakesNoMoreThan500WorkingEmployees()
        OpenEmployees()
        Using con = Open()
            For i = 1 To 500
                Exec(con, "Insert Into [EmployeeInfo] (DeductorId,EmployeeId,AssesseeNo,FirstName,EntryDate) Values (@p0,@p1,0,'Worker','01/01/2024')", BrivoTra.TPFormMain.intDeductorId, 1000 + i)
            Next
        End Using
        Assert.Equal(500, EmployeeCount())
        Dim refused = Answering(Sub() Emp.cmdAddEmployee1.PerformClick())
        Assert.Single(refused)
        Assert.Contains("You can build the Master Details of only 500 Employees.", refused(0))

        ' One who has left no longer counts.
        Exec("Update [EmployeeInfo] Set LeavingDate='31/03/2025' Where EmployeeId=1001")
        Assert.Empty(AddEmployee("Asha", "01/04/2024", ""))
        Assert.Equal(501, EmployeeCount())
        ' The one just added counts: the demo is full again.
        Assert.Single(Answering(Sub() Emp.cmdAddEmployee1.PerformClick()))
    End Sub

    ''' <summary>The full edition shows Deductee Details; a deductee added there is saved for the organisation.</summary>
    <Fact>
    Public Sub ADeducteeAddedOnItsScreenIsSavedForTheOrganisation()
        OpenEmployees()
        Emp.Close()
        Assert.True(OrganisationTests.Org.picDeductee.Visible)
        Assert.Empty(Answering(Sub() BrivoTra.My.MyProject.Forms.frmTaxProMainForm.DeducteeDetailsToolStripMenuItem_Click(Nothing, EventArgs.Empty)))
        Dim ded = BrivoTra.My.MyProject.Forms.frmDeducteeIndex
        Assert.Empty(Answering(Sub()
                                   ded.cmdAddnew.PerformClick()
                                   ded.txtDeducteeName.Text = "Ravi Traders"
                                   ded.txtDeducteePAN.Text = "AAAFR1234R"
                                   ded.cmdAddupdateDeductee.PerformClick()
                               End Sub))
        ded.Close()
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [DeducteeInfo] Where DeductorId=@p0 And PAN='AAAFR1234R'", BrivoTra.TPFormMain.intDeductorId)))
    End Sub

    ''' <summary>An organisation with departments and designations but no class yet still lists them on the employee screen.</summary>
    <Fact>
    Public Sub DepartmentsAndDesignationsAreListedBeforeAnyClassIsDefined()
        OpenEmployees()
        Dim assesseeNo = Emp.cboCompanyList.Items(Emp.cboCompanyList.SelectedIndex)(3)
        Exec("Delete From [Employee Class Info] Where DeductorAssesseeNo=@p0", assesseeNo)
        Exec("Insert Into [Employee Department Info](DeductorAssesseeNo,Departmentname) Values(@p0,'Accounts')", assesseeNo)
        Exec("Insert Into [Employee Designation Info](DeductorAssesseeNo,Designation) Values(@p0,'Clerk')", assesseeNo)
        Emp.Close()
        Assert.Empty(OpenByMenu())
        Assert.Contains("Accounts", Emp.cboDepartment.Items.Cast(Of Object)().Select(Function(i) Emp.cboDepartment.GetItemText(i)))
        Assert.Contains("Clerk", Emp.cboDesignation.Items.Cast(Of Object)().Select(Function(i) Emp.cboDesignation.GetItemText(i)))
    End Sub
End Class
