' Loads, edits and saves one ITNS 281 challan row in the Challan table, keyed by challan ID,
' deductor assessee number and the four-digit assessment-year start. The form's Load handler fills
' the header from frmOrganisationIndex, the year and bank lists, and then calls
' LoadAssesseeChallan. LoadChallan shows the row for intChallanId. GenrateChallanID supplies a new
' ID, and SaveChallan281 inserts or updates that row, then stamps the linked quarterly TDS rows.
' All of these share form-level state: intChallanId, intDeductorAssesseeNo, strAY, strSectionCode,
' StrSql and the blnUpdate/blnNewChallan flags. ResetChallan and GenrateChallanID must set
' intChallanId before a save does anything.
Imports System.Data.SqlClient
Partial Public Class frmChallan281
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies each column of the matching row into its control, and always clears blnUpdate at the
    ''' end so the form starts out unmodified after the fields are filled.
    ''' </summary>
    Private Sub LoadChallan()
        Dim myDataReader As SqlDataReader = Nothing
        Dim cmd As New SqlClient.SqlCommand
        Dim strBCode() As String
        Dim k As Integer
        Try
            ' Only AY travels as a parameter, cut to its first four characters (for example
            ' "2015-2016" becomes "2015"). The two numeric keys are joined into the text as
            ' integers.
            StrSql = "Select * From Challan where ChallanID=" & intChallanId.ToString _
                     & " And AY =@AY " & _
                     "And AssesseeNo=" & intDeductorAssesseeNo.ToString & ""

            cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
            cmd.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(strAY, 4))
            myDataReader = cmd.ExecuteReader()
            While myDataReader.Read() = True
                ' A NULL IncomeTax or Fees shows as blank, while the other amounts show 0 when
                ' NULL.
                txtTax.Text = IIf(IsDBNull(myDataReader("IncomeTax")), "", myDataReader("IncomeTax"))
                txtFees.Text = IIf(IsDBNull(myDataReader("Fees")), "", myDataReader("Fees"))
                txtSurcharge.Text = IIf(IsDBNull(myDataReader("Surcharge")), 0, myDataReader("Surcharge"))
                txtEducationCess.Text = IIf(IsDBNull(myDataReader("EducationCess")), 0, myDataReader("EducationCess"))
                txtPenalty.Text = IIf(IsDBNull(myDataReader("Penalty")), 0, myDataReader("Penalty"))
                txtOthers.Text = IIf(IsDBNull(myDataReader("Other")), 0, myDataReader("Other"))
                txtTotalPayment.Text = IIf(IsDBNull(myDataReader("Total")), 0, myDataReader("Total"))
                txtInterest.Text = IIf(IsDBNull(myDataReader("Interest")), 0, myDataReader("Interest"))
                txtChequeNo.Text = IIf(IsDBNull(myDataReader("ChqNo")), "", myDataReader("ChqNo"))
                txtBSRCode.Text = IIf(IsDBNull(myDataReader("BSRCode")), "", myDataReader("BSRCode"))
                cboQurter.Text = IIf(IsDBNull(myDataReader("Quarter")), "", myDataReader("Quarter"))
                ' strAY is replaced by the stored AY, which is the start year, and the year combo
                ' text is rebuilt from it. "+" binds tighter than "&", so "2015" gives "2015-" &
                ' 2016, which is "2015-2016".
                strAY = IIf(IsDBNull(myDataReader("AY")), "", myDataReader("AY"))
                ' Comparing a string with Nothing treats Nothing as "", so an empty AY skips the
                ' combo update. Non-numeric text makes Convert.ToInt16 throw, which the Catch
                ' below logs.
                If strAY <> Nothing Then
                    cboAssessmentYear.Text = strAY & "-" & Convert.ToInt16(strAY) + 1
                End If
                txtChallanNo.Text = IIf(IsDBNull(myDataReader("ChallanSrno")), "", myDataReader("ChallanSrno"))
                cboDrawnBank.Text = IIf(IsDBNull(myDataReader("DrawnOnBank")), "", myDataReader("DrawnOnBank"))
                cboPymentbank.Text = IIf(IsDBNull(myDataReader("BankBranchName")), "", myDataReader("BankBranchName"))
                ' NULL dates fall back to the empty mask pattern, so the masked boxes show no
                ' date.
                mskChallanDate.Text = IIf(IsDBNull(myDataReader("Challandate")), "__/__/____", myDataReader("Challandate"))
                mskDateOfCheque.Text = IIf(IsDBNull(myDataReader("Chqdate")), "__/__/____", myDataReader("Chqdate"))
                mskDateOfPayment.Text = IIf(IsDBNull(myDataReader("DateOfPayment")), "__/__/____", myDataReader("DateOfPayment"))
                strSectionCode = IIf(IsDBNull(myDataReader("SectionCode")), "", myDataReader("SectionCode"))
                ' Each cboCode item holds pipe-separated fields, with the section code first. The
                ' first item whose code matches is selected. If nothing matches, the current
                ' selection is left as it was.
                For k = 0 To cboCode.Items.Count - 1
                    strBCode = New String(3) {}
                    strBCode = Split(cboCode.Items(k), "|")
                    If strBCode(0) = strSectionCode Then
                        cboCode.SelectedIndex = k
                        Exit For
                    End If
                Next k
                ' TypeOfTDS 1 ticks the payable-by-taxpayer box and 2 ticks regular assessment.
                ' Any other value, or NULL, leaves both boxes as they were.
                If Not IsDBNull(myDataReader("TypeOfTDS")) Then
                    Select Case myDataReader("TypeOfTDS")
                        Case 1
                            chkPayebleTaxpayer.Checked = True
                        Case 2
                            chkRegularAssessment.Checked = True
                    End Select
                End If
                If Not IsDBNull(myDataReader("TaxApplicable")) Then
                    Select Case myDataReader("TaxApplicable")
                        Case TaxApplicable.COMPANIES
                            optCompanyDeductee.Checked = True
                        Case TaxApplicable.NON_COMPANIES
                            optNonCompanyDeductee.Checked = True
                    End Select
                End If
            End While
            myDataReader.Close()
        Catch ex As Exception
            LogError(ex.Message, "LoadChallan", True)
        Finally
            ' Closes the reader when an exception skipped the Close above, so the shared
            ' connection is not left with an open reader.
            If myDataReader IsNot Nothing AndAlso Not myDataReader.IsClosed Then myDataReader.Close()
            StrSql = Nothing
            blnUpdate = False
        End Try
    End Sub

    ''' <summary>
    ''' When the form is dirty, offers to save before closing. Whatever the answer, the flag is
    ''' cleared and the close is never cancelled.
    ''' </summary>
    Private Sub frmChallan281_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If blnUpdate = True Then
            If MsgBox("Do you want to save the changes for " & txtName.Text & "?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveChallan281()
            End If
            blnUpdate = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the optional theme images, then fills the header, the year list and the two bank
    ''' lists, and loads the assessee's challans. blnFormLoadInprogress stays True until the Finally
    ''' block.
    ''' </summary>
    Private Sub frmChallan281_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dbadapter As SqlClient.SqlDataAdapter
        Dim dtsMobile As DataSet
        Dim dtCategory As DataTable

        Try
            If blnApplyColorTheme Then
                Panel4.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                btnPrepareNewChallan.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                butSave.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                butPreview.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                butPrint.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                butPrintCheque.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnEPayment.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                butDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                butClose.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
            End If
            ' This fixed form number is what SaveChallan281 writes as ChallanNo.
            strChallanNo = "ITNS281"
            blnFormLoadInprogress = True
            LoadDataFromAi()
            cboAssessmentYear.Items.Clear()
            cboAssessmentYear.Items.AddRange(frmOrganisationIndex.AssesseeMentYearRange)
            ' Uses the same index as the organisation form's financial-year combo, so the two
            ' lists must line up entry for entry.
            cboAssessmentYear.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            dbadapter = New SqlClient.SqlDataAdapter
            dtsMobile = New DataSet
            dtCategory = New DataTable
            ' Returns distinct, non-null bank names sorted alphabetically, excluding entries equal
            ' to a single space.
            StrSql = "SELECT Distinct BankName From [DeductorBankDetails] Where BankName Is Not Null And BankName <> ' ' Order By BankName"
            dbadapter = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            dbadapter.Fill(dtsMobile, "Bank")
            dtCategory = dtsMobile.Tables("Bank")
            cboDrawnBank.DataSource = dtCategory
            cboDrawnBank.DisplayMember = dtCategory.Columns(0).ColumnName
            ' The payment combo binds to a copy of the table, so each list keeps its own
            ' position under the form's BindingContext.
            cboPymentbank.DataSource = dtCategory.Copy()
            cboPymentbank.DisplayMember = dtCategory.Columns(0).ColumnName
            LoadAssesseeChallan()
            ' With no challans listed, intChallanId goes back to 0, which makes SaveChallan281
            ' return without writing.
            If cboChallanList1.Items.Count = 0 Then
                intChallanId = 0
            End If
        Catch ex As Exception
            LogError(ex.Message, "frmChallan281_Load", True)
        Finally
            ' Whether the load succeeded or not, the shared SQL text and command are cleared and
            ' the form is marked unmodified.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            blnUpdate = False
            blnFormLoadInprogress = False
        End Try

    End Sub

    ''' <summary>
    ''' Copies PAN, TAN, name and address from the organisation index form. A target is only
    ''' overwritten when its source part is non-empty, so otherwise any earlier text stays.
    ''' </summary>
    Private Sub LoadDataFromAi()
        intDeductorAssesseeNo = intDeductorAssesseeNo
        If frmOrganisationIndex.txtPAN.Text <> Nothing Then
            txtPan.Text = frmOrganisationIndex.txtPAN.Text
        End If
        If frmOrganisationIndex.txtTAN.Text <> Nothing Then
            txtTan.Text = frmOrganisationIndex.txtTAN.Text
        End If
        ' Name parts are joined with single spaces, and middle and last names are added only when
        ' present.
        If frmOrganisationIndex.txtFirstName.Text <> Nothing Then
            txtName.Text = frmOrganisationIndex.txtFirstName.Text
            If frmOrganisationIndex.txtMiddleName.Text <> Nothing Then
                txtName.Text = txtName.Text & " " & frmOrganisationIndex.txtMiddleName.Text
            End If
            If frmOrganisationIndex.txtLastName.Text <> Nothing Then
                txtName.Text = txtName.Text & " " & frmOrganisationIndex.txtLastName.Text
            End If
        End If
        If frmOrganisationIndex.txtAddress1.Text <> Nothing Then
            txtAddress1.Text = frmOrganisationIndex.txtAddress1.Text
            If frmOrganisationIndex.txtAddress2.Text <> Nothing Then
                txtAddress1.Text = txtAddress1.Text & "," & frmOrganisationIndex.txtAddress2.Text
            End If
        End If
        ' City and state are joined with a comma, so city "X" and state "Y" give "X,Y".
        If frmOrganisationIndex.cboCity.Text <> Nothing Then
            txtaddress2.Text = frmOrganisationIndex.cboCity.Text
            If frmOrganisationIndex.cboState.Text <> Nothing Then
                txtaddress2.Text = txtaddress2.Text & "," & frmOrganisationIndex.cboState.Text
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the challan row, then links TDS detail rows to it. On success it clears both flags
    ''' and reloads the challan list.
    ''' </summary>
    Sub SaveChallan281()
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Returning inside Try still runs Finally, so the wait cursor is restored.
            If intChallanId = 0 Then Exit Sub
            ' 8 is stored when the company option is ticked and 9 otherwise, including when
            ' neither option is ticked.
            If optCompanyDeductee.Checked Then
                ByteTaxApplicable = 8
            Else
                ByteTaxApplicable = 9
            End If
            StrSql = ""
            ' blnNewChallan takes priority over blnUpdate. When neither is set, StrSql stays ""
            ' and no challan row is written, but the TDS linking step below still runs.
            If blnNewChallan = True Then
                ' @SectionCode fills both TypeOfpayment and SectionCode. Amounts go through Val,
                ' so "12abc" is stored as 12 and blank text as 0.
                StrSql = "Insert into Challan " & _
                        "(ChallanID,AssesseeNo,AY,ChallanNo,ChallanDate," & _
                        "TaxApplicable,TypeOfpayment,IncomeTax,Surcharge,Interest," & _
                        "Penalty,Other,Total,ChqNo,ChqDate,DrawnOnBank," & _
                        "DateOfPayment,BankBranchName,BSRCode,ChallanSrNo,EducationCess,TypeofTDS,Quarter,SectionCode,Fees" & _
                        ")  Values (" & intChallanId.ToString & "," & _
                        intDeductorAssesseeNo.ToString & ",@AY,@ChallanNo," & _
                        "@ChallanDate," & ByteTaxApplicable.ToString & ",@SectionCode," & _
                        Val(txtTax.Text).ToString & ", " & _
                        Val(txtSurcharge.Text).ToString & "," & Val(txtInterest.Text).ToString & "," & _
                        Val(txtPenalty.Text).ToString & "," & Val(txtOthers.Text).ToString & "," & _
                        Val(txtTotalPayment.Text).ToString & ",@ChqNo," & _
                        "@ChqDate,@DrawnOnBank," & _
                        "@DateOfPayment,@BankBranchName," & _
                        "@BSRCode,@ChallanSrNo," & Val(txtEducationCess.Text).ToString & "," & intTypeOfTDS.ToString & ",@Quarter,@SectionCode," & _
                        Val(txtFees.Text).ToString & ")"

            ElseIf blnUpdate = True Then
                ' Answering No leaves without saving and keeps blnUpdate set, so the prompt on
                ' closing still appears.
                If MsgBox("Do you want to overwrite the challan for " & txtName.Text & " of A.Y." & cboAssessmentYear.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then
                    Exit Sub
                End If
                StrSql = "Update  Challan Set " & _
                         "ChallanNo=@ChallanNo," & _
                         "ChallanDate=@ChallanDate," & _
                         "TaxApplicable=" & ByteTaxApplicable.ToString & "," & _
                         "TypeOfpayment=@SectionCode," & _
                         "IncomeTax=" & Val(txtTax.Text).ToString & "," & _
                         "Surcharge=" & Val(txtSurcharge.Text).ToString & "," & _
                         " Interest=" & Val(txtInterest.Text).ToString & "," & _
                         "Penalty=" & Val(txtPenalty.Text).ToString & "," & _
                         "Other=" & Val(txtOthers.Text).ToString & "," & _
                         "Total=" & Val(txtTotalPayment.Text).ToString & "," & _
                         "ChqNo=@ChqNo," & _
                         "ChqDate=@ChqDate," & _
                         " DrawnOnBank=@DrawnOnBank," & _
                         "DateOfPayment=@DateOfPayment," & _
                         "BankBranchName=@BankBranchName," & _
                         " BSRCode=@BSRCode," & _
                         "ChallanSrNo=@ChallanSrNo," & _
                         "EducationCess=" & Val(txtEducationCess.Text).ToString & "," & _
                         "TypeofTDS=" & intTypeOfTDS.ToString & "," & _
                         "Quarter=@Quarter," & _
                         "SectionCode=@SectionCode, " & _
                         "Fees=" & Val(txtFees.Text).ToString & _
                         " Where  AssesseeNo=" & intDeductorAssesseeNo.ToString & " And  ChallanID=" & intChallanId.ToString & " " & _
                         "And AY=@AY"
            End If

            If StrSql <> "" Then
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                ' The stored AY is the first four characters of the combo text, matching how
                ' LoadChallan and GenrateChallanID filter on it.
                sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboAssessmentYear.Text, 4))
                ' If(x, "") sends an empty string when the field is Nothing.
                sqlCmdTPForms.Parameters.AddWithValue("@ChallanNo", If(strChallanNo, ""))
                ' Dates are sent as the raw masked text, with no parsing.
                sqlCmdTPForms.Parameters.AddWithValue("@ChallanDate", mskChallanDate.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@SectionCode", If(strSectionCode, ""))
                sqlCmdTPForms.Parameters.AddWithValue("@ChqNo", txtChequeNo.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@ChqDate", mskDateOfCheque.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@DrawnOnBank", cboDrawnBank.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@DateOfPayment", mskDateOfPayment.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@BankBranchName", cboPymentbank.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@BSRCode", txtBSRCode.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@ChallanSrNo", txtChallanNo.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Quarter", cboQurter.Text)
                ' A CommandTimeout of 0 lets the statement run with no time limit.
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.ExecuteNonQuery()
            End If
            ' The financial-year key is the assessment-year start minus one, so "2015-2016" gives
            ' "2014". Non-numeric combo text throws here, and the Catch logs it.
            Dim strft As String = (Convert.ToInt64(Microsoft.VisualBasic.Left(cboAssessmentYear.Text, 4)) - 1).ToString
            ' TDS rows are linked only when a challan serial is entered and the payment date
            ' parses as a date.
            If Trim(txtChallanNo.Text) <> "" And _
                IsDate(mskDateOfPayment.Text) Then
                Dim strChallanSts As Integer = 2
                ' The payment date is rewritten as an MM/dd/yyyy literal. Quarterly salary TDS
                ' rows for this deductor, year, quarter and challan ID get the serial and a
                ' ChallanStatus of 2.
                StrSql = "Update [Employee Quarterly TDS Details] Set " & _
                    "DateofPayment='" & Format(DateValue(mskDateOfPayment.Text), "MM/dd/yyyy") & "' ," & _
                    "ChallanNo=@ChallanSrNo ," & _
                    "ChallanStatus=" & strChallanSts.ToString & _
                    " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                    " And FinancialYear='" & Microsoft.VisualBasic.Left(strft, 4) & "' " & _
                    "And Quarter=@Quarter And ChallanID=" & intChallanId.ToString & " "

                ' Two UPDATEs are batched in one command text. The second sets ChallanFlag=2 on
                ' Form 26Q computation rows for the same challan, deductor and year.
                StrSql = StrSql & vbCrLf & _
                    "Update [TDS Other Than Salary Computation Details] Set " & _
                    "ChallanFlag=2 Where ChllanID=" & intChallanId.ToString & _
                    " And DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " " & _
                    "ANd FY='" & Microsoft.VisualBasic.Left(strft, 4) & "' ANd FormType='Form 26Q'"
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@ChallanSrNo", txtChallanNo.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Quarter", cboQurter.Text)
                sqlCmdTPForms.ExecuteNonQuery()
            End If
            ' Both flags are cleared and the list is emptied before reloading, so the list
            ' reflects the saved row.
            blnNewChallan = False
            blnUpdate = False
            cboChallanList1.Items.Clear()

            LoadAssesseeChallan()
        Catch ex As Exception
            LogError(ex.Message, "SaveChallan281", True)
        Finally
            Me.Cursor = Cursors.Default
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Blanks the entry fields for a new challan. Amounts become 0, the total becomes blank, and
    ''' the ID becomes 0 so that nothing saves until GenrateChallanID assigns one.
    ''' </summary>
    Sub ResetChallan()
        intChallanId = 0
        txtBSRCode.Text = Nothing
        txtChallanNo.Text = Nothing
        txtChequeNo.Text = Nothing
        txtEducationCess.Text = 0
        txtInterest.Text = 0
        txtFees.Text = 0
        txtOthers.Text = 0
        txtPenalty.Text = 0
        txtSurcharge.Text = 0
        txtTax.Text = 0
        txtTotalPayment.Text = Nothing
        cboCode.SelectedIndex = -1
        cboPymentbank.Text = Nothing
        cboQurter.Text = Nothing
        cboDrawnBank.Text = Nothing
        optCompanyDeductee.Checked = False
        optNonCompanyDeductee.Checked = False
        chkPayebleTaxpayer.Checked = False
        chkRegularAssessment.Checked = False
        chktanbarcode.Checked = False
        ' A challan date that already parses is kept; otherwise today's date is put in as
        ' dd/MM/yyyy.
        If IsDate(mskChallanDate.Text) = False Then
            mskChallanDate.Text = Format(Today, "dd/MM/yyyy")
        End If

    End Sub

    ''' <summary>
    ''' Sets intChallanId to one more than the highest ID for this assessee and assessment-year
    ''' start, for example 4 gives 5. It is 1 when no row exists, because MAX then returns NULL.
    ''' </summary>
    Public Sub GenrateChallanID()
        Dim cmd As SqlCommand
        Try
            cmd = New SqlClient.SqlCommand
            StrSql = "Select max(ChallanID)  From Challan Where AY=@AY " & _
                     "And AssesseeNo=" & intDeductorAssesseeNo.ToString & " "
            cmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
            cmd.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboAssessmentYear.Text, 4))
            ' The scalar query runs once for the NULL test and again for the value.
            If IsDBNull(cmd.ExecuteScalar) Then
                intChallanId = 1
            Else
                intChallanId = cmd.ExecuteScalar + 1
            End If
        Catch ex As Exception
            ' On failure the error is logged and intChallanId keeps its previous value.
            LogError(ex.Message, "GenrateChallanID", True)
        Finally
            StrSql = Nothing
        End Try
    End Sub
End Class
