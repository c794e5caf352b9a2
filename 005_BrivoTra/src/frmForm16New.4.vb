' Drives a data-entry screen for an employee's salary tax certificate. It prefills employer
' details from the organisation screen, loads the deductor's employees and the saved form rows of
' the chosen assessment year, and keeps a chain of derived boxes current as the user types. Each
' TextChanged handler recomputes one figure with Val and writes it into another box, whose own
' handler carries the change onward, as in salary parts to total salary to balance. Spread grids
' for deductions, investments, exempt allowances and other income feed their column sums into the
' same chain. The SQL text, command, reader, update flag and certificate-register choice live
' outside the form, so handlers clear or close them in Finally blocks and set the register before
' opening the bulk forms.
Imports TaxProUpdate
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports FarPoint.Win.Spread
Partial Public Class frmForm16New
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "
    Dim blnFormLoading As Boolean = False
    Dim adForm16 As New SqlDataAdapter
    Dim adForm16Deduction As New SqlDataAdapter
    Dim dsForm16 As New DataSet
    Dim dsForm16Deduction As New DataSet

    ''' <summary>
    ''' Blanks the boxes and grids of the certificate. Clearing an input box fires its TextChanged
    ''' handler, so the derived totals drop back to 0 and the shared update flag ends up set.
    ''' </summary>
    Private Sub ResetForm16Corporate()
        txtFormSrNo.Text = ""
        cboEmpName.Text = Nothing
        cboDesignation.Text = Nothing
        ' An index of -1 leaves each quarter combo with no choice at all, rather than with a blank
        ' item.
        cboQuarter1.SelectedIndex = -1
        cboQuarter2.SelectedIndex = -1
        cboQuarter3.SelectedIndex = -1
        cboQuarter4.SelectedIndex = -1
        txtTdsAmtdeduc1.Text = Nothing
        txtTdsAmtdeduc2.Text = Nothing
        txtTdsAmtdeduc3.Text = Nothing
        txtTdsAmtdeduc4.Text = Nothing
        txtTdsAmtdepost1.Text = Nothing
        txtTdsAmtdepost2.Text = Nothing
        txtTdsAmtdepost3.Text = Nothing
        txtTdsAmtdepost4.Text = Nothing
        txtTdsReceiptNo1.Text = Nothing
        txtTdsReceiptNo2.Text = Nothing
        txtTdsReceiptNo3.Text = Nothing
        txtTdsReceiptNo4.Text = Nothing
        txtReceiptNo1.Text = Nothing
        txtReceiptNo2.Text = Nothing
        txtReceiptNo3.Text = Nothing
        txtReceiptNo4.Text = Nothing
        txtAggrgate.Text = Nothing
        txtBalance.Text = Nothing
        txtSalaryIncome.Text = Nothing
        txtGrossTotalIncome.Text = Nothing
        txtAggrgateDeduction.Text = Nothing
        txtAnyOtherIncomeOfEmp.Text = Nothing
        txtBalance.Text = Nothing
        txtBCTT.Text = Nothing
        ' Here the date takes Today's default string form, which follows the current culture,
        ' while LoadDataFromAI uses the fixed dd/MM/yyyy pattern.
        txtDate.Text = Today
        txtEC.Text = Nothing
        txtEntertainmentAllowance.Text = Nothing
        txtFormSrNo.Text = Nothing
        txtGirNo.Text = Nothing
        txtGrossTotalIncome.Text = Nothing
        txtLessAllowance.Text = Nothing
        txtRelief.Text = Nothing
        txtRespDeisgnation.Text = Nothing
        txtRespFullName.Text = Nothing
        txtSalaryA.Text = Nothing
        txtSalaryB.Text = Nothing
        txtSalaryC.Text = Nothing
        txtSalaryIncome.Text = Nothing
        txtTaxOnEmployement.Text = Nothing
        txtTaxOntotalIncome.Text = Nothing
        txtTaxPayable.Text = Nothing
        txtTotalIncome.Text = Nothing
        txtTotalSalary.Text = Nothing
        txttotInvestAmt.Text = Nothing
        txttotOtherDeduAmt.Text = Nothing
        txtAggrgate.Text = Nothing
        txtBalance.Text = Nothing
        txtGrossTotalIncome.Text = Nothing
        txtTotalIncome.Text = Nothing
        txtBCTT.Text = Nothing

        ' With dataOnly set to True, ClearRange removes cell values but keeps formatting and the
        ' current row count.
        SprTDSBIN_Sheet1.ClearRange(0, 0, SprTDSBIN_Sheet1.RowCount, SprTDSBIN_Sheet1.ColumnCount, True)
        SprTDSCIN_Sheet1.ClearRange(0, 0, SprTDSCIN_Sheet1.RowCount, SprTDSCIN_Sheet1.ColumnCount, True)

        sprDeductions_Sheet1.ClearRange(0, 0, sprDeductions_Sheet1.RowCount, sprDeductions_Sheet1.ColumnCount, True)

        ' Setting the count to 0 drops every investment row with its contents. Ten blank rows are
        ' then put back, whereas the other grids keep their rows and only lose their values.
        SprInvestment_Sheet1.RowCount = 0
        SprInvestment_Sheet1.RowCount = 10

        SprAnyOtherIncome_Sheet1.ClearRange(0, 0, SprAnyOtherIncome_Sheet1.RowCount, SprAnyOtherIncome_Sheet1.ColumnCount, True)

        SprLessAllownace_Sheet1.ClearRange(0, 0, SprLessAllownace_Sheet1.RowCount, SprLessAllownace_Sheet1.ColumnCount, True)
    End Sub

    ''' <summary>
    ''' Keeps the shared strPrevFormSrNo equal to whatever the serial box shows, so clearing the box
    ''' on reset empties it too.
    ''' </summary>
    Private Sub txtFormSrNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFormSrNo.TextChanged
        strPrevFormSrNo = txtFormSrNo.Text
    End Sub

    ''' <summary>
    ''' The order matters. Employer details are filled first, then the year list, then the employee
    ''' list, and only then is a year selected, which raises the year handler that lists that year's
    ''' saved forms. Any failure is logged under the load's name, and the Finally block tidies the
    ''' shared SQL state used along the way.
    ''' </summary>
    Private Sub frmForm16new_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FormSettings()

            LoadDataFromAI()


            cboAssessmentYear.Items.Clear()
            ' The year list must be filled before the later index copy, or that copy would point
            ' past the end of an empty list.
            cboAssessmentYear.Items.AddRange(frmOrganisationIndex.AssesseeMentYearRange)


            Dim adFillPayeeName As SqlDataAdapter = New SqlDataAdapter
            Dim dsFillPayeeName As DataSet = New DataSet
            Dim dtFillPayeeName As DataTable = New DataTable

            ' Column order is relied on elsewhere: 0 is the joined full name shown in the combo, 1
            ' is Designation, 2 is PAN and 3 is EmployeeID. ISNULL turns a missing middle or last
            ' name into an empty string, so those names still concatenate.
            StrSql = "Select FirstName + ' ' + Isnull(MiddleName,'') + ' ' + Isnull(LastName,'') ,Designation,PAN,EmployeeID From [EmployeeInfo] " &
            "Where DeductorId=" & intDeductorId.ToString & " Order By FirstName"

            adFillPayeeName = New SqlDataAdapter(StrSql, cnTpForms)
            adFillPayeeName.Fill(dsFillPayeeName, "EmpList")
            dtFillPayeeName = dsFillPayeeName.Tables(0)
            ' After binding, each combo item is a DataRowView of this table, which is why other
            ' handlers read fields by column number.
            cboEmpName.DataSource = dtFillPayeeName
            cboEmpName.DisplayMember = dtFillPayeeName.Columns(0).ColumnName


            ' Only the index is copied, so this relies on both year lists holding the same years
            ' in the same order. Setting it raises cboAssessmentYear_SelectedIndexChanged.
            cboAssessmentYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex

            LoadTDSAuthority()
            PopulateAcknowledgement()
            PopulateReturnType()

            cboFather.Text = frmOrganisationIndex.txtPRFatherName.Text

        Catch ex As Exception
            LogError(ex.Message, "frmForm16Corporate_Load", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' The year handler run by the selection above uses this same shared reader, so it is
            ' closed here if it is still open.
            If Not sqlReaderTPForms.IsClosed Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Pins the form to the top-left of its MDI parent's client area. When the colour theme is on,
    ''' it borrows background images from controls on the attendance register form.
    ''' </summary>
    Private Sub FormSettings()
        Me.Left = 0
        Me.Top = 0

        If blnApplyColorTheme Then

            Me.Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            Me.btnNew.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnprint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnFillFrom24Q.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            Me.btnFillFromComputation.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
    End Sub

    Private Sub LoadDataFromAI()

        intDeductorAssesseeNo = intDeductorAssesseeNo

        'Employer information(Organisation home)
        If frmOrganisationIndex.txtFirstName.Text <> vbNullString Then
            ' The name is built only when a first name exists, and the middle and last names are
            ' each joined with a single space. For example, first "Asha" with a blank middle and
            ' last "Rao" gives "Asha Rao".
            txtEmployerName.Text = frmOrganisationIndex.txtFirstName.Text
            If frmOrganisationIndex.txtMiddleName.Text <> vbNullString Then
                txtEmployerName.Text = txtEmployerName.Text & " " & frmOrganisationIndex.txtMiddleName.Text
            End If
            If frmOrganisationIndex.txtLastName.Text <> vbNullString Then
                txtEmployerName.Text = txtEmployerName.Text & " " & frmOrganisationIndex.txtLastName.Text
            End If
        End If

        ' The address lines are paired and comma-joined with no space: 1 with 2 into the first
        ' box, and 3 with 4 into the second. A second line is ignored when the first line of its
        ' pair is empty.
        If frmOrganisationIndex.txtAddress1.Text <> vbNullString Then
            txtEmpAddr1.Text = frmOrganisationIndex.txtAddress1.Text
            If frmOrganisationIndex.txtAddress2.Text <> vbNullString Then
                txtEmpAddr1.Text = txtEmpAddr1.Text & "," & frmOrganisationIndex.txtAddress2.Text
            End If
        End If

        If frmOrganisationIndex.txtAddress3.Text <> vbNullString Then
            txtEmpAddr2.Text = frmOrganisationIndex.txtAddress3.Text
            If frmOrganisationIndex.txtAddress4.Text <> vbNullString Then
                txtEmpAddr2.Text = txtEmpAddr2.Text & "," & frmOrganisationIndex.txtAddress4.Text
            End If
        End If
        If frmOrganisationIndex.txtPAN.Text <> vbNullString Then
            cboPAN.Text = frmOrganisationIndex.txtPAN.Text
        End If
        If frmOrganisationIndex.txtTAN.Text <> vbNullString Then
            cboTan.Text = frmOrganisationIndex.txtTAN.Text
        End If
        txtPlace.Text = frmOrganisationIndex.cboCity.Text
        ' The dd/MM/yyyy pattern always gives two-digit day and month and a four-digit year,
        ' whatever the machine's culture.
        txtDate.Text = Format(Today, "dd/MM/yyyy")
    End Sub

    ''' <summary>
    ''' Shared by the three salary parts. Val reads each box's leading number and counts a blank box
    ''' as 0, so 500000, 20000 and an empty C give 520000. Writing txtTotalSalary then fires its own
    ''' handler, which recomputes the balance.
    ''' </summary>
    Private Sub txtSalaryA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalaryA.TextChanged, txtSalaryB.TextChanged, txtSalaryC.TextChanged
        blnUpdate = True
        'To calculate total salary,automatically sum of all salary node values should be displayed(sum of salarAa,b,c)

        txtTotalSalary.Text = Val(txtSalaryA.Text) + Val(txtSalaryB.Text) + Val(txtSalaryC.Text)
    End Sub

    ''' <summary>
    ''' Setting KeyChar to Chr(0) swallows the key. Only ASCII letters (codes 65–90 and 97–122) are
    ''' blocked, so digits, the decimal point, Backspace and other symbols still reach the box.
    ''' </summary>
    Private Sub txtLessAllowance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLessAllowance.KeyPress, txtSalaryIncome.KeyPress, txtSalaryA.KeyPress, txtSalaryB.KeyPress, txtSalaryC.KeyPress, txtRelief.KeyPress

        'Allow only numbers in Decimal Value for all the field in 16kCorporate Form
        If (Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 90) Or (Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122) Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    ''' <summary>
    ''' Balance is total salary minus the section 10 allowance: 520000 − 50000 = 470000. The same
    ''' formula also runs when the total salary changes, so either side keeps it current.
    ''' </summary>
    Private Sub txtLessAllowance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLessAllowance.TextChanged
        blnUpdate = True
        'Less: Allowance u/s 10 :
        'Balance should be equal to Total salary--Less Allowance

        txtBalance.Text = Val(txtTotalSalary.Text) - Val(txtLessAllowance.Text)
    End Sub

    ''' <summary>
    ''' Both inputs fire this handler. For example, an entertainment allowance of 5000 and a tax on
    ''' employment of 2500 give an aggregate of 7500.
    ''' </summary>
    Private Sub txtEntertainmentAllowance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntertainmentAllowance.TextChanged, txtTaxOnEmployement.TextChanged
        blnUpdate = True
        'Entertainment Allowance
        'Rs,Entertainment Allowance+Rs,Tax on employement
        txtAggrgate.Text = Val(txtEntertainmentAllowance.Text) + Val(txtTaxOnEmployement.Text)
    End Sub

    Private Sub txtAggrgate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAggrgate.KeyPress, txtAnyOtherIncomeOfEmp.KeyPress, txtAggrgateDeduction.KeyPress

        'Allow only numbers in Decimal Value for all the field in 16kCorporate Form
        If (Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 90) Or (Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122) Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub txtBalance_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBalance.KeyPress, txtEntertainmentAllowance.KeyPress, txtGrossTotalIncome.KeyPress, txtEC.KeyPress, txtBCTT.KeyPress


        'Allow only numbers in Decimal Value for all the field in 16kCorporate Form
        If (Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 90) Or (Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122) Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    ''' <summary>
    ''' Adds the previous employer's taxable income to the balance: 470000 + 80000 gives 550000 in
    ''' txtTotalSal.
    ''' </summary>
    Private Sub txtBalance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBalance.TextChanged, txtPreviousEmployerTaxableIncome.TextChanged
        blnUpdate = True
        'change Value
        txtTotalSal.Text = Val(txtBalance.Text) + Val(txtPreviousEmployerTaxableIncome.Text)
    End Sub

    ''' <summary>
    ''' Gross total income is salary income plus other income. Writing it fires the handler below,
    ''' which subtracts the deductions.
    ''' </summary>
    Private Sub txtSalaryIncome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSalaryIncome.TextChanged, txtAnyOtherIncomeOfEmp.TextChanged
        blnUpdate = True
        'Salary Income of Employee:
        '    Rs :Total Income 
        txtGrossTotalIncome.Text = Val(txtSalaryIncome.Text) + Val(txtAnyOtherIncomeOfEmp.Text)
    End Sub

    ''' <summary>
    ''' Runs on a change to either operand. A gross of 600000 less deductions of 195000 gives a
    ''' total income of 405000.
    ''' </summary>
    Private Sub txtAggrgateDeduction_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGrossTotalIncome.TextChanged, txtAggrgateDeduction.TextChanged
        blnUpdate = True
        'Add:Any other income:
        '      Rs,Gross Total Income
        txtTotalIncome.Text = Val(txtGrossTotalIncome.Text) - Val(txtAggrgateDeduction.Text)

    End Sub

    ''' <summary>
    ''' Tax payable is the tax on total income plus the EC amount, e.g. 57200 + 2288 = 59488.
    ''' Writing it triggers the net-tax handler next.
    ''' </summary>
    Private Sub txtTaxOntotalIncome_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxOntotalIncome.TextChanged, txtEC.TextChanged
        blnUpdate = True
        'Ec Amount:
        '           Rs, Tax Payable
        txtTaxPayable.Text = Val(txtTaxOntotalIncome.Text) + Val(txtEC.Text)
    End Sub

    ''' <summary>
    ''' Net tax is tax payable less relief, so 59488 with a relief of 1000 leaves 58488 in txtBCTT.
    ''' </summary>
    Private Sub txtTaxPayable_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTaxPayable.TextChanged, txtRelief.TextChanged
        blnUpdate = True
        'Rs,net tax payable
        txtBCTT.Text = Val(txtTaxPayable.Text) - Val(txtRelief.Text)
    End Sub

    Private Sub txtTaxDeducted_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTaxOnEmployement.KeyPress, txtTaxOntotalIncome.KeyPress, txtTotalIncome.KeyPress, txtTaxPayable.KeyPress, txtTotalSalary.KeyPress


        'Allow only numbers in Decimal Value for all the field in 16kCorporate Form
        If (Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 90) Or (Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122) Then
            e.KeyChar = Chr(0)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the list of saved forms for the chosen year and sets the period boxes from the
    ''' year's first four characters. Errors are logged, and the Finally block clears the shared SQL
    ''' state and restores the cursor.
    ''' </summary>
    Public Sub cboAssessmentYear_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAssessmentYear.SelectedIndexChanged
        Try
            Cursor = Cursors.WaitCursor
            Me.cboPayeeList1.Items.Clear()

            ' Exit Sub inside the Try still runs the Finally block, so the cursor is restored even
            ' when no year is selected. The payee list stays empty in that case.
            If cboAssessmentYear.SelectedIndex = -1 Then Exit Sub
            ' The period runs from 1 April of the year before to 31 March of the year named. Text
            ' starting "2024" gives 01042023 to 31032024. Trim is needed because Str puts a
            ' leading space before a positive number.
            mskPeriodFrom.Text = "0104" & Trim(Str(Val(Strings.Left(cboAssessmentYear.Text, 4)) - 1))
            mskPeriodTo.Text = "3103" & Strings.Left(cboAssessmentYear.Text, 4)
            strAY = Strings.Left(cboAssessmentYear.Text, 4)

            ' The assessee number is joined in as an integer, while the year goes in as a
            ' parameter. Rows with a missing or empty year, or with a serial number of 0, are left
            ' out.
            StrSql = "SELECT AY, FormSrNo, EmployeeName,PAN FROM [FormNo16NewCorp] WHERE " & _
                     "AssesseeNo =" & intDeductorAssesseeNo.ToString & " And " & _
             "AY = @AY And AY Is Not Null And AY <> ''  And FormSrNo Is Not Null And FormSrNo <> 0 " & _
                     "ORDER BY AY DESC, EmployeeName "


            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Left(cboAssessmentYear.Text, 4))
            ' A timeout of 0 lets the command wait with no time limit.
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            If sqlReaderTPForms.HasRows Then
                Do While sqlReaderTPForms.Read
                    ' Each entry reads "year | serial | name | PAN", and a null name or PAN shows
                    ' as an empty string between the separators.
                    Me.cboPayeeList1.Items.Add(cboAssessmentYear.Text + " | " + sqlReaderTPForms.Item("FormSrNo").ToString + " | " + IIf(IsDBNull(sqlReaderTPForms.Item("EmployeeName")), "", sqlReaderTPForms.Item("EmployeeName")) + " | " + IIf(IsDBNull(sqlReaderTPForms.Item("PAN")), "", sqlReaderTPForms.Item("PAN")))
                Loop
            End If
            sqlReaderTPForms.Close()

            If cboPayeeList1.Items.Count > 0 Then
                ' Selecting the first entry raises the payee list's own SelectedIndexChanged
                ' event.
                cboPayeeList1.SelectedIndex = 0
            End If
        Catch ex As Exception
            LogError(ex.Message, "cboAssessmentYear_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' Closing in Finally covers the early exit and any error raised while reading.
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the period boxes and strAY in step when the year text changes without a new selection,
    ''' using the same April-to-March rule as the selection handler.
    ''' </summary>
    Private Sub cboAssessmentYear_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAssessmentYear.TextChanged
        mskPeriodFrom.Text = "0104" & Trim(Str(Val(Strings.Left(cboAssessmentYear.Text, 4)) - 1))
        mskPeriodTo.Text = "3103" & Strings.Left(cboAssessmentYear.Text, 4)
        strAY = Strings.Left(cboAssessmentYear.Text, 4)

    End Sub

    ''' <summary>
    ''' Acts only when one of the two grids has focus and its first sheet is active. Preview is
    ''' turned on, so the print dialog leads to an on-screen preview instead of straight to the
    ''' printer.
    ''' </summary>
    Private Sub PreviewSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewSheetToolStripMenuItem.Click
        Select Case Me.ActiveControl.Name
            Case "SprInvestment"
                If SprInvestment.ActiveSheetIndex = 0 Then
                    SprInvestment_Sheet1.PrintInfo.Preview = True
                    SprInvestment_Sheet1.PrintInfo.ShowPrintDialog = True
                    SprInvestment_Sheet1.PrintInfo.JobName = "TaxPro EnterPrize"
                    SprInvestment.PrintSheet(SprInvestment_Sheet1)
                End If
            Case "sprDeductions"
                If sprDeductions.ActiveSheetIndex = 0 Then
                    sprDeductions_Sheet1.PrintInfo.Preview = True
                    sprDeductions_Sheet1.PrintInfo.ShowPrintDialog = True
                    sprDeductions_Sheet1.PrintInfo.JobName = "TaxPro EnterPrize"
                    sprDeductions.PrintSheet(sprDeductions_Sheet1)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Same dispatch as the preview item, but with preview off the chosen sheet goes to the printer
    ''' after the dialog.
    ''' </summary>
    Private Sub PrintSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintSheetToolStripMenuItem.Click
        Select Case Me.ActiveControl.Name
            Case "SprInvestment"
                If SprInvestment.ActiveSheetIndex = 0 Then
                    SprInvestment_Sheet1.PrintInfo.Preview = False
                    SprInvestment_Sheet1.PrintInfo.ShowPrintDialog = True
                    SprInvestment_Sheet1.PrintInfo.JobName = "TaxPro EnterPrize"
                    SprInvestment.PrintSheet(SprInvestment_Sheet1)
                End If
            Case "sprDeductions"
                If sprDeductions.ActiveSheetIndex = 0 Then
                    sprDeductions_Sheet1.PrintInfo.Preview = False
                    sprDeductions_Sheet1.PrintInfo.ShowPrintDialog = True
                    sprDeductions_Sheet1.PrintInfo.JobName = "TaxPro EnterPrize"
                    sprDeductions.PrintSheet(sprDeductions_Sheet1)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' ActiveRowIndex is -1 when the grid has no active row, and then nothing is deleted. The
    ''' shared variable i holds the row index first and then the value DeleteRowFromSpread returns.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRowToolStripMenuItem.Click
        Select Case Me.ActiveControl.Name
            Case "SprInvestment"
                i = SprInvestment_Sheet1.ActiveRowIndex()
                If i <> -1 Then
                    i = DeleteRowFromSpread(SprInvestment, i)
                End If
            Case "sprDeductions"
                i = sprDeductions_Sheet1.ActiveRowIndex()
                If i <> -1 Then
                    i = DeleteRowFromSpread(sprDeductions, i)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The designer setup must run first so the controls exist. The form then opens as a child of
    ''' the main MDI window.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        MdiParent = frmTaxProMainForm
    End Sub

    ''' <summary>
    ''' Appends a row after the last row of the focused grid rather than at the cursor. The
    ''' active-row check only guards against a grid with no active row.
    ''' </summary>
    Private Sub AddRowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddRowsToolStripMenuItem.Click
        Dim lstActiveSpread As New ListBox
        Select Case Me.ActiveControl.Name
            Case "sprDeductions"
                If sprDeductions_Sheet1.ActiveRowIndex() <> -1 Then
                    AddRowToSpread(sprDeductions, sprDeductions_Sheet1.RowCount - 1)
                End If
            Case "SprInvestment"
                If SprInvestment_Sheet1.ActiveRowIndex() <> -1 Then
                    AddRowToSpread(SprInvestment, SprInvestment_Sheet1.RowCount - 1)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' AdvanceNext is True when the user moves forward past the last cell. Adding a row there lets
    ''' typing carry on instead of stopping at the end of the grid.
    ''' </summary>
    Private Sub sprDeductions_Advance(ByVal sender As Object, ByVal e As AdvanceEventArgs) Handles sprDeductions.Advance


        If (e.AdvanceNext = True) Then
            sprDeductions_Sheet1.RowCount = sprDeductions_Sheet1.RowCount + 1
        End If
    End Sub


    Private Sub SprInvestment_Advance(ByVal sender As Object, ByVal e As AdvanceEventArgs) Handles SprInvestment.Advance
        If (e.AdvanceNext = True) Then
            SprInvestment_Sheet1.RowCount = SprInvestment_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Only edits in column 4, the amount column, resum the other-deductions total over rows 0 to
    ''' NonEmptyRowCount − 1, then rebuild the Chapter VI-A aggregate.
    ''' </summary>
    Private Sub sprDeductions_Change(ByVal sender As Object, ByVal e As ChangeEventArgs) Handles sprDeductions.Change
        If e.Column = 4 Then
            txttotOtherDeduAmt.Text = Nothing
            txtAggrgateDeduction.Text = Nothing
            ' Blank or text cells count as 0: values 1500, blank and 2000 give 3500. Each write to
            ' txttotOtherDeduAmt fires its aggregate handler, so the aggregate and total income
            ' follow the running sum as the loop goes.
            For i As Integer = 0 To sprDeductions_Sheet1.NonEmptyRowCount - 1
                txttotOtherDeduAmt.Text = Val(txttotOtherDeduAmt.Text) + Val(sprDeductions_Sheet1.Cells(i, 4).Text)
            Next
            txtAggrgateDeduction.Text = Val(txt80CCEDeductibleAmt.Text) + Val(txt80CCF.Text) + Val(txttotOtherDeduAmt.Text)
        End If
    End Sub

    ''' <summary>
    ''' Delete clears only the text of the active cell, and only when that cell is selected on the
    ''' first sheet. Rows and formatting stay as they are.
    ''' </summary>
    Private Sub sprDeductions_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprDeductions.KeyDown

        Dim intRow As Integer
        Dim intCol As Integer

        If e.KeyCode = Keys.Delete Then
            If sprDeductions.ActiveSheetIndex = 0 Then
                intRow = sprDeductions_Sheet1.ActiveRowIndex
                intCol = sprDeductions_Sheet1.ActiveColumnIndex
                If sprDeductions_Sheet1.IsSelected(intRow, intCol) Then
                    sprDeductions_Sheet1.Cells(intRow, intCol).ResetText()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the deductions grid, but the amount column here is 2 and the sum goes to
    ''' txttotInvestAmt.
    ''' </summary>
    Private Sub SprInvestment_Change(ByVal sender As Object, ByVal e As ChangeEventArgs) Handles SprInvestment.Change
        'bug id:7830:Check Total Amount and Total Other Deductible amount changes when you change the amount value in Investment spread
        If e.Column = 2 Then
            txttotInvestAmt.Text = Nothing
            txtAggrgateDeduction.Text = Nothing
            For i As Integer = 0 To SprInvestment_Sheet1.NonEmptyRowCount - 1
                txttotInvestAmt.Text = Val(txttotInvestAmt.Text) + Val(SprInvestment_Sheet1.Cells(i, 2).Text)
            Next
            ' The aggregate is rebuilt from the 80CCE, 80CCF and other-deduction boxes. The
            ' investment total just computed is not one of its terms.
            txtAggrgateDeduction.Text = Val(txt80CCEDeductibleAmt.Text) + Val(txt80CCF.Text) + Val(txttotOtherDeduAmt.Text)
        End If
    End Sub

    Private Sub SprInvestment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SprInvestment.KeyDown

        Dim intRow As Integer
        Dim intCol As Integer

        If e.KeyCode = Keys.Delete Then
            If SprInvestment.ActiveSheetIndex = 0 Then
                intRow = SprInvestment_Sheet1.ActiveRowIndex
                intCol = SprInvestment_Sheet1.ActiveColumnIndex
                If SprInvestment_Sheet1.IsSelected(intRow, intCol) Then
                    SprInvestment_Sheet1.Cells(intRow, intCol).ResetText()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The reset must come first, since it blanks txtFormSrNo and would otherwise wipe a freshly
    ''' generated number. The new-form flag is set only after both steps succeed.
    ''' </summary>
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Try
            ResetForm16Corporate()
            GenerateFormSrNo()
            blnNewForm = True
        Catch ex As Exception
            LogError(ex.Message, "cmdNew_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The hover and leave handlers of each button apply the attendance form's highlight effects,
    ''' and only while the colour theme is on.
    ''' </summary>
    Private Sub cmdNew_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseHover
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnNew)
        End If
    End Sub

    Private Sub cmdNew_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseLeave
        If blnApplyColorTheme Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnNew)
        End If
    End Sub

    ''' <summary>
    ''' A year must be chosen first. The shared register selector tells the bulk generation form
    ''' which certificate it serves, and an already-open instance is brought forward instead of
    ''' being shown again.
    ''' </summary>
    Private Sub btnFillFrom24Q_Click(sender As Object, e As EventArgs) Handles btnFillFrom24Q.Click
        If cboAssessmentYear.SelectedIndex = -1 Then Exit Sub

        intCertificateRegister = CERTIFICATEREGISTER.Form16new

        If frmBulkFormGeneration.Visible Then
            frmBulkFormGeneration.BringToFront()
        Else
            frmBulkFormGeneration.Show()
            frmBulkFormGeneration.BringToFront()
        End If
    End Sub

#End Region

#Region "Event handlers of the certificate fields, grids and buttons"
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>The employee's PAN and designation come from the employee list (columns 2 and 1).</summary>
    Private Sub cboEmpName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmpName.SelectedIndexChanged
        If cboEmpName.SelectedIndex = -1 Then Exit Sub
        TPFormMain.blnUpdate = True
        ' Items are DataRowView rows of the employee query, so index 2 is the PAN, which is
        ' written to txtGirNo.
        txtGirNo.Text = cboEmpName.Items(cboEmpName.SelectedIndex)(2).ToString
        cboDesignation.Text = cboEmpName.Items(cboEmpName.SelectedIndex)(1).ToString
    End Sub

    Private Sub txtTotalSalary_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotalSalary.TextChanged
        TPFormMain.blnUpdate = True
        ' Total salary changes when the salary parts change, so this is the step that carries
        ' those parts on to the balance.
        txtBalance.Text = Val(txtTotalSalary.Text) - Val(txtLessAllowance.Text)
    End Sub

    ''' <summary>The aggregate of Chapter VI-A is the 80CCE and 80CCF amounts and the other deductions.</summary>
    Private Sub txt80CCEDeductibleAmt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt80CCEDeductibleAmt.TextChanged, txt80CCF.TextChanged, txttotOtherDeduAmt.TextChanged
        TPFormMain.blnUpdate = True
        ' For example, 150000 + 20000 + 25000 gives an aggregate of 195000, and writing it
        ' recomputes total income.
        txtAggrgateDeduction.Text = Val(txt80CCEDeductibleAmt.Text) + Val(txt80CCF.Text) + Val(txttotOtherDeduAmt.Text)
    End Sub

    Private Sub txttotInvestAmt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttotInvestAmt.TextChanged
        ' Only marks the form as changed; the investment total feeds no other box here.
        TPFormMain.blnUpdate = True
    End Sub

    ''' <summary>The quarter amounts add up to the totals of tax deducted and of tax deposited.</summary>
    Private Sub txtTdsAmtdeduc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTdsAmtdeduc1.TextChanged, txtTdsAmtdeduc2.TextChanged, txtTdsAmtdeduc3.TextChanged, txtTdsAmtdeduc4.TextChanged
        TPFormMain.blnUpdate = True
        ' Blank quarters count as 0: 1000, 2000, blank and 1500 give 4500.
        txtTdsDeduTotal.Text = Val(txtTdsAmtdeduc1.Text) + Val(txtTdsAmtdeduc2.Text) + Val(txtTdsAmtdeduc3.Text) + Val(txtTdsAmtdeduc4.Text)
    End Sub

    Private Sub txtTdsAmtdepost_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTdsAmtdepost1.TextChanged, txtTdsAmtdepost2.TextChanged, txtTdsAmtdepost3.TextChanged, txtTdsAmtdepost4.TextChanged
        TPFormMain.blnUpdate = True
        txtTdsDeposTotal.Text = Val(txtTdsAmtdepost1.Text) + Val(txtTdsAmtdepost2.Text) + Val(txtTdsAmtdepost3.Text) + Val(txtTdsAmtdepost4.Text)
    End Sub

    Private Sub txtTdsAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTdsAmtdeduc1.KeyPress, txtTdsAmtdeduc2.KeyPress, txtTdsAmtdeduc3.KeyPress, txtTdsAmtdeduc4.KeyPress, txtTdsAmtdepost1.KeyPress, txtTdsAmtdepost2.KeyPress, txtTdsAmtdepost3.KeyPress, txtTdsAmtdepost4.KeyPress, txtTdsDeduTotal.KeyPress, txtTdsDeposTotal.KeyPress
        ' As with the other key filters, only ASCII letters are dropped, and this one also covers
        ' the two total boxes.
        If (Asc(e.KeyChar) >= 65 And Asc(e.KeyChar) <= 90) Or (Asc(e.KeyChar) >= 97 And Asc(e.KeyChar) <= 122) Then
            e.KeyChar = Chr(0)
        End If
    End Sub

    Private Sub SprLessAllownace_Advance(ByVal sender As Object, ByVal e As AdvanceEventArgs) Handles SprLessAllownace.Advance
        ' Grows the grid by a row when the user advances past its last cell, as the deduction and
        ' investment grids do.
        If e.AdvanceNext = True Then SprLessAllownace_Sheet1.RowCount = SprLessAllownace_Sheet1.RowCount + 1
    End Sub

    Private Sub SprAnyOtherIncome_Advance(ByVal sender As Object, ByVal e As AdvanceEventArgs) Handles SprAnyOtherIncome.Advance
        If e.AdvanceNext = True Then SprAnyOtherIncome_Sheet1.RowCount = SprAnyOtherIncome_Sheet1.RowCount + 1
    End Sub

    ''' <summary>The allowances exempt under section 10 (column 1) add up to the allowance total.</summary>
    Private Sub SprLessAllownace_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles SprLessAllownace.EditChange
        ' Resums column 1 over the rows up to the last non-empty one on every edit. Writing the
        ' result into txtLessAllowance fires the balance recalculation.
        Dim dblTotal As Double = 0
        For intRow As Integer = 0 To SprLessAllownace_Sheet1.NonEmptyRowCount - 1
            dblTotal = dblTotal + Val(SprLessAllownace_Sheet1.Cells(intRow, 1).Text)
        Next
        txtLessAllowance.Text = dblTotal
    End Sub

    ''' <summary>The other incomes reported by the employee (column 1) add up to their total.</summary>
    Private Sub SprAnyOtherIncome_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles SprAnyOtherIncome.EditChange
        Dim dblTotal As Double = 0
        For intRow As Integer = 0 To SprAnyOtherIncome_Sheet1.NonEmptyRowCount - 1
            ' Writing the sum into txtAnyOtherIncomeOfEmp fires the gross total income handler,
            ' and that change flows on to total income.
            dblTotal = dblTotal + Val(SprAnyOtherIncome_Sheet1.Cells(intRow, 1).Text)
        Next
        txtAnyOtherIncomeOfEmp.Text = dblTotal
    End Sub

    ''' <summary>A click past the last deduction row adds a row, as advancing past it does.</summary>
    Private Sub sprDeductions_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprDeductions.CellClick
        ' Any click in the current last row adds one more, so a blank row stays below the one
        ' being filled.
        If e.Row = sprDeductions_Sheet1.RowCount - 1 Then sprDeductions_Sheet1.RowCount = sprDeductions_Sheet1.RowCount + 1
    End Sub

    ''' <summary>Opens the certificate register, where the certificates of the year are generated.</summary>
    Private Sub lnkCertificateRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkCertificateRegister.Click
        ' Reuses the 24Q handler, so the same year check and register setting apply.
        btnFillFrom24Q_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Prints the certificates of the year from the certificate register, as Form 16A does; the
    ''' register is set before that form is shown.
    ''' </summary>
    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprint.Click
        ' Nothing happens until a year is chosen. The register is set before the form is shown so
        ' the bulk form opens on this certificate type.
        If cboAssessmentYear.SelectedIndex = -1 Then Exit Sub
        intCertificateRegister = CERTIFICATEREGISTER.Form16new
        If frmBulk16AForm.Visible Then
            frmBulk16AForm.BringToFront()
        Else
            frmBulk16AForm.Show()
            frmBulk16AForm.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Fills the employee's salary and tax from the TDS computation saved for the financial year
    ''' that ends in the assessment year; the totals follow from the boxes filled.
    ''' </summary>
    Private Sub btnFillFromComputation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromComputation.Click
        ' Both a year and an employee must be selected. The Or operator evaluates both checks, and
        ' that is harmless here.
        If cboAssessmentYear.SelectedIndex = -1 Or cboEmpName.SelectedIndex = -1 Then Exit Sub
        Try
            Dim adComputation As New SqlDataAdapter("Select * From [Employee TDS Computation Details] Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And FY=@FY", cnTpForms)
            adComputation.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
            adComputation.SelectCommand.Parameters.AddWithValue("@EmployeeID", cboEmpName.Items(cboEmpName.SelectedIndex)(3))
            ' The financial year is the first four characters minus one, passed as a string: text
            ' starting "2024" gives "2023". The EmployeeID comes from column 3 of the selected
            ' employee row.
            adComputation.SelectCommand.Parameters.AddWithValue("@FY", (Val(Microsoft.VisualBasic.Left(cboAssessmentYear.Text, 4)) - 1).ToString)
            Dim dtComputation As New DataTable
            CheckDatabaseConnection()
            adComputation.Fill(dtComputation)
            ' Without a saved computation the boxes keep their values and the user is told why.
            If dtComputation.Rows.Count = 0 Then
                MsgBox("The TDS computation of " & cboEmpName.Text & " is not saved for the year.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim drComputation As DataRow = dtComputation.Rows(0)
            ' Reads a column of the first row as a number and gives 0 when the column is absent. A
            ' null value becomes an empty string, which Val also reads as 0.
            Dim Amount = Function(strColumn As String) If(dtComputation.Columns.Contains(strColumn), Val(drComputation(strColumn).ToString), 0)
            ' Each box is written in turn, and its handler recomputes the dependent totals at
            ' once, so the downstream boxes settle once the last write is done.
            txtSalaryA.Text = Amount("GrossSalary")
            txtSalaryB.Text = Amount("Valueofperquisites")
            txtSalaryC.Text = Amount("ProfitinLieu")
            txtLessAllowance.Text = Amount("ExempUs10")
            txtEntertainmentAllowance.Text = Amount("EntAll")
            txtTaxOnEmployement.Text = Amount("Dedus16iii")
            txtAnyOtherIncomeOfEmp.Text = Amount("LossFromHPandOtherIncome")
            txt80CCEDeductibleAmt.Text = Amount("Investment80CCE")
            txttotOtherDeduAmt.Text = Amount("OtherDeduction")
            ' Tax and surcharge are added before writing, e.g. 52000 + 5200 = 57200.
            txtTaxOntotalIncome.Text = Amount("TAX") + Amount("Surcharge")
            txtEC.Text = Amount("EC")
            txtRelief.Text = Amount("ReliefUs89")
        Catch ex As Exception
            LogError(ex.Message, "btnFillFromComputation_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' Each button stands by the receipt number of its quarter (Button1 by Q1 to Button4 by Q4) and
    ''' fills it again from the acknowledgement saved for that quarter's statement.
    ''' </summary>
    Private Sub ButtonReceiptNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click
        ' IndexOf matches the sender by reference, giving the quarter number 0 to 3; Button3 gives
        ' 2. Any other sender gives -1 and is ignored.
        Dim intQuarter As Integer = Array.IndexOf(New Button() {Button1, Button2, Button3, Button4}, sender)
        If intQuarter = -1 Then Exit Sub
        Dim arrReceipts() As TextBox = {txtReceiptNo1, txtReceiptNo2, txtReceiptNo3, txtReceiptNo4}
        ' Only the clicked quarter's receipt box is emptied before the acknowledgements are loaded
        ' again.
        arrReceipts(intQuarter).Text = ""
        PopulateAcknowledgement()
    End Sub

    Private Sub butCloseProcedure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCloseProcedure.Click
        grpForm16Procedure.Visible = False
    End Sub

    ''' <summary>
    ''' The theme check is repeated in every handler, so turning the theme off stops all hover
    ''' effects at once.
    ''' </summary>
    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnClose)
        End If
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnClose)
        End If
    End Sub

    Private Sub btnDelete_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnDelete)
        End If
    End Sub

    Private Sub btnDelete_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnDelete)
        End If
    End Sub

    Private Sub btnFillFrom24Q_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillFrom24Q.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnFillFrom24Q)
        End If
    End Sub

    Private Sub btnFillFrom24Q_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillFrom24Q.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnFillFrom24Q)
        End If
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnSave)
        End If
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnSave)
        End If
    End Sub

    Private Sub btnprint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnprint.MouseHover
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.BtnMouseoverEffect(btnprint)
        End If
    End Sub

    Private Sub btnprint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnprint.MouseLeave
        If blnApplyColorTheme = True Then
            frmAttaindenceRegForm.btmMouseLeaveEffect(btnprint)
        End If
    End Sub

#End Region
End Class
