''' <summary>The sign-in, and the settings, tools and HR screens that the main menu opens.</summary>
<Collection("Program")>
Public Class StartUpFormTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit makes a new test object for each test, so this reads the default main form each time.
    ''' </summary>
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>The main form is closed after each test, so that the next StartProgram starts the program again.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseProgram()
    End Sub

    ''' <summary>
    ''' The forms are copied with ToList first, because closing a form removes it from
    ''' Application.OpenForms during the loop. Running the closes inside Answering lets any dialog
    ''' raised while closing be answered instead of blocking.
    ''' </summary>
    Friend Shared Sub CloseProgram()
        Answering(Sub()
                      For Each f In Application.OpenForms.OfType(Of BrivoTra.frmTaxProMainForm)().ToList()
                          f.Close()
                      Next
                  End Sub)
    End Sub

    ''' <summary>The start, then an organisation (DeductorId 8, AssesseeNo 801) found and picked in the organisation list.</summary>
    Friend Shared Sub OpenOrganisation()
        StartTests.StartProgram()
        ' DeductorId 8 and AssesseeNo 801 are the numbers the other tests use when they insert
        ' employees and query settings.
        Exec("Insert Into [DeductorInfo](DeductorId,AssesseeNo,PAN,FirstName,City,State,TAN,OrgName,OfficeStatus,DeductorType) Values(8,801,'AAACB1234B','Bharat Mills','Pune','MAHARASHTRA','PNEB12345B','Bharat Mills',0,1)")
        Dim orgs = BrivoTra.My.MyProject.Forms.frmOrganisationIndex
        ' The list as the start leaves it finds the new organisation (it has no group).
        Answering(Sub()
                      ' Find and the selection run in one Answering, so any message either one
                      ' raises is answered; picking the row makes 801 the current organisation, as
                      ' the check below shows.
                      orgs.cmdFind.PerformClick()
                      orgs.lstAssesseeDisplay.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = "Bharat Mills").Selected = True
                  End Sub)
        Assert.Equal(801, BrivoTra.TPFormMain.intDeductorAssesseeNo)
    End Sub

    ''' <summary>Log Out signs in afresh: a wrong password is refused and the window stays; the user ID is
    ''' taken without regard to case and the user's permitted organisations and branches are read.</summary>
    <Fact>
    Public Sub SignInRefusesAWrongPasswordAndReadsThePermissionsOfTheUser()
        StartTests.StartProgram()
        ' The user ID is stored as 'Clerk', the permission as 'CLERK', the branch as 'clerk', and
        ' 'clerk' is typed, so all three match only if user IDs compare without regard to case.
        Exec("Insert Into [Login Details](UserID,Password) Values('Clerk','pw1')")
        Exec("Insert Into [User Permissions](DeductorAssesseeNo,AccessLevel,UserID) Values(501,'Clerk','CLERK')")
        Exec("Insert Into [UserBranchPermission](UserName,DeductorAssesseeNo,Branchpermitted) Values('clerk',501,'Pune')")
        Dim stayedOpen As Boolean
        Dim messages = Answering(Sub() Main.ToolStripMenuItem15.PerformClick(),
                                 Sub(f)
                                     ' Only the login window is filled in; any other dialog shown
                                     ' during Log Out is left to Answering.
                                     If TypeOf f IsNot BrivoTra.frmLogin Then Exit Sub
                                     Dim login = DirectCast(f, BrivoTra.frmLogin)
                                     login.txtUserID.Text = "clerk"
                                     ' 'PW1' against the stored 'pw1' is refused, so the password
                                     ' compares with regard to case, unlike the user ID.
                                     login.txtPassword.Text = "PW1"
                                     login.btnOK.PerformClick()
                                     ' This is read right after the refusal: the window has to
                                     ' stay open for the second try to be made.
                                     stayedOpen = login.Visible
                                     login.txtPassword.Text = "pw1"
                                     login.btnOK.PerformClick()
                                 End Sub)
        Assert.Contains("Invalid User ID or Password.", messages)
        Assert.True(stayedOpen)
        ' The login name is kept as it was typed, not as it is stored.
        Assert.Equal("clerk", BrivoTra.TPFormMain.strLoginUserName)
        Assert.False(BrivoTra.TPFormMain.blnAdminLevel)
        Dim permitted = BrivoTra.TPFormMain.PermittedOrganisations.Tables("PermittedOrganisations")
        Assert.Equal(1, permitted.Rows.Count)
        Assert.Equal("Clerk", permitted.Rows(0)("AccessLevel"))
        Assert.Equal("Pune", BrivoTra.TPFormMain.PermittedBranch.Tables(0).Rows(0)("Branchpermitted"))
        ' Back to the administrator, whom the other tests expect.
        Answering(Sub() Main.ToolStripMenuItem15.PerformClick(), AddressOf StartTests.SignIn)
        Assert.True(BrivoTra.TPFormMain.blnAdminLevel)
    End Sub

    ''' <summary>Settings > Master sets the deletion password, changes it only on the current one (any case)
    ''' and removes it with a blank one.</summary>
    <Fact>
    Public Sub DeletionPasswordIsSetChangedAndRemoved()
        StartTests.StartProgram()
        Main.MasterToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmSetDeletionPassword
        Assert.True(f.Visible)
        ' On a fresh database no deletion password exists, so there is no current password to
        ' enter.
        Assert.False(f.txtCurrentPassword.Enabled)
        ' save fills the three boxes, clicks Save and returns the messages, so each step below is
        ' one call.
        Dim save = Function(current As String, newPassword As String, confirm As String)
                       f.txtCurrentPassword.Text = current
                       f.txtNewPassword.Text = newPassword
                       f.txtConfirmPassword.Text = confirm
                       Return Answering(Sub() f.btnSave.PerformClick())
                   End Function
        ' A mismatched confirmation writes nothing, as the count of 0 shows.
        Assert.Contains("The new password and its confirmation differ.", save("", "abc", "abd"))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Password For Deletion]")))
        Assert.Contains("Deletion password saved.", save("", "abc", "abc"))
        Assert.Equal("abc", Scalar("Select Password From [Password For Deletion]"))
        ' DeleteSecurity follows whether a password row exists: it is True here and False after
        ' the removal below.
        Assert.True(BrivoTra.TPFormMain.DeleteSecurity)

        ' 'abd' is not the current password, so the stored 'abc' stays; the next call's 'ABC' is
        ' accepted, so the current password compares without regard to case.
        Assert.Contains("Incorrect Password.", save("abd", "xyz", "xyz"))
        Assert.Equal("abc", Scalar("Select Password From [Password For Deletion]"))
        Assert.Contains("Deletion password saved.", save("ABC", "xyz", "xyz"))
        Assert.Equal("xyz", Scalar("Select Password From [Password For Deletion]"))

        ' A blank new password and a blank confirmation delete the row rather than store an empty
        ' one.
        Assert.Contains("Deletion password removed.", save("xyz", "", ""))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [Password For Deletion]")))
        Assert.False(BrivoTra.TPFormMain.DeleteSecurity)
        f.Close()
    End Sub

    ''' <summary>Settings > Mail Settings keeps the organisation's mail account and shows it again; an SMTP
    ''' account needs its host.</summary>
    <Fact>
    Public Sub MailSettingsAreSavedAndShownAgain()
        ' Mail settings are stored per organisation, so one is opened first.
        OpenOrganisation()
        Main.MailSettingsToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmE_mailSetting
        f.txtMailAddress.Text = "pay@bharat.example"
        ' An address alone is refused because the host is empty.
        Assert.Contains("Enter the SMTP host name.", Answering(Sub() f.btnSave.PerformClick()))
        f.txtHostName.Text = "127.0.0.1"
        f.txtSmtpPort.Text = "2525"
        f.txtUserName.Text = "pay"
        f.txtMessage.Text = "Your payslip"
        Assert.Contains("Mail settings saved.", Answering(Sub() f.btnSave.PerformClick()))
        ' One save writes three tables: the host as the default account, the message under
        ' MailType 'Pay Slip' (column MalMessage as spelled), and the sender address by DeductorID
        ' 8.
        Assert.Equal("127.0.0.1", Scalar("Select HostName From [Deductor E-Mail Details] Where DeductorAssesseeNo=801 And DefaultAccount=1"))
        Assert.Equal("Your payslip", Scalar("Select MalMessage From [Deductor Mail Message] Where DeductorAssesseeNo=801 And MailType='Pay Slip'"))
        Assert.Equal("pay@bharat.example", Scalar("Select SenderEmail From MailSetting Where DeductorID=8"))
        f.Close()
        ' A shown form that is closed is disposed, so the menu opens a new instance and the values
        ' below must come back from the database.
        Main.MailSettingsToolStripMenuItem.PerformClick()
        f = BrivoTra.My.MyProject.Forms.frmE_mailSetting
        Assert.Equal("2525", f.txtSmtpPort.Text)
        Assert.Equal("pay@bharat.example", f.txtMailAddress.Text)
        f.Close()
    End Sub

    ''' <summary>Attendance > Attendance Codes starts from the default codes, saves them for the organisation,
    ''' and refuses a code given to two types.</summary>
    <Fact>
    Public Sub AttendanceCodesAreSavedAndACodeIsNotSharedByTwoTypes()
        OpenOrganisation()
        Main.AttendanceCodesToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmCustomize
        ' row finds a grid row by the text in its type column, so the test does not depend on row
        ' order.
        Dim row = Function(type As String) f.dgvCodes.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(f.colType.Index).Value) = type)
        ' Before any save the grid holds the default codes, with Paid Leaves as PL.
        Assert.Equal("PL", row("Paid Leaves").Cells(f.colCode.Index).Value)
        ' 'A' is already another type's code, so the save is refused and nothing is written for
        ' 801.
        row("Paid Leaves").Cells(f.colCode.Index).Value = "A"
        Assert.Contains("The code A is given to more than one type.", Answering(Sub() f.btnSave.PerformClick()))
        Assert.Equal(0, CInt(Scalar("Select Count(*) From [AttendanceCode] Where DeductorAssesseeNo=801")))
        row("Paid Leaves").Cells(f.colCode.Index).Value = "PX"
        Assert.Contains("Attendance codes saved.", Answering(Sub() f.btnSave.PerformClick()))
        ' All 15 rows are written in one save, and Paid Leaves is stored as AttCodeID 1 with its
        ' new code.
        Assert.Equal(15, CInt(Scalar("Select Count(*) From [AttendanceCode] Where DeductorAssesseeNo=801")))
        Assert.Equal("PX", Scalar("Select AttCode From [AttendanceCode] Where DeductorAssesseeNo=801 And AttCodeID=1"))
        f.Close()
    End Sub

    ''' <summary>Tools > Employee Management moves an employee to another department and logs the move; a move to
    ''' where the employee already is (any case) is refused.</summary>
    <Fact>
    Public Sub TransferMovesTheEmployeeAndLogsIt()
        OpenOrganisation()
        ' The employee starts in Accounts, and Stores is the only other department.
        Exec("Insert Into [Employee Department Info](DeductorAssesseeNo,Departmentname) Values(801,'Accounts'),(801,'Stores')")
        Exec("Insert Into [EmployeeInfo](DeductorId,EmployeeId,AssesseeNo,FirstName,LastName,JoinDate,Department,EmpID) Values(8,5,801,'Asha','K','01/04/2020','Accounts','E5')")
        Main.EmployeeManagementToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmEmployeeTransferApplication
        f.cboEmployee.SelectedIndex = 0
        ' Index 1 is the department transfer, as the current value Accounts shows; the log stores
        ' it as TransferEvent 2.
        f.cboTransferType.SelectedIndex = 1
        Assert.Equal("Accounts", f.txtCurrentValue.Text)
        ' 'ACCOUNTS' is refused as the employee's current department, so the check ignores case.
        f.cboNewValue.Text = "ACCOUNTS"
        Assert.Contains("The employee is already there.", Answering(Sub() f.btnApply.PerformClick()))
        f.cboNewValue.SelectedItem = "Stores"
        Assert.Contains("Transfer saved.", Answering(Sub() f.btnApply.PerformClick()))
        Assert.Equal("Stores", Scalar("Select Department From [EmployeeInfo] Where DeductorId=8 And EmployeeId=5"))
        ' The log keeps the old and new values, joined here as "Accounts>Stores".
        Assert.Equal("Accounts>Stores", Scalar("Select OriginalEvent+'>'+ChangedEvent From [Employee Transfer Log] Where DeductorAssesseeNo=801 And EmployeeID=5 And TransferEvent=2"))
        f.Close()
    End Sub

    ''' <summary>Tools > Employee Mapping Utility maps an employee to the same person in another organisation
    ''' and unmaps it.</summary>
    <Fact>
    Public Sub MappingLinksAnEmployeeToOneOfAnotherOrganisationAndUnmapsIt()
        OpenOrganisation()
        ' The second organisation has an employee of the same name to map to.
        Exec("Insert Into [DeductorInfo](DeductorId,AssesseeNo,FirstName,OfficeStatus) Values(9,901,'Coastal Mills',0)")
        Exec("Insert Into [EmployeeInfo](DeductorId,EmployeeId,AssesseeNo,FirstName,LastName,EmpID) Values(8,5,801,'Asha','K','E5'),(9,6,901,'Asha','K','C6')")
        Main.EmployeeMappingUtilityToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmMapEmployee
        f.lstEmployees.SelectedIndex = 0
        ' A source employee with no target organisation or employee picked is refused.
        Assert.Contains("Select the employee and the employee of the other organisation to map to.", Answering(Sub() f.btnMap.PerformClick()))
        f.cboOrganisation.SelectedIndex = 0
        f.lstTargets.SelectedIndex = 0
        f.btnMap.PerformClick()
        ' After the map, employee 5 points to employee 6 with MappedFlag 1, and the list entry
        ' gains "-> Asha".
        Assert.Equal("6/1", Scalar("Select Cast(MappedTO As nvarchar(10))+'/'+Cast(MappedFlag As nvarchar(10)) From [EmployeeInfo] Where EmployeeId=5"))
        Assert.Contains("-> Asha", CStr(f.lstEmployees.Items(0)))
        f.lstEmployees.SelectedIndex = 0
        f.btnUnmap.PerformClick()
        ' Unmapping sets MappedTO back to NULL.
        Assert.IsType(Of DBNull)(Scalar("Select MappedTO From [EmployeeInfo] Where EmployeeId=5"))
        f.Close()
    End Sub

    ''' <summary>HR > Employee Code Generation keeps the order and choice of the code parts and the number of digits
    ''' for all organisations; more than 17 digits are refused.</summary>
    <Fact>
    Public Sub CodeGenerationSettingsAreSavedInTheirOrder()
        ' These settings are common to all organisations, so no organisation is opened.
        StartTests.StartProgram()
        Main.EmployeeCodeGenerationToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmEmployeeCodeGeneration
        Assert.True(f.optCommon.Checked)
        ' Branch Code is ticked and moved up twice, which brings it to the top: it is saved as
        ' SrNo 1 and listed first after reopening.
        f.lstCodeParts.SelectedIndex = f.lstCodeParts.Items.IndexOf("Branch Code")
        f.lstCodeParts.SetItemChecked(f.lstCodeParts.SelectedIndex, True)
        f.btnMoveUp.PerformClick()
        f.btnMoveUp.PerformClick()
        ' 18 is one over the limit of 17 in the message.
        f.txtNoOfDigits.Text = "18"
        Assert.Contains("The number of digits must be from 0 to 17.", Answering(Sub() f.btnSave.PerformClick()))
        f.txtNoOfDigits.Text = "4"
        f.txtStartingCode.Text = "100"
        Assert.Contains("Employee code generation settings saved.", Answering(Sub() f.btnSave.PerformClick()))
        ' With the common option left on, the saved generation type is 1.
        Assert.Equal(1, CInt(Scalar("Select CodeGenerationType From [Employee Code Generation Type]")))
        Assert.Equal("Branch Code", Scalar("Select IdField From [Common Employee Code Generation Settings] Where SrNo=1 And IncludeField=1 And NoOfDigitsInCode=4 And StartingEmployeeCode=100"))
        f.Close()
        Main.EmployeeCodeGenerationToolStripMenuItem.PerformClick()
        f = BrivoTra.My.MyProject.Forms.frmEmployeeCodeGeneration
        Assert.Equal("Branch Code", f.lstCodeParts.Items(0))
        Assert.True(f.lstCodeParts.GetItemChecked(0))
        Assert.Equal("4", f.txtNoOfDigits.Text)
        f.Close()
    End Sub

    ''' <summary>Tools > Import Master Data From Excel Sheet reads the employees of a workbook and adds the ticked ones
    ''' to the organisation; with none ticked nothing is added.</summary>
    <Fact>
    Public Sub ImportAddsTheTickedEmployeesOfTheWorkbook()
        OpenOrganisation()
        ' A unique temporary name keeps the test from reading another run's workbook.
        Dim book = Path.Combine(Path.GetTempPath(), "tst-import-" & Guid.NewGuid().ToString("N") & ".xlsx")
        Using wb As New NPOI.XSSF.UserModel.XSSFWorkbook(), fs As New FileStream(book, FileMode.Create)
            Dim sh = wb.CreateSheet("Employees")
            For r = 0 To 2
                Dim row = sh.CreateRow(r)
                ' Row 0 is the header row and rows 1 and 2 are Asha and Ravi; r picks the row's
                ' values.
                Dim values = {New String() {"Employee Code", "First Name", "Middle Name", "Last Name"}, New String() {"E1", "Asha", "", "Rao"}, New String() {"E2", "Ravi", "", "Shah"}}(r)
                For c = 0 To values.Length - 1
                    row.CreateCell(c).SetCellValue(values(c))
                Next
                ' Column 16 holds the mobile number: the header in row 0, then "98000000" & r,
                ' which gives 980000001 and 980000002.
                row.CreateCell(16).SetCellValue(If(r = 0, "Mobile No", "98000000" & r))
            Next
            wb.Write(fs)
        End Using
        Main.ImportMasterDataFromExcelSheetToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmImportFromExcell
        f.txtFilePath.Text = book
        f.btnRead.PerformClick()
        ' Only the two data rows are listed; the header is not.
        Assert.Equal(2, f.dgvEmployees.Rows.Count)
        ' Nothing is ticked yet, so the import is refused.
        Assert.Contains("Select the employee(s) to import.", Answering(Sub() f.butImportSelectedRecord.PerformClick()))
        ' Column 0 is the tick box, and row 1 is Ravi.
        f.dgvEmployees.Rows(1).Cells(0).Value = True
        Assert.Contains("1 of 1 employee(s) imported.", Answering(Sub() f.butImportSelectedRecord.PerformClick()))
        ' Only Ravi is added, with code E2 and the number 980000002 from sheet row 2; the empty
        ' middle name is not part of this check.
        Assert.Equal("E2 Ravi Shah 980000002", Scalar("Select EmpID+' '+FirstName+' '+LastName+' '+CellNo From [EmployeeInfo] Where DeductorId=8"))
        f.Close()
        File.Delete(book)
    End Sub

    ''' <summary>With colour themes on and a saved theme chosen in Settings > Set Theme, a button of the organisation
    ''' list shows the theme's mouse hover image while the mouse rests on it, and its own button image after.</summary>
    <Fact>
    Public Sub ThemedButtonShowsTheHoverImageOfTheChosenTheme()
        StartTests.StartProgram()
        ' Each image is a 4x4 bitmap of one colour, so any pixel shows which image the button has.
        Dim png = Function(colour As Drawing.Color)
                      Using b As New Drawing.Bitmap(4, 4), g = Drawing.Graphics.FromImage(b), m As New MemoryStream()
                          g.Clear(colour)
                          b.Save(m, Drawing.Imaging.ImageFormat.Png)
                          Return m.ToArray()
                      End Using
                  End Function
        ' In theme Blue the button's own image is blue and its hover image is red.
        Exec("Insert Into [EnterPrize Theme Collection](ThemeName,TopPanelBackground,FormBackground,ButtonDefaultBackground,ButtonMouseHoverBackground) Values('Blue',@p0,@p1,@p2,@p3)",
             png(Drawing.Color.Navy), png(Drawing.Color.Green), png(Drawing.Color.Blue), png(Drawing.Color.Red))
        Dim settings = Application.StartupPath & "\" & "GalreRen Background.txt"
        ' The saved choice names the theme Blue inserted above.
        File.WriteAllText(settings, "Blue***0***0")
        Dim themes = BrivoTra.My.MyProject.Forms.frmAttaindenceRegForm
        Try
            ' Load is called directly, as the start would call it, so that the saved theme is
            ' read.
            themes.frmAttaindenceRegForm_Load(Nothing, EventArgs.Empty) ' as the start reads the saved choice
            ' Themes apply only while this shared flag is True, so the Finally block turns it off
            ' for later tests.
            BrivoTra.TPFormMain.blnApplyColorTheme = True
            Dim button = BrivoTra.My.MyProject.Forms.frmOrganisationIndex.btnSalaryTDS
            Dim colour = Function() DirectCast(button.BackgroundImage, Drawing.Bitmap).GetPixel(1, 1).ToArgb()
            ' There is no real mouse, so the protected OnMouseHover is invoked by reflection.
            GetType(Control).GetMethod("OnMouseHover", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(button, New Object() {EventArgs.Empty})
            ' A red pixel means the hover image is shown; after the leave below, blue means the
            ' button's own image is back.
            Assert.Equal(Drawing.Color.Red.ToArgb(), colour())
            GetType(Control).GetMethod("OnMouseLeave", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(button, New Object() {EventArgs.Empty})
            Assert.Equal(Drawing.Color.Blue.ToArgb(), colour())
        Finally
            BrivoTra.TPFormMain.blnApplyColorTheme = False
            File.Delete(settings)
            themes.Dispose()
        End Try
    End Sub

    ''' <summary>Attendance > Attendance Manager keeps the company heading and the dated events, shown again when it
    ''' opens; an event needs a heading.</summary>
    <Fact>
    Public Sub AttendanceManagerKeepsTheHeadingAndTheEvents()
        OpenOrganisation()
        Main.AttendanceManagerToolStripMenuItem1.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmConfigureAttendanceManager
        f.txtCompanyHeader.Text = "Bharat Mills, Pune"
        ' The heading is still empty, so adding an event is refused.
        Assert.Contains("Enter the event heading.", Answering(Sub() f.btnAddEvent.PerformClick()))
        f.dtpEventDate.Value = New Date(2026, 8, 15)
        f.txtEventHeading.Text = "Independence Day"
        f.btnAddEvent.PerformClick()
        Assert.Contains("Attendance manager settings saved.", Answering(Sub() f.btnSave.PerformClick()))
        Assert.Equal("Bharat Mills, Pune", Scalar("Select CompanyHeader From [Configure Attendance Manager] Where DeductorAssesseeNo=801"))
        ' The one event added is stored as EventID 1.
        Assert.Equal("Independence Day", Scalar("Select EventHeading From [Company Event Details] Where DeductorAssesseeNo=801 And EventID=1"))
        f.Close()
        ' The menu opens a new instance, so the heading and the event list are read back from the
        ' database.
        Main.AttendanceManagerToolStripMenuItem1.PerformClick()
        f = BrivoTra.My.MyProject.Forms.frmConfigureAttendanceManager
        Assert.Equal("Bharat Mills, Pune", f.txtCompanyHeader.Text)
        Assert.Equal(1, f.lstEvents.Items.Count)
        Assert.Contains("Independence Day", CStr(f.lstEvents.Items(0)))
        f.Close()
    End Sub
End Class
