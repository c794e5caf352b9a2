Imports System.Data.SqlClient
Partial Public Class frmForm16New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts in txtFormSrNo the next certificate number of the deductor for the selected assessment
    ''' year: the highest saved one plus one, or 1 when none is saved.
    ''' </summary>
    Private Sub GenerateFormSrNo()
        CheckDatabaseConnection()
        Dim cmdSrNo As New SqlCommand("Select Max(FormSrNo) From [FormNo16NewCorp] Where AssesseeNo=@AssesseeNo And AY=@AY", cnTpForms)
        cmdSrNo.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
        cmdSrNo.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboAssessmentYear.Text, 4))
        Dim objMax As Object = cmdSrNo.ExecuteScalar()
        txtFormSrNo.Text = (IIf(objMax Is Nothing OrElse IsDBNull(objMax), 0, Val(objMax & "")) + 1).ToString
    End Sub

    ''' <summary>
    ''' Lists the persons responsible for deduction saved for the organisation (its TDS authority
    ''' rows) in the verification name and designation boxes, the first one shown, and fills the
    ''' TAN with the organisation's when it is blank.
    ''' </summary>
    Private Sub LoadTDSAuthority()
        cboverificationName.Items.Clear()
        cboAuthorityDesignation.Items.Clear()
        If Not frmOrganisationIndex.TDSAuthority Is Nothing AndAlso frmOrganisationIndex.TDSAuthority.Tables.Count > 0 Then
            For Each drAuthority As DataRow In frmOrganisationIndex.TDSAuthority.Tables(0).Rows
                Dim strName As String = drAuthority("PersonResponsibleName").ToString.Trim
                Dim strDesignation As String = drAuthority("PersonResponsibleDesignation").ToString.Trim
                If strName <> "" And Not cboverificationName.Items.Contains(strName) Then cboverificationName.Items.Add(strName)
                If strDesignation <> "" And Not cboAuthorityDesignation.Items.Contains(strDesignation) Then cboAuthorityDesignation.Items.Add(strDesignation)
            Next
        End If
        If cboverificationName.Items.Count > 0 Then cboverificationName.SelectedIndex = 0
        If cboAuthorityDesignation.Items.Count > 0 Then cboAuthorityDesignation.SelectedIndex = 0
        If Trim(cboTan.Text) = "" Then cboTan.Text = frmOrganisationIndex.txtTAN.Text
    End Sub

    ''' <summary>
    ''' Fills the receipt numbers of the original quarterly statements from the acknowledgement
    ''' numbers saved when the salary returns of the year (the assessment year's previous year)
    ''' were filed. A receipt number already on screen, as loaded with a certificate, is kept.
    ''' </summary>
    Private Sub PopulateAcknowledgement()
        If cboAssessmentYear.Text = "" Then Exit Sub
        Dim dtAck As New DataTable
        Dim adAck As New SqlDataAdapter("Select Quarter,AckNo From [TDS Computation Acknowledgment Nos] Where DeductorAssesseeNo=@DeductorAssesseeNo And FY=@FY And FormSRNO='Form24Q'", cnTpForms)
        adAck.SelectCommand.Parameters.AddWithValue("@DeductorAssesseeNo", intDeductorAssesseeNo)
        adAck.SelectCommand.Parameters.AddWithValue("@FY", (Val(Microsoft.VisualBasic.Left(cboAssessmentYear.Text, 4)) - 1).ToString)
        CheckDatabaseConnection()
        adAck.Fill(dtAck)
        Dim arrQuarters() As ComboBox = {cboQuarter1, cboQuarter2, cboQuarter3, cboQuarter4}
        Dim arrReceipts() As TextBox = {txtReceiptNo1, txtReceiptNo2, txtReceiptNo3, txtReceiptNo4}
        For Each drAck As DataRow In dtAck.Rows
            Dim intQuarter As Integer = Val(Mid(drAck("Quarter").ToString.Trim, 2))
            If intQuarter < 1 Or intQuarter > 4 Then Continue For
            If Trim(arrReceipts(intQuarter - 1).Text) <> "" Then Continue For
            arrQuarters(intQuarter - 1).Text = "Q" & intQuarter.ToString
            arrReceipts(intQuarter - 1).Text = drAck("AckNo").ToString
        Next
    End Sub

    ''' <summary>
    ''' Gives each quarter's return type box the two kinds of statement, original and revised;
    ''' a quarter with nothing chosen shows Original.
    ''' </summary>
    Private Sub PopulateReturnType()
        For Each cboReturnType As ComboBox In New ComboBox() {cboReturnType1, cboReturnType2, cboReturnType3, cboReturnType4}
            If cboReturnType.Items.Count = 0 Then cboReturnType.Items.AddRange(New Object() {"Original", "Revised"})
            If cboReturnType.SelectedIndex = -1 And cboReturnType.Text = "" Then cboReturnType.SelectedIndex = 0
        Next
    End Sub

End Class
