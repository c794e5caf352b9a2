' Loads, numbers and clears tax challans for the current assessee on a Windows form, reading the
' Challan table through the shared connection cnTpForms. On load the form copies assessee details
' from frmOrganisationIndex and fills the assessment-year and bank combos, then lists the matching
' challans. LoadChallan fills the detail controls for the challan held in the shared intChallanId,
' and GenrateChallanID sets that field to the next free number. Form-level fields such as
' intDeductorAssesseeNo, intChallanId, StrSql and blnUpdate carry state between the methods. Each
' query matches the assessment year on the first four characters of its text.
Imports System.data.sqlclient
Imports System.Math

Partial Public Class frmChallan280
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills cboChallanList1 with one entry per challan for this assessee, challan form number
    ''' (strChallanno) and selected year, newest year first and then by challan date. If there are
    ''' no rows, the list is left empty and the detail fields are reset instead.
    ''' </summary>
    Public Sub LoadChallnForAssessee()
        Dim sqlCmdDelete As New SqlCommand
        Dim sqlComm As SqlCommand
        Dim sqlDR As SqlDataReader = Nothing
        Dim strQuery As String

        Try
            cboChallanList1.Items.Clear()

            ' All three filters are parameters, so the form number and year text never become part
            ' of the SQL string.
            strQuery = "SELECT ChallanID, AY, ChallanNo, ChallanDate, TaxApplicable, TypeOfPayment, Total, InstallmentNo" & _
                        " FROM Challan WHERE AssesseeNo = @AssesseeNo And ChallanNo = @ChallanNo" & _
                        " And AY=@AY ORDER BY AY DESC, ChallanDate;"
            sqlComm = New SqlCommand(strQuery, cnTpForms)
            sqlComm.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            ' When strChallanno is Nothing it is passed as an empty string rather than as a null
            ' parameter value.
            sqlComm.Parameters.AddWithValue("@ChallanNo", If(strChallanno, String.Empty))
            ' Only the leading year is compared, so "2023-2024" in the combo matches rows whose AY
            ' is 2023.
            sqlComm.Parameters.AddWithValue("@AY", Strings.Left(cboAssessmentYear.Text, 4))
            sqlDR = sqlComm.ExecuteReader()


            If sqlDR.HasRows Then
                Dim strAY As String
                While sqlDR.Read()

                    ' The label is cleared for every row, so a code not in the list below, such as
                    ' 107, shows a blank type instead of the previous row's type.
                    strTypeOfPayment = String.Empty
                    Select Case sqlDR("TypeOfPayment")
                        Case "100"
                            strTypeOfPayment = "Advance Tax"
                        Case "102"
                            strTypeOfPayment = "Surtax"
                        Case "300"
                            strTypeOfPayment = "SA Tax"
                        Case "106"
                            strTypeOfPayment = "Distributed profit Of Domestic Companies"
                        Case "400"
                            strTypeOfPayment = "Tax on Regular Assessment"
                    End Select

                    ' Builds the year range from the stored start year through late binding: AY
                    ' 2023 becomes "2023" & "-" & "2024", giving "2023-2024".
                    strAY = sqlDR("AY") + "-" + Convert.ToInt16(sqlDR("AY") + 1).ToString

                    ' Each entry reads "year | date | type | total | ChallanID", with the
                    ' ChallanID always at the end; a null challan date shows as an empty field.
                    cboChallanList1.Items.Add((strAY + " |  ") +
                                         IIf(IsDBNull(sqlDR("ChallanDate")), "", sqlDR("ChallanDate")) +
                                         " | " +
                                         " " + strTypeOfPayment +
                                         " | " +
                                         " " + sqlDR("Total").ToString +
                                          " | " +
                                         " " + sqlDR("ChallanID").ToString)
                End While
                strQuery = Nothing
                sqlDR.Close()
                ' Selects the first challan as soon as at least one row has been read.
                cboChallanList1.SelectedIndex = 0
            Else
                cboChallanList1.SelectedIndex = -1
                sqlDR.Close()
                ' With nothing to show, the detail controls go back to their blank-challan values
                ' and intChallanId becomes -1.
                Call ResetChallan()
            End If


            sqlDR.Close()

        Catch ex As Exception
            Call LogError(ex.Message, "LoadChallnForAssessee", True)
        Finally
            ' Closes the reader if an exception was thrown before it could be closed above.
            If sqlDR IsNot Nothing AndAlso Not sqlDR.IsClosed Then sqlDR.Close()
            StrSql = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Reads the challan whose ID is in intChallanId for the given year and this assessee, and
    ''' copies each column into its control. Null columns become empty text. If no row matches, the
    ''' controls are left unchanged.
    ''' </summary>
    Public Sub LoadChallan(ByVal strAy As String)
        Dim sqlComm As SqlCommand
        Dim sqlDR As SqlDataReader = Nothing

        Try
            Dim sqlCmdDelete As New SqlCommand
            StrSql = "Select * From Challan Where ChallanID=@ChallanID And AY=@AY And AssesseeNo=@AssesseeNo"
            sqlComm = New SqlCommand(StrSql, cnTpForms)
            sqlComm.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlComm.Parameters.AddWithValue("@ChallanID", intChallanId)
            ' strAy may be the full "2023-2024" text; only the leading four characters are matched
            ' against AY.
            sqlComm.Parameters.AddWithValue("@AY", Strings.Left(strAy, 4))
            sqlDR = sqlComm.ExecuteReader()


            If sqlDR.HasRows Then
                While sqlDR.Read()
                    mskChallanDate.Text = IIf(IsDBNull(sqlDR("Challandate")), "", sqlDR("Challandate"))

                    If IsDBNull(sqlDR("InstallmentNo")) = False Then
                        ' A stored zero is written as 0. Any other non-null installment number is
                        ' copied as it is.
                        If sqlDR("InstallmentNo") = 0 Then
                            txtInstallmentNo.Text = 0
                        Else
                            txtInstallmentNo.Text = IIf(IsDBNull(sqlDR("InstallmentNo")), "", sqlDR("InstallmentNo"))
                        End If
                    End If
                    If IsDBNull(sqlDR("TaxApplicable")) = False Then
                        ' Each known TaxApplicable value checks its option button; any other value
                        ' leaves both buttons as they were.
                        Select Case sqlDR("TaxApplicable")
                            Case TaxApplicable.TAX_ON_CORP
                                optTaxOtherCompany.Checked = True

                            Case TaxApplicable.TAX_ON_INCOME
                                optTaxOnCompany.Checked = True
                        End Select
                    End If

                    If IsDBNull(sqlDR("TypeOfPayment")) = False Then
                        ' These are the payment-type codes used in the challan list, plus 107;
                        ' each one checks the matching option button.
                        Select Case sqlDR("TypeOfPayment")
                            Case "100"
                                optadvetax.Checked = True

                            Case "102"
                                optSurtax.Checked = True

                            Case "300"
                                optSATax.Checked = True

                            Case "106"
                                optDomesticCompTax.Checked = True

                            Case "107"
                                optDistributedIncomTax.Checked = True

                            Case "400"
                                optRegularAssTax.Checked = True
                        End Select
                    End If


                    ' The combo gets the full year text, while strSavedAY keeps only the
                    ' four-digit start year used in the queries.
                    cboAssessmentYear.Text = strAy
                    strSavedAY = Strings.Left(strAy, 4)

                    txtTax.Text = IIf(IsDBNull(sqlDR("Incometax")), "", sqlDR("Incometax"))
                    txtInterest.Text = IIf(IsDBNull(sqlDR("Interest")), "", sqlDR("Interest"))
                    txtSurcharge.Text = IIf(IsDBNull(sqlDR("Surcharge")), "", sqlDR("Surcharge"))
                    txtPenalty.Text = IIf(IsDBNull(sqlDR("Penalty")), "", sqlDR("Penalty"))
                    txtOther.Text = IIf(IsDBNull(sqlDR("Other")), "", sqlDR("Other"))
                    txtTotalPayment.Text = IIf(IsDBNull(sqlDR("Total")), "", sqlDR("Total"))
                    txtChequeNo.Text = IIf(IsDBNull(sqlDR("ChqNo")), "", sqlDR("ChqNo"))
                    mskDateOfCheque.Text = IIf(IsDBNull(sqlDR("ChqDate")), "", sqlDR("ChqDate"))
                    cboDrawnBank.Text = IIf(IsDBNull(sqlDR("DrawnOnBank")), "", sqlDR("DrawnOnBank"))
                    mskDateOfPayment.Text = IIf(IsDBNull(sqlDR("DateOfPayment")), "", sqlDR("DateOfPayment"))
                    cboPaymentBank.Text = IIf(IsDBNull(sqlDR("BankBranchname")), "", sqlDR("BankBranchname"))
                    txtBSRCode.Text = IIf(IsDBNull(sqlDR("BSRCode")), "", sqlDR("BSRCode"))
                    txtChallanNo.Text = IIf(IsDBNull(sqlDR("ChallanSrno")), "", sqlDR("ChallanSrno"))
                    txtEducationcess.Text = IIf(IsDBNull(sqlDR("EducationCess")), "", sqlDR("EducationCess"))

                End While

            End If
            sqlDR.Close()

        Catch ex As Exception
            Call LogError(ex.Message, "LoadChallan", True)
        Finally
            If sqlDR IsNot Nothing AndAlso Not sqlDR.IsClosed Then sqlDR.Close()
            StrSql = Nothing
            ' Clears the changed flag after the controls are filled, so loading a record alone
            ' does not trigger the save prompt when the form closes.
            blnUpdate = False
        End Try
    End Sub

    ''' <summary>
    ''' Sets intChallanId to one more than the largest ChallanID stored for this assessee and year,
    ''' for example 8 when the highest is 7. IDs are numbered separately for each assessee and year.
    ''' </summary>
    Public Sub GenrateChallanID()

        Try
            Dim sqlComm As New SqlCommand

            StrSql = "Select max(ChallanID)  From Challan Where " & _
                     "AssesseeNo=@AssesseeNo" & _
                    " And AY=@AY"
            sqlComm = New SqlCommand(StrSql, cnTpForms)
            sqlComm.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlComm.Parameters.AddWithValue("@AY", Strings.Left(cboAssessmentYear.Text, 4))

            ' MAX returns NULL when no challan exists yet for this assessee and year, so the first
            ' challan gets ID 1.
            If IsDBNull(sqlComm.ExecuteScalar) Then
                intChallanId = 1
            Else
                intChallanId = sqlComm.ExecuteScalar + 1
            End If

        Catch ex As Exception
            ' On failure intChallanId keeps whatever value it had before the call.
            Call LogError(ex.Message, "GenrateChallanID", True)
        Finally
            StrSql = Nothing
        End Try
    End Sub

    Private Sub frmChallan280_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim iResult As Integer


        'check if any data changes are made or not
        If blnUpdate = True Then
            ' The prompt names the assessee and year so the user knows which record would be
            ' saved.
            iResult = MsgBox("Do you want to save the changes for " & txtname.Text & " for A.Y." & cboAssessmentYear.Text, MsgBoxStyle.Information Or MsgBoxStyle.YesNo)
            ' 6 is the value MsgBox returns for Yes; any other answer closes the form without
            ' saving.
            If iResult = 6 Then
                'call save data
                Call butSave_Click(sender, e)
            End If
            'reset the flag to indicate that the data has been saved
            blnUpdate = False
        End If
    End Sub

    ''' <summary>
    ''' Sets up the form in a fixed order. Theme images are applied first, then assessee details are
    ''' copied in. The year combo must be filled before LoadChallnForAssessee runs, because that
    ''' method reads the combo's text. The bank combos come next, and the challan list is filled
    ''' last.
    ''' </summary>
    Private Sub frmChallan280_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Declare all the variables used in this function
        Dim dsBank As DataSet
        Dim dtBank As DataTable
        Dim sqlDaBank As SqlDataAdapter

        Try
            Me.Cursor = Cursors.WaitCursor

            If blnApplyColorTheme = True Then
                ' setting background color theme
                Panel5.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnEPayment.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage

                btnNew.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                butSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                butPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                butPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                butDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                butClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                butPrintCheque.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If

            ' Stays True until the Finally block below, while the controls are being filled.
            blnFormLoadInprogress = True

            ' Restricts the challan list to challans stored under this form number.
            strChallanno = "ITNS280"

            'load data from assessment index form
            LoadDataFromAI()

            'fill challan for assessment year
            cboAssessmentYear.Items.Clear()
            cboAssessmentYear.Items.AddRange(frmOrganisationIndex.AssesseeMentYearRange)
            ' Selects the year that is current on the organisation index form, which
            ' LoadChallnForAssessee then uses as its filter.
            cboAssessmentYear.Text = frmOrganisationIndex.cboFinancialYear.Text

            'create the bank combo
            sqlDaBank = New SqlDataAdapter
            dsBank = New DataSet
            dtBank = New DataTable

            ' Nulls and single-space names are excluded, and Distinct keeps each bank once even
            ' when several detail rows share a name.
            StrSql = "SELECT Distinct BankName From [DeductorBankDetails] Where " &
                        "AssesseeNo=@AssesseeNo" &
                        " And BankName Is Not Null And BankName <> ' '" &
                        " Order By BankName"
            'getting the bank names available for the selected deductor 
            sqlDaBank = New SqlDataAdapter(StrSql, cnTpForms)
            sqlDaBank.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            ' The payment bank combo is bound to a copy of this table, so the two combos keep
            ' separate positions.
            sqlDaBank.Fill(dsBank, "Bank")

            'Copy result(in dataset) into datatble
            dtBank = dsBank.Tables("Bank")


            'set the combo values
            cboDrawnBank.DataSource = dtBank
            'create the display member for the combo
            cboDrawnBank.DisplayMember = dtBank.Columns(0).ColumnName

            'set the combo values
            cboPaymentBank.DataSource = dtBank.Copy()
            'create the display member for the combo
            cboPaymentBank.DisplayMember = dtBank.Columns(0).ColumnName


            'load todays date in date field
            mskChallanDate.Text = Format(Today, "dd/MM/yyyy")

            LoadChallnForAssessee()

            'agar challan list ma item hai to first item select kar do
            If cboChallanList1.Items.Count > 0 Then
                'fill the challan details for the A.Y. first item of list
                cboChallanList1.SelectedIndex = 0
            End If

        Catch ex As Exception
            Call LogError(ex.Message, "frmChallan280_Load", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            blnFormLoadInprogress = False
            ' Leaves no challan selected for editing once loading ends, whether or not a challan
            ' was listed.
            intChallanId = -1
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Copies identity and address fields from frmOrganisationIndex. A target box is overwritten
    ''' only when its source has text, because in Visual Basic an empty string compares equal to
    ''' Nothing.
    ''' </summary>
    Private Sub LoadDataFromAI()

        'copy all the available required fields from assessment index form 
        'load the assessment details in this form from Assessment index form for the selected company and A.Y.
        If Not frmOrganisationIndex.txtPAN.Text = Nothing Then
            txtPan.Text = frmOrganisationIndex.txtPAN.Text
        End If

        If Not frmOrganisationIndex.txtFirstName.Text = Nothing Then
            ' Middle and last names are added with single spaces only when a first name exists;
            ' "First", empty and "Last" give "First Last".
            txtname.Text = frmOrganisationIndex.txtFirstName.Text

            If Not frmOrganisationIndex.txtMiddleName.Text = Nothing Then
                txtname.Text = txtname.Text & " " & frmOrganisationIndex.txtMiddleName.Text
            End If

            If Not frmOrganisationIndex.txtLastName.Text = Nothing Then
                txtname.Text = txtname.Text & " " & frmOrganisationIndex.txtLastName.Text
            End If
        End If

        If Not frmOrganisationIndex.txtAddress1.Text = Nothing Then
            ' Address lines are joined with a comma, and city and state are joined with a space
            ' into the second address box.
            txtAddress1.Text = frmOrganisationIndex.txtAddress1.Text

            If Not frmOrganisationIndex.txtAddress2.Text = Nothing Then
                txtAddress1.Text = txtAddress1.Text & "," & frmOrganisationIndex.txtAddress2.Text
            End If

        End If

        If Not frmOrganisationIndex.cboCity.Text = Nothing Then
            txtAddress2.Text = frmOrganisationIndex.cboCity.Text

            If Not frmOrganisationIndex.cboState.Text = Nothing Then
                txtAddress2.Text = txtAddress2.Text & " " & frmOrganisationIndex.cboState.Text
            End If
        End If


    End Sub
    ''' <summary>
    ''' Puts the detail controls back to a blank challan: amounts to 0, cheque, payment date and
    ''' bank text cleared, and the challan date set to today. intChallanId is set to -1 and
    ''' blnNewChallan to False.
    ''' </summary>
    Public Sub ResetChallan()

        intChallanId = -1

        txtTax.Text = 0
        txtInterest.Text = 0
        txtPenalty.Text = 0
        txtSurcharge.Text = 0
        txtOther.Text = 0
        txtEducationcess.Text = 0
        txtChequeNo.Text = Nothing
        txtChallanNo.Text = Nothing
        mskChallanDate.Text = Format(Today, "dd/MM/yyyy")
        mskDateOfPayment.Text = Nothing
        mskDateOfCheque.Text = Nothing
        cboDrawnBank.Text = Nothing
        cboPaymentBank.Text = Nothing
        blnNewChallan = False
    End Sub


    ''' <summary>
    ''' Works out the advance-tax installment from the challan date, in quarters that split on the
    ''' 15th. Public and private companies get installments 1 to 5, and other statuses get 1 to 4. A
    ''' blank or invalid date gives 0.
    ''' </summary>
    Private Sub SetAdvTaxInstallmentNo()
        Dim bytday As Byte
        Dim bytMonth As Byte
        Dim bytInstallmentNo As Byte

        Try
            ' "  /  /" is the text of the empty date mask.
            If mskChallanDate.Text <> "  /  /" Then

                If IsDate(mskChallanDate.Text) = True Then

                    bytday = CByte(DateAndTime.Day(mskChallanDate.Text))
                    bytMonth = CByte(Month(mskChallanDate.Text))

                    If (frmOrganisationIndex.cboStatus.Text = "Public Company") Or (frmOrganisationIndex.cboStatus.Text = "Private Company") Then
                        ' And binds tighter than Or, so each condition reads as whole months plus
                        ' a month split at day 15. For example, 20 June fails this test and
                        ' matches the next one, giving installment 2.
                        If (bytMonth = 4) Or (bytMonth = 5) Or (bytMonth = 6) And (bytday <= 15) Then
                            bytInstallmentNo = 1
                        ElseIf (bytMonth = 6) And (bytday > 15) Or (bytMonth = 7) Or (bytMonth = 8) Or (bytMonth = 9) And (bytday <= 15) Then
                            bytInstallmentNo = 2
                        ElseIf (bytMonth = 9) And (bytday > 15) Or (bytMonth = 10) Or (bytMonth = 11) Or (bytMonth = 12) And (bytday <= 15) Then
                            bytInstallmentNo = 3
                        ElseIf (bytMonth = 12) And (bytday > 15) Or (bytMonth = 1) Or (bytMonth = 2) Or (bytMonth = 3) And (bytday <= 15) Then
                            bytInstallmentNo = 4
                        ElseIf (bytMonth = 3) And (bytday > 15) Then
                            ' Only dates from 16 March onward reach this branch; 10 March still
                            ' gives installment 4.
                            bytInstallmentNo = 5
                        End If
                    Else
                        ' Non-companies have a single first period from April through 15
                        ' September, so 20 August gives 1 and 20 September gives 2.
                        If (bytMonth = 4) Or (bytMonth = 5) Or (bytMonth = 6) Or (bytMonth = 7) Or (bytMonth = 8) Or (bytMonth = 9) And (bytday <= 15) Then
                            bytInstallmentNo = 1
                        ElseIf (bytMonth = 9) And (bytday > 15) Or (bytMonth = 10) Or (bytMonth = 11) Or (bytMonth = 12) And (bytday <= 15) Then
                            bytInstallmentNo = 2
                        ElseIf (bytMonth = 12) And (bytday > 15) Or (bytMonth = 1) Or (bytMonth = 2) Or (bytMonth = 3) And (bytday <= 15) Then
                            bytInstallmentNo = 3
                        ElseIf (bytMonth = 3) And (bytday > 15) Then
                            bytInstallmentNo = 4
                        End If

                    End If

                    ' Every month from 1 to 12 falls into one branch, so the byte always holds an
                    ' installment number here rather than its default 0.
                    txtInstallmentNo.Text = bytInstallmentNo

                Else
                    txtInstallmentNo.Text = 0
                End If
            Else
                txtInstallmentNo.Text = 0
            End If

        Catch ex As Exception
            Call LogError(ex.Message, "SetAdvTaxInstallmentNo", True)
        End Try
    End Sub


End Class
