Imports System.Reflection

''' <summary>
''' The jobs the buttons of the employee screen open: the employee's PF and ESIC registration details on the employee
''' update sheet, and the employee's bank picked from the organisation's bank list; then the rules of those saves and
''' of the organisation fields.
''' </summary>
<Collection("Program")>
Public Class MainMenuAndIndexTests

    ''' <summary>
    ''' NonPublic lets GetMethod find Control's protected OnKeyDown and OnKeyPress.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>
    ''' Both properties read My.Forms on each use, so once a form is closed and disposed, the next
    ''' use gets the new instance.
    ''' </summary>
    Private Shared ReadOnly Property Emp As BrivoTra.frmEmployeeIndex
        Get
            Return BrivoTra.My.MyProject.Forms.frmEmployeeIndex
        End Get
    End Property

    Private Shared ReadOnly Property Upd As BrivoTra.frmEmployeeInfoUpdate
        Get
            Return BrivoTra.My.MyProject.Forms.frmEmployeeInfoUpdate
        End Get
    End Property

    ''' <summary>
    ''' Acme Works (no year settings saved) with Asha Rao added on the employee screen and picked there; returns her
    ''' EmployeeID.
    ''' </summary>
    Private Shared Function OpenWithEmployee() As Integer
        ' A visible update sheet is closed first, so the PF and ESIC buttons open it afresh.
        If Upd.Visible Then Upd.Close()
        EmployeeTests.OpenEmployees()
        ' Adding the employee must raise no message at all.
        Assert.Empty(Answering(Sub()
                                   Emp.cmdAddEmployee1.PerformClick()
                                   Emp.txtEmpFirstName.Text = "Asha"
                                   Emp.txtEmpLastName.Text = "Rao"
                                   Emp.txtempJoinDate.Text = "01/04/2024"
                                   Emp.cmdAddUpdateEmployee1.PerformClick()
                               End Sub))
        ' Single fails unless exactly one list item has a fifth column that starts with the first
        ' name, so a leftover employee with the same name breaks the test.
        Dim item = Emp.lstAssesseeDisplay.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(4).Text.StartsWith("Asha"))
        Answering(Sub() item.Selected = True)
        ' The id is looked up by first name, which relies on that name being unique in
        ' EmployeeInfo.
        Return CInt(Scalar("Select EmployeeId From [EmployeeInfo] Where FirstName='Asha'"))
    End Function

    Private Shared Sub KeyDown(control As Control, key As Keys)
        ' The MethodInfo comes from Control, but Invoke still dispatches to the control's
        ' override, and OnKeyDown raises KeyDown so that the form's handlers run.
        GetType(Control).GetMethod("OnKeyDown", Flags).Invoke(control, {New KeyEventArgs(key)})
    End Sub

    Private Shared Function KeyPress(control As Control, key As Char) As KeyPressEventArgs
        Dim e As New KeyPressEventArgs(key)
        ' The same event args are returned so the caller can read what the handlers left in
        ' KeyChar and Handled.
        GetType(Control).GetMethod("OnKeyPress", Flags).Invoke(control, {e})
        Return e
    End Function

    <Fact>
    Public Sub ThePFButtonOpensTheEmployeesPFPanelAndItsSaveKeepsTheRegistration()
        Dim id = OpenWithEmployee()
        Assert.Empty(Answering(Sub() Emp.btnEmployeePFDetails.PerformClick()))
        Assert.True(Upd.Visible)
        Assert.True(Upd.pnlPFVPF.Visible)
        ' Column 2 of the active row holds the employee id, which shows that the sheet opened on
        ' the picked employee.
        Assert.Equal(CStr(id), Upd.sprEmployeeInfo_Sheet1.Cells(Upd.sprEmployeeInfo_Sheet1.ActiveRowIndex, 2).Text)
        Upd.chkEmpPFApplicable.Checked = True
        Upd.txtEmployeePFAccountNo.Text = "MH/BOM/1234/56"
        Upd.mskPFRegistrationDate.Text = "01/04/2024"
        Assert.Equal({"PF / VPF Details Modified Sucessfully"}, Answering(Sub() Upd.btnSavePFVPFDet.PerformClick()))
        ' The SQL joins both fields with '|' so one comparison checks them, and PFApplicable=1
        ' checks that the tick was saved too.
        Assert.Equal("MH/BOM/1234/56|01/04/2024", Scalar("Select PFAccountNo+'|'+PFRegistrationDate From [Employee PFVPF Details] Where EmployeeID=@p0 And PFApplicable=1", id))
    End Sub

    <Fact>
    Public Sub AnEmployeeEligibleForABRYIsShownSoOnTheUpdateSheet()
        Dim id = OpenWithEmployee()
        ' The flag is set in the table directly, and the Finally puts it back to 0 so later tests
        ' on the same database see the default.
        Exec("Update [EmployeeInfo] Set EligibleForABRY=1 Where EmployeeID=@p0", id)
        Try
            Assert.Empty(Answering(Sub() Emp.btnEmployeePFDetails.PerformClick()))
            ' Column 56 of the employee's row shows the flag as Yes.
            Assert.Equal("Yes", Upd.sprEmployeeInfo_Sheet1.Cells(Upd.sprEmployeeInfo_Sheet1.ActiveRowIndex, 56).Text)
        Finally
            Exec("Update [EmployeeInfo] Set EligibleForABRY=0 Where EmployeeID=@p0", id)
        End Try
    End Sub

    <Fact>
    Public Sub TheESICButtonOpensTheEmployeesESICPanelAndItsSaveKeepsTheRegistration()
        Dim id = OpenWithEmployee()
        Assert.Empty(Answering(Sub() Emp.btnEmployeeESICDetails.PerformClick()))
        Assert.True(Upd.pnlESIC.Visible)
        Upd.chkESICApplicable.Checked = True
        Upd.txtESICRegNo.Text = "3100123456"
        Upd.mskESICDate.Text = "01/05/2024"
        Assert.Equal({"ESIC Details Modified Sucessfully"}, Answering(Sub() Upd.btnSaveESIC.PerformClick()))
        Assert.Equal("3100123456|01/05/2024", Scalar("Select ESICID+'|'+ESICEffectiveDate From [Employee ESIC Details] Where EmployeeID=@p0 And ESICApplicable=1", id))
    End Sub

    ''' <summary>The bank is picked from the banks of Organisation Settings; the pick brings its branch and codes.</summary>
    <Fact>
    Public Sub ABankPickedFromTheOrganisationsListIsSavedWithItsBranchAndCodes()
        OpenWithEmployee()
        ' The bank goes into the organisation's own list, keyed by the index's organisation
        ' assessee number.
        Exec("Insert Into [BankMaster] (DeductorAssesseeNo,BankName,BranchName,BSRCode,MICRCode,IFSC,ECS) Values (@p0,'State Bank','Fort','0001234','400002003','SBIN0000300',1)", Emp.intOrganisationAssesseeNo)
        Emp.btnEmployeeBankDetails.PerformClick()
        Dim list As FarPoint.Win.Spread.FpSpread = Nothing
        ' The drop-down list is a Spread opened as a sub-editor, and the handler keeps a reference
        ' to it so the test can read it and pick from it.
        AddHandler Emp.sprEmpBankDetails.SubEditorOpening, Sub(s, a) list = CType(a.SubEditor, FarPoint.Win.Spread.FpSpread)
        Emp.sprEmpBankDetails_Sheet1.SetActiveCell(0, 0)
        ' F2 on cell (0,0) opens the list.
        KeyDown(Emp.sprEmpBankDetails, Keys.F2)
        Assert.Equal("State Bank", list.ActiveSheet.Cells(0, 0).Text)
        list.ActiveSheet.ActiveRowIndex = 0
        ' Enter on the list's row 0 picks that bank and fills the bank, branch and IFSC columns.
        KeyDown(list, Keys.Enter)
        Assert.Equal({"State Bank", "Fort", "SBIN0000300"}, {0, 1, 11}.Select(Function(c) Emp.sprEmpBankDetails_Sheet1.Cells(0, c).Text))
        Emp.sprEmpBankDetails_Sheet1.Cells(0, 6).Text = "1122334455"
        Assert.Empty(Answering(Sub() Emp.btnSaveEmBankdetails.PerformClick()))
        ' The BSR and MICR codes are never typed, so finding them in the saved row shows that the
        ' pick carried them over from BankMaster.
        Assert.Equal("State Bank|Fort|0001234|400002003|SBIN0000300|1122334455", Scalar("Select BankName+'|'+BranchName+'|'+BSRCode+'|'+MICRCode+'|'+IFSCCode+'|'+AccountNo From [DeductorBankDetails] Where AssesseeNo=@p0", BrivoTra.TPFormMain.intEmployeeAssesseeNo))
    End Sub

    ''' <summary>
    ''' The PF / VPF and ESIC saves take no impossible date, but a date left blank; the bank save takes one salary
    ''' account.
    ''' </summary>
    <Fact>
    Public Sub EmployeeRegistrationAndBankSaveRules()
        Dim id = OpenWithEmployee()

        Emp.btnEmployeePFDetails.PerformClick()
        Upd.chkEmpPFApplicable.Checked = True
        ' There is no 31 February, so the save must refuse and write no row; a blank date is then
        ' accepted.
        Upd.mskPFRegistrationDate.Text = "31/02/2024"
        Assert.Equal({"Invalid PF registration date."}, Answering(Sub() Upd.btnSavePFVPFDet.PerformClick()))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Employee PFVPF Details] Where EmployeeID=@p0", id)))
        Upd.mskPFRegistrationDate.Text = ""
        Assert.Equal({"PF / VPF Details Modified Sucessfully"}, Answering(Sub() Upd.btnSavePFVPFDet.PerformClick()))

        Emp.btnEmployeeESICDetails.PerformClick()
        Upd.chkESICApplicable.Checked = True
        Upd.mskESICDate.Text = "30/02/2024"
        Assert.Equal({"Invalid ESIC date."}, Answering(Sub() Upd.btnSaveESIC.PerformClick()))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Employee ESIC Details] Where EmployeeID=@p0", id)))
        Upd.Close()

        Emp.btnEmployeeBankDetails.PerformClick()
        ' Two rows both ticked in column 7 would make two salary accounts, and the save refuses
        ' that before writing any row.
        For r = 0 To 1
            Emp.sprEmpBankDetails_Sheet1.Cells(r, 0).Text = "Bank " & r
            Emp.sprEmpBankDetails_Sheet1.Cells(r, 7).Value = True
        Next
        Assert.Equal({"Salary can be transferred to one bank account only."}, Answering(Sub() Emp.btnSaveEmBankdetails.PerformClick()))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [DeductorBankDetails] Where AssesseeNo=@p0", BrivoTra.TPFormMain.intEmployeeAssesseeNo)))
    End Sub

    ''' <summary>PAN and TAN take capitals; PIN, STD code, phone and cell numbers take digits only.</summary>
    <Fact>
    Public Sub OrganisationFieldsTakeCapitalsOrDigits()
        OrganisationTests.Restart()
        Dim org = OrganisationTests.Org
        ' A lower-case letter comes back as its capital in KeyChar; Handled True means the key was
        ' refused, and False that the digit was let through.
        Assert.Equal("A"c, KeyPress(org.txtPAN, "a"c).KeyChar)
        Assert.Equal("M"c, KeyPress(org.txtTAN, "m"c).KeyChar)
        Assert.True(KeyPress(org.txtPIN, "x"c).Handled)
        Assert.True(KeyPress(org.txtCellNo, "-"c).Handled)
        Assert.False(KeyPress(org.txtPhone, "7"c).Handled)
    End Sub

    ''' <summary>The organisation screens of the menu and of the list's buttons wait for the organisation being entered.</summary>
    <Fact>
    Public Sub OrganisationScreensWaitForTheOrganisationBeingEntered()
        OrganisationTests.Restart()
        Dim org = OrganisationTests.Org
        ' A new organisation is begun and not saved, so Organisation Settings answers with a
        ' message and its form stays hidden.
        Answering(Sub() org.cmdNewDeductor.PerformClick())
        Assert.Equal({"Please Update the Details."}, Answering(Sub() org.btnOrganisationSettings.PerformClick()))
        Assert.False(BrivoTra.My.MyProject.Forms.frmDeductorOptions.Visible)
        Answering(Sub() org.cmdDeductorCancel.PerformClick())
    End Sub
End Class
