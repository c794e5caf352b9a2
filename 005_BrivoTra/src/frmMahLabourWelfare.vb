Imports System.Data.SqlClient

''' <summary>
''' Maharashtra Labour Welfare Fund: the half-yearly statement of contributions (June and December).
''' The number of employees is those paid in the month ([Monthly Salary Details]) other than the ones
''' marked DoNotComputeMLWF; the employee's and employer's contribution per employee are entered.
''' Nothing is stored: the statement is shown through the FormMLWF report, whose viewer prints it.
''' </summary>
Public Class frmMahLabourWelfare

    ''' <summary>
    ''' Opens as an MDI child of frmTaxProMainForm.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmMahLabourWelfare_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If blnApplyColorTheme Then
            Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
            btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
        End If
        Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
        Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)
        txtEstName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
        txtEstAddress.Text = frmOrganisationIndex.txtAddress1.Text & "," & frmOrganisationIndex.txtAddress2.Text & "," & frmOrganisationIndex.cboCity.Text
        txtPlace.Text = frmOrganisationIndex.cboCity.Text
        mskDate.Text = Format(Today, "dd/MM/yyyy")
        cboFY.Items.Clear()
        cboFY.Items.Add(frmOrganisationIndex.cboFinancialYear.Text)
        cboFY.SelectedIndex = 0
        cboPeriod.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Counts the employees paid in June (FY's first year) or December, leaving out those marked
    ''' DoNotComputeMLWF.
    ''' </summary>
    Private Sub Period_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFY.SelectedIndexChanged, cboPeriod.SelectedIndexChanged
        If cboFY.SelectedIndex = -1 Or cboPeriod.SelectedIndex = -1 Then Exit Sub
        Try
            StrSql = "Select Count(Distinct S.EmployeeID) From [Monthly Salary Details] S Inner Join [EmployeeInfo] E On E.EmployeeID=S.EmployeeID " & _
                     "Where S.DeductorAssesseeNo=@DedAssNo And S.FY=@FY And Upper(Left(S.SalMonth,3))=@Month And (E.DoNotComputeMLWF Is Null Or E.DoNotComputeMLWF=0)"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DedAssNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@Month", IIf(cboPeriod.SelectedIndex = 0, "JUN", "DEC"))
            txtNoOfEmployees.Text = Val(sqlCmdTPForms.ExecuteScalar().ToString)
        Catch ex As Exception
            LogError(ex.Message, "Period_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Employees' and employer's contributions = employees x rate; total = both + unpaid
    ''' accumulations + fines.
    ''' </summary>
    Private Sub Amount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNoOfEmployees.TextChanged, txtEmployeeRate.TextChanged, txtEmployerRate.TextChanged, txtUnpaidAccumulations.TextChanged, txtFines.TextChanged
        txtEmployeeContribution.Text = Val(txtNoOfEmployees.Text) * Val(txtEmployeeRate.Text)
        txtEmployerContribution.Text = Val(txtNoOfEmployees.Text) * Val(txtEmployerRate.Text)
        txtTotal.Text = Val(txtEmployeeContribution.Text) + Val(txtEmployerContribution.Text) + Val(txtUnpaidAccumulations.Text) + Val(txtFines.Text)
    End Sub

    ''' <summary>
    ''' Shows the statement. Refused, as in frmFormProfessionTax, when the payroll module is not
    ''' activated and the trial has expired.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            Cursor = Cursors.WaitCursor
            If blnPayRollModule = False And TrialVersionExpired = True Then
                MsgBox("Trail Version of Payroll Module is Expired.Contact Northwind Traders.", MsgBoxStyle.Information)
                Exit Sub
            End If
            crFormMLWB = New FormMLWF
            SetCrText(crFormMLWB, "txtEstName", txtEstName.Text)
            SetCrText(crFormMLWB, "txtEstAddress", txtEstAddress.Text)
            SetCrText(crFormMLWB, "txtRegNo", txtRegNo.Text)
            SetCrText(crFormMLWB, "txtPeriod", cboPeriod.Text & " " & IIf(cboPeriod.SelectedIndex = 0, Strings.Left(cboFY.Text, 4), Val(Strings.Left(cboFY.Text, 4)) + 1))
            SetCrText(crFormMLWB, "txtNoOfEmployees", txtNoOfEmployees.Text)
            SetCrText(crFormMLWB, "txtEmployeeContribution", txtEmployeeContribution.Text)
            SetCrText(crFormMLWB, "txtEmployerContribution", txtEmployerContribution.Text)
            SetCrText(crFormMLWB, "txtUnpaidAccumulations", txtUnpaidAccumulations.Text)
            SetCrText(crFormMLWB, "txtFines", txtFines.Text)
            SetCrText(crFormMLWB, "txtTotal", txtTotal.Text)
            SetCrText(crFormMLWB, "txtAmountInWords", AmtToWords(CLng(Val(txtTotal.Text))))
            SetCrText(crFormMLWB, "txtChequeNo", txtChequeNo.Text)
            SetCrText(crFormMLWB, "txtBankName", txtBankName.Text)
            SetCrText(crFormMLWB, "txtPlace", txtPlace.Text)
            SetCrText(crFormMLWB, "txtDate", IIf(IsDate(mskDate.Text), mskDate.Text, ""))

            Dim frmRepPreviewObj As New frmRepPreview
            frmRepPreviewObj.Text = "Labour Welfare Fund Preview For - " & UCase(txtEstName.Text)
            frmRepPreviewObj.crsReportViewer.ReportSource = crFormMLWB
            frmRepPreviewObj.Show()
        Catch ex As Exception
            LogError(ex.Message, "btnPreview_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
