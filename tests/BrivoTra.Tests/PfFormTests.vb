Imports System.Reflection

''' <summary>
''' The PF forms joined to the main menu: the bulk registration file, Form 19 (withdrawal), the nomination form, the
''' PF attendance register and Form 3A, each opened by its menu item with an organisation picked.
''' </summary>
<Collection("Program")>
Public Class PfFormTests
    ''' <summary>
    ''' These flags reach the protected On* methods of Control and the non-public members of
    ''' FpSpread that the helpers call.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    Private Shared ReadOnly Property Fy As String
        Get
            ' This is the same four-character year as Org.FY.
            Return Left(BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text, 4)
        End Get
    End Property

    ''' <summary>The organisation of FormsOrg; each employee his own assessee number and an empty middle name, as the employee form saves them.</summary>
    Private Shared Sub OpenOrg()
        FormsOrg.Open()
        ' Employee 1 becomes assessee 9001 and employee 2 becomes 9002; later queries filter on
        ' these numbers. The empty middle name is why report names carry two spaces between first
        ' and last name.
        Exec("Update [EmployeeInfo] Set AssesseeNo=9000+EmployeeId, MiddleName=''")
    End Sub

    Private Shared Sub PfMember(employeeId As Integer, Optional account As String = "")
        ' PFApplicable = 1 marks the employee as a PF member. The account number is empty unless
        ' one is given.
        Exec("Insert Into [Employee PFVPF Details](EmployeeID,DeductorAssesseeNo,PFApplicable,PFAccountNo) Values(@p0,@p1,1,@p2)", employeeId, FormsOrg.AssesseeNo, account)
    End Sub

    Private Shared Sub Salary(employeeId As Integer, month As String, wages As Double, pf As Double)
        ' @p4 is bound to both Wages and GrossSalary, so gross equals the wages passed in.
        Exec("Insert Into [Monthly Salary Details](DeductorAssesseeNo,EmployeeID,FY,SalMonth,Wages,PF,GrossSalary) Values(@p0,@p1,@p2,@p3,@p4,@p5,@p4)", FormsOrg.AssesseeNo, employeeId, Fy, month, wages, pf)
    End Sub

    ''' <summary>Types a text into a cell as a user does: the cell made active, a key, the rest, Enter.</summary>
    Private Shared Sub TypeInto(spread As FarPoint.Win.Spread.FpSpread, row As Integer, col As Integer, text As String)
        ' The cell is made active first, so the key press below opens the editor in that cell.
        spread.ActiveSheet.SetActiveCell(row, col)
        ' The first character goes in as a key press, which opens the grid's TextBox editor the
        ' way a keystroke would.
        GetType(Control).GetMethod("OnKeyPress", Flags).Invoke(spread, {New KeyPressEventArgs(text(0))})
        ' Single() expects exactly one TextBox editor hosted in the grid. The whole text is then
        ' put into it at once.
        spread.Controls.OfType(Of TextBox)().Single().Text = text
        ' EndEdit commits the editor's text to the cell and ends editing, as Enter does.
        spread.GetType().GetMethod("EndEdit", Flags).Invoke(spread, {True})
    End Sub

    ''' <summary>A left click on a cell, which makes it the active and selected cell.</summary>
    Private Shared Sub ClickCell(spread As FarPoint.Win.Spread.FpSpread, row As Integer, col As Integer)
        ' CellRect gives the cell's client rectangle. The mouse-down lands 2 pixels inside its
        ' top-left corner, so it hits that cell and not its border.
        Dim rect = DirectCast(spread.GetType().GetMethod("CellRect", Flags).Invoke(spread, {row, col}), Drawing.Rectangle)
        GetType(Control).GetMethod("OnMouseDown", Flags).Invoke(spread, {New MouseEventArgs(MouseButtons.Left, 1, rect.X + 2, rect.Y + 2, 0)})
    End Sub

    ''' <summary>A click on a check box, as the mouse gives it (it toggles, then Click is raised).</summary>
    Private Shared Sub Click(box As CheckBox)
        GetType(CheckBox).GetMethod("OnClick", Flags).Invoke(box, {EventArgs.Empty})
    End Sub

    ' ---- PF bulk registration file ----

    <Fact>
    Public Sub BulkFileHasALinePerPfMemberWhoJoinedInTheMonth()
        OpenOrg()
        ' Employee 3 joins on 15 April of the year. The last argument is the value the file's
        ' first field must carry.
        FormsOrg.Employee(3, "Kiran", "Joshi", "15/04/" & Fy, "", "100987654321")
        Exec("Update [EmployeeInfo] Set AssesseeNo=9003, MiddleName='', CellNo='9876543210', PAN='ABCPJ1234K' Where EmployeeId=3")
        ' The bank row is keyed by his assessee number 9003. It supplies fields 23 and 24 of his
        ' line.
        Exec("Insert Into [DeductorBankDetails](AssesseeNo,BankName,AccountNo,IFSCCode) Values(9003,'State Bank','30012345678','SBIN0001234')") ' his salary account
        PfMember(1) : PfMember(3) ' Asha joined long ago; Ravi, who joins in April too, is no PF member
        ' Employee 2 also joins in April but is not a PF member. Assert.Single below shows that
        ' non-members are left out.
        Exec("Update [EmployeeInfo] Set JoinDate=@p0 Where EmployeeId=2", "02/04/" & Fy)
        ' His April wages of 15000 are expected in field 11.
        Salary(3, "APR", 15000, 1800)
        Main.PFBulkFileCreation.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPFFileCreation
        Assert.Equal("APR", f.cboMonth.Text)
        ' Any file left by an earlier run is removed from both folders, so the read below sees
        ' only this run's output.
        For Each old In {AppContext.BaseDirectory, Environment.CurrentDirectory}
            File.Delete(Path.Combine(old, "BulkMembers_APR_" & Fy & ".txt"))
        Next
        ' The dialog that opens is confirmed through its AcceptButton, and the file is written to
        ' the name it held.
        Dim messages = Answering(Sub() f.btnCreateFile.PerformClick(), Sub(d) DirectCast(d.AcceptButton, Button).PerformClick())
        Assert.Contains("File Generated Succesfully", messages)
        Dim lines = File.ReadAllLines(f.SaveFileDialog1.FileName)
        File.Delete(f.SaveFileDialog1.FileName)
        ' Fields are separated by "#~#" and there must be exactly one line. Splitting with
        ' StringSplitOptions.None keeps empty fields, so the count of 30 includes the blank ones.
        Dim fields = Assert.Single(lines).Split({"#~#"}, StringSplitOptions.None)
        Assert.Equal(30, fields.Length)
        Assert.Equal("100987654321", fields(0))
        Assert.Equal("Kiran Joshi", fields(2))
        Assert.Equal("15/04/" & Fy, fields(4))
        Assert.Equal("M", fields(5))
        Assert.Equal("9876543210", fields(8))
        Assert.Equal("15000", fields(11))
        Assert.Equal({"30012345678", "SBIN0001234", "Kiran Joshi"}, {fields(23), fields(24), fields(25)})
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
        ' The flag records whether any dialog opened. With no May joiner, only the message should
        ' appear.
        Dim messages = Answering(Sub() f.btnCreateFile.PerformClick(), Sub(d) asked = True)
        Assert.Equal({"No member joined in MAY."}, messages)
        Assert.False(asked)
        f.Close()
    End Sub

    ' ---- Form 19 (PF withdrawal) ----

    <Fact>
    Public Sub Form19SavesReloadsPreviewsAndDeletesTheClaim()
        OpenOrg()
        ' Employee 2 (assessee 9002) is made a member with his own account number.
        PfMember(2, "MH/PUN/123/45")
        Main.FormNo19ToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPfWithdrawalForm
        ' Index 1 is employee 2, as the account number read back below shows.
        f.cboMemberList.SelectedIndex = 1
        Assert.Equal("MH/PUN/123/45", f.txtPfAccountNo.Text) ' the member's own record
        Assert.Equal("Father", f.txtFathername.Text)
        f.txtReasonForLeaving.Text = "Retired"
        ' Column 1 holds wages; rows 0 and 1 are April and May, and the May row is the one queried
        ' after the save. Column 7 takes a remark. The total row 12 then reads 10000 + 12000 =
        ' 22000.
        TypeInto(f.sprContribution, 0, 1, "10000")
        TypeInto(f.sprContribution, 1, 1, "12000")
        TypeInto(f.sprContribution, 0, 7, "Arrears")
        Assert.Equal(22000.0, Val(f.sprContribution_Sheet1.Cells(12, 1).Text)) ' the total row
        f.btnSave.PerformClick()
        Assert.Equal("Retired", Scalar("Select ReasonForLeavingService From [Form No 19 Details] Where AssesseeNo=9002"))
        ' The contribution rows are keyed by the full combo text, not by the four-character year.
        Assert.Equal(12000.0, CDbl(Scalar("Select WagesAmt From [Form 19 Contribution Details] Where AssesseeNo=9002 And MonthName='May' And FY=@p0", BrivoTra.My.MyProject.Forms.frmOrganisationIndex.cboFinancialYear.Text)))

        ' Selecting another member clears the form. Selecting employee 2 again reloads his saved
        ' claim from the tables.
        f.cboMemberList.SelectedIndex = 0
        Assert.Equal("", f.txtReasonForLeaving.Text)
        Assert.Equal("", f.sprContribution_Sheet1.Cells(0, 1).Text)
        f.cboMemberList.SelectedIndex = 1
        Assert.Equal("Retired", f.txtReasonForLeaving.Text)
        Assert.Equal(10000.0, Val(f.sprContribution_Sheet1.Cells(0, 1).Text))

        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        ' The preview prints the name in capitals, and the empty middle name leaves a double
        ' space.
        Assert.Equal("RAVI  SHAH", FormsOrg.Text(report, "txtMemberName"))
        Assert.Equal("12000", FormsOrg.Text(report, "txtWage2"))
        Assert.Equal("Arrears", FormsOrg.Text(report, "txtRemark1"))

        Assert.Contains("Form deleted successfully.", Answering(Sub() f.btnDelete.PerformClick()))
        ' One delete must remove the claim and all its contribution rows, leaving both tables
        ' empty.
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
        ' Ticking money order and then cheque leaves only the cheque ticked. It is saved as
        ' RemittanceMode 2.
        Click(f.chkMO)
        Click(f.chkAccountPayee)
        Assert.False(f.chkMO.Checked)
        f.btnSave.PerformClick()
        Assert.Equal(2, CInt(Scalar("Select RemittanceMode From [Form No 19 Details] Where AssesseeNo=9001")))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Form 19 Contribution Details]"))) ' the grid was not edited
        ' Moving away and back reloads the saved mode, which shows only the cheque ticked.
        f.cboMemberList.SelectedIndex = 1
        f.cboMemberList.SelectedIndex = 0
        Assert.True(f.chkAccountPayee.Checked)
        Assert.False(f.chkMO.Checked)
        f.Close()
    End Sub

    ''' <summary>The Delete key clears a contribution, and the next save keeps it cleared.</summary>
    <Fact>
    Public Sub Form19DeleteKeyClearsAContribution()
        OpenOrg()
        Main.FormNo19ToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPfWithdrawalForm
        TypeInto(f.sprContribution, 0, 1, "10000")
        f.btnSave.PerformClick()
        ' The cell is clicked so it becomes the selected cell that the Delete key acts on.
        ClickCell(f.sprContribution, 0, 1)
        GetType(Control).GetMethod("OnKeyDown", Flags).Invoke(f.sprContribution, {New KeyEventArgs(Keys.Delete)})
        Assert.Equal("", f.sprContribution_Sheet1.Cells(0, 1).Text)
        f.btnSave.PerformClick()
        ' The cleared April cell is saved as a row with WagesAmt 0, not left holding the earlier
        ' 10000.
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [Form 19 Contribution Details] Where AssesseeNo=9001 And MonthName='Apr' And WagesAmt=0")))
        f.Close()
    End Sub

    ' ---- Nomination form (EPF/EPS) ----

    <Fact>
    Public Sub NominationSavesTheEditedDetailsAndNomineesAndPreviewsThem()
        OpenOrg()
        PfMember(2, "MH/PUN/123/45")
        Main.ToolStripMenuItem4.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmNominationForm
        ' Index 1 is employee 2, whose PF account fills txtAccountNo.
        f.cboEmpName.SelectedIndex = 1
        Assert.Equal("MH/PUN/123/45", f.txtAccountNo.Text) ' the member's own record
        f.cboMarritalStatus.Text = "Married"
        ' In the EPF nominee grid, column 0 is the name, column 2 the relationship and column 4
        ' the share.
        TypeInto(f.sprEPFNominee, 0, 0, "Meera Shah")
        TypeInto(f.sprEPFNominee, 0, 2, "Wife")
        TypeInto(f.sprEPFNominee, 0, 4, "100")
        f.btnSave.PerformClick()
        Assert.Equal("Married", Scalar("Select EmpmarritalStatus From [Employee Nominee Basic Details] Where EmployeeId=2 And EmployeeAssesseeNo=9002"))
        Assert.Equal("Wife", Scalar("Select NomineeRelationShip From [Employee EPF Details] Where EmployeeID=2 And EmployeeAssesseeNo=9002"))

        ' Selecting another employee empties the grid. Selecting employee 2 again reloads his
        ' saved status and nominee.
        f.cboEmpName.SelectedIndex = 0
        Assert.Equal("", f.sprEPFNominee_Sheet1.Cells(0, 0).Text)
        f.cboEmpName.SelectedIndex = 1
        Assert.Equal("Married", f.cboMarritalStatus.Text)
        Assert.Equal("Meera Shah", f.sprEPFNominee_Sheet1.Cells(0, 0).Text)

        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.Equal("RAVI  SHAH", FormsOrg.Text(report, "txtName"))
        ' The nominee's name is printed in capitals in the report.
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
        ' With employee 1 selected and nothing edited, the save writes no basic-details row.
        f.cboEmpName.SelectedIndex = 0
        f.btnSave.PerformClick()
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Employee Nominee Basic Details]")))
        ' Two rounds write "Flat 5" with "Meera" and then "Flat 9" with "Meera Rao". The asserts
        ' expect only the second round's values, so the second save replaces the first. The EPF
        ' table stays empty because that grid was never touched.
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

    ''' <summary>A nominee row deleted through the grid's menu is gone from the saved form.</summary>
    <Fact>
    Public Sub NominationGridMenuDeletesANominee()
        OpenOrg()
        Main.ToolStripMenuItem4.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmNominationForm
        TypeInto(f.sprEPFNominee, 0, 0, "Meera")
        TypeInto(f.sprEPFNominee, 1, 0, "Kiran")
        f.btnSave.PerformClick()
        Assert.Equal(2, CInt(Scalar("Select Count(*) From [Employee EPF Details] Where EmployeeID=1")))
        ' The active cell is the row the menu's delete acts on.
        f.sprEPFNominee_Sheet1.SetActiveCell(0, 0)
        ' With an lParam of -1, WM_CONTEXTMENU is read as a keyboard-invoked menu request, so no
        ' mouse position is needed.
        Dim m = Message.Create(f.sprEPFNominee.Handle, &H7B, f.sprEPFNominee.Handle, New IntPtr(-1)) ' a right click: WM_CONTEXTMENU
        GetType(Control).GetMethod("WmContextMenu", Flags).Invoke(f.sprEPFNominee, {m})
        Assert.Contains("Do you want to delete the selected row. ?", Answering(Sub() f.mnuDeleteRows.PerformClick())) ' closed, not answered No
        f.btnSave.PerformClick()
        ' Only the second nominee's row survives the next save.
        Assert.Equal("Kiran", Scalar("Select NomineeName From [Employee EPF Details] Where EmployeeID=1"))
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [Employee EPF Details] Where EmployeeID=1")))
        f.Close()
    End Sub

    ''' <summary>A family member's relationship is saved as it was typed.</summary>
    <Fact>
    Public Sub NominationSavesTheFamilyMembersRelationship()
        OpenOrg()
        Main.ToolStripMenuItem4.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmNominationForm
        TypeInto(f.sprEPSFamilyMember, 0, 0, "Meera")
        TypeInto(f.sprEPSFamilyMember, 0, 3, "Wife")
        f.btnSave.PerformClick()
        Assert.Equal("Wife", Scalar("Select Relationship From [Employee EPS Details] Where EmployeeID=1"))
        f.Close()
    End Sub

    ''' <summary>A nominee stored without a share still opens, and so do the grids after his.</summary>
    <Fact>
    Public Sub NominationOpensANomineeStoredWithoutAShare()
        OpenOrg()
        ' Both rows are inserted with only a name, so the share and other columns are left unset.
        Exec("Insert Into [Employee EPF Details](EmployeeID,EmployeeAssesseeNo,NomineeName) Values(1,9001,'Meera')")
        Exec("Insert Into [Employee EPS Details](EmployeeID,EmployeeAssesseeNo,FamilyMemberName) Values(1,9001,'Kiran')")
        Main.ToolStripMenuItem4.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmNominationForm
        Assert.Equal({"Meera", "Kiran"}, {f.sprEPFNominee_Sheet1.Cells(0, 0).Text, f.sprEPSFamilyMember_Sheet1.Cells(0, 0).Text})
        f.Close()
    End Sub

    ' ---- PF attendance register ----

    ''' <summary>The organisation's year settings (April first), an April salary for Asha and her attendance of 2 April; the register opened.</summary>
    Private Function OpenRegister() As BrivoTra.frmPFAttendRegister
        OpenOrg()
        ' Months run from the 1st to the month end, starting in April, which is why the register
        ' opens on APR.
        Exec("Insert Into [Deductor FY Range Info](DeductorAssesseeNo,FinancialYear,MonthStartFrom,MonthEndAT,MonthOf,StartingYear,WeekStartFrom) Values(@p0,'2007','01','Month End',1,'APR','MON')", FormsOrg.AssesseeNo)
        ' Its PF wage is the salary head Wages, a column of the salaries.
        Exec("Insert Into [Deductor Salary Structure](FinancialYear,SalaryDetails,AssesseeNo,DeductorId,PFApplicable) Values(@p0,'Wages',@p1,@p2,'1')", Fy, FormsOrg.AssesseeNo, FormsOrg.DeductorId)
        ' Employee 1's April salary gives the PF wage of 10000 in column 44 and the PF of 1200 in
        ' column 50.
        Salary(1, "APR", 10000, 1200)
        ' Every salary row gets 26 working days and PT 200. These show in column 39 and in EmpPT
        ' after the save.
        Exec("Update [Monthly Salary Details] Set ActualWorkingDays=26, PT=200")
        ' She is present on 2 April only. Day columns begin at column 8, so 1 to 3 April are
        ' columns 8, 9 and 10.
        Exec("Insert Into [Daily Attendance Register](DeductorAssesseeNo,EmployeeID,AttendanceDate,AttendanceStatus,TotalWorkinhHr,ExtraWorkingHr) Values(@p0,1,@p1,'P',8,0)", FormsOrg.AssesseeNo, New Date(CInt(Fy), 4, 2))
        Main.PFAttendanceRegisterToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPFAttendRegister
        Assert.Equal("APR", f.cboMonth.Text)
        Assert.Equal({"01/04/" & Fy, "30/04/" & Fy}, {f.mskDateFrom.Text, f.mskDateTo.Text})
        Return f
    End Function

    <Fact>
    Public Sub PfRegisterIsComputedSavedReadBackAndDeleted()
        Dim f = OpenRegister()
        Dim sheet = f.sprPFAttendRegister_Sheet1
        Assert.Contains("Data Computed Succesfully", Answering(Sub() f.btnFillFromComputaion.PerformClick()))
        Assert.Equal("Asha  Rao", sheet.Cells(0, 2).Text)
        Assert.Equal({"A", "P", "A"}, {sheet.Cells(0, 8).Text, sheet.Cells(0, 9).Text, sheet.Cells(0, 10).Text}) ' 1 to 3 April
        Assert.Equal("26", sheet.Cells(0, 39).Text)
        Assert.Equal({"10000.00", "1200.00"}, {sheet.Cells(0, 44).Text, sheet.Cells(0, 50).Text}) ' PF wage, PF
        ' Row 1 stays empty because employee 2 has no April salary.
        Assert.Equal("", sheet.Cells(1, 2).Text) ' Ravi has no April salary

        Assert.Contains("Data saved succesfully!", Answering(Sub() f.btnSave.PerformClick()))
        ' The saved row is keyed by month, branch 'ALL' and the four-character year. Day2 holds
        ' the 2 April status.
        Assert.Equal("P", Scalar("Select Day2 From [EmpPFAttendanceDetails] Where EmployeeID=1 And Month='APR' And Branch='ALL' And FinancialYear=@p0", Fy))
        Assert.Equal(200.0, CDbl(Scalar("Select EmpPT From [EmpPFAttendanceDetails] Where EmployeeID=1")))
        ' After the save the sheet is refilled from the saved table, and the status label says so.
        Assert.Equal("Filled from saved data", f.lblStatus.Text)
        Assert.Equal("P", sheet.Cells(0, 9).Text)

        ' The delete's confirmation is answered "OK". Afterwards the table is empty and the grid
        ' is cleared.
        Assert.Contains("Saved date deleted succesfully!", Answering(Sub() f.btnDelete.PerformClick(), answer:="OK"))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [EmpPFAttendanceDetails]")))
        Assert.Equal("", sheet.Cells(0, 2).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub PfRegisterPrintsTheComputedSheet()
        Dim f = OpenRegister()
        Answering(Sub() f.btnFillFromComputaion.PerformClick())
        Dim printed = Path.Combine(Path.GetTempPath(), "TaxPro EnterPrize.html") ' no printer here: the pages go to a file
        File.Delete(printed)
        ' The print-settings dialog is confirmed with its OK button, and the pages are written to
        ' the file read below.
        Answering(Sub() f.PrintStripMenuItem.PerformClick(), Sub(d) DirectCast(d, BrivoTra.frmSheetPrintSettings).btnOK.PerformClick())
        Dim html = File.ReadAllText(printed)
        Assert.Contains("Asha", html)
        ' The angle brackets make this match 26 only as a whole cell's text.
        Assert.Contains(">26<", html)
        f.Close()
    End Sub

    <Fact>
    Public Sub PfRegisterExportsTheSheetToExcel()
        Dim f = OpenRegister()
        Answering(Sub() f.btnFillFromComputaion.PerformClick())
        Dim target = Path.Combine(Path.GetTempPath(), "PFRegister.xls")
        File.Delete(target)
        Dim messages = Answering(Sub() f.ExptoExlStripMenuItem.PerformClick(), Sub(d) ChooseFile(d, target))
        Assert.Contains("Sheet Successfully exported on PFRegister.xls", messages)
        ' NPOI's HSSFWorkbook reads the legacy .xls format, the format the export writes.
        Using book As New NPOI.HSSF.UserModel.HSSFWorkbook(File.OpenRead(target))
            Dim sheet = book.GetSheetAt(0)
            ' Every cell's text is gathered from every row. Rows NPOI has no record of come back
            ' as Nothing and are skipped.
            Dim names = Enumerable.Range(0, sheet.LastRowNum + 1).Select(Function(r) sheet.GetRow(r)?.Cells.Select(Function(c) c.ToString())).Where(Function(r) r IsNot Nothing).SelectMany(Function(r) r)
            Assert.Contains("Asha  Rao", names)
        End Using
        File.Delete(target)
        f.Close()
    End Sub

    ''' <summary>A month with no salary says so, even after a month that had some.</summary>
    <Fact>
    Public Sub PfRegisterSaysWhenAMonthHasNoData()
        Dim f = OpenRegister()
        Answering(Sub() f.btnFillFromComputaion.PerformClick())
        ' May has no salary rows, so computing again gives only the no-data message.
        f.cboMonth.Text = "MAY"
        Assert.Equal({"No Data found for selected Criteria"}, Answering(Sub() f.btnFillFromComputaion.PerformClick()))
        ' The April rows computed before are cleared, not left on the sheet.
        Assert.Equal("", f.sprPFAttendRegister_Sheet1.Cells(0, 2).Text)
        f.Close()
    End Sub

    ''' <summary>An organisation with no PF-applicable salary head and a member with no middle name recorded still gets its register.</summary>
    <Fact>
    Public Sub PfRegisterIsComputedWithoutPfHeadsAndMiddleName()
        Dim f = OpenRegister()
        ' With no salary structure, no head counts as PF wage, so column 44 shows 0.00.
        Exec("Delete From [Deductor Salary Structure]")
        Exec("Update [EmployeeInfo] Set MiddleName=Null Where EmployeeId=1")
        Assert.Contains("Data Computed Succesfully", Answering(Sub() f.btnFillFromComputaion.PerformClick()))
        Assert.Equal({"Asha  Rao", "0.00"}, {f.sprPFAttendRegister_Sheet1.Cells(0, 2).Text, f.sprPFAttendRegister_Sheet1.Cells(0, 44).Text})
        f.Close()
    End Sub

    ''' <summary>Hours worked on a holiday are paid at their overtime rate in a month that also has a paid leave.</summary>
    <Fact>
    Public Sub PfRegisterPaysHolidayHoursInAMonthWithPaidLeave()
        Dim f = OpenRegister()
        ' She worked 8 hours on the holiday of 3 April and took paid leave on 4 April.
        Exec("Insert Into [Daily Attendance Register](DeductorAssesseeNo,EmployeeID,AttendanceDate,AttendanceStatus,TotalWorkinhHr,ExtraWorkingHr,ApproveReqCode) Values(@p0,1,@p1,'WH',8,0,''),(@p0,1,@p2,'PL',0,0,'PL')", FormsOrg.AssesseeNo, New Date(CInt(Fy), 4, 3), New Date(CInt(Fy), 4, 4))
        ' The same-day holiday rate of 100 is the rate the 8 hours are paid at in column 45.
        Exec("Insert Into [Employee Overtime Details](FY,EmployeeID,DeductorAssesseeNo,OvertimeMonth,HolidayWeekDayOnSameDayRate) Values(@p0,1,@p1,'APR',100)", Fy, FormsOrg.AssesseeNo)
        Answering(Sub() f.btnFillFromComputaion.PerformClick())
        Assert.Equal("800", f.sprPFAttendRegister_Sheet1.Cells(0, 45).Text) ' 8 hours at 100
        f.Close()
    End Sub

    ''' <summary>Back from a 31-day month, a 30-day month hides the 31st day's column again.</summary>
    <Fact>
    Public Sub PfRegisterHidesTheDaysPastTheMonth()
        Dim f = OpenRegister()
        f.cboMonth.Text = "MAY"
        ' Day columns start at 8, so column 38 is the 31st. It is shown for May and hidden again
        ' for April's 30 days.
        Assert.True(f.sprPFAttendRegister_Sheet1.Columns(38).Visible)
        f.cboMonth.Text = "APR"
        Assert.False(f.sprPFAttendRegister_Sheet1.Columns(38).Visible)
        f.Close()
    End Sub

    ' ---- Form 3A (annual return of contributions) ----

    ''' <summary>Two PF members, Ravi (account MH/PUN/123/45) with April and May salaries; Form 3A opened.</summary>
    Private Function OpenForm3A() As BrivoTra.frmAnnualReturn2
        OpenOrg()
        ' Employee 2 has salaries for April and May; employee 1 is a member with no salary.
        PfMember(1, "MH/PUN/123/44") : PfMember(2, "MH/PUN/123/45")
        Salary(2, "APR", 10000, 1200)
        Salary(2, "MAY", 12000, 1440)
        Main.FormNo3AToolStripMenuItem1.PerformClick()
        Return BrivoTra.My.MyProject.Forms.frmAnnualReturn2
    End Function

    <Fact>
    Public Sub Form3ABulkFillTakesEachContributionFromTheMonthBeforesSalaryAndPreviews()
        Dim f = OpenForm3A()
        Assert.Contains("Completed Sucessfully", Answering(Sub() f.btnBulkMonPayDet.PerformClick()))
        ' April's salary is paid into the May contribution: 12% of it, 8.33% to the pension fund.
        Dim may = "From [Annual Return Contribution Info] Where AssesseeNo=@p0 And FY=@p1 And EmployeeID=2 And ContributionMonth='MAY'"
        ' 12% of 10000 is 1200. The pension share is 833, so EPFDiff holds 1200 - 833 = 367.
        Assert.Equal({10000.0, 367.0, 833.0}, {CDbl(Scalar("Select AmountOfWages " & may, FormsOrg.AssesseeNo, Fy)), CDbl(Scalar("Select EPFDiff " & may, FormsOrg.AssesseeNo, Fy)), CDbl(Scalar("Select PensionFund " & may, FormsOrg.AssesseeNo, Fy))})
        Assert.Equal("MH/PUN/123/45", Scalar("Select AccountNo From [AnnualReturn2BasicInfo] Where AssesseeNo=@p0 And EmployeeID=2", FormsOrg.AssesseeNo))

        ' Index 1 is employee 2.
        f.cboEmployeeList.SelectedIndex = 1
        ' The bulk fill stores April's wages under May, so grid row 1 holds 10000 and row 2 holds
        ' May's 12000. The preview's third wage box reads 12000.
        Assert.Equal({10000.0, 12000.0}, {Val(f.sprContribution_Sheet1.Cells(1, 1).Text), Val(f.sprContribution_Sheet1.Cells(2, 1).Text)})
        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.Equal("RAVI  SHAH", FormsOrg.Text(report, "txtNameSurname"))
        Assert.Equal("MH/PUN/123/45", FormsOrg.Text(report, "txtAccountNo"))
        Assert.Equal("12000", FormsOrg.Text(report, "txtWages3"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Form3ABulkFillTakesTheMembersWhoJoinedByTheYearsEnd()
        Dim f = OpenForm3A()
        FormsOrg.Employee(3, "Kiran", "Joshi", "31/05/" & (CInt(Fy) - 1), "") ' a member since the year before
        FormsOrg.Employee(4, "Meera", "Iyer", "05/04/" & (CInt(Fy) + 1), "") ' joins after the year's 31 March
        ' The new employees get assessee numbers 9003 and 9004 and an empty middle name, in the
        ' same way OpenOrg treats the others.
        Exec("Update [EmployeeInfo] Set AssesseeNo=9000+EmployeeId, MiddleName=''")
        PfMember(3, "MH/PUN/123/46") : PfMember(4, "MH/PUN/123/47")
        Assert.Contains("Completed Sucessfully", Answering(Sub() f.btnBulkMonPayDet.PerformClick()))
        Dim ids = Enumerable.Range(1, 4).Where(Function(id) CInt(Scalar("Select Count(*) From [AnnualReturn2BasicInfo] Where AssesseeNo=@p0 And EmployeeID=@p1", FormsOrg.AssesseeNo, id)) > 0)
        ' Employee 4 joins after the year ends and is left out, while employee 3, who joined the
        ' year before, is kept.
        Assert.Equal({1, 2, 3}, ids)
        f.Close()
    End Sub

    <Fact>
    Public Sub Form3ABulkFillKeepsThePensionShareOfAMemberStill57WhenTheYearStarts()
        Dim f = OpenForm3A()
        ' He is under 58 when the year starts, so May still carries the pension share of 833 and
        ' EPFDiff of 367.
        Exec("Update [EmployeeInfo] Set DOB=@p0 Where EmployeeId=2", "01/06/" & (Today.Year - 58)) ' Ravi turns 58 in June
        Assert.Contains("Completed Sucessfully", Answering(Sub() f.btnBulkMonPayDet.PerformClick()))
        Dim may = "From [Annual Return Contribution Info] Where AssesseeNo=@p0 And FY=@p1 And EmployeeID=2 And ContributionMonth='MAY'"
        Assert.Equal({367.0, 833.0}, {CDbl(Scalar("Select EPFDiff " & may, FormsOrg.AssesseeNo, Fy)), CDbl(Scalar("Select PensionFund " & may, FormsOrg.AssesseeNo, Fy))})
        f.Close()
    End Sub

    <Fact>
    Public Sub Form3ABulkFillKeepsTheYearBeforesReturn()
        Dim f = OpenForm3A()
        Dim before = (CInt(Fy) - 1).ToString
        ' These are rows for employee 2 in the year before. The fill of the current year must
        ' leave exactly one row in each table for that year.
        Exec("Insert Into [Annual Return Contribution Info](AssesseeNo,FY,ContributionMonth,AmountOfWages,EPF,EPFDiff,PensionFund,EmployeeID) Values(@p0,@p1,'MAY',5000,600,184,416,2)", FormsOrg.AssesseeNo, before)
        Exec("Insert Into [AnnualReturn2BasicInfo](AssesseeNo,FinancialYear,AccountNo,EmployeeID) Values(@p0,@p1,'MH/PUN/123/45',2)", FormsOrg.AssesseeNo, before)
        Assert.Contains("Completed Sucessfully", Answering(Sub() f.btnBulkMonPayDet.PerformClick()))
        Assert.Equal({1, 1}, {CInt(Scalar("Select Count(*) From [Annual Return Contribution Info] Where AssesseeNo=@p0 And FY=@p1", FormsOrg.AssesseeNo, before)), CInt(Scalar("Select Count(*) From [AnnualReturn2BasicInfo] Where AssesseeNo=@p0 And FinancialYear=@p1", FormsOrg.AssesseeNo, before))})
        f.Close()
    End Sub

    <Fact>
    Public Sub Form3ASavesTypedContributionsReloadsAndDeletesThem()
        Dim f = OpenForm3A()
        Dim sheet = f.sprContribution_Sheet1
        f.cboEmployeeList.SelectedIndex = 1
        Assert.Equal("MH/PUN/123/45", f.txtAccountNo.Text)
        ' April row: column 1 takes wages and column 2 takes EPF.
        TypeInto(f.sprContribution, 0, 1, "15000")
        TypeInto(f.sprContribution, 0, 2, "1800")
        f.txtVoluntaryRate.Text = "2%"
        Assert.Contains("Saved Sucessfully", Answering(Sub() f.btnSave.PerformClick()))
        Assert.Equal(15000.0, CDbl(Scalar("Select AmountOfWages From [Annual Return Contribution Info] Where AssesseeNo=@p0 And FY=@p1 And EmployeeID=2 And ContributionMonth='APR'", FormsOrg.AssesseeNo, Fy)))
        Assert.Equal("2%", Scalar("Select VoluntaryRate From [AnnualReturn2BasicInfo] Where AssesseeNo=@p0 And EmployeeID=2", FormsOrg.AssesseeNo))

        ' Selecting employee 1 clears the grid. Selecting employee 2 again reloads the typed April
        ' wages and the voluntary rate.
        f.cboEmployeeList.SelectedIndex = 0
        Assert.Equal("", sheet.Cells(0, 1).Text)
        f.cboEmployeeList.SelectedIndex = 1
        Assert.Equal(15000.0, Val(sheet.Cells(0, 1).Text))
        Assert.Equal("2%", f.txtVoluntaryRate.Text)

        Answering(Sub() f.btnDelete.PerformClick())
        ' The delete must empty both tables and clear the grid.
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Annual Return Contribution Info]")) + CInt(Scalar("Select Count(*) From [AnnualReturn2BasicInfo]")))
        Assert.Equal("", sheet.Cells(0, 1).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Form3ASaveNeedsAMember()
        OpenOrg()
        Main.FormNo3AToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmAnnualReturn2
        ' With no PF member, the list has nothing selected, and the save stops at the message.
        Assert.Equal(-1, f.cboEmployeeList.SelectedIndex) ' no PF member
        Assert.Equal({"Please Select Employee."}, Answering(Sub() f.btnSave.PerformClick()))
        f.Close()
    End Sub

    ' ---- Form 10C, PF registration (Form 5A), PF summary ----

    <Fact>
    Public Sub Form10CListsAMemberWithNoMiddleName()
        OpenOrg()
        ' A Null middle name must list in the same form as an empty one, with two spaces between
        ' the names.
        Exec("Update [EmployeeInfo] Set MiddleName=Null Where EmployeeId=2")
        Main.FormNo10CToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPFForm10C
        Assert.Equal({"Asha  Rao", "Ravi  Shah"}, f.cboMemberName.Items.Cast(Of Object)().Select(Function(i) f.cboMemberName.GetItemText(i)).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub Form10CReloadsAndPrintsEachClaimantAndNominee()
        OpenOrg()
        Main.FormNo10CToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPFForm10C
        f.cboMemberName.SelectedIndex = 1
        ' The claimant grid, the nominee grid and the grid for claimants after 58 each get names,
        ' together with the text fields below.
        TypeInto(f.sprClaimantsDetails, 0, 0, "Meera Rao")
        TypeInto(f.sprClaimantsDetails, 1, 0, "Kiran Rao")
        TypeInto(f.sprNominee, 0, 0, "Meera Rao")
        TypeInto(f.sprClaimantAfter58, 0, 0, "Meera Rao")
        TypeInto(f.sprClaimantAfter58, 1, 0, "Kiran Rao")
        f.txtMobile.Text = "9876543210" : f.txtMONo.Text = "MO-17" : f.txtPassedPaymentRS.Text = "1500" : f.txtPassPaymentInWords.Text = "One Thousand Five Hundred"
        Press(f.cmdSave1)
        ' Moving to employee 1 and back to employee 2 reloads the saved grids and fields.
        f.cboMemberName.SelectedIndex = 0
        f.cboMemberName.SelectedIndex = 1
        Assert.Equal({"Meera Rao", "Kiran Rao"}, {f.sprClaimantAfter58_Sheet1.Cells(0, 0).Text, f.sprClaimantAfter58_Sheet1.Cells(1, 0).Text})
        Assert.Equal({"9876543210", "MO-17", "One Thousand Five Hundred"}, {f.txtMobile.Text, f.txtMONo.Text, f.txtPassPaymentInWords.Text})
        f.cmdPreview1.PerformClick()
        Dim report = FormsOrg.Previewed()
        ' The report names are taken from each grid: the two claimants, the first nominee and the
        ' second claimant after 58.
        Assert.Equal({"Meera Rao", "Kiran Rao", "Meera Rao", "Kiran Rao"}, {"txtClaimantName1", "txtClaimantName2", "txtNomineeName1", "txt58Name2"}.Select(Function(n) FormsOrg.Text(report, n)).ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub PfRegistrationKeepsOneManagerRowAndSavesTheVerificationDate()
        OpenOrg()
        Main.ToolStripMenuItem16.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmPFRegistrationForm
        For Each name In {"Anil", "Anil Kumar"}
            ' Row 1, column 1 holds the manager's name. Saving twice must leave one Manager row
            ' holding the second name.
            TypeInto(f.sprManagerDetails, 1, 1, name)
            Press(f.btnSave)
        Next
        Assert.Equal("Anil Kumar", Scalar("Select OccupierName From [Form 5A Manager Occupier Details] Where DeductorAssesseeNo=@p0 And Status='Manager'", FormsOrg.AssesseeNo))
        Assert.Equal(1, CInt(Scalar("Select Count(*) From [Form 5A Manager Occupier Details] Where DeductorAssesseeNo=@p0 And Status='Manager'", FormsOrg.AssesseeNo)))
        f.mskVerificationDate.Text = "15/05/" & Fy
        Press(f.btnSave)
        ' The verification date is stored in the same dd/MM/yyyy text that was typed.
        Assert.Equal("15/05/" & Fy, Scalar("Select VerificationDate From [Form 5A Basic Details] Where DeductorAssesseeNo=@p0", FormsOrg.AssesseeNo))
        f.Close()
    End Sub

    ''' <summary>Two members under 58 and one of 58, each on 21000: A/c 1 takes each member's share once, A/c 10 keeps the pension of the two.</summary>
    <Fact>
    Public Sub PfSummaryDuesAddEachMembersContributionOnce()
        OpenOrg()
        FormsOrg.Employee(3, "Kiran", "Joshi", "01/04/2015", "")
        ' A birth date in 1950 puts employee 3 at 58 or over.
        Exec("Update [EmployeeInfo] Set DOB='01/01/1950' Where EmployeeId=3")
        For id = 1 To 3
            ' Each of the three gets wages of 21000 and PF of 1800.
            Salary(id, "APR", 21000, 1800)
        Next
        Main.ToolStripMenuItem25.PerformClick()
        Dim sheet = BrivoTra.My.MyProject.Forms.frmPFSummaryReport.sprDues_Sheet1
        ' A/c 1 under 58: (2520 - 1749 + 500) + (2520 - 69.6); of 58: 2 x (2520 + 1250). A/c 10 under 58: 1250 + 69.6.
        Assert.Equal("3|63000|14982|2640", String.Join("|", Enumerable.Range(1, 4).Select(Function(c) sheet.Cells(0, c).Text)))
        ' The summary form is closed through its default instance, because this test never held a
        ' variable for it.
        BrivoTra.My.MyProject.Forms.frmPFSummaryReport.Close()
    End Sub
End Class
