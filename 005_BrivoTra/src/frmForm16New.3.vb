Imports BrivoTra.TPFormMain
Imports System.Data.SqlClient
Imports BrivoTra.frmForm16New.clsItemListItem
Partial Public Class frmForm16New
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads one saved certificate, identified by lnFormSrNo, for the current deductor and
    ''' assessment year. Each table is read in turn on the shared connection, and each reader is
    ''' closed before the next command runs, because SqlClient allows only one open reader per
    ''' connection unless MARS is enabled.
    ''' </summary>
    Private Sub LoadForm16Corporate(ByVal lnFormSrNo As String)
        Try
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            blnFormLoading = True
            ' Clears only cell data. Rows added by an earlier load are not removed, so RowCount
            ' can stay larger than the new data needs.
            SprLessAllownace_Sheet1.ClearRange(0, 0, SprLessAllownace_Sheet1.RowCount, SprLessAllownace_Sheet1.ColumnCount, True)
            ' Rows come back sorted by Description, so the grid shows them in alphabetical order
            ' rather than the order they were entered. AssesseeNo is written into the SQL text,
            ' while AY and FormSrNo go in as parameters.
            StrSql = "Select * From [Form16DedUnderSection10] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY And FormSrNo=@FormSrNo  Order By Description"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            ' AY is the first four characters of the combo text, e.g. "2015-16" gives "2015".
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboAssessmentYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@FormSrNo", lnFormSrNo)
            ' ExecuteReader needs cnTpForms to be open already. This method never opens or closes
            ' the connection; it only borrows it for each query in turn.
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' i is not declared in this method. It is reset to 0 before each grid so that every
            ' grid fills from row 0.
            i = 0
            ' When the query returns no rows the loop is skipped, and the grid keeps the empty
            ' cells left by ClearRange.
            If sqlReaderTPForms.HasRows = True Then
                With SprLessAllownace_Sheet1
                    Do While sqlReaderTPForms.Read
                        ' The grid grows once the index reaches the last row, so one empty row
                        ' always follows the data. With RowCount 5, rows 0 to 3 fill without
                        ' growth; at i = 4 RowCount becomes 6, row 4 is written and row 5 stays
                        ' blank.
                        If i >= SprLessAllownace_Sheet1.RowCount - 1 Then SprLessAllownace_Sheet1.RowCount = SprLessAllownace_Sheet1.RowCount + 1
                        ' IIf evaluates both of its branches. That does no harm here, because
                        ' reading a null column through the reader's Item returns DBNull.Value and
                        ' does not throw.
                        SprLessAllownace_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Description")) = True, "", sqlReaderTPForms.Item("Description"))
                        ' A null amount becomes "", and Val("") is 0, so missing amounts show as
                        ' 0.
                        SprLessAllownace_Sheet1.Cells(i, 1).Value = Val(IIf(IsDBNull(sqlReaderTPForms.Item("Amount")) = True, "", sqlReaderTPForms.Item("Amount")))
                        ' Counts the rows actually written. The growth test above compares i with
                        ' RowCount on every pass.
                        i = i + 1
                    Loop
                End With
            End If
            ' Must come before the next ExecuteReader on cnTpForms. Otherwise that call fails
            ' because a reader is still open on the connection.
            sqlReaderTPForms.Close()

            ' Same pattern as the section 10 grid: clear, query by AssesseeNo, AY and FormSrNo,
            ' then fill the rows in description order.
            SprAnyOtherIncome_Sheet1.ClearRange(0, 0, SprAnyOtherIncome_Sheet1.RowCount, SprAnyOtherIncome_Sheet1.ColumnCount, True)
            StrSql = "Select * From [FormNo16OtherDeduction] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY And FormSrNo=@FormSrNo  Order By Description"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboAssessmentYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@FormSrNo", lnFormSrNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' Restarts the row index for SprAnyOtherIncome_Sheet1. i still holds the section 10
            ' row count at this point.
            i = 0
            If sqlReaderTPForms.HasRows = True Then
                With SprAnyOtherIncome_Sheet1
                    Do While sqlReaderTPForms.Read
                        ' Same growth rule as above, so one blank row always follows the last
                        ' loaded row.
                        If i >= SprAnyOtherIncome_Sheet1.RowCount - 1 Then SprAnyOtherIncome_Sheet1.RowCount = SprAnyOtherIncome_Sheet1.RowCount + 1
                        SprAnyOtherIncome_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Description")) = True, "", sqlReaderTPForms.Item("Description"))
                        SprAnyOtherIncome_Sheet1.Cells(i, 1).Value = Val(IIf(IsDBNull(sqlReaderTPForms.Item("Amount")) = True, "", sqlReaderTPForms.Item("Amount")))
                        i = i + 1
                    Loop
                End With
            End If
            sqlReaderTPForms.Close()
            ' i and J are separate row counters because one query feeds two grids, SprInvestment
            ' and sprDeductions.
            i = 0
            J = 0
            ' Totals are cleared first so the running sums below start from Val(Nothing) = 0.
            txttotInvestAmt.Text = Nothing
            txttotOtherDeduAmt.Text = Nothing
            ' Both grids are cleared before the shared query runs. A certificate with no rows in
            ' one section therefore shows that grid empty.
            SprInvestment_Sheet1.ClearRange(0, 0, SprInvestment_Sheet1.RowCount, SprInvestment_Sheet1.ColumnCount, True)
            sprDeductions_Sheet1.ClearRange(0, 0, sprDeductions_Sheet1.RowCount, sprDeductions_Sheet1.ColumnCount, True)
            ' A single query serves both sections. Ordering by Description keeps each grid in
            ' alphabetical order even though the rows of the two sections arrive interleaved.
            StrSql = "Select * From [FormNo16newChapVIADeduction] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY And FormSrNo=@FormSrNo  Order By Description"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboAssessmentYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@FormSrNo", lnFormSrNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                Do While sqlReaderTPForms.Read
                    ' Only UnderSection values "80CCE" and "Others" are shown; rows with any other
                    ' value are skipped.
                    If sqlReaderTPForms.Item("UnderSection") = "80CCE" Then
                        With SprInvestment_Sheet1
                            If i >= SprInvestment_Sheet1.RowCount - 1 Then SprInvestment_Sheet1.RowCount = SprInvestment_Sheet1.RowCount + 1
                            SprInvestment_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Description")) = True, "", sqlReaderTPForms.Item("Description"))
                            SprInvestment_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("SectionID")) = True, "", sqlReaderTPForms.Item("SectionID"))
                            ' A null DeductibleAmt writes 0 into the cell, so it adds nothing to
                            ' the running total on the next line.
                            SprInvestment_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeductibleAmt")) = True, 0, sqlReaderTPForms.Item("DeductibleAmt"))
                            ' Running total taken from the cell just written, e.g. "1500" then
                            ' "2000" gives "3500".
                            txttotInvestAmt.Text = CStr(Val(SprInvestment_Sheet1.Cells(i, 2).Text) + Val(txttotInvestAmt.Text))
                            i = i + 1
                        End With
                    ElseIf sqlReaderTPForms.Item("UnderSection") = "Others" Then
                        With sprDeductions_Sheet1
                            If J >= sprDeductions_Sheet1.RowCount - 1 Then sprDeductions_Sheet1.RowCount = sprDeductions_Sheet1.RowCount + 1
                            sprDeductions_Sheet1.Cells(J, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Description")) = True, "", sqlReaderTPForms.Item("Description"))
                            sprDeductions_Sheet1.Cells(J, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("SectionID")) = True, "", sqlReaderTPForms.Item("SectionID"))
                            sprDeductions_Sheet1.Cells(J, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("GrossAmount")) = True, 0, sqlReaderTPForms.Item("GrossAmount"))
                            sprDeductions_Sheet1.Cells(J, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("QualifyingAmt")) = True, 0, sqlReaderTPForms.Item("QualifyingAmt"))
                            sprDeductions_Sheet1.Cells(J, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeductibleAmt")) = True, 0, sqlReaderTPForms.Item("DeductibleAmt"))
                            ' The Others total is summed from column 4 (DeductibleAmt), not from
                            ' the gross or qualifying columns. For example, rows with deductible
                            ' 300 and 200 give 500.
                            txttotOtherDeduAmt.Text = CStr(Val(sprDeductions_Sheet1.Cells(J, 4).Text) + Val(txttotOtherDeduAmt.Text))
                            J = J + 1
                        End With
                    End If
                Loop
                ' Fills the aggregate only when it is blank or zero, and only when the query
                ' returned rows. The header record loaded further down writes TotalDeduction into
                ' the same box, so this sum remains only when no FormNo16NewCorp row exists.
                ' Example: 80CCE total 1000 plus Others total 500 gives 1500.
                If Val(txtAggrgateDeduction.Text) = 0 Then
                    txtAggrgateDeduction.Text = CStr(Val(txttotInvestAmt.Text) + Val(txttotOtherDeduAmt.Text))
                End If
            End If

            ' Closed outside the HasRows block, so the reader is released whether or not any
            ' deduction rows came back.
            sqlReaderTPForms.Close()
            ' The BIN grid is not passed to ClearRange in this method. Rows past those read here
            ' keep whatever they already held.
            i = 0
            ' There is no ORDER BY here, so BIN rows appear in whatever order the server returns
            ' them.
            StrSql = "Select * From [FormNo16newTdsBIN] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY And FormSrNo=@FormSrNo" & ""
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboAssessmentYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@FormSrNo", lnFormSrNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                With SprTDSBIN_Sheet1
                    Do While sqlReaderTPForms.Read
                        If i >= SprTDSBIN_Sheet1.RowCount - 1 Then SprTDSBIN_Sheet1.RowCount = SprTDSBIN_Sheet1.RowCount + 1
                        ' A null BIN shows as 0, while the other columns in this row show blank.
                        SprTDSBIN_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TaxDepResEmpBIN")) = True, 0, sqlReaderTPForms.Item("TaxDepResEmpBIN"))
                        SprTDSBIN_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ReceiptNoFrm24G")) = True, "", sqlReaderTPForms.Item("ReceiptNoFrm24G"))
                        SprTDSBIN_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DDoSeqNo")) = True, "", sqlReaderTPForms.Item("DDoSeqNo"))
                        SprTDSBIN_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DateOfTaxDepos")) = True, "", sqlReaderTPForms.Item("DateOfTaxDepos"))
                        i = i + 1
                    Loop
                End With
            End If
            sqlReaderTPForms.Close()
            ' Resets the row index for the CIN grid, which also is not cleared in this method
            ' before filling.
            i = 0
            StrSql = "Select * From [FormNo16newTdsCIN] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY And FormSrNo=@FormSrNo" & ""
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboAssessmentYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@FormSrNo", lnFormSrNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            If sqlReaderTPForms.HasRows = True Then
                With SprTDSCIN_Sheet1
                    Do While sqlReaderTPForms.Read
                        If i >= SprTDSCIN_Sheet1.RowCount - 1 Then SprTDSCIN_Sheet1.RowCount = SprTDSCIN_Sheet1.RowCount + 1
                        ' As in the BIN grid, a null CIN shows as 0 while the other columns in the
                        ' row show blank.
                        SprTDSCIN_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TaxDepResEmpCIN")) = True, 0, sqlReaderTPForms.Item("TaxDepResEmpCIN"))
                        SprTDSCIN_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("BSRCode")) = True, "", sqlReaderTPForms.Item("BSRCode"))
                        SprTDSCIN_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DateOfTaxDeposCIN")) = True, "", sqlReaderTPForms.Item("DateOfTaxDeposCIN"))
                        SprTDSCIN_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ChallanSrNo")) = True, "", sqlReaderTPForms.Item("ChallanSrNo"))
                        i = i + 1
                    Loop
                End With
            End If
            sqlReaderTPForms.Close()
            ' The header row for the certificate. Its fields are read last among the grids, so its
            ' TotalDeduction replaces any aggregate computed earlier.
            StrSql = "Select * From [FormNo16NewCorp] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY  And FormSrNo=@FormSrNo" & ""
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboAssessmentYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@FormSrNo", lnFormSrNo)
            ' A timeout of 0 lets this query wait without limit; the other commands keep the
            ' default.
            sqlCmdTPForms.CommandTimeout = 0
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' Only the first matching header row is used. If none exists, these fields keep
            ' whatever they already held.
            If sqlReaderTPForms.Read Then
                ' Sets the combo's text directly. The name is shown even if it is not one of the
                ' combo's list items.
                cboEmpName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployeeName")) = True, "", sqlReaderTPForms.Item("EmployeeName"))
                ' Numeric header columns that are null show as 0. Text columns further down show
                ' as blank instead.
                txtSalaryA.Text = IIf(IsDBNull(sqlReaderTPForms.Item("SalaryA")) = True, 0, sqlReaderTPForms.Item("SalaryA"))
                txtSalaryB.Text = IIf(IsDBNull(sqlReaderTPForms.Item("SalaryB")) = True, 0, sqlReaderTPForms.Item("SalaryB"))
                txtSalaryC.Text = IIf(IsDBNull(sqlReaderTPForms.Item("SalaryC")) = True, 0, sqlReaderTPForms.Item("SalaryC"))
                txtLessAllowance.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Allowance")) = True, 0, sqlReaderTPForms.Item("Allowance"))
                txtBalance.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Balance")) = True, 0, sqlReaderTPForms.Item("Balance"))
                txtPreviousEmployerTaxableIncome.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PrevEmployerTaxableIncome")) = True, 0, sqlReaderTPForms.Item("PrevEmployerTaxableIncome"))
                txtEntertainmentAllowance.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EntAllow")) = True, 0, sqlReaderTPForms.Item("EntAllow"))
                txtTaxOnEmployement.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TaxOnEmployment")) = True, 0, sqlReaderTPForms.Item("TaxOnEmployment"))
                ' AggregateDed goes to txtAggrgate. This is a different box from
                ' txtAggrgateDeduction, which receives TotalDeduction below.
                txtAggrgate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AggregateDed")) = True, 0, sqlReaderTPForms.Item("AggregateDed"))
                txtSalaryIncome.Text = IIf(IsDBNull(sqlReaderTPForms.Item("SalaryIncome")) = True, 0, sqlReaderTPForms.Item("SalaryIncome"))
                txtAnyOtherIncomeOfEmp.Text = IIf(IsDBNull(sqlReaderTPForms.Item("OtherIncome")) = True, 0, sqlReaderTPForms.Item("OtherIncome"))
                txtGrossTotalIncome.Text = IIf(IsDBNull(sqlReaderTPForms.Item("GrossIncome")) = True, 0, sqlReaderTPForms.Item("GrossIncome"))
                txt80CCF.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Ded80CCF")) = True, 0, sqlReaderTPForms.Item("Ded80CCF"))
                ' Overwrites any aggregate computed from the deduction grids above.
                txtAggrgateDeduction.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalDeduction")) = True, 0, sqlReaderTPForms.Item("TotalDeduction"))
                txtTotalIncome.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalIncome")) = True, 0, sqlReaderTPForms.Item("TotalIncome"))
                txtTaxOntotalIncome.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TaxOnTotalIncome")) = True, 0, sqlReaderTPForms.Item("TaxOnTotalIncome"))
                txtEC.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EducationCess")) = True, 0, sqlReaderTPForms.Item("EducationCess"))
                txtRelief.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Relief89")) = True, 0, sqlReaderTPForms.Item("Relief89"))
                txtTDSPrevEmployer.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDSPrevEmployer")) = True, 0, sqlReaderTPForms.Item("TDSPrevEmployer"))
                ' TaxPayable is shown in txtBCTT. btnSave_Click writes the same box back to
                ' TaxPayable.
                txtBCTT.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TaxPayable")) = True, 0, sqlReaderTPForms.Item("TaxPayable"))
                txtPlace.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Place")) = True, "", sqlReaderTPForms.Item("Place"))
                ' The Date column is shown as text. btnSave_Click saves txtDate.Text back
                ' unchanged.
                txtDate.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Date")) = True, "", sqlReaderTPForms.Item("Date"))
                txtRespFullName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("FullName")) = True, "", sqlReaderTPForms.Item("FullName"))
                txtRespDeisgnation.Text = IIf(IsDBNull(sqlReaderTPForms.Item("VerifyDesignation")) = True, "", sqlReaderTPForms.Item("VerifyDesignation"))
                ' The PAN column is shown in txtGirNo, and btnSave_Click writes txtGirNo back to
                ' PAN.
                txtGirNo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PAN")) = True, "", sqlReaderTPForms.Item("PAN"))
                cboTan.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Tan")) = True, "", sqlReaderTPForms.Item("Tan"))
                cboverificationName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDSAuthority")) = True, "", sqlReaderTPForms.Item("TDSAuthority"))
                cboFather.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDSAuthFather")) = True, "", sqlReaderTPForms.Item("TDSAuthFather"))
                cboAuthorityDesignation.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDSAuthDesignation")) = True, "", sqlReaderTPForms.Item("TDSAuthDesignation"))
                ' Puts the loaded number on screen. With a nonzero number here, btnSave_Click
                ' skips GenerateFormSrNo and replaces this certificate's rows instead of creating
                ' a new certificate.
                txtFormSrNo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("FormSrNo")) = True, "", sqlReaderTPForms.Item("FormSrNo"))
                cboDesignation.Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployeeDesignation")) = True, "", sqlReaderTPForms.Item("EmployeeDesignation"))
                txtCITAdrr.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CITAddr")) = True, "", sqlReaderTPForms.Item("CITAddr"))
                txtCITCity.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CITCity")) = True, "", sqlReaderTPForms.Item("CITCity"))
                txtCITPin.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CITPin")) = True, "", sqlReaderTPForms.Item("CITPin"))
            End If
            sqlReaderTPForms.Close()
            ' Rows whose Quarter is null or a single space are excluded. There is no ORDER BY, so
            ' if a quarter appears twice, the row read last wins.
            StrSql = "Select Quarter, ReceiptNoOFOrigTDS, AmtOfTaxDeduc, AmtOfTaxDeposit From [FormNo16NewSummTDS] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY And FormSrNo = @FormSrNo And  Quarter Is Not Null And Quarter <> ' '"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboAssessmentYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@FormSrNo", lnFormSrNo)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' With no matching quarter rows, none of the quarter boxes are touched.
            If sqlReaderTPForms.HasRows = True Then
                While sqlReaderTPForms.Read
                    ' Values other than Q1 to Q4 are ignored. Quarter fields are not cleared
                    ' beforehand, so a quarter missing from the table keeps its previous values.
                    Select Case sqlReaderTPForms.Item("Quarter")
                        Case "Q1"
                            ' Sets the quarter combo's label. btnSave_Click does not read these
                            ' combos; it derives the quarter name from the position of the text
                            ' boxes.
                            cboQuarter1.Text = "Q1"
                            txtReceiptNo1.Text = IIf(IsDBNull(sqlReaderTPForms.Item("ReceiptNoOFOrigTDS")) = True, "", sqlReaderTPForms.Item("ReceiptNoOFOrigTDS"))
                            ' Null amounts here show as blank, not 0 as in the header fields.
                            txtTdsAmtdeduc1.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtOfTaxDeduc")) = True, "", sqlReaderTPForms.Item("AmtOfTaxDeduc"))
                            txtTdsAmtdepost1.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtOfTaxDeposit")) = True, "", sqlReaderTPForms.Item("AmtOfTaxDeposit"))
                        Case "Q2"
                            cboQuarter2.Text = "Q2"
                            txtReceiptNo2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("ReceiptNoOFOrigTDS")) = True, "", sqlReaderTPForms.Item("ReceiptNoOFOrigTDS"))
                            txtTdsAmtdeduc2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtOfTaxDeduc")) = True, "", sqlReaderTPForms.Item("AmtOfTaxDeduc"))
                            txtTdsAmtdepost2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtOfTaxDeposit")) = True, "", sqlReaderTPForms.Item("AmtOfTaxDeposit"))
                        Case "Q3"
                            cboQuarter3.Text = "Q3"
                            txtReceiptNo3.Text = IIf(IsDBNull(sqlReaderTPForms.Item("ReceiptNoOFOrigTDS")) = True, "", sqlReaderTPForms.Item("ReceiptNoOFOrigTDS"))
                            txtTdsAmtdeduc3.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtOfTaxDeduc")) = True, "", sqlReaderTPForms.Item("AmtOfTaxDeduc"))
                            txtTdsAmtdepost3.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtOfTaxDeposit")) = True, "", sqlReaderTPForms.Item("AmtOfTaxDeposit"))
                        Case "Q4"
                            cboQuarter4.Text = "Q4"
                            txtReceiptNo4.Text = IIf(IsDBNull(sqlReaderTPForms.Item("ReceiptNoOFOrigTDS")) = True, "", sqlReaderTPForms.Item("ReceiptNoOFOrigTDS"))
                            txtTdsAmtdeduc4.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtOfTaxDeduc")) = True, "", sqlReaderTPForms.Item("AmtOfTaxDeduc"))
                            txtTdsAmtdepost4.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmtOfTaxDeposit")) = True, "", sqlReaderTPForms.Item("AmtOfTaxDeposit"))
                    End Select
                End While
            End If
            ' Last reader of the method. The Finally block closes it once more.
            sqlReaderTPForms.Close()
        Catch ex As Exception
            ' The error is logged and not rethrown, so grids and fields already filled stay as
            ' loaded.
            Errors.LogError(ex.Message, "LoadForm16Corporate", True)
        Finally
            ' Clears the shared command text and command reference. The reader itself is still
            ' closed on the next line through sqlReaderTPForms.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' Closes the reader again so an exception in mid-read does not leave it open on the
            ' shared connection; closing an already closed reader has no effect.
            sqlReaderTPForms.Close()
            ' Cleared on every exit, including after an error, so the flag never stays set once
            ' the load ends.
            Me.blnFormLoading = False
            ' Restores the cursor on every exit, matching the WaitCursor set at the start of the
            ' Try.
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

#Region "Saving and deleting the certificate"
    ''' <summary>The detail tables of a certificate and its header, keyed by AssesseeNo, AY and FormSrNo.</summary>
    Private ReadOnly strForm16Tables() As String = {"[Form16DedUnderSection10]", "[FormNo16OtherDeduction]", "[FormNo16newChapVIADeduction]", "[FormNo16newTdsBIN]", "[FormNo16newTdsCIN]", "[FormNo16NewSummTDS]", "[FormNo16NewCorp]"}

    ''' <summary>A statement with the certificate key (@AssesseeNo, @AY, @FormSrNo) filled in.</summary>
    Private Function NewForm16Command(ByVal strStatement As String, ByVal lngFormSrNo As Long) As SqlCommand
        Dim cmdForm16 As New SqlCommand(strStatement, cnTpForms)
        cmdForm16.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
        cmdForm16.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboAssessmentYear.Text, 4))
        ' FormSrNo is passed as a Long here, while LoadForm16Corporate passes the string it
        ' receives.
        cmdForm16.Parameters.AddWithValue("@FormSrNo", lngFormSrNo)
        Return cmdForm16
    End Function

    ''' <summary>
    ''' Saves the certificate on screen (a new one gets the next FormSrNo of the year): its header
    ''' fields, the quarterly TDS summary and the rows of its grids replace what was saved, in the
    ''' tables and columns the certificate is loaded from.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Users in read-only mode without admin level leave silently, with no message.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        ' SelectedIndex -1 means no year is chosen from the list. AY itself is taken from the
        ' combo's text by NewForm16Command.
        If cboAssessmentYear.SelectedIndex = -1 Then
            MsgBox("Select the Assessment Year.", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The employee name is the only field required before saving. All other fields may be
        ' blank and are stored as 0 or empty text.
        If Trim(cboEmpName.Text) = "" Then
            MsgBox("Select the Employee.", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim cmdForm16 As SqlCommand
        Dim intRow As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Val of blank or non-numeric text is 0, and that triggers GenerateFormSrNo. The next
            ' line reads the number back from txtFormSrNo, so the number used is whatever that box
            ' holds after the call.
            If Val(txtFormSrNo.Text) = 0 Then GenerateFormSrNo()
            Dim lngFormSrNo As Long = Val(txtFormSrNo.Text)
            ' Every table's rows for this key are removed first, so the inserts below replace the
            ' saved certificate instead of adding duplicate rows. For a newly generated number,
            ' nothing matches and nothing is deleted.
            For Each strTable As String In strForm16Tables
                NewForm16Command("Delete From " & strTable & " Where AssesseeNo=@AssesseeNo And AY=@AY And FormSrNo=@FormSrNo", lngFormSrNo).ExecuteNonQuery()
            Next

            ' The column list matches the columns LoadForm16Corporate reads from FormNo16NewCorp,
            ' so a saved certificate reloads into the same boxes.
            cmdForm16 = NewForm16Command("Insert Into [FormNo16NewCorp] (AssesseeNo,AY,FormSrNo,[EmployeeName],[SalaryA],[SalaryB],[SalaryC],[Allowance],[Balance],[PrevEmployerTaxableIncome],[EntAllow],[TaxOnEmployment],[AggregateDed],[SalaryIncome],[OtherIncome],[GrossIncome],[Ded80CCF],[TotalDeduction],[TotalIncome],[TaxOnTotalIncome],[EducationCess],[Relief89],[TDSPrevEmployer],[TaxPayable],[Place],[Date],[FullName],[VerifyDesignation],[PAN],[Tan],[TDSAuthority],[TDSAuthFather],[TDSAuthDesignation],[EmployeeDesignation],[CITAddr],[CITCity],[CITPin]) Values (@AssesseeNo,@AY,@FormSrNo,@EmployeeName,@SalaryA,@SalaryB,@SalaryC,@Allowance,@Balance,@PrevEmployerTaxableIncome,@EntAllow,@TaxOnEmployment,@AggregateDed,@SalaryIncome,@OtherIncome,@GrossIncome,@Ded80CCF,@TotalDeduction,@TotalIncome,@TaxOnTotalIncome,@EducationCess,@Relief89,@TDSPrevEmployer,@TaxPayable,@Place,@Date,@FullName,@VerifyDesignation,@PAN,@Tan,@TDSAuthority,@TDSAuthFather,@TDSAuthDesignation,@EmployeeDesignation,@CITAddr,@CITCity,@CITPin)", lngFormSrNo)
            cmdForm16.Parameters.AddWithValue("@EmployeeName", cboEmpName.Text)
            ' Numeric boxes go through Val, which reads digits up to the first character it cannot
            ' parse. Blank gives 0, and "1,500" gives 1 because Val stops at the comma.
            cmdForm16.Parameters.AddWithValue("@SalaryA", Val(txtSalaryA.Text))
            cmdForm16.Parameters.AddWithValue("@SalaryB", Val(txtSalaryB.Text))
            cmdForm16.Parameters.AddWithValue("@SalaryC", Val(txtSalaryC.Text))
            cmdForm16.Parameters.AddWithValue("@Allowance", Val(txtLessAllowance.Text))
            cmdForm16.Parameters.AddWithValue("@Balance", Val(txtBalance.Text))
            cmdForm16.Parameters.AddWithValue("@PrevEmployerTaxableIncome", Val(txtPreviousEmployerTaxableIncome.Text))
            cmdForm16.Parameters.AddWithValue("@EntAllow", Val(txtEntertainmentAllowance.Text))
            cmdForm16.Parameters.AddWithValue("@TaxOnEmployment", Val(txtTaxOnEmployement.Text))
            cmdForm16.Parameters.AddWithValue("@AggregateDed", Val(txtAggrgate.Text))
            cmdForm16.Parameters.AddWithValue("@SalaryIncome", Val(txtSalaryIncome.Text))
            cmdForm16.Parameters.AddWithValue("@OtherIncome", Val(txtAnyOtherIncomeOfEmp.Text))
            cmdForm16.Parameters.AddWithValue("@GrossIncome", Val(txtGrossTotalIncome.Text))
            cmdForm16.Parameters.AddWithValue("@Ded80CCF", Val(txt80CCF.Text))
            ' TotalDeduction comes from txtAggrgateDeduction. On load, that box is filled from the
            ' same column after the grid-based sum.
            cmdForm16.Parameters.AddWithValue("@TotalDeduction", Val(txtAggrgateDeduction.Text))
            cmdForm16.Parameters.AddWithValue("@TotalIncome", Val(txtTotalIncome.Text))
            cmdForm16.Parameters.AddWithValue("@TaxOnTotalIncome", Val(txtTaxOntotalIncome.Text))
            cmdForm16.Parameters.AddWithValue("@EducationCess", Val(txtEC.Text))
            cmdForm16.Parameters.AddWithValue("@Relief89", Val(txtRelief.Text))
            cmdForm16.Parameters.AddWithValue("@TDSPrevEmployer", Val(txtTDSPrevEmployer.Text))
            cmdForm16.Parameters.AddWithValue("@TaxPayable", Val(txtBCTT.Text))
            ' Text fields are stored exactly as shown, without trimming. Only the grid and quarter
            ' text values below are trimmed.
            cmdForm16.Parameters.AddWithValue("@Place", txtPlace.Text)
            cmdForm16.Parameters.AddWithValue("@Date", txtDate.Text)
            cmdForm16.Parameters.AddWithValue("@FullName", txtRespFullName.Text)
            cmdForm16.Parameters.AddWithValue("@VerifyDesignation", txtRespDeisgnation.Text)
            cmdForm16.Parameters.AddWithValue("@PAN", txtGirNo.Text)
            cmdForm16.Parameters.AddWithValue("@Tan", cboTan.Text)
            cmdForm16.Parameters.AddWithValue("@TDSAuthority", cboverificationName.Text)
            cmdForm16.Parameters.AddWithValue("@TDSAuthFather", cboFather.Text)
            cmdForm16.Parameters.AddWithValue("@TDSAuthDesignation", cboAuthorityDesignation.Text)
            cmdForm16.Parameters.AddWithValue("@EmployeeDesignation", cboDesignation.Text)
            cmdForm16.Parameters.AddWithValue("@CITAddr", txtCITAdrr.Text)
            cmdForm16.Parameters.AddWithValue("@CITCity", txtCITCity.Text)
            cmdForm16.Parameters.AddWithValue("@CITPin", txtCITPin.Text)
            ' An exception in any statement jumps to the Catch. Later inserts are then not run,
            ' and the success message is not shown.
            cmdForm16.ExecuteNonQuery()

            ' Row n holds the receipt, deducted and deposited boxes of quarter n+1. The order must
            ' stay Q1 to Q4, because the quarter name is built from the index.
            Dim txtQuarters()() As Control = {New Control() {txtReceiptNo1, txtTdsAmtdeduc1, txtTdsAmtdepost1}, New Control() {txtReceiptNo2, txtTdsAmtdeduc2, txtTdsAmtdepost2}, _
                                              New Control() {txtReceiptNo3, txtTdsAmtdeduc3, txtTdsAmtdepost3}, New Control() {txtReceiptNo4, txtTdsAmtdeduc4, txtTdsAmtdepost4}}
            For intQuarter As Integer = 0 To 3
                ' A quarter is saved only if its receipt is non-blank or either amount is nonzero.
                ' A quarter left all blank gets no row, so on reload its boxes keep their earlier
                ' contents.
                If Trim(txtQuarters(intQuarter)(0).Text) <> "" Or Val(txtQuarters(intQuarter)(1).Text) <> 0 Or Val(txtQuarters(intQuarter)(2).Text) <> 0 Then
                    cmdForm16 = NewForm16Command("Insert Into [FormNo16NewSummTDS] (AssesseeNo,AY,FormSrNo,Quarter,ReceiptNoOFOrigTDS,AmtOfTaxDeduc,AmtOfTaxDeposit) Values (@AssesseeNo,@AY,@FormSrNo,@Quarter,@Receipt,@Deducted,@Deposited)", lngFormSrNo)
                    ' Index 0 gives "Q1" and index 3 gives "Q4". These are the labels matched by
                    ' the Select Case in LoadForm16Corporate.
                    cmdForm16.Parameters.AddWithValue("@Quarter", "Q" & (intQuarter + 1).ToString)
                    cmdForm16.Parameters.AddWithValue("@Receipt", Trim(txtQuarters(intQuarter)(0).Text))
                    cmdForm16.Parameters.AddWithValue("@Deducted", Val(txtQuarters(intQuarter)(1).Text))
                    cmdForm16.Parameters.AddWithValue("@Deposited", Val(txtQuarters(intQuarter)(2).Text))
                    cmdForm16.ExecuteNonQuery()
                End If
            Next

            ' Grids and tables are paired by position. The two arrays must keep the same length
            ' and order, or amounts would be written to the wrong table.
            Dim shtAmounts() As FarPoint.Win.Spread.SheetView = {SprLessAllownace_Sheet1, SprAnyOtherIncome_Sheet1}
            Dim strAmountTables() As String = {"[Form16DedUnderSection10]", "[FormNo16OtherDeduction]"}
            For intGrid As Integer = 0 To 1
                For intRow = 0 To shtAmounts(intGrid).NonEmptyRowCount - 1
                    ' Rows with a blank description are skipped, so an amount typed without a
                    ' description is not saved.
                    If Trim(shtAmounts(intGrid).Cells(intRow, 0).Text) <> "" Then
                        cmdForm16 = NewForm16Command("Insert Into " & strAmountTables(intGrid) & " (AssesseeNo,AY,FormSrNo,Description,Amount) Values (@AssesseeNo,@AY,@FormSrNo,@Description,@Amount)", lngFormSrNo)
                        cmdForm16.Parameters.AddWithValue("@Description", Trim(shtAmounts(intGrid).Cells(intRow, 0).Text))
                        ' Val of a blank amount cell is 0, so the row is stored with amount 0.
                        cmdForm16.Parameters.AddWithValue("@Amount", Val(shtAmounts(intGrid).Cells(intRow, 1).Text))
                        cmdForm16.ExecuteNonQuery()
                    End If
                Next
            Next

            For intRow = 0 To SprInvestment_Sheet1.NonEmptyRowCount - 1
                If Trim(SprInvestment_Sheet1.Cells(intRow, 0).Text) <> "" Then
                    ' UnderSection is fixed to '80CCE', the value LoadForm16Corporate uses to send
                    ' rows back to SprInvestment_Sheet1. GrossAmount and QualifyingAmt are not set
                    ' for these rows.
                    cmdForm16 = NewForm16Command("Insert Into [FormNo16newChapVIADeduction] (AssesseeNo,AY,FormSrNo,UnderSection,Description,SectionID,DeductibleAmt) Values (@AssesseeNo,@AY,@FormSrNo,'80CCE',@Description,@SectionID,@DeductibleAmt)", lngFormSrNo)
                    cmdForm16.Parameters.AddWithValue("@Description", Trim(SprInvestment_Sheet1.Cells(intRow, 0).Text))
                    cmdForm16.Parameters.AddWithValue("@SectionID", Trim(SprInvestment_Sheet1.Cells(intRow, 1).Text))
                    cmdForm16.Parameters.AddWithValue("@DeductibleAmt", Val(SprInvestment_Sheet1.Cells(intRow, 2).Text))
                    cmdForm16.ExecuteNonQuery()
                End If
            Next
            For intRow = 0 To sprDeductions_Sheet1.NonEmptyRowCount - 1
                If Trim(sprDeductions_Sheet1.Cells(intRow, 0).Text) <> "" Then
                    ' UnderSection is fixed to 'Others', the value that routes these rows back to
                    ' sprDeductions_Sheet1 on load.
                    cmdForm16 = NewForm16Command("Insert Into [FormNo16newChapVIADeduction] (AssesseeNo,AY,FormSrNo,UnderSection,Description,SectionID,GrossAmount,QualifyingAmt,DeductibleAmt) Values (@AssesseeNo,@AY,@FormSrNo,'Others',@Description,@SectionID,@GrossAmount,@QualifyingAmt,@DeductibleAmt)", lngFormSrNo)
                    cmdForm16.Parameters.AddWithValue("@Description", Trim(sprDeductions_Sheet1.Cells(intRow, 0).Text))
                    cmdForm16.Parameters.AddWithValue("@SectionID", Trim(sprDeductions_Sheet1.Cells(intRow, 1).Text))
                    cmdForm16.Parameters.AddWithValue("@GrossAmount", Val(sprDeductions_Sheet1.Cells(intRow, 2).Text))
                    cmdForm16.Parameters.AddWithValue("@QualifyingAmt", Val(sprDeductions_Sheet1.Cells(intRow, 3).Text))
                    cmdForm16.Parameters.AddWithValue("@DeductibleAmt", Val(sprDeductions_Sheet1.Cells(intRow, 4).Text))
                    cmdForm16.ExecuteNonQuery()
                End If
            Next

            ' Unlike the grids above, BIN rows have no blank check. Each row the loop covers is
            ' inserted, and a blank row stores 0 and empty strings.
            For intRow = 0 To SprTDSBIN_Sheet1.NonEmptyRowCount - 1
                cmdForm16 = NewForm16Command("Insert Into [FormNo16newTdsBIN] (AssesseeNo,AY,FormSrNo,TaxDepResEmpBIN,ReceiptNoFrm24G,DDoSeqNo,DateOfTaxDepos) Values (@AssesseeNo,@AY,@FormSrNo,@Tax,@Receipt,@DDOSeqNo,@DateOfTaxDepos)", lngFormSrNo)
                ' Val turns the BIN text into a number. A blank cell stores 0, which is also how a
                ' null BIN is shown on load.
                cmdForm16.Parameters.AddWithValue("@Tax", Val(SprTDSBIN_Sheet1.Cells(intRow, 0).Text))
                cmdForm16.Parameters.AddWithValue("@Receipt", SprTDSBIN_Sheet1.Cells(intRow, 1).Text)
                cmdForm16.Parameters.AddWithValue("@DDOSeqNo", SprTDSBIN_Sheet1.Cells(intRow, 2).Text)
                cmdForm16.Parameters.AddWithValue("@DateOfTaxDepos", SprTDSBIN_Sheet1.Cells(intRow, 3).Text)
                cmdForm16.ExecuteNonQuery()
            Next
            ' CIN rows follow the same rule as BIN rows: no blank check, and the CIN is stored
            ' through Val.
            For intRow = 0 To SprTDSCIN_Sheet1.NonEmptyRowCount - 1
                cmdForm16 = NewForm16Command("Insert Into [FormNo16newTdsCIN] (AssesseeNo,AY,FormSrNo,TaxDepResEmpCIN,BSRCode,DateOfTaxDeposCIN,ChallanSrNo) Values (@AssesseeNo,@AY,@FormSrNo,@Tax,@BSRCode,@DateOfTaxDepos,@ChallanSrNo)", lngFormSrNo)
                cmdForm16.Parameters.AddWithValue("@Tax", Val(SprTDSCIN_Sheet1.Cells(intRow, 0).Text))
                cmdForm16.Parameters.AddWithValue("@BSRCode", SprTDSCIN_Sheet1.Cells(intRow, 1).Text)
                cmdForm16.Parameters.AddWithValue("@DateOfTaxDepos", SprTDSCIN_Sheet1.Cells(intRow, 2).Text)
                cmdForm16.Parameters.AddWithValue("@ChallanSrNo", SprTDSCIN_Sheet1.Cells(intRow, 3).Text)
                cmdForm16.ExecuteNonQuery()
            Next

            ' Writes the number used back to the box. A further save of this form then deletes and
            ' reinserts the same certificate rather than generating a new number.
            txtFormSrNo.Text = lngFormSrNo.ToString
            ' Reached only after every delete and insert has succeeded. After an error,
            ' TPFormMain.blnUpdate keeps its previous value.
            TPFormMain.blnUpdate = False
            MsgBox("Form 16 saved.", MsgBoxStyle.Information)
        Catch ex As Exception
            ' The error is logged and not rethrown. Tables deleted or inserted before the failure
            ' stay as they are, and the form keeps the values shown.
            Errors.LogError(ex.Message, "btnSave_Click", True)
        Finally
            StrSql = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>Deletes the certificate on screen from the header and detail tables and clears the form.</summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Same permission gate as btnSave_Click: read-only users without admin level cannot
        ' delete.
        If blnReadOnly = True And blnAdminLevel = False Then Exit Sub
        Dim lngFormSrNo As Long = Val(txtFormSrNo.Text)
        ' A FormSrNo of 0 means no saved certificate is on screen, so there is nothing to delete.
        ' A missing year would give no AY for the key.
        If lngFormSrNo = 0 Or cboAssessmentYear.SelectedIndex = -1 Then Exit Sub
        ' When DeleteSecurity is on, the dialog runs modally first. Its outcome is read from
        ' TPFormMain.ExitWithoutDeletion after ShowDialog returns.
        If TPFormMain.DeleteSecurity = True Then
            dlgCheckWhileDeletion.ShowDialog()
            If TPFormMain.ExitWithoutDeletion = True Then Exit Sub
        End If
        ' Only a Yes answer continues. No leaves every table untouched.
        If MsgBox("Do you want to delete the Form 16 of " & cboEmpName.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
        Try
            ' Uses the same table list and key as the delete step in btnSave_Click, so header and
            ' detail rows are removed together.
            For Each strTable As String In strForm16Tables
                NewForm16Command("Delete From " & strTable & " Where AssesseeNo=@AssesseeNo And AY=@AY And FormSrNo=@FormSrNo", lngFormSrNo).ExecuteNonQuery()
            Next
        Catch ex As Exception
            Errors.LogError(ex.Message, "btnDelete_Click", True)
            ' On failure the form is neither reset nor refreshed, so the certificate stays on
            ' screen.
            Exit Sub
        End Try
        ' After a successful delete the form is reset. The year's change handler is then run with
        ' this click's sender and arguments.
        ResetForm16Corporate()
        cboAssessmentYear_SelectedIndexChanged(sender, e)
    End Sub
#End Region
End Class
