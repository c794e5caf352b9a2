Imports System.Reflection

''' <summary>
''' The employee master as the employee screen keeps it for two or more employees of one organisation: each
''' employee's own assessee number, the salary account, attendance ID, PF / ESIC panels read back, attached documents
''' and the deletion of one employee.
''' </summary>
<Collection("Program")>
Public Class EmployeeMasterTests

    ''' <summary>
    ''' Returns the project's default instance of the employee screen, so every test and helper here
    ''' works on the same form until it is closed.
    ''' </summary>
    Private Shared ReadOnly Property Emp As BrivoTra.frmEmployeeIndex
        Get
            Return BrivoTra.My.MyProject.Forms.frmEmployeeIndex
        End Get
    End Property

    ''' <summary>
    ''' The PF, ESIC and bank panels open on this default instance; tests close it first when it is
    ''' still visible so that it starts fresh.
    ''' </summary>
    Private Shared ReadOnly Property Upd As BrivoTra.frmEmployeeInfoUpdate
        Get
            Return BrivoTra.My.MyProject.Forms.frmEmployeeInfoUpdate
        End Get
    End Property

    ''' <summary>Add, the name and joining date, Add / Update, as a user adds an employee.</summary>
    Private Shared Sub AddEmployee(firstName As String, Optional attendanceId As String = "")
        ' Add, the typing and Add / Update all run inside one Answering call, so a message box
        ' from either button is caught; the empty list asserts that the save went through without
        ' one. The joining date is fixed, and the attendance ID is blank unless one is passed.
        Assert.Empty(Answering(Sub()
                                   Emp.cmdAddEmployee1.PerformClick()
                                   Emp.txtEmpFirstName.Text = firstName
                                   Emp.txtempJoinDate.Text = "01/04/2024"
                                   Emp.txtAttendanceID.Text = attendanceId
                                   Emp.cmdAddUpdateEmployee1.PerformClick()
                               End Sub))
    End Sub

    Private Shared Sub Pick(firstName As String)
        ' Matches on the list row's fifth column (index 4). Single fails when no row or more than
        ' one row starts with the name, so test names must not share a prefix, as "Asha" and
        ' "Ravi" don't.
        Dim item = Emp.lstAssesseeDisplay.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(4).Text.StartsWith(firstName))
        Answering(Sub() item.Selected = True)
    End Sub

    ''' <summary>
    ''' Looks the employee up by first name alone, so it relies on first names being unique in the
    ''' test database.
    ''' </summary>
    Private Shared Function AssesseeNo(firstName As String) As Long
        Return CLng(Scalar("Select AssesseeNo From [EmployeeInfo] Where FirstName=@p0", firstName))
    End Function

    ''' <summary>
    ''' PictureBox has no PerformClick, so the protected OnClick is invoked through reflection to
    ''' raise the control's Click handlers as a user's click would.
    ''' </summary>
    Private Shared Sub Click(control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub EachEmployeeAddedGetsItsOwnAssesseeNumberAndKeepsItsOwnBankAccount()
        If Upd.Visible Then Upd.Close()
        EmployeeTests.OpenEmployees()
        AddEmployee("Asha")
        AddEmployee("Ravi")
        Assert.NotEqual(AssesseeNo("Asha"), AssesseeNo("Ravi"))
        ' A count of 2 means each employee got its own link row to the current organisation.
        Assert.Equal(2, CInt(Scalar("Select Count(*) From [AssesseeLinkTable] Where AssesseeNo In (@p0,@p1) And DeductorId=@p2", AssesseeNo("Asha"), AssesseeNo("Ravi"), BrivoTra.TPFormMain.intDeductorId)))

        Pick("Asha")
        Emp.btnEmployeeBankDetails.PerformClick()
        Emp.sprEmpBankDetails_Sheet1.Cells(0, 0).Text = "State Bank"
        ' Column 0 takes the bank name and column 6 the account number.
        Emp.sprEmpBankDetails_Sheet1.Cells(0, 6).Text = "1122334455"
        Assert.Empty(Answering(Sub() Emp.btnSaveEmBankdetails.PerformClick()))
        Pick("Ravi")
        Emp.btnEmployeeBankDetails.PerformClick()
        ' Ravi's account cell is empty, which shows the bank panel reloads for the picked employee
        ' and does not keep the cells typed for Asha.
        Assert.Equal("", Emp.sprEmpBankDetails_Sheet1.Cells(0, 6).Text)
    End Sub

    <Fact>
    Public Sub EmployeesImportedFromTheAttendanceSystemGetTheirOwnAssesseeNumbers()
        EmployeeTests.OpenEmployees()
        Dim imp = BrivoTra.My.MyProject.Forms.frmImportMasterData
        imp.Show()
        For r = 0 To 1
            ' Column 0 ticks the row for import and column 2 holds the name; both rows are
            ' imported in one press.
            imp.sprEmployeeInfo_Sheet1.Cells(r, 0).Value = True
            imp.sprEmployeeInfo_Sheet1.Cells(r, 2).Text = {"Asha", "Ravi"}(r)
        Next
        Assert.Empty(Answering(Sub() imp.butImportSelectedRecord.PerformClick()))
        imp.Close()
        Assert.NotEqual(AssesseeNo("Asha"), AssesseeNo("Ravi"))
    End Sub

    <Fact>
    Public Sub AnEmployeeImportedFromTheAttendanceSystemKeepsItsPhoneAndItsAttendancePassword()
        EmployeeTests.OpenEmployees()
        Dim imp = BrivoTra.My.MyProject.Forms.frmImportMasterData
        imp.Show()
        imp.sprEmployeeInfo_Sheet1.Cells(0, 0).Value = True
        imp.sprEmployeeInfo_Sheet1.Cells(0, 2).Text = "Asha"
        imp.sprEmployeeInfo_Sheet1.Cells(0, 17).Text = "9822012345" ' Phone No
        imp.sprEmployeeInfo_Sheet1.Cells(0, 18).Text = "4711" ' Password
        Assert.Empty(Answering(Sub() imp.butImportSelectedRecord.PerformClick()))
        imp.Close()
        Assert.Equal({"9822012345", "4711"}, {CStr(Scalar("Select CellNo From [EmployeeInfo] Where FirstName='Asha'")), CStr(Scalar("Select AttendancePassword From [EmployeeInfo] Where FirstName='Asha'"))})
    End Sub

    <Fact>
    Public Sub TheAttendanceIdIsSavedAndShownAgain()
        EmployeeTests.OpenEmployees()
        AddEmployee("Asha", "BIO-17")
        ' The ID is checked in the table first. The screen is then closed and reopened, so the
        ' picked value is read back from the saved row.
        Assert.Equal("BIO-17", Scalar("Select EmployeeAttendanceID From [EmployeeInfo] Where FirstName='Asha'"))
        Emp.Close()
        Answering(Sub() BrivoTra.My.MyProject.Forms.frmTaxProMainForm.EmployeeDetailsToolStripMenuItem_Click(Nothing, EventArgs.Empty))
        Pick("Asha")
        Assert.Equal("BIO-17", Emp.txtAttendanceID.Text)
    End Sub

    <Fact>
    Public Sub TheSalaryAccountTickComesBack()
        EmployeeTests.OpenEmployees()
        AddEmployee("Asha")
        Pick("Asha")
        Emp.btnEmployeeBankDetails.PerformClick()
        Emp.sprEmpBankDetails_Sheet1.Cells(0, 0).Text = "State Bank"
        ' Column 7 is the salary-account tick. The later check compares it with True, so the
        ' reloaded cell must hold a Boolean.
        Emp.sprEmpBankDetails_Sheet1.Cells(0, 7).Value = True
        Assert.Empty(Answering(Sub() Emp.btnSaveEmBankdetails.PerformClick()))
        Emp.btnEmployeeBankDetails.PerformClick()
        Assert.Equal(True, Emp.sprEmpBankDetails_Sheet1.Cells(0, 7).Value)
    End Sub

    <Fact>
    Public Sub SavedPFAndESICDetailsShowWhenThePanelsAreOpenedAgain()
        If Upd.Visible Then Upd.Close()
        EmployeeTests.OpenEmployees()
        AddEmployee("Asha")
        Pick("Asha")
        Emp.btnEmployeePFDetails.PerformClick()
        Upd.chkEmpPFApplicable.Checked = True
        Upd.txtEmployeePFAccountNo.Text = "MH/BOM/1234/56"
        Upd.mskPFRegistrationDate.Text = "01/04/2024"
        Assert.Equal({"PF / VPF Details Modified Sucessfully"}, Answering(Sub() Upd.btnSavePFVPFDet.PerformClick()))
        Emp.btnEmployeeESICDetails.PerformClick()
        Upd.chkESICApplicable.Checked = True
        Upd.txtESICRegNo.Text = "3100123456"
        Upd.mskESICDate.Text = "01/05/2024"
        Assert.Equal({"ESIC Details Modified Sucessfully"}, Answering(Sub() Upd.btnSaveESIC.PerformClick()))
        ' Closing the update form before the panels are opened again means the values checked
        ' below come from what was saved, not from the fields just typed.
        Upd.Close()

        Assert.Empty(Answering(Sub() Emp.btnEmployeePFDetails.PerformClick()))
        Assert.Equal({"MH/BOM/1234/56", "01/04/2024"}, {Upd.txtEmployeePFAccountNo.Text, Upd.mskPFRegistrationDate.Text})
        Assert.Empty(Answering(Sub() Emp.btnEmployeeESICDetails.PerformClick()))
        Assert.Equal({"3100123456", "01/05/2024"}, {Upd.txtESICRegNo.Text, Upd.mskESICDate.Text})
        Upd.Close()
    End Sub

    <Fact>
    Public Sub ADocumentAddedIsListedForTheEmployee()
        EmployeeTests.OpenEmployees()
        AddEmployee("Asha")
        Pick("Asha")
        ' A real file is written so the file dialog, answered by ChooseFile, can pick it.
        Dim doc = Path.Combine(Path.GetTempPath(), "offer-letter.txt")
        IO.File.WriteAllText(doc, "Offer")
        Click(Emp.picEmployeeDocuments)
        Assert.Empty(Answering(Sub() Emp.btnAddDoc.PerformClick(), Sub(d) ChooseFile(d, doc)))
        Assert.Equal({"offer-letter.txt"}, Emp.lstDocList.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text))
        ' The stored bytes decode to the file's contents. The row is found by the employee ID that
        ' the pick set.
        Assert.Equal("Offer", System.Text.Encoding.ASCII.GetString(CType(Scalar("Select DocContent From [Employee Attached Documents] Where EmployeeID=@p0", BrivoTra.TPFormMain.intEmployeeId), Byte())))
        Emp.btnCloseDocument.PerformClick()
        Assert.False(Emp.pnlDocumentAttatched.Visible)
    End Sub

    <Fact>
    Public Sub TheDeleteButtonDeletesTheSelectedEmployeeAlone()
        EmployeeTests.OpenEmployees()
        AddEmployee("Asha")
        AddEmployee("Ravi")
        Pick("Asha")
        ' PictureBox8 deletes the picked employee. Its single message, the confirmation, is
        ' answered Yes.
        Assert.Single(Answering(Sub() Click(Emp.PictureBox8), answer:="Yes"))
        Assert.Equal("Ravi", Scalar("Select FirstName From [EmployeeInfo]"))
        ' Only rows whose third column holds a positive number are counted as employees, so other
        ' rows in the list don't affect the count.
        Assert.Equal(1, Emp.lstAssesseeDisplay.Items.Cast(Of ListViewItem)().Count(Function(i) Val(i.SubItems(2).Text) > 0))
    End Sub
    <Fact>
    Public Sub ABankAccountTypedInTheEmployeeUpdateBankPanelIsSaved()
        If Upd.Visible Then Upd.Close()
        EmployeeTests.OpenEmployees()
        AddEmployee("Asha")
        Pick("Asha")
        Emp.btnEmployeePFDetails.PerformClick()
        Dim row = Upd.sprEmployeeInfo_Sheet1.ActiveRowIndex
        ' Calls the sheet's ButtonClicked handler for the active row at column 44, as if that
        ' cell's button were pressed; this opens the bank panel typed into next.
        GetType(BrivoTra.frmEmployeeInfoUpdate).GetMethod("sprEmployeeInfo_ButtonClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Upd, {Upd.sprEmployeeInfo, New FarPoint.Win.Spread.EditorNotifyEventArgs(row, 44)})
        Upd.sprBankdetails_Sheet1.Cells(0, 0).Text = "State Bank"
        Upd.sprBankdetails_Sheet1.Cells(0, 3).Text = "1122334455"
        Assert.Equal({"Bank Details Modified Sucessfully"}, Answering(Sub() Upd.btnSaveBankDet.PerformClick()))
        Upd.Close()
        ' The account is saved in DeductorBankDetails under the employee's own assessee number.
        Assert.Equal("1122334455", Scalar("Select AccountNo From [DeductorBankDetails] Where AssesseeNo=@p0", AssesseeNo("Asha")))
    End Sub
    <Fact>
    Public Sub AnEmployeeAddedAfterPickingOneOnHoldForABRYTakesNeitherFlag()
        EmployeeTests.OpenEmployees()
        AddEmployee("Asha")
        ' Both flags are set straight in the table, with PaymentMode 4 standing for the on-hold
        ' tick the screen shows.
        Exec("Update [EmployeeInfo] Set EligibleForABRY=1, PaymentMode=4 Where FirstName='Asha'")
        ' Clearing the selection first makes the pick a fresh selection change, so the screen
        ' loads Asha's row from the table again.
        Emp.lstAssesseeDisplay.SelectedItems.Clear()
        Pick("Asha")
        Assert.True(Emp.chkABRYEligible.Checked And Emp.chkONHold.Checked)
        AddEmployee("Ravi")
        ' Both values are converted to text and joined, so "0 0" shows that Add / Update for Ravi
        ' carried over neither flag from the employee picked before.
        Assert.Equal("0 0", Scalar("Select Convert(nvarchar,EligibleForABRY) + ' ' + Convert(nvarchar,PaymentMode) From [EmployeeInfo] Where FirstName='Ravi'"))
    End Sub
End Class
