Imports System.Data.SqlClient

''' <summary>
''' Challan No. 8: the challan for paying the profession tax deducted from salaries (Maharashtra)
''' for a period of months of the FY. The tax is the PT deducted in [Monthly Salary Details] for the
''' period, the registration certificate No. comes from [Deductor PT Reg Details]; interest, penalty
''' and the payment details are entered. Nothing is stored: the challan is printed through the
''' Challan8 report.
''' </summary>
Public Class frmFormChallan8
    ReadOnly strMonths() As String = {"APR", "MAY", "JUN", "JUL", "AUG", "SEP", "OCT", "NOV", "DEC", "JAN", "FEB", "MAR"}

    ''' <summary>
    ''' Opens as an MDI child of frmTaxProMainForm.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmFormChallan8_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            If blnApplyColorTheme Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            Label2.Location = New System.Drawing.Point(Me.Width / 2 - Label2.Width / 2, 5)
            Label1.Location = New System.Drawing.Point(Me.Width / 2 - Label1.Width / 2, 32)

            txtName.Text = frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text
            txtAddress1.Text = frmOrganisationIndex.txtAddress1.Text & "," & frmOrganisationIndex.txtAddress2.Text
            txtAddress2.Text = frmOrganisationIndex.cboCity.Text & "," & frmOrganisationIndex.cboState.Text
            txtPlace.Text = frmOrganisationIndex.cboCity.Text
            mskDate.Text = Format(Today, "dd/MM/yyyy")

            ' The Maharashtra registration is preferred; otherwise any row of the deductor.
            StrSql = "Select Top 1 ProffessionalTaxRegNo From [Deductor PT Reg Details] Where DeductorAssesseeNo=@DedAssNo " & _
                     "Order By Case When Upper(PTState)='MAHARASHTRA' Then 0 Else 1 End"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DedAssNo", intDeductorAssesseeNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.Read Then txtCertificateNo.Text = sqlReaderTPForms(0).ToString
            sqlReaderTPForms.Close()

            cboFY.Items.Clear()
            cboFY.Items.Add(frmOrganisationIndex.cboFinancialYear.Text)
            cboFY.SelectedIndex = 0
            cboPeriodFrom.SelectedIndex = 0
            cboPeriodTo.SelectedIndex = 0
        Catch ex As Exception
            LogError(ex.Message, "frmFormChallan8_Load", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Tax = PT deducted for the months from the first to the last month of the period.
    ''' </summary>
    Private Sub Period_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFY.SelectedIndexChanged, cboPeriodFrom.SelectedIndexChanged, cboPeriodTo.SelectedIndexChanged
        If cboFY.SelectedIndex = -1 Or cboPeriodFrom.SelectedIndex = -1 Or cboPeriodTo.SelectedIndex = -1 Then Exit Sub
        Try
            If cboPeriodTo.SelectedIndex < cboPeriodFrom.SelectedIndex Then cboPeriodTo.SelectedIndex = cboPeriodFrom.SelectedIndex
            Dim strIn As String = ""
            sqlCmdTPForms = New SqlCommand
            For m As Integer = cboPeriodFrom.SelectedIndex To cboPeriodTo.SelectedIndex
                strIn = strIn & IIf(strIn = "", "", ",") & "@M" & m
                sqlCmdTPForms.Parameters.AddWithValue("@M" & m, strMonths(m))
            Next
            StrSql = "Select IsNull(Sum(PT),0) From [Monthly Salary Details] Where DeductorAssesseeNo=@DedAssNo And FY=@FY And Upper(Left(SalMonth,3)) In (" & strIn & ")"
            sqlCmdTPForms.Parameters.AddWithValue("@DedAssNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            sqlCmdTPForms.CommandText = StrSql
            sqlCmdTPForms.Connection = cnTpForms
            txtTaxAmount.Text = Val(sqlCmdTPForms.ExecuteScalar().ToString)
        Catch ex As Exception
            LogError(ex.Message, "Period_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Total = tax + interest + penalty.
    ''' </summary>
    Private Sub Amount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTaxAmount.TextChanged, txtInterest.TextChanged, txtPenalty.TextChanged
        txtTotal.Text = Val(txtTaxAmount.Text) + Val(txtInterest.Text) + Val(txtPenalty.Text)
    End Sub

    ''' <summary>
    ''' The period as dd/MM/yyyy dates: first day of the first month, last day of the last month
    ''' (APR..DEC in the FY's first year, JAN..MAR in its second).
    ''' </summary>
    Private Function PeriodDate(ByVal intMonthIndex As Integer, ByVal blnEnd As Boolean) As String
        Dim intYear As Integer = Val(Strings.Left(cboFY.Text, 4)) + IIf(intMonthIndex >= 9, 1, 0)
        Dim intMonth As Integer = (intMonthIndex + 3) Mod 12 + 1
        Dim dt As New DateTime(intYear, intMonth, IIf(blnEnd, DateTime.DaysInMonth(intYear, intMonth), 1))
        Return Format(dt, "dd/MM/yyyy")
    End Function

    ''' <summary>
    ''' Builds crFormChallan8. Refused, as in frmFormProfessionTax, when the payroll module is not
    ''' activated and the trial has expired.
    ''' </summary>
    Private Function PopulateChallan8() As Boolean
        If blnPayRollModule = False And TrialVersionExpired = True Then
            MsgBox("Trail Version of Payroll Module is Expired.Contact Northwind Traders.", MsgBoxStyle.Information)
            Return False
        End If
        crFormChallan8 = New Challan8
        SetCrText(crFormChallan8, "txtName", txtName.Text)
        SetCrText(crFormChallan8, "txtAddress1", txtAddress1.Text)
        SetCrText(crFormChallan8, "txtAddress2", txtAddress2.Text)
        SetCrText(crFormChallan8, "txtCertificateNo", txtCertificateNo.Text)
        SetCrText(crFormChallan8, "txtPeriodFrom", PeriodDate(cboPeriodFrom.SelectedIndex, False))
        SetCrText(crFormChallan8, "txtPeriodTo", PeriodDate(cboPeriodTo.SelectedIndex, True))
        SetCrText(crFormChallan8, "txtTaxAmount", txtTaxAmount.Text)
        SetCrText(crFormChallan8, "txtInterest", txtInterest.Text)
        SetCrText(crFormChallan8, "txtPenalty", txtPenalty.Text)
        SetCrText(crFormChallan8, "txtTotal", txtTotal.Text)
        SetCrText(crFormChallan8, "txtAmountInWords", AmtToWords(CLng(Val(txtTotal.Text))))
        SetCrText(crFormChallan8, "txtChequeNo", txtChequeNo.Text)
        SetCrText(crFormChallan8, "txtChequeDate", IIf(IsDate(mskChequeDate.Text), mskChequeDate.Text, ""))
        SetCrText(crFormChallan8, "txtBankName", txtBankName.Text)
        SetCrText(crFormChallan8, "txtBranch", txtBranch.Text)
        SetCrText(crFormChallan8, "txtPlace", txtPlace.Text)
        SetCrText(crFormChallan8, "txtDate", IIf(IsDate(mskDate.Text), mskDate.Text, ""))
        Return True
    End Function

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            Cursor = Cursors.WaitCursor
            If Not PopulateChallan8() Then Exit Sub
            Dim frmRepPreviewObj As New frmRepPreview
            frmRepPreviewObj.Text = "Challan No. 8 Preview For - " & UCase(txtName.Text)
            frmRepPreviewObj.crsReportViewer.ReportSource = crFormChallan8
            frmRepPreviewObj.Show()
        Catch ex As Exception
            LogError(ex.Message, "btnPreview_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            Cursor = Cursors.WaitCursor
            If Not PopulateChallan8() Then Exit Sub
            bytePrintForm = Print_Forms.Form_Challan8
            frmPrint.Show()
        Catch ex As Exception
            LogError(ex.Message, "btnPrint_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
