' Drives a Maharashtra profession-tax return screen. On load it copies branch, financial-year,
' name and registration values from frmOrganisationIndex. Choosing a financial year or a month
' then recomputes the return period and reloads the figures through LoadForm. The shared
' blnFormLoad flag, together with the order of the SelectedIndex assignments in the load handler,
' stops the year handler from reloading the month while the form is still being filled, so the
' month assignment triggers the first load. cboFY_SelectedIndexChanged builds
' strPTApplicableAllowance, a shared SQL fragment that sums the salary columns marked as
' PT-applicable. Each handler uses the shared command and reader and releases them at its
' Err_Handler label, which the normal path also falls through to.
Imports System.Data.SqlClient
Imports BrivoTra.TPFormMain
Partial Public Class frmFormIIIB
    Inherits System.Windows.Forms.Form

    Private Sub frmFormIIIB_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Handler1

        ' Stays True until after cboFY.SelectedIndex is set below, so the year handler that fires
        ' then skips its call to the month handler.
        blnFormLoad = True
        If blnApplyColorTheme = True Then
            Me.BackColor = frmOrganisationIndex.BackColor
            Me.BackgroundImage = frmOrganisationIndex.BackgroundImage
            Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        End If

        Dim i As Integer
        ' Office type 0 lists branches and 1 lists sub-branches. Only rows whose column 3 reads
        ' MAHARASHTRA after trimming and upper-casing are kept, and a name already in the list is
        ' not added twice.
        Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
            Case 0
                For i = 0 To frmOrganisationIndex.sprBranchInfo_Sheet1.NonEmptyRowCount - 1
                    If cboBranch.Items.Contains(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(i, 0).Text) = False And Trim(UCase(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(i, 3).Text)) = "MAHARASHTRA" Then cboBranch.Items.Add(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(i, 0).Text)
                Next
            Case 1
                For i = 0 To frmOrganisationIndex.sprSubBranchDetails_Sheet1.NonEmptyRowCount - 1
                    If cboBranch.Items.Contains(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(i, 0).Text) = False And Trim(UCase(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(i, 3).Text)) = "MAHARASHTRA" Then cboBranch.Items.Add(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(i, 0).Text)
                Next
        End Select
        Call checkFormIIIBTable()
        Call checkFormIIIBComputationTable()
        Call checkFormIIIBChallanTable()
        ' ALL is inserted after the list is filled so that it is always at index 0, which the
        ' later cboBranch.SelectedIndex = 0 selects.
        cboBranch.Items.Insert(0, "ALL")
        cboFY.Items.Clear()
        cboFY.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
        txtTaxPayerName.Text = frmOrganisationIndex.txtFirstName.Text & " " & frmOrganisationIndex.txtMiddleName.Text & " " & frmOrganisationIndex.txtLastName.Text
        lblDeductorName.Text = txtTaxPayerName.Text
        ' Prefers the deductor's Maharashtra registration. When no such row exists, the query is
        ' rerun without the state filter and the first row returned is used; if that also finds
        ' nothing, both text boxes keep their values.
        StrSql = "Select EnrollmentCertificateNo,ProffessionalTaxRegNo,BSTRCNo From [Deductor PT Reg Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And PTState='" & "MAHARASHTRA" & "'"
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.Read() = False Then
            sqlReaderTPForms.Close()
            StrSql = "Select EnrollmentCertificateNo,ProffessionalTaxRegNo,BSTRCNo From [Deductor PT Reg Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ""
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.Read() = True Then
                ' Only a registration number longer than 11 characters fills txtTIN, with its
                ' first 11 characters; txtPTRCNo gets the full value, and a database null is shown
                ' as empty.
                If IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo")).ToString.Length > 11 Then txtTIN.Text = Microsoft.VisualBasic.Left(IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo")), 11)
                txtPTRCNo.Text = IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo"))
            End If
        Else
            If IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo")).ToString.Length > 11 Then txtTIN.Text = Microsoft.VisualBasic.Left(IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo")), 11)
            txtPTRCNo.Text = IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo"))
        End If
        sqlReaderTPForms.Close()
        ' Setting the index raises cboFY_SelectedIndexChanged while blnFormLoad is still True, so
        ' the allowance expression is built without loading the month yet.
        cboFY.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
        cboBranch.SelectedIndex = 0
        cboReturnType.SelectedIndex = 0
        ' Cleared before the month is set, so the reload triggered by the month handler runs here
        ' with the allowance expression already built.
        blnFormLoad = False
        cboMonths.SelectedIndex = 0
        mskDate.Text = Date.Today.ToString("dd/MM/yyyy")
        txtPlace.Text = frmOrganisationIndex.cboCity.Text
        txtVerName.Text = frmOrganisationIndex.txtFatherName.Text
        txtEmployerEmail.Text = frmOrganisationIndex.txtEmail.Text
        txtEmail.Text = frmOrganisationIndex.txtEmail.Text
        txtEmployerTelephone.Text = frmOrganisationIndex.txtPhone.Text
        cboPeriodicity.SelectedIndex = 0
        cboFirstReturn.SelectedIndex = 1
        cboLastReturn.SelectedIndex = 1
' Reached both by falling through after a successful load and by Resume from the error branch, so
' the flag and the shared reader are reset either way.
Err_Handler:
        blnFormLoad = False
        StrSql = ""
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
        Exit Sub
Err_Handler1:
        Call LogError(Err.Description, "frmFormIIIB_Load", True)
        Resume Err_Handler

    End Sub

    Private Sub cboFY_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboFY.SelectedIndexChanged
        On Error GoTo Err_Handler1

        ' Cleared first so that a year with no selection or no matching rows keeps no columns from
        ' the previous year.
        strPTApplicableAllowance = ""
        If cboFY.SelectedIndex = -1 Then Exit Sub

        ' Uses the salary structure of the latest financial year not after the selected one, so a
        ' year with no structure of its own takes the most recent earlier one. Only columns
        ' flagged PTApplicable with a non-empty name are returned.
        StrSql = "Select Distinct SalaryDetails From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorId=" & intDeductorId.ToString & "" & _
        " And FinancialYear=(Select Max(FinancialYear) From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And FinancialYear<=@FinancialYear) And PTApplicable = 1 And SalaryDetails Is Not Null And SalaryDetails <> ''"
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' The parameter is the first four characters of the year text, compared against
        ' FinancialYear.
        sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFY.Text, 4))
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
        If sqlReaderTPForms.HasRows Then
            Do While sqlReaderTPForms.Read
                If strPTApplicableAllowance = "" Then
                    ' Each returned value is a column name, wrapped so that a null counts as 0.
                    ' For columns Basic and DA the result is " Isnull([Basic],0) +
                    ' Isnull([DA],0)".
                    strPTApplicableAllowance = " Isnull([" & sqlReaderTPForms(0) & "],0)"
                Else
                    strPTApplicableAllowance = strPTApplicableAllowance & " + Isnull([" & sqlReaderTPForms(0) & "],0)"
                End If
            Loop
        End If
        sqlReaderTPForms.Close()
        ' The Overtime column joins the sum only when blnConsiderOTInPFPTESIC is set.
        If blnConsiderOTInPFPTESIC = True Then
            strPTApplicableAllowance = strPTApplicableAllowance & " + Isnull([Overtime],0)"
        End If
        ' After load, a new year refreshes the current month's period and figures; during load,
        ' the cboMonths assignment does this instead.
        If blnFormLoad = False Then
            Call cboMonths_SelectedIndexChanged(sender, e)
        End If
Err_Handler:
        StrSql = ""
        sqlCmdTPForms = Nothing
        If sqlReaderTPForms Is Nothing = False Then sqlReaderTPForms.Close()
        Exit Sub
Err_Handler1:
        Call LogError(Err.Description, "frmFormIIIB-cboFY_SelectedIndexChanged", True)
        Resume Err_Handler
    End Sub

    Private Sub cboMonths_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMonths.SelectedIndexChanged
        On Error GoTo Err_Handler1
        Dim intMonth As Integer

        Me.Cursor = Cursors.WaitCursor

        ' With no month chosen, the cursor is restored and nothing is cleared or loaded.
        If cboMonths.SelectedIndex = -1 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        Call clearFormProfession()
        intMonth = frmFormProfessionTax.FindMonth(cboMonths.Text)
        ' Indices after 8 take the year from the last four characters of the year text, and
        ' earlier indices take it from the first four. If cboFY reads 2024-2025, the month at
        ' index 9 gets 2025 and the month at index 0 gets 2024.
        If cboMonths.SelectedIndex > 8 Then
            ' The period is month intMonth (APR = 4): with year 2024, 01/04/2024 to 30/04/2024.
            mskPeriodFrom.Text = CDate("01/" & IIf(intMonth.ToString.Length = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)).ToString("dd/MM/yyyy")
            ' The end date is the first of the month plus one month less one day, so February 2025
            ' gives 28/02/2025 and leap years need no special case.
            mskPeriodTo.Text = CDate("01/" & IIf(intMonth.ToString.Length = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)).AddMonths(1).AddDays(-1).ToString("dd/MM/yyyy")
        Else
            mskPeriodFrom.Text = CDate("01/" & IIf(intMonth.ToString.Length = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)).ToString("dd/MM/yyyy")
            mskPeriodTo.Text = CDate("01/" & IIf(intMonth.ToString.Length = 1, "0" & intMonth.ToString, intMonth.ToString) & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)).AddMonths(1).AddDays(-1).ToString("dd/MM/yyyy")
        End If
        ' LoadForm runs after the period boxes are set and the grids are cleared, so it works from
        ' the new dates.
        Call LoadForm()
Err_Handler:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        Exit Sub

Err_Handler1:
        Call LogError(Err.Description, "frmFormIIIB-cboMonths_SelectedIndexChanged", True)
        Resume Err_Handler
    End Sub

    Private Sub clearFormProfession()
        ' Clears cell data only, in 6 rows and 12 columns starting at column 2, leaving columns 0
        ' and 1 as they are.
        sprComputation_Sheet1.ClearRange(0, 2, 6, 12, True)
        txtDifferencePaid.Text = ""
        txtInterestAmount.Text = ""
        txtPenalty.Text = ""
        txtLateFee.Text = ""
        txtExcessPaid.Text = ""
        ' The challan grid is cleared across all its rows and columns.
        sprChallan_Sheet1.ClearRange(0, 0, sprChallan_Sheet1.RowCount, sprChallan_Sheet1.ColumnCount, True)
    End Sub

End Class
