''' <summary>
''' Gratuity forms P to S, each opened by its menu item with an organisation picked: one row per employee in
''' dbo.[FormX], saved, shown again when the employee is picked again, put into the report, deleted.
''' </summary>
<Collection("Program")>
Public Class GratuityFormPtoSTests
    Private ReadOnly Main As BrivoTra.frmTaxProMainForm = BrivoTra.My.MyProject.Forms.frmTaxProMainForm

    ''' <summary>
    ''' Reads one column of employee 2's row for the test organisation. Trim removes the padding of
    ''' fixed-width columns, so values compare as typed.
    ''' </summary>
    Private Shared Function Saved(table As String, column As String) As String
        Return Trim(CStr(Scalar("Select " & column & " From dbo.[" & table & "] Where DeductorID=@p0 And EmployeeID=2", FormsOrg.DeductorId)))
    End Function

    ''' <summary>
    ''' Counts every row of the table, of any organisation, so 0 means the table is empty.
    ''' </summary>
    Private Shared Function Rows(table As String) As Integer
        Return CInt(Scalar("Select Count(*) From dbo.[" & table & "]"))
    End Function

    <Fact>
    Public Sub FormPSavesReloadsPreviewsAndDeletesTheSummons()
        FormsOrg.Open()
        Main.FormPToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormP
        ' Index 1 is employee 2, whose row Saved reads.
        f.cboClaimForGratuityBy.SelectedIndex = 1
        Assert.Equal("Acme Works", Trim(f.txtOnBehalfOf.Text)) ' the employer, from the organisation
        f.txtAppearingDay.Text = "12" : f.cboAppearingMonth.Text = "September" : f.cboAppearingSession.Text = "Afternoon"
        f.txtListOfDocuments.Text = "Service book"
        Assert.Contains("Data Saved", Answering(Sub() f.btnSave.PerformClick()))
        Assert.Equal("September", Saved("FormP", "AppearingMonth"))
        ' The claimant is stored as the name as listed, with its two spaces.
        Assert.Equal("Ravi  Shah", Saved("FormP", "ClaimForGratuityBy"))

        ' Switching to index 0, with nothing saved, blanks the fields. Switching back then reloads
        ' the saved row.
        f.cboClaimForGratuityBy.SelectedIndex = 0
        Assert.Equal("", f.txtListOfDocuments.Text)
        f.cboClaimForGratuityBy.SelectedIndex = 1
        Assert.Equal("Afternoon", f.cboAppearingSession.Text)
        Assert.Equal("Service book", f.txtListOfDocuments.Text)

        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.Equal("Ravi  Shah", FormsOrg.Text(report, "txtClaimForGratuityBy"))
        Assert.Equal("12", FormsOrg.Text(report, "txtAppearingDay"))

        ' Delete reports Data Deleted, empties the table and blanks the form's fields.
        Assert.Contains("Data Deleted", Answering(Sub() f.btnDelete.PerformClick()))
        Assert.Equal(0, Rows("FormP"))
        Assert.Equal("", f.txtListOfDocuments.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub FormQSavesReloadsPreviewsAndDeletesTheRegisterEntry()
        FormsOrg.Open()
        Main.FormQToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormQ
        f.cboApplicantName.SelectedIndex = 1
        Assert.Equal("2 Lane Wakad", f.txtApplicantAddress1.Text) ' the employee's own address
        f.txtSerialNo.Text = "Q-7" : f.mskHearingDate.Text = "05/06/2024" : f.txtAmountAwarded.Text = "150000"
        f.cboPaymentMode.Text = "Cheque"
        Assert.Contains("Data Saved", Answering(Sub() f.btnSave.PerformClick()))
        ' The hearing date is stored as the masked text.
        Assert.Equal("05/06/2024", Saved("FormQ", "HearingDate"))
        Assert.Equal("Q-7", Saved("FormQ", "SerialNo"))

        f.cboApplicantName.SelectedIndex = 0
        Assert.Equal("", f.txtSerialNo.Text)
        f.cboApplicantName.SelectedIndex = 1
        Assert.Equal("Q-7", f.txtSerialNo.Text) ' the nchar column's padding is trimmed
        Assert.Equal("Cheque", f.cboPaymentMode.Text)

        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.Equal("150000", FormsOrg.Text(report, "txtAmountAwarded"))
        Assert.Equal("05/06/2024", FormsOrg.Text(report, "txtHearingDate"))

        Assert.Contains("Data Deleted", Answering(Sub() f.btnDelete.PerformClick()))
        Assert.Equal(0, Rows("FormQ"))
        f.Close()
    End Sub

    <Fact>
    Public Sub FormRSavesReloadsPreviewsAndDeletesTheNotice()
        FormsOrg.Open()
        Main.FormRToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormR
        f.cboEmployeeName.SelectedIndex = 1
        Assert.Equal("Ravi  Shah", f.txtApplicantName.Text)
        ' A new notice takes the current month's name as its seal month.
        Assert.Equal(MonthName(Today.Month), f.cboSealMonth.Text)
        ' The applicant is changed from the employee to a nominee, so the reload can show what was
        ' saved rather than the default.
        f.cboApplicantIs.Text = "Nominee" : f.txtApplicantName.Text = "Meera Shah" : f.txtAmountDirectToPay.Text = "98000"
        Assert.Contains("Data Saved", Answering(Sub() f.btnSave.PerformClick()))
        Assert.Equal("Meera Shah", Saved("FormR", "ApplicantName"))
        Assert.Equal("98000", Saved("FormR", "AmountDirectToPay"))

        ' Moving to index 0 and back reloads the notice from the table.
        f.cboEmployeeName.SelectedIndex = 0
        f.cboEmployeeName.SelectedIndex = 1
        Assert.Equal("Nominee", f.cboApplicantIs.Text)
        Assert.Equal("Meera Shah", f.txtApplicantName.Text)

        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.Equal("Ravi  Shah", FormsOrg.Text(report, "txtEmployeeName"))
        Assert.Equal("98000", FormsOrg.Text(report, "txtAmountDirectToPay"))

        Assert.Contains("Data Deleted", Answering(Sub() f.btnDelete.PerformClick()))
        Assert.Equal(0, Rows("FormR"))
        Assert.Equal("Ravi  Shah", f.txtApplicantName.Text) ' back to the employee
        f.Close()
    End Sub

    <Fact>
    Public Sub FormSSavesReloadsPreviewsAndDeletesTheDirection()
        FormsOrg.Open()
        Main.FormSToolStripMenuItem.PerformClick()
        Dim f = BrivoTra.My.MyProject.Forms.frmFormS
        f.cboApplicantName.SelectedIndex = 1
        ' Shri is the default first prefix. It comes back on an employee with nothing saved.
        Assert.Equal("Shri", f.cboNamePrefix1.Text)
        f.cboNamePrefix1.Text = "Smt." : f.mskNoticeGivenDate.Text = "01/07/2024" : f.txtAmountDirectToPay.Text = "75000"
        Assert.Contains("Data Saved", Answering(Sub() f.btnSave.PerformClick()))
        Assert.Equal("01/07/2024", Saved("FormS", "NoticeGivenDate"))
        Assert.Equal("Smt.", Saved("FormS", "NamePrefix1"))

        f.cboApplicantName.SelectedIndex = 0
        Assert.Equal("Shri", f.cboNamePrefix1.Text)
        f.cboApplicantName.SelectedIndex = 1
        Assert.Equal("01/07/2024", f.mskNoticeGivenDate.Text) ' nchar(20), trimmed to fit the mask
        Assert.Equal("75000", f.txtAmountDirectToPay.Text)

        f.btnPreview.PerformClick()
        Dim report = FormsOrg.Previewed()
        Assert.Equal("Smt.", FormsOrg.Text(report, "txtNamePrefix1"))
        Assert.Equal("75000", FormsOrg.Text(report, "txtAmountDirectToPay"))

        Assert.Contains("Data Deleted", Answering(Sub() f.btnDelete.PerformClick()))
        Assert.Equal(0, Rows("FormS"))
        f.Close()
    End Sub

    ''' <summary>With no employee in the list, save and delete do nothing (no row under a stale employee).</summary>
    <Fact>
    Public Sub WithoutAnEmployeeSaveAndDeleteWriteNothing()
        FormsOrg.Open()
        ' Every employee is removed while the shared employee id stays at 2, which named a real
        ' employee before the delete. The forms must neither save nor delete under that id.
        Exec("Delete From [EmployeeInfo]")
        BrivoTra.TPFormMain.intEmployeeId = 2
        ' Forms and menu items are listed in the same order, P, Q, R and S, so index i pairs each
        ' item with its form and its table.
        Dim forms As Form() = {BrivoTra.My.MyProject.Forms.frmFormP, BrivoTra.My.MyProject.Forms.frmFormQ, BrivoTra.My.MyProject.Forms.frmFormR, BrivoTra.My.MyProject.Forms.frmFormS}
        Dim items = {Main.FormPToolStripMenuItem, Main.FormQToolStripMenuItem, Main.FormRToolStripMenuItem, Main.FormSToolStripMenuItem}
        For i = 0 To 3
            items(i).PerformClick()
            Dim f = forms(i)
            ' The buttons are found by name because the array is typed as Form. No message at all
            ' may appear.
            Assert.Empty(Answering(Sub()
                                       DirectCast(f.Controls.Find("btnSave", True)(0), Button).PerformClick()
                                       DirectCast(f.Controls.Find("btnDelete", True)(0), Button).PerformClick()
                                   End Sub))
            ' "PQRS"(i) is the i-th letter, so i=2 checks FormR.
            Assert.Equal(0, Rows("Form" & "PQRS"(i)))
            f.Close()
        Next
    End Sub
End Class
