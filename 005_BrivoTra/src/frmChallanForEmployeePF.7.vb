' The partial form class fills in a two-part PF challan entry screen and keeps its figures
' consistent. On load it maximises and optionally themes the form, and can list states and PF
' registration numbers. It copies the establishment, address and depositor from
' frmOrganisationIndex, then selects the financial year and the first month. KeyPress handlers
' limit amount boxes to digits. TextChanged handlers use Val to recompute row sums and part
' totals, turn each part's sixth total into words, and set the shared blnUpdate flag. ResetForm
' blanks every field and refills defaults from the organisation form and the month and year
' selections.
Imports System.Data.SqlClient

Partial Public Class frmChallanForEmployeePF
    Inherits Form

    ''' <summary>
    ''' Blanks the challan, then rebuilds the defaults: the payment date, the depositor and
    ''' establishment, and the single-digit month and year boxes. The month and year boxes are read
    ''' from cboMonth and cboAY, so both need a selection first. A cboMonth text that DateValue
    ''' cannot read as a month raises an error here.
    ''' </summary>
    Private Sub ResetForm()
        ' Each of these assignments fires the TextChanged handlers further down, so clearing
        ' recomputes sums and leaves blnUpdate set to True. Derived boxes such as txtADM3, the
        ' Misc total and the part totals are cleared after their inputs. If they were cleared
        ' earlier, the input handlers would write 0 back into them.
        txtADM1.Text = Nothing
        txtADM2.Text = Nothing
        txtADM3.Text = Nothing

        txtEER1.Text = Nothing
        txtEER2.Text = Nothing
        txtEER3.Text = Nothing
        txtEER4.Text = Nothing
        txtEER5.Text = Nothing
        txtEEr6.Text = Nothing
        txtEmployeeContShare1.Text = Nothing
        txtEmployeeContShare2.Text = Nothing
        txtEmployeeContShare3.Text = Nothing
        txtEmpoyerContShare4.Text = Nothing
        txtEmployeeShareMonth1.Text = Nothing
        txtEmployeeShareMonth2.Text = Nothing
        txtEmployeeShareYear1.Text = Nothing
        txtEmployeeShareYear2.Text = Nothing
        txtEmployerContShare1.Text = Nothing
        txtEmployerContShare2.Text = Nothing
        txtEmployerContShare3.Text = Nothing
        txtEMployerShareMonth1.Text = Nothing
        txtEmployerShareMonth2.Text = Nothing
        txtEmployerShareYear1.Text = Nothing
        txtEmployerShareYear2.Text = Nothing
        txtESS1.Text = Nothing
        txtESS2.Text = Nothing
        txtESS3.Text = Nothing
        txtINSP1.Text = Nothing
        txtINSP2.Text = Nothing
        txtINSP3.Text = Nothing
        txtIntOnSec2.Text = Nothing
        txtIntOnSecu1.Text = Nothing
        txtMiscPaY1.Text = Nothing
        txtMiscPay2.Text = Nothing
        txtMiscPay3.Text = Nothing
        txtMiscPay4.Text = Nothing
        txtMiscPay5.Text = Nothing
        txtMiscPay6.Text = Nothing
        ' This is blanked here, but clearing the part totals below fires
        ' txtpart1Total1_TextChanged. That handler rewrites this box with AmtToWords of 0, so it
        ' does not end up blank. The same holds for txtPart2AmountInRs.
        txtPart1AmountInRs.Text = Nothing
        txtPart1AmountReceived.Text = Nothing
        txtpart1BankName.Text = Nothing
        txtpart1Branchname.Text = Nothing
        txtPart1BSRCode.Text = Nothing
        txtPart1ChqNo.Text = Nothing
        txtPart1DepositerName.Text = Nothing
        txtPart1Establishmentname.Text = Nothing
        txtpart1Total1.Text = Nothing
        txtPart1Total2.Text = Nothing
        txtPart1Total3.Text = Nothing
        txtPart1Total4.Text = Nothing
        txtPart1Total5.Text = Nothing
        txtPart1Total6.Text = Nothing
        txtPart2AmountInRs.Text = Nothing
        txtPart2AmountReceived.Text = Nothing
        txtPart2BankName.Text = Nothing
        txtPart2BranchName.Text = Nothing
        txtpart2BSRCode.Text = Nothing
        txtPart2ChqNo.Text = Nothing
        txtPart2DepositerName.Text = Nothing
        txtpart2Total.Text = Nothing
        txtPart2Total1.Text = Nothing
        txtPart2Total2.Text = Nothing
        txtPart2Total3.Text = Nothing
        txtPart2Total4.Text = Nothing
        txtpart2Total5.Text = Nothing
        txtPart2Total6.Text = Nothing
        txtTotalPart1.Text = Nothing
        txtTotalSubscriberAC1.Text = Nothing
        txtTotalSubscriberAc10.Text = Nothing
        txtTotalSubscriberAc21.Text = Nothing
        txtTotalWagesAC1.Text = Nothing
        txtTotalWagesAc10.Text = Nothing
        txtTotalWagesAc21.Text = Nothing

        ' These are the masks' empty placeholder patterns. The cheque date is cleared with an
        ' empty string instead.
        mskDateOfPayment.Text = "__/__/____"
        mskPart1Presentationdate.Text = "__/__/____"
        mskPart1RealisationDate.Text = "__/__/____"
        mskpart2ChqDate.Text = ""
        mskPArt2PresentaionDate.Text = "__/__/____"
        mskPart2RealisationDate.Text = "__/__/____"
        txtPenalDamages1.Text = Nothing

        txtPenalDameges2.Text = Nothing
        txtPenalDamages3.Text = Nothing
        txtpenalDamages4.Text = Nothing
        txtPenalDamages5.Text = Nothing
        txtPenalDamages6.Text = Nothing
        txtInterest1.Text = Nothing
        txtInterest2.Text = Nothing
        txtInterest10.Text = Nothing
        txtInterest21.Text = Nothing
        txtInterest22.Text = Nothing
        txtInterestTotal.Text = Nothing

        ' This overrides the placeholder set a few lines above, so the payment date always starts
        ' at today's date in day/month/year order.
        mskDateOfPayment.Text = Format(Today(), "dd/MM/yyyy")

        ' The father-name text is followed by the designation in brackets only when the trimmed
        ' designation is non-blank. For example, a designation of Manager gives the name followed
        ' by " (Manager)", and a blank designation gives the name alone.
        txtPart1DepositerName.Text = (frmOrganisationIndex.txtPRFatherName.Text + IIf(Trim(frmOrganisationIndex.txtDesignation.Text) <> "", " (" + frmOrganisationIndex.txtDesignation.Text + ")", ""))
        txtPart1Establishmentname.Text = frmOrganisationIndex.lblOrganisationName.Text
        ' The selected month name is parsed against a fixed day and year only to get its number,
        ' which is then split across two one-character boxes. March gives 3, a one-character
        ' string, so this box gets "0" and the next line gets "3". November gives 11, so both
        ' boxes get "1".
        txtEmployeeShareMonth1.Text = IIf(Month(DateValue("01/" + cboMonth.Text + "/1999")).ToString.Length = 1, "0", Strings.Left(Month(DateValue("01/" + cboMonth.Text + "/1999")).ToString, 1))
        txtEmployeeShareMonth2.Text = Strings.Right(Month(DateValue("01/" + cboMonth.Text + "/1999")).ToString, 1)

        txtEMployerShareMonth1.Text = txtEmployeeShareMonth1.Text
        txtEmployerShareMonth2.Text = txtEmployeeShareMonth2.Text

        ' The first nine entries of cboMonth take the third and fourth characters of the
        ' financial-year text. Later entries take the eighth and ninth characters. The result is
        ' that the two halves of the year range feed the two year boxes, and the employer boxes
        ' below copy whichever pair was chosen.
        If cboMonth.SelectedIndex <= 8 Then
            txtEmployeeShareYear1.Text = Mid(cboAY.Text, 3, 1)
            txtEmployeeShareYear2.Text = Mid(cboAY.Text, 4, 1)
        Else
            txtEmployeeShareYear1.Text = Mid(cboAY.Text, 8, 1)
            txtEmployeeShareYear2.Text = Mid(cboAY.Text, 9, 1)
        End If
        txtEmployerShareYear1.Text = txtEmployeeShareYear1.Text
        txtEmployerShareYear2.Text = txtEmployeeShareYear2.Text

    End Sub

    ''' <summary>
    ''' Startup order matters here. The state and registration lists are filled first, then the
    ''' organisation details are copied. cboAY is filled before its SelectedIndex is set, and
    ''' cboMonth is selected last. Any exception is logged through Errors.LogError rather than
    ''' allowed to escape the Load event.
    ''' </summary>
    Private Sub frmChallanForEmployeePF_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.WindowState = FormWindowState.Maximized
            ' When the colour theme is on, the form borrows background images from buttons on
            ' frmAttaindenceRegForm, so that form's controls must be reachable.
            If blnApplyColorTheme = True Then
                Me.BackgroundImage = frmAttaindenceRegForm.Button5.BackgroundImage
                Panel4.BackgroundImage = frmAttaindenceRegForm.btnbackGround.BackgroundImage
                cmdSave1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                cmdPreview1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                cmdPrint1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                cmdClose1.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnDelete.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnNew.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                btnFromComputation.BackgroundImage = frmAttaindenceRegForm.Button6.BackgroundImage
                Panel2.BackColor = Color.Transparent
            End If
            ' All statewise controls start hidden. They become visible only when
            ' blnUseStatewisePFandESICDetails is True, so with the flag off the lists below are
            ' never filled.
            cboState.Visible = False
            chkStateWise.Visible = False
            cboBranch.Visible = False
            chkRegistrationNoWise.Visible = False
            cboRegistrationNo.Visible = False
            If blnUseStatewisePFandESICDetails = True Then
                chkStateWise.Visible = True
                cboState.Visible = True
                cboBranch.Visible = True
                cboRegistrationNo.Visible = True
                chkRegistrationNoWise.Visible = True
                Dim srStateNames As SqlDataReader
                ' State names come from column 3 of whichever branch grid is visible on
                ' frmOrganisationIndex. Rows whose trimmed state text is blank are skipped, but a
                ' state appearing in several rows is added once per row.
                If frmOrganisationIndex.sprBranchInfo.Visible = True Then
                    For i = 0 To frmOrganisationIndex.sprBranchInfo_Sheet1.NonEmptyRowCount - 1
                        If Trim(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(i, 3).Text) <> "" Then
                            cboState.Items.Add(frmOrganisationIndex.sprBranchInfo_Sheet1.Cells(i, 3).Text)
                        End If
                    Next
                Else
                    For i = 0 To frmOrganisationIndex.sprSubBranchDetails_Sheet1.NonEmptyRowCount - 1
                        If Trim(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(i, 3).Text) <> "" Then
                            cboState.Items.Add(frmOrganisationIndex.sprSubBranchDetails_Sheet1.Cells(i, 3).Text)
                        End If
                    Next
                End If
                chkRegistrationNoWise.Checked = True
                ' The query lists the distinct PF registration numbers stored for the current
                ' deductor, which is identified by intDeductorAssesseeNo on the shared connection
                ' cnTpForms.
                StrSql = "Select Distinct PFRegistrationNo from [Deductor PF Details]  Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString
                Dim sqlCmdRegistrationNo As SqlCommand = New SqlCommand(StrSql, cnTpForms)
                srStateNames = sqlCmdRegistrationNo.ExecuteReader
                While srStateNames.Read
                    ' A NULL registration number becomes an empty entry, so the list can hold one
                    ' blank item.
                    cboRegistrationNo.Items.Add(IIf(IsDBNull(srStateNames.Item("PFRegistrationNo")) = True, "", srStateNames.Item("PFRegistrationNo")))
                End While
                ' Closing the reader before LoadDataFromAI and the combo selections runs frees
                ' cnTpForms for any later command.
                srStateNames.Close()
            End If

            ' The count check below decides whether cboState_SelectedIndexChanged fires. Setting
            ' SelectedIndex to 0 raises it, and with an empty list it is called directly, so its
            ' work runs in both cases.
            LoadDataFromAI()
            cboAY.Items.Clear()
            cboAY.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            chklstBranchList.Items.Clear()
            If cboState.Items.Count > 0 Then
                cboState.SelectedIndex = 0
            Else
                cboState_SelectedIndexChanged(sender, e)
            End If
            ' The year index mirrors the organisation form's financial-year selection. This
            ' assumes both combos hold FinancialYearRange in the same order.
            cboAY.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            cboMonth.SelectedIndex = 0
        Catch ex As Exception
            Errors.LogError(ex.Message, "frmChallanForEmployeePF_Load", True)
        Finally
            ' The shared SQL string and command are released, and the shared reader
            ' sqlReaderTPForms is closed if it was left open. The local srStateNames reader was
            ' already closed in the try block.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms.IsClosed = False Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies identity details from frmOrganisationIndex into both challan parts and the header
    ''' label. It also records the current deductor number in intChallanForEPFAssesseeNo, which is
    ''' shared state read elsewhere.
    ''' </summary>
    Private Sub LoadDataFromAI()
        intChallanForEPFAssesseeNo = intDeductorAssesseeNo

        txtPart1Establishmentname.Text = frmOrganisationIndex.lblOrganisationName.Text

        If frmOrganisationIndex.txtAddress1.Text <> Nothing Then
            txtPart1Addr1.Text = frmOrganisationIndex.txtAddress1.Text
            If frmOrganisationIndex.txtAddress2.Text <> Nothing Then
                txtPart1Addr1.Text = txtPart1Addr1.Text & "," & frmOrganisationIndex.txtAddress2.Text
            End If
        End If

        If frmOrganisationIndex.cboCity.Text <> Nothing Then
            txtPart1Addr2.Text = frmOrganisationIndex.cboCity.Text
            If frmOrganisationIndex.cboState.Text <> Nothing Then
                txtPart1Addr2.Text = txtPart1Addr2.Text & "," & frmOrganisationIndex.cboState.Text
            End If
        End If
        txtPart1DepositerName.Text = (frmOrganisationIndex.txtPRFatherName.Text + IIf(Trim(frmOrganisationIndex.txtDesignation.Text) <> "", " (" + frmOrganisationIndex.txtDesignation.Text + ")", ""))
        ' Part 2 is copied from part 1 after part 1 is complete, so both parts show the same
        ' depositor, establishment and address.
        txtPart2DepositerName.Text = txtPart1DepositerName.Text
        txtpart2Establishmentname.Text = txtPart1Establishmentname.Text
        txtpart2Addr1.Text = txtPart1Addr1.Text
        txtpart2Addr2.Text = txtPart1Addr2.Text
        lblDeductorname.Text = txtPart1Establishmentname.Text
    End Sub

    Private Sub txtEmployeeContShare1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEmployeeContShare1.KeyPress, txtEmployeeContShare2.KeyPress, txtEmployeeContShare3.KeyPress, txtEmployerContShare1.KeyPress, txtEmployerContShare2.KeyPress, txtEmployerContShare3.KeyPress, txtEmpoyerContShare4.KeyPress
        ' Asc(0) and Asc(9) turn the integers into the strings "0" and "9", giving 48 and 57, so
        ' only the digits 0 to 9 and Backspace pass. Any other key, a decimal point included,
        ' becomes a null character and is dropped, which keeps these amounts whole numbers. The
        ' same test repeats in each KeyPress handler below.
        If Not ((Convert.ToInt16(e.KeyChar) >= Asc(0) And Convert.ToInt16(e.KeyChar) <= Asc(9)) Or e.KeyChar = ControlChars.Back) Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txtADM1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtADM2.KeyPress, txtADM1.KeyPress, txtADM3.KeyPress
        If Not ((Convert.ToInt16(e.KeyChar) >= Asc(0) And Convert.ToInt16(e.KeyChar) <= Asc(9)) Or e.KeyChar = ControlChars.Back) Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txtEER1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtEEr6.KeyPress, txtEER5.KeyPress, txtEER4.KeyPress, txtEER3.KeyPress, txtEER2.KeyPress, txtEER1.KeyPress
        If Not ((Convert.ToInt16(e.KeyChar) >= Asc(0) And Convert.ToInt16(e.KeyChar) <= Asc(9)) Or e.KeyChar = ControlChars.Back) Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txtESS1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtESS2.KeyPress, txtESS3.KeyPress, txtESS1.KeyPress
        If Not ((Convert.ToInt16(e.KeyChar) >= Asc(0) And Convert.ToInt16(e.KeyChar) <= Asc(9)) Or e.KeyChar = ControlChars.Back) Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txtINSP1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtINSP2.KeyPress, txtINSP3.KeyPress, txtINSP1.KeyPress
        If Not ((Convert.ToInt16(e.KeyChar) >= Asc(0) And Convert.ToInt16(e.KeyChar) <= Asc(9)) Or e.KeyChar = ControlChars.Back) Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txtIntOnSec2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIntOnSec2.KeyPress, txtIntOnSecu1.KeyPress
        If Not ((Convert.ToInt16(e.KeyChar) >= Asc(0) And Convert.ToInt16(e.KeyChar) <= Asc(9)) Or e.KeyChar = ControlChars.Back) Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txtMiscPaY1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMiscPay2.KeyPress, txtMiscPay5.KeyPress, txtMiscPay6.KeyPress, txtMiscPay4.KeyPress, txtMiscPay3.KeyPress, txtMiscPaY1.KeyPress
        If Not ((Convert.ToInt16(e.KeyChar) >= Asc(0) And Convert.ToInt16(e.KeyChar) <= Asc(9)) Or e.KeyChar = ControlChars.Back) Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txtPenalDamages1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtPenalDamages6.KeyPress, txtpenalDamages4.KeyPress, txtPenalDamages3.KeyPress, txtPenalDameges2.KeyPress, txtPenalDamages1.KeyPress
        If Not ((Convert.ToInt16(e.KeyChar) >= Asc(0) And Convert.ToInt16(e.KeyChar) <= Asc(9)) Or e.KeyChar = ControlChars.Back) Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txtTotalSubscriberAC1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTotalSubscriberAc21.KeyPress, txtTotalSubscriberAc10.KeyPress, txtTotalSubscriberAC1.KeyPress
        If Not ((Convert.ToInt16(e.KeyChar) >= Asc(0) And Convert.ToInt16(e.KeyChar) <= Asc(9)) Or e.KeyChar = ControlChars.Back) Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txtTotalWagesAC1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTotalWagesAc21.KeyPress, txtTotalWagesAc10.KeyPress, txtTotalWagesAC1.KeyPress
        If Not ((Convert.ToInt16(e.KeyChar) >= Asc(0) And Convert.ToInt16(e.KeyChar) <= Asc(9)) Or e.KeyChar = ControlChars.Back) Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub txtADM1_TextChanged(sender As Object, e As EventArgs) Handles txtADM2.TextChanged, txtADM1.TextChanged
        ' Val returns 0 for an empty box and reads only a leading number. For example, ADM1 "150"
        ' and an empty ADM2 give 150, which is stored in ADM3 as "150". Totals 2 and 5 are the
        ' second and fifth Part 1 columns; each combines the administration, inspection, damages,
        ' interest and miscellaneous amounts for that column.
        txtADM3.Text = Val(txtADM1.Text) + Val(txtADM2.Text)
        txtPart1Total2.Text = Val(txtADM1.Text) + Val(txtINSP1.Text) + Val(txtPenalDameges2.Text) + Val(txtInterest2.Text) + Val(txtMiscPay2.Text)
        txtPart1Total5.Text = Val(txtADM2.Text) + Val(txtINSP2.Text) + Val(txtPenalDamages5.Text) + Val(txtInterest22.Text) + Val(txtMiscPay5.Text)
        blnUpdate = True
    End Sub

    Private Sub txtAmountInrsPart1_TextChanged(sender As Object, e As EventArgs) Handles txtpart2Total.TextChanged, txtTotalPart1.TextChanged
        blnUpdate = True
    End Sub

    Private Sub txtEER1_TextChanged(sender As Object, e As EventArgs) Handles txtEEr6.TextChanged, txtEER5.TextChanged, txtEER4.TextChanged, txtEER3.TextChanged, txtEER2.TextChanged, txtEER1.TextChanged
        ' Part 2 column sums are rebuilt from the EER boxes, plus ESS in columns 1, 3 and 6, plus
        ' the interest boxes in columns 1 and 6. Columns 2, 4 and 5 are plain copies of their EER
        ' box. The ESS handler below repeats the formulas for the columns it affects, so both stay
        ' in step.
        txtPart2Total1.Text = Val(txtEER1.Text) + Val(txtESS1.Text) + Val(txtIntOnSecu1.Text)
        txtPart2Total2.Text = Val(txtEER2.Text)
        txtPart2Total3.Text = Val(txtEER3.Text) + Val(txtESS2.Text)
        txtPart2Total4.Text = Val(txtEER4.Text)
        txtpart2Total5.Text = Val(txtEER5.Text)
        txtPart2Total6.Text = Val(txtEEr6.Text) + Val(txtESS3.Text) + Val(txtIntOnSec2.Text)
        blnUpdate = True
    End Sub

    Private Sub txtEmployeeContShare1_TextChanged(sender As Object, e As EventArgs) Handles txtEmployeeContShare2.TextChanged, txtEmployeeContShare1.TextChanged
        ' The employee row total adds the first two employee shares. Part 1 totals 1 and 3 also
        ' include the matching employer share, damages, interest and miscellaneous boxes, so a
        ' change to an employee share refreshes those columns.
        txtEmployeeContShare3.Text = Val(txtEmployeeContShare1.Text) + Val(txtEmployeeContShare2.Text)
        txtpart1Total1.Text = Val(txtEmployerContShare1.Text) + Val(txtEmployeeContShare1.Text) + Val(txtPenalDamages1.Text) + Val(txtMiscPaY1.Text) + Val(txtInterest1.Text)
        txtPart1Total3.Text = Val(txtEmployerContShare2.Text) + Val(txtEmployeeContShare2.Text) + Val(txtPenalDamages3.Text) + Val(txtInterest10.Text) + Val(txtMiscPay3.Text)
        blnUpdate = True
    End Sub

    Private Sub txtEmployeeShareMonth1_TextChanged(sender As Object, e As EventArgs) Handles txtEmployerShareYear2.TextChanged, txtEmployerShareMonth2.TextChanged, txtEmployeeShareMonth2.TextChanged, txtEmployeeShareYear2.TextChanged, txtEmployeeShareYear1.TextChanged, txtEmployeeShareMonth1.TextChanged, txtEMployerShareMonth1.TextChanged, txtEmployerShareYear1.TextChanged
        blnUpdate = True
    End Sub

    Private Sub txtESS1_TextChanged(sender As Object, e As EventArgs) Handles txtESS1.TextChanged, txtESS2.TextChanged, txtESS3.TextChanged
        txtPart2Total1.Text = Val(txtEER1.Text) + Val(txtESS1.Text) + Val(txtIntOnSecu1.Text)
        txtPart2Total3.Text = Val(txtEER3.Text) + Val(txtESS2.Text)
        txtPart2Total6.Text = Val(txtEEr6.Text) + Val(txtESS3.Text) + Val(txtIntOnSec2.Text)
        blnUpdate = True
    End Sub

    Private Sub txtEstablishmentCode_TextChanged(sender As Object, e As EventArgs) Handles txtAccountGroupNo.TextChanged, txtEstablishmentCode.TextChanged
        blnUpdate = True
    End Sub

    Private Sub txtINSP1_TextChanged(sender As Object, e As EventArgs) Handles txtINSP2.TextChanged, txtINSP1.TextChanged
        ' This keeps txtINSP3 as the sum of the two inspection boxes. It also recomputes Part 1
        ' totals 2 and 5, which include the inspection amounts, using the same formulas as the ADM
        ' handler.
        txtINSP3.Text = Val(txtINSP1.Text) + Val(txtINSP2.Text)
        txtPart1Total2.Text = Val(txtADM1.Text) + Val(txtINSP1.Text) + Val(txtPenalDameges2.Text) + Val(txtInterest2.Text) + Val(txtMiscPay2.Text)
        txtPart1Total5.Text = Val(txtADM2.Text) + Val(txtINSP2.Text) + Val(txtPenalDamages5.Text) + Val(txtInterest22.Text) + Val(txtMiscPay5.Text)
        blnUpdate = True
    End Sub

    Private Sub txtMiscPaY1_TextChanged(sender As Object, e As EventArgs) Handles txtMiscPay5.TextChanged, txtMiscPay4.TextChanged, txtMiscPay3.TextChanged, txtMiscPay2.TextChanged, txtMiscPaY1.TextChanged
        ' txtMiscPay6 sums Misc boxes 1 to 5 and is not among the handled events, so writing it
        ' does not retrigger this handler. Every Part 1 column total from 1 to 5 is rebuilt
        ' because each includes one Misc box. For example, Misc values 10, 20 and empty give a
        ' Misc total of 30.
        txtMiscPay6.Text = Val(txtMiscPaY1.Text) + Val(txtMiscPay2.Text) + Val(txtMiscPay3.Text) + Val(txtMiscPay4.Text) + Val(txtMiscPay5.Text)
        txtpart1Total1.Text = Val(txtEmployerContShare1.Text) + Val(txtEmployeeContShare1.Text) + Val(txtPenalDamages1.Text) + Val(txtMiscPaY1.Text) + Val(txtInterest1.Text)
        txtPart1Total2.Text = Val(txtADM1.Text) + Val(txtINSP1.Text) + Val(txtPenalDameges2.Text) + Val(txtInterest2.Text) + Val(txtMiscPay2.Text)
        txtPart1Total3.Text = Val(txtEmployerContShare2.Text) + Val(txtEmployeeContShare2.Text) + Val(txtPenalDamages3.Text) + Val(txtInterest10.Text) + Val(txtMiscPay3.Text)
        txtPart1Total4.Text = Val(txtEmployerContShare3.Text) + Val(txtpenalDamages4.Text) + Val(txtInterest21.Text) + Val(txtMiscPay4.Text)
        txtPart1Total5.Text = Val(txtADM2.Text) + Val(txtINSP2.Text) + Val(txtPenalDamages5.Text) + Val(txtInterest22.Text) + Val(txtMiscPay5.Text)
        blnUpdate = True
    End Sub

    Private Sub txtPart1Addr1_TextChanged(sender As Object, e As EventArgs) Handles txtPart1Addr2.TextChanged, txtPart1DepositerName.TextChanged, txtPart1Addr1.TextChanged, txtpart1Branchname.TextChanged, txtPart1BSRCode.TextChanged, txtPart1Establishmentname.TextChanged
        blnUpdate = True
    End Sub

    Private Sub txtpart1Total1_TextChanged(sender As Object, e As EventArgs) Handles txtpart1Total1.TextChanged, txtPart1Total2.TextChanged, txtPart1Total3.TextChanged, txtPart1Total4.TextChanged, txtPart1Total5.TextChanged, txtPart1Total6.TextChanged
        blnUpdate = True
        ' Whichever Part 1 total changed, the amount in words always comes from txtPart1Total6.
        ' CLng rounds Val's result to a whole number, and an empty total converts as 0.
        txtPart1AmountInRs.Text = AmtToWords(CLng(Val(txtPart1Total6.Text)))
    End Sub

    Private Sub txtpart2Addr1_TextChanged(sender As Object, e As EventArgs) Handles txtpart2Addr2.TextChanged, txtPart2DepositerName.TextChanged, txtPart2BranchName.TextChanged, txtpart2BSRCode.TextChanged, txtpart2Establishmentname.TextChanged, txtpart2Addr1.TextChanged
        blnUpdate = True
    End Sub

    Private Sub txtPart2Total1_TextChanged(sender As Object, e As EventArgs) Handles txtpart2Total5.TextChanged, txtPart2Total4.TextChanged, txtPart2Total3.TextChanged, txtPart2Total2.TextChanged, txtPart2Total1.TextChanged, txtPart2Total6.TextChanged
        blnUpdate = True
        ' Part 2 follows the same rule: any change to a Part 2 total refreshes the words from
        ' txtPart2Total6 alone, so the other totals change the words only through that box.
        txtPart2AmountInRs.Text = AmtToWords(CLng(Val(txtPart2Total6.Text)))

    End Sub

End Class
