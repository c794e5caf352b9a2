' Fills an ESIC challan for the open organisation and one month, then hands it to a report for
' preview or printing. Load copies the organisation's name, address, city and financial year from
' frmOrganisationIndex and reads the employer code. Picking a month sums that month's salary rows
' into the count, wages and the two shares. Any change to a share or the interest recomputes the
' total. PopulateChallan copies the boxes into the shared crFormEsicChallan report, which preview
' and print then show.
Imports System.Data.SqlClient

''' <summary>
''' ESIC challan: the month's ESI contributions of the organisation's employees, for paying them.
''' The employees' share is the ESIC deducted in [Monthly Salary Details] for the month, the
''' employer's share the organisation's ESIC rate on the gross of the same rows, and the wages their gross salary; the
''' employer's code comes from [Employer ESIC Registration Form]. Nothing is stored: the challan
''' is previewed and printed through the ESICCHallanNew report (crFormEsicChallan).
''' </summary>
Public Class frmESICChallan

    ''' <summary>
    ''' The form opens as a child window of frmTaxProMainForm.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.MdiParent = frmTaxProMainForm
    End Sub

    Private Sub frmESICChallan_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            If blnApplyColorTheme Then
                Panel1.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            txtName.Text = Trim(frmOrganisationIndex.txtFirstName.Text & Space(1) & frmOrganisationIndex.txtMiddleName.Text & Space(1) & frmOrganisationIndex.txtLastName.Text)
            txtAddress.Text = frmOrganisationIndex.txtAddress1.Text & "," & frmOrganisationIndex.txtAddress2.Text & "," & frmOrganisationIndex.cboCity.Text
            txtPlace.Text = frmOrganisationIndex.cboCity.Text
            mskDate.Text = Format(Today, "dd/MM/yyyy")

            ' If the organisation has no registration row, the employer code box keeps whatever it
            ' held before.
            sqlCmdTPForms = New SqlCommand("Select EmployerCode From [Employer ESIC Registration Form] Where DeductorAssesseeNo=@DedAssNo", cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DedAssNo", intDeductorAssesseeNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.Read Then txtEmployerCode.Text = sqlReaderTPForms(0).ToString
            sqlReaderTPForms.Close()

            cboFY.Items.Clear()
            ' The list holds only the organisation's current year. Selecting it fires
            ' Month_SelectedIndexChanged, which leaves at once because no month is picked yet.
            cboFY.Items.Add(frmOrganisationIndex.cboFinancialYear.Text)
            cboFY.SelectedIndex = 0
        Catch ex As Exception
            LogError(ex.Message, "frmESICChallan_Load", True)
        Finally
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The month's employees with ESIC deducted, their wages and both shares.
    ''' </summary>
    Private Sub Month_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFY.SelectedIndexChanged, cboMonth.SelectedIndexChanged
        ' Both combos raise this handler, and nothing is summed until each has a selection.
        If cboFY.SelectedIndex = -1 Or cboMonth.SelectedIndex = -1 Then Exit Sub
        Try
            ' The employer's share as the MIS ESIC report works it out: the organisation's rate on each gross, rounded up.
            Dim dblEmployerESICRate As Double = 0
            ' Without an ESIC master row the rate stays 0, so the employer's share sums to 0.
            If frmOrganisationIndex.dsESICMaster.Tables(0).Rows.Count > 0 Then dblEmployerESICRate = Val(frmOrganisationIndex.dsESICMaster.Tables(0).Rows(0)("ESICEmployerContributionRate").ToString)
            ' Only rows with ESIC above 0 are counted. A row matches when the first three letters
            ' of its month, in capitals, equal the month combo's text. The employer's share is
            ' rounded up per row, e.g. a gross of 15000 at rate 3.25 gives 487.5, counted as 488.
            StrSql = "Select Count(*),IsNull(Sum(GrossSalary),0),IsNull(Sum(ESIC),0),IsNull(Sum(Ceiling(GrossSalary*@Rate/100)),0) From [Monthly Salary Details] " & _
                     "Where DeductorAssesseeNo=@DedAssNo And FY=@FY And Upper(Left(SalMonth,3))=@Month And IsNull(ESIC,0)>0"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@DedAssNo", intDeductorAssesseeNo)
            ' FY is compared with the start year only: "2015-2016" gives "2015".
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@Month", cboMonth.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Rate", dblEmployerESICRate)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' The aggregate always yields one row, so a month with no matching rows shows 0 for
            ' each figure.
            If sqlReaderTPForms.Read Then
                txtNoOfEmployees.Text = sqlReaderTPForms(0).ToString
                txtTotalWages.Text = Math.Round(Val(sqlReaderTPForms(1).ToString), 2).ToString
                txtEmployeeShare.Text = Math.Round(Val(sqlReaderTPForms(2).ToString), 2).ToString
                txtEmployerShare.Text = Math.Round(Val(sqlReaderTPForms(3).ToString), 2).ToString
            End If
            sqlReaderTPForms.Close()
        Catch ex As Exception
            LogError(ex.Message, "frmESICChallan - Month_SelectedIndexChanged", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Total = employees' share + employer's share + interest or damages.
    ''' </summary>
    Private Sub Amount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmployeeShare.TextChanged, txtEmployerShare.TextChanged, txtInterest.TextChanged
        ' This handler runs whenever any of the three boxes changes, including when the month
        ' handler writes the shares. Val reads text that is not a number as 0; e.g. 1200.5 + 4875
        ' + blank gives 6075.5.
        txtTotal.Text = Math.Round(Val(txtEmployeeShare.Text) + Val(txtEmployerShare.Text) + Val(txtInterest.Text), 2).ToString
    End Sub

    ''' <summary>
    ''' Builds crFormEsicChallan. Refused, as the PF challan is, when the payroll module is not
    ''' activated and the trial has expired.
    ''' </summary>
    Private Function PopulateChallan() As Boolean
        If cboMonth.SelectedIndex = -1 Then
            MsgBox("Please select the Month.", MsgBoxStyle.Information)
            Return False
        End If
        ' Both conditions must hold for the challan to be refused.
        If blnPayRollModule = False And TrialVersionExpired = True Then
            MsgBox("Trail Version of Payroll Module is Expired.Contact Northwind Traders.", MsgBoxStyle.Information)
            Return False
        End If
        ' Each call builds a fresh report, so preview and print always show the boxes as they
        ' stand now.
        crFormEsicChallan = New ESICCHallanNew
        SetCrText(crFormEsicChallan, "txtEmployerCode", txtEmployerCode.Text)
        SetCrText(crFormEsicChallan, "txtName", txtName.Text)
        SetCrText(crFormEsicChallan, "txtAddress", txtAddress.Text)
        ' From the tenth month in the list onward, the year is the part after the dash, otherwise
        ' the first four characters: with "2015-2016", index 9 gives 2016.
        SetCrText(crFormEsicChallan, "txtMonth", cboMonth.Text & " " & IIf(cboMonth.SelectedIndex >= 9, Strings.Right(cboFY.Text, 4), Strings.Left(cboFY.Text, 4)))
        SetCrText(crFormEsicChallan, "txtNoOfEmployees", txtNoOfEmployees.Text)
        SetCrText(crFormEsicChallan, "txtTotalWages", txtTotalWages.Text)
        SetCrText(crFormEsicChallan, "txtEmployeeShare", txtEmployeeShare.Text)
        SetCrText(crFormEsicChallan, "txtEmployerShare", txtEmployerShare.Text)
        SetCrText(crFormEsicChallan, "txtInterest", txtInterest.Text)
        SetCrText(crFormEsicChallan, "txtTotal", txtTotal.Text)
        ' CLng rounds half to even before the words are made: 6075.5 becomes 6076, 6074.5 becomes
        ' 6074.
        SetCrText(crFormEsicChallan, "txtAmountInWords", AmtToWords(CLng(Val(txtTotal.Text))))
        SetCrText(crFormEsicChallan, "txtChequeNo", txtChequeNo.Text)
        ' A cheque date that is not a valid date prints blank; the challan date is handled the
        ' same way.
        SetCrText(crFormEsicChallan, "txtChequeDate", IIf(IsDate(mskChequeDate.Text), mskChequeDate.Text, ""))
        SetCrText(crFormEsicChallan, "txtBankName", txtBankName.Text)
        SetCrText(crFormEsicChallan, "txtBranch", txtBranch.Text)
        SetCrText(crFormEsicChallan, "txtPlace", txtPlace.Text)
        SetCrText(crFormEsicChallan, "txtDate", IIf(IsDate(mskDate.Text), mskDate.Text, ""))
        Return True
    End Function

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Try
            Cursor = Cursors.WaitCursor
            ' Leaving here still runs Finally, so the cursor is reset even when the challan is
            ' refused.
            If Not PopulateChallan() Then Exit Sub
            Dim frmRepPreviewObj As New frmRepPreview
            frmRepPreviewObj.Text = "ESIC Challan Preview For - " & UCase(txtName.Text)
            frmRepPreviewObj.crsReportViewer.ReportSource = crFormEsicChallan
            frmRepPreviewObj.Show()
        Catch ex As Exception
            LogError(ex.Message, "frmESICChallan - btnPreview_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            Cursor = Cursors.WaitCursor
            If Not PopulateChallan() Then Exit Sub
            ' The print form is told which form to print before it is shown.
            bytePrintForm = Print_Forms.ESIC_Challan
            frmPrint.Show()
        Catch ex As Exception
            LogError(ex.Message, "frmESICChallan - btnPrint_Click", True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
