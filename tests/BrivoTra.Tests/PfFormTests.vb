Imports System.Reflection

''' <summary>
''' The PF forms joined to the main menu: the bulk registration file, Form 19 (withdrawal), the nomination form, the
''' PF attendance register and Form 3A, each opened by its menu item with an organisation picked.
''' </summary>
<Collection("Program")>
Public Class PfFormTests
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    Private Shared ReadOnly Property Fy As String
        Get
            Return Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        End Get
    End Property

    ''' <summary>The organisation of FormsOrg; each employee his own assessee number and an empty middle name, as the employee form saves them.</summary>
    Private Shared Sub OpenOrg()
        FormsOrg.Open()
        Exec("Update [EmployeeInfo] Set AssesseeNo=9000+EmployeeId, MiddleName=''")
    End Sub

    Private Shared Sub PfMember(employeeId As Integer, Optional account As String = "")
        Exec("Insert Into [Employee PFVPF Details](EmployeeID,DeductorAssesseeNo,PFApplicable,PFAccountNo) Values(@p0,@p1,1,@p2)", employeeId, FormsOrg.AssesseeNo, account)
    End Sub

    Private Shared Sub Salary(employeeId As Integer, month As String, wages As Double, pf As Double)
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,Wages,PF,GrossSalary) Values(@p0,@p1,@p2,@p3,@p4,@p5,@p4)", FormsOrg.AssesseeNo, employeeId, Fy, month, wages, pf)
    End Sub

    ''' <summary>Types a text into a cell as a user does: the cell made active, a key, the rest, Enter.</summary>
    Private Shared Sub TypeInto(spread As FarPoint.Win.Spread.FpSpread, row As Integer, col As Integer, text As String)
        spread.ActiveSheet.SetActiveCell(row, col)
        GetType(Control).GetMethod("OnKeyPress", Flags).Invoke(spread, {New KeyPressEventArgs(text(0))})
        spread.Controls.OfType(Of TextBox)().Single().Text = text
        spread.GetType().GetMethod("EndEdit", Flags).Invoke(spread, {True})
    End Sub

    ''' <summary>A click on a check box, as the mouse gives it (it toggles, then Click is raised).</summary>
    Private Shared Sub Click(box As CheckBox)
        GetType(CheckBox).GetMethod("OnClick", Flags).Invoke(box, {EventArgs.Empty})
    End Sub

    ' ---- PF bulk registration file ----

    <Fact>
    Public Sub BulkFileHasALinePerPfMemberWhoJoinedInTheMonth()
        OpenOrg()
        FormsOrg.Employee(3, "Kiran", "Joshi", "15/04/" & Fy, "", "100987654321")
        Exec("Update [EmployeeInfo] Set MiddleName='', CellNo='9876543210', PAN='ABCPJ1234K' Where EmployeeId=3")
        PfMember(1) : PfMember(3) ' Asha joined long ago; Ravi, who joins in April too, is no PF member
        Exec("Update [EmployeeInfo] Set JoinDate=@p0 Where EmployeeId=2", "02/04/" & Fy)
        Salary(3, "APR", 15000, 1800)
        Main.PFBulkFileCreation.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPFFileCreation
        Assert.Equal("APR", f.cboMonth.Text)
        For Each old In {AppContext.BaseDirectory, Environment.CurrentDirectory}
            File.Delete(Path.Combine(old, "BulkMembers_APR_" & Fy & ".txt"))
        Next
        Dim messages = Answering(Sub() f.btnCreateFile.PerformClick(), Sub(d) DirectCast(d.AcceptButton, Button).PerformClick())
        Assert.Contains("File Generated Succesfully", messages)
        Dim lines = File.ReadAllLines(f.SaveFileDialog1.FileName)
        File.Delete(f.SaveFileDialog1.FileName)
        Dim fields = Assert.Single(lines).Split({"#~#"}, StringSplitOptions.None)
        Assert.Equal(30, fields.Length)
        Assert.Equal("100987654321", fields(0))
        Assert.Equal("Kiran Joshi", fields(2))
        Assert.Equal("15/04/" & Fy, fields(4))
        Assert.Equal("M", fields(5))
        Assert.Equal("15000", fields(11))
        Assert.Equal({"ABCPJ1234K", "Kiran Joshi"}, {fields(26), fields(27)})
        f.Close()
    End Sub

    <Fact>
    Public Sub BulkFileIsNotAskedForAMonthWithNoJoiner()
        OpenOrg()
        PfMember(1) : PfMember(2)
        Main.PFBulkFileCreation.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPFFileCreation
        f.cboMonth.Text = "MAY"
        Dim asked = False
        Dim messages = Answering(Sub() f.btnCreateFile.PerformClick(), Sub(d) asked = True)
        Assert.Equal({"No member joined in MAY."}, messages)
        Assert.False(asked)
        f.Close()
    End Sub

    ' ---- Form 19 (PF withdrawal) ----

    <Fact>
    Public Sub Form19SavesReloadsPreviewsAndDeletesTheClaim()
        OpenOrg()
        PfMember(2, "MH/PUN/123/45")
        Main.FormNo19ToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPfWithdrawalForm
        f.cboMemberList.SelectedIndex = 1
        Assert.Equal("MH/PUN/123/45", f.txtPfAccountNo.Text) ' the member's own record
        Assert.Equal("Father", f.txtFathername.Text)
        f.txtReasonForLeaving.Text = "Retired"
        TypeInto(f.sprContribution, 0, 1, "10000")
        TypeInto(f.sprContribution, 1, 1, "12000")
        TypeInto(f.sprContribution, 0, 7, "Arrears")
        Assert.Equal(22000.0, Val(f.sprContribution_Sheet1.Cells(12, 1).Text)) ' the total row
        f.btnSave.PerformClick()
        Assert.Equal("Retired", Scalar("Select ReasonForLeavingService From [Form No 19 Details] Where AssesseeNo=9002"))
        Assert.Equal(12000.0, CDbl(Scalar("Select WagesAmt From [Form 19 Contribution Details] Where AssesseeNo=9002 And MonthName='May' And FY=@p0", BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text)))

        f.cboMemberList.SelectedIndex = 0
        Assert.Equal("", f.txtReasonForLeaving.Text)
        Assert.Equal("", f.sprContribution_Sheet1.Cells(0, 1).Text)
        f.cboMemberList.SelectedIndex = 1
        Assert.Equal("Retired", f.txtReasonForLeaving.Text)
        Assert.Equal(10000.0, Val(f.sprContribution_Sheet1.Cells(0, 1).Text))

        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.Equal("RAVI  SHAH", FormsOrg.Text(report, "txtMemberName"))
        Assert.Equal("12000", FormsOrg.Text(report, "txtWage2"))
        Assert.Equal("Arrears", FormsOrg.Text(report, "txtRemark1"))

        Assert.Contains("Form deleted successfully.", Answering(Sub() f.btnDelete.PerformClick()))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Form No 19 Details]")) + CInt(Scalar("Select Count(*) From [Form 19 Contribution Details]")))
        Assert.Equal("", f.txtReasonForLeaving.Text)
        f.Close()
    End Sub

    ''' <summary>The amount goes by money order or by account payee cheque, not both; the last ticked is saved.</summary>
    <Fact>
    Public Sub Form19TakesOnePaymentModeAndSavesOnlyWhatWasEdited()
        OpenOrg()
        Main.FormNo19ToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPfWithdrawalForm
        f.cboMemberList.SelectedIndex = 0
        f.btnSave.PerformClick() ' nothing edited: nothing written
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Form No 19 Details]")))
        Click(f.chkMO)
        Click(f.chkAccountPayee)
        Assert.False(f.chkMO.Checked)
        f.btnSave.PerformClick()
        Assert.Equal(2, CInt(Scalar("Select RemittanceMode From [Form No 19 Details] Where AssesseeNo=9001")))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Form 19 Contribution Details]"))) ' the grid was not edited
        f.cboMemberList.SelectedIndex = 1
        f.cboMemberList.SelectedIndex = 0
        Assert.True(f.chkAccountPayee.Checked)
        Assert.False(f.chkMO.Checked)
        f.Close()
    End Sub

    ' ---- Nomination form (EPF/EPS) ----

    <Fact>
    Public Sub NominationSavesTheEditedDetailsAndNomineesAndPreviewsThem()
        OpenOrg()
        PfMember(2, "MH/PUN/123/45")
        Main.ToolStripMenuItem4.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmNominationForm
        f.cboEmpName.SelectedIndex = 1
        Assert.Equal("MH/PUN/123/45", f.txtAccountNo.Text) ' the member's own record
        f.cboMarritalStatus.Text = "Married"
        TypeInto(f.sprEPFNominee, 0, 0, "Meera Shah")
        TypeInto(f.sprEPFNominee, 0, 2, "Wife")
        TypeInto(f.sprEPFNominee, 0, 4, "100")
        f.btnSave.PerformClick()
        Assert.Equal("Married", Scalar("Select EmpmarritalStatus From [Employee Nominee Basic Details] Where EmployeeId=2 And EmployeeAssesseeNo=9002"))
        Assert.Equal("Wife", Scalar("Select NomineeRelationShip From [Employee EPF Details] Where EmployeeID=2 And EmployeeAssesseeNo=9002"))

        f.cboEmpName.SelectedIndex = 0
        Assert.Equal("", f.sprEPFNominee_Sheet1.Cells(0, 0).Text)
        f.cboEmpName.SelectedIndex = 1
        Assert.Equal("Married", f.cboMarritalStatus.Text)
        Assert.Equal("Meera Shah", f.sprEPFNominee_Sheet1.Cells(0, 0).Text)

        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.Equal("RAVI  SHAH", FormsOrg.Text(report, "txtName"))
        Assert.Equal("MEERA SHAH", FormsOrg.Text(report, "txtNomineeName1"))
        Assert.Equal("MARRIED", FormsOrg.Text(report, "txtMaritalStatus"))
        f.Close()
    End Sub

    ''' <summary>Only what was edited is written, and a second save replaces the rows of the first.</summary>
    <Fact>
    Public Sub NominationSavesOnlyEditedPartsAndReplacesThem()
        OpenOrg()
        Main.ToolStripMenuItem4.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmNominationForm
        f.cboEmpName.SelectedIndex = 0
        f.btnSave.PerformClick()
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Employee Nominee Basic Details]")))
        For Each name In {"Meera", "Meera Rao"}
            f.txtTAddr1.Text = "Flat " & name.Length
            TypeInto(f.sprEPSFamilyMember, 0, 0, name)
            f.btnSave.PerformClick()
        Next
        Assert.Equal("Meera Rao", Scalar("Select FamilyMemberName From [Employee EPS Details] Where EmployeeID=1 And EmployeeAssesseeNo=9001"))
        Assert.Equal("Flat 9", Scalar("Select Taddr1 From [Employee Nominee Basic Details] Where EmployeeID=1 And EmployeeAssesseeNo=9001"))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Employee EPF Details]")))
        f.Close()
    End Sub
End Class
