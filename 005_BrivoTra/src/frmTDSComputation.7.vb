' Saves the TDS grid back to the database one row at a time and rebuilds each employee's monthly
' TDS adjustment schedule. For each row it inserts or updates the yearly computation record, then
' stores gross salary, tax, cess and deductions on that record. It then takes one of two paths.
' Rows marked for estimation spread the remaining tax over the months still due. Rows marked for
' year-to-date adjustment write the actual tax into the next open month. All commands share the
' TPFormMain command and connection fields and are keyed by the @EmployeeID and @FY parameters
' added by AddEmployeeFYParameters.
Imports System.Data.SqlClient

Partial Public Class frmTDSComputation
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Walks grid rows from intUpdatedRow up to intRowsLimit - 1, excluding the limit. For each row
	''' with an employee ID it upserts the computation record, then rewrites rows in [Employee TDS
	''' Adjustment Details]. The data sets dsTDSDeducted, dsPAYScale and dsSalaryCalculated must
	''' already be filled, because they are read by employee ID. Each row is tagged as saved when
	''' done.
	''' </summary>
	Private Sub SaveTDSDetails(ByVal intRowsLimit As Integer)
		Try
			Dim intEmployeeTaxComputation As Integer
			Dim intYTDTaxComputation As Integer
			Dim intYTDTDSAdjustment As Integer

			' The wait cursor is set before the read-only check, but Exit Sub inside Try still
			' runs Finally, so the cursor is restored.
			Me.Cursor = Cursors.WaitCursor
			Dim TDSkl As New SqlDataAdapter
			Dim ds153 As New DataSet
			Dim dtTDS As New DataTable

			If TPFormMain.blnReadOnly = True And TPFormMain.blnAdminLevel = False Then
				Exit Sub
			End If
			' The start row comes from intUpdatedRow, which is set to -1 only after the whole loop
			' finishes.
			For intRow = intUpdatedRow To intRowsLimit - 1

				' Rows with a blank employee ID are skipped but still reach NextTDSRow, so they
				' are tagged as saved too.
				If sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text <> "" Then
					Dim objRow As DataRow
					Dim dblNetTax As Double
					Dim dblSurcharge As Double
					Dim dblEducationCess As Double
					Dim dblTotalTDS As Double
					Dim dblTDSDeducted As Double
					Dim intMonthsRemaining As Integer
					Dim dtDOJ As Date
					Dim intNewTDSAdjustmentMonthID As Integer
					Dim curTDSADeducted As Integer

					' Locals declared inside a loop keep their values between iterations, so both
					' flags are reset for every row.
					intEmployeeTaxComputation = 0
					intYTDTDSAdjustment = 0

					' Column 1 is stored as 1/0 in IsOptForNewTaxSlabUnderSec115BAC, and column 2
					' is stored in EstimateTDSType.
					If sprEmployeeTDSSheet_Sheet1.Cells(intRow, 1).Value = True Then
						intYTDTaxComputation = 1
					Else
						intYTDTaxComputation = 0
					End If

					If sprEmployeeTDSSheet_Sheet1.Cells(intRow, 2).Value = True Then
						intEmployeeTaxComputation = 1
					End If

					' Column 5 wins over column 6. YtoDTDSType becomes 2 for column 5, 3 for
					' column 6, and 0 when neither is checked.
					If sprEmployeeTDSSheet_Sheet1.Cells(intRow, 5).Value = True Then
						intYTDTDSAdjustment = 2
					ElseIf sprEmployeeTDSSheet_Sheet1.Cells(intRow, 6).Value = True Then
						intYTDTDSAdjustment = 3
					End If

					' Existence probe for the yearly record. It decides between the insert and
					' update below.
					TPFormMain.StrSql = "Select FY From [Employee TDS Computation Details] Where " & _
										"DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID " & _
										"And FY=@FY"
					TPFormMain.CheckDatabaseConnection()
					TPFormMain.sqlCmdTPForms = New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
					AddEmployeeFYParameters(TPFormMain.sqlCmdTPForms, intRow)
					TPFormMain.sqlCmdTPForms.CommandTimeout = 0
					' ExecuteScalar returns Nothing when no row matches, so the record is created
					' the first time this employee and year are saved.
					If TPFormMain.sqlCmdTPForms.ExecuteScalar Is Nothing Then
						TPFormMain.sqlCmdTPForms = Nothing
						' The value order must match the column list. Estimate month (col 3),
						' estimated value (col 4), actual TDS from dblActualTDS, and TDS to pay
						' (col 10) are inlined; the employee assessee number comes from column 26.
						TPFormMain.StrSql = "Insert Into [Employee TDS Computation Details] " & _
													"(DeductorAssesseeNo,EmployeeID,IsOptForNewTaxSlabUnderSec115BAC,EstimateTDSType,EstimatesTDSMonth," & _
													"EstimatedTDSValue,YtoDTDSValue,YtoDTDSType,FY,TDSToPay,EmployeeAssesseeNo) " & _
													"Values (" & TPFormMain.intDeductorAssesseeNo.ToString & ",@EmployeeID," & intYTDTaxComputation.ToString & "," & intEmployeeTaxComputation.ToString & " ," & Val(CType(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Text, String)).ToString & "," & Val(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 4).Text).ToString & "," & dblActualTDS(intRow).ToString & "," & intYTDTDSAdjustment.ToString & ",@FY," & Val(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 10).Text).ToString & ",@EmployeeAssesseeNo)"
						TPFormMain.CheckDatabaseConnection()
						TPFormMain.sqlCmdTPForms = New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
						AddEmployeeFYParameters(TPFormMain.sqlCmdTPForms, intRow)
						TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@EmployeeAssesseeNo", sprEmployeeTDSSheet_Sheet1.Cells(intRow, 26).Text.ToString)
						TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
						TPFormMain.StrSql = Nothing
						TPFormMain.sqlCmdTPForms = Nothing
					Else
						TPFormMain.sqlCmdTPForms = Nothing
						' Updates the same fields as the insert, except the key columns and
						' EmployeeAssesseeNo.
						TPFormMain.StrSql = "Update  [Employee TDS Computation Details] Set EstimateTDSType=" & intEmployeeTaxComputation.ToString & ",IsOptForNewTaxSlabUnderSec115BAC = " & intYTDTaxComputation.ToString & " ,EstimatesTDSMonth=" & Val(CType(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Text, String)).ToString & ",EstimatedTDSValue=" & Val(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 4).Text).ToString & " ,YtoDTDSValue=" & dblActualTDS(intRow).ToString & ",YtoDTDSType=" & intYTDTDSAdjustment.ToString & ",TDSToPay=" & Val(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 10).Text).ToString & " Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID And FY=@FY"

						TPFormMain.CheckDatabaseConnection()
						TPFormMain.sqlCmdTPForms = New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
						AddEmployeeFYParameters(TPFormMain.sqlCmdTPForms, intRow)
						TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
					End If
					' Form 16 and the challans read the computation's gross salary (column 12), the standard deduction (its tag),
					' the deduction under section 16(iii) (column 17) and its tax (column 4),
					' which holds the tax, with any surcharge, and the education cess on it (4% from 2018-2019, 3% before).
					Dim dblTax As Double = Math.Round(Val(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 4).Text) * 100 / If(cboFinancialYear.Text >= "2018-2019", 104, 103))
					' Runs after the upsert, so the record it targets already exists.
					TPFormMain.sqlCmdTPForms = New SqlCommand("Update [Employee TDS Computation Details] Set GrossSalary=@GrossSalary,TAX=@TAX,EC=@EC,StandardDeduction=@StandardDeduction,Dedus16iii=@Dedus16iii Where DeductorAssesseeNo=@DeductorAssesseeNo And EmployeeID=@EmployeeID And FY=@FY", TPFormMain.cnTpForms)
					AddEmployeeFYParameters(TPFormMain.sqlCmdTPForms, intRow)
					TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@DeductorAssesseeNo", TPFormMain.intDeductorAssesseeNo)
					TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@GrossSalary", Val(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 12).Text))
					TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@TAX", dblTax)
					' EC is taken as the remainder, so TAX + EC always equals column 4 exactly,
					' even after rounding TAX (10400 - 10000 = 400).
					TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@EC", Val(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 4).Text) - dblTax)
					' The standard deduction is kept in the Tag of the gross salary cell, not in a
					' column of its own.
					TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@StandardDeduction", Val(CStr(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 12).Tag)))
					TPFormMain.sqlCmdTPForms.Parameters.AddWithValue("@Dedus16iii", Val(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 17).Text))
					TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
					' Estimate path: neither year-to-date box ticked, estimate box ticked, a
					' positive estimate month in column 3, and a non-negative tax in column 4.
					If sprEmployeeTDSSheet_Sheet1.Cells(intRow, 5).Value = False And _
						sprEmployeeTDSSheet_Sheet1.Cells(intRow, 6).Value = False And _
						sprEmployeeTDSSheet_Sheet1.Cells(intRow, 2).Value = True And _
						Val(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Text) > 0 And _
						Val(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 4).Text) >= 0 Then

						dblNetTax = Val(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 4).Text)
						dblTDSDeducted = 0
						curTDSADeducted = 0
						' To Check the lesser FY Tax is Deducted or Not
						If dsTDSDeducted.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "").Length > 0 Then
							' The first column of the matching dsTDSDeducted row holds tax already
							' deducted this year. It is subtracted from the yearly tax, and a null
							' reads as 0.
							dblTDSDeducted = IIf(IsDBNull(dsTDSDeducted.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "")(0)(0)) = True, 0, dsTDSDeducted.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "")(0)(0))
							' Reads the third column of the same row, or 0 when the first column
							' is null. The value is later subtracted from the months remaining, so
							' it counts months already deducted.
							curTDSADeducted = IIf(IsDBNull(dsTDSDeducted.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "")(0)(0)) = True, 0, dsTDSDeducted.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "")(0)(2))
						End If
						dblNetTax = dblNetTax - dblTDSDeducted
						' Also proceeds when the balance is negative but some tax was already
						' deducted, so an over-deduction is spread as negative monthly amounts.
						If dblNetTax >= 0 Or dblTDSDeducted > 0 Then
							' The months left to deduct are counted from the joining date in
							' column 28, compared against the start and end years of the financial
							' year text.
							If IsDate(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 28).Text) = True Then
								dtDOJ = DateValue(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 28).Text)
								' Joined before the year's start year: all 12 months remain,
								' starting at month ID 0.
								If Year(dtDOJ) < Strings.Left(cboFinancialYear.Text, 4) Then
									intMonthsRemaining = 12
									intNewTDSAdjustmentMonthID = 0
								ElseIf Year(dtDOJ) > Strings.Right(cboFinancialYear.Text, 4) Then
									intMonthsRemaining = 0
								ElseIf strMonthStart = "MAR" Then
									If Month(dtDOJ) >= 3 And Month(dtDOJ) <= 12 Then
										intMonthsRemaining = 13 - (Month(dtDOJ) - 2)
										intNewTDSAdjustmentMonthID = Month(dtDOJ) - 3
									ElseIf (Month(dtDOJ) >= 1 And Month(dtDOJ) <= 2) And Year(dtDOJ) = Strings.Right(cboFinancialYear.Text, 4) Then
										intMonthsRemaining = 13 - (Month(dtDOJ) + 10)
										intNewTDSAdjustmentMonthID = Month(dtDOJ) + 9
									Else
										intMonthsRemaining = 12
										intNewTDSAdjustmentMonthID = 0
									End If
								Else
									' April-start year, with month ID 0 = APR through 11 = MAR.
									' Joining in July gives 13 - 4 = 9 months from ID 3. Joining
									' in February of the end year gives 2 months from ID 10.
									If Month(dtDOJ) >= 4 And Month(dtDOJ) <= 12 Then
										intMonthsRemaining = 13 - (Month(dtDOJ) - 3)
										intNewTDSAdjustmentMonthID = Month(dtDOJ) - 4
									ElseIf (Month(dtDOJ) >= 1 And Month(dtDOJ) <= 3) And Year(dtDOJ) = Strings.Right(cboFinancialYear.Text, 4) Then
										intMonthsRemaining = 13 - (Month(dtDOJ) + 9)
										intNewTDSAdjustmentMonthID = Month(dtDOJ) + 8
									Else
										intMonthsRemaining = 12
										intNewTDSAdjustmentMonthID = 0
									End If
								End If
							Else
								' A missing or unparseable joining date is treated as a full year.
								intMonthsRemaining = 12
								intNewTDSAdjustmentMonthID = 0
							End If
							' Months already deducted are removed from the count. For example, 12
							' - 3 leaves 9 months to share the balance.
							intMonthsRemaining = intMonthsRemaining - curTDSADeducted
							' Strips the cess back out to get base tax. For example, 52000 / 104 *
							' 100 = 50000, with 2000 cess.
							If cboFinancialYear.Text >= "2018-2019" Then
								dblTotalTDS = (dblNetTax / 104) * 100
							Else
								dblTotalTDS = (dblNetTax / 103) * 100
							End If

							dblSurcharge = 0
							If cboFinancialYear.Text >= "2018-2019" Then
								dblEducationCess = (dblTotalTDS + dblSurcharge) * 0.04
								' Pension rows (column 3 tag = 1) carry a 10% surcharge before
								' cess, so the divisor is 110 * 1.04 = 114.4. For example, 114400
								' gives tax 100000, surcharge 10000 and cess 4400.
								If Val(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Tag) = 1 Then ''''For Pension '''''
									dblTotalTDS = (dblNetTax / 114.4) * 100
									dblSurcharge = dblTotalTDS * 0.1
									dblEducationCess = (dblTotalTDS + dblSurcharge) * 0.04
								ElseIf dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "").Length > 0 Then
									If IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "")(0)("SurchargeApplicable")) = True, 0, dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "")(0)("SurchargeApplicable")) = 1 Then
										dblTotalTDS = (dblNetTax / 114.4) * 100
										dblSurcharge = dblTotalTDS * 0.1
										dblEducationCess = (dblTotalTDS + dblSurcharge) * 0.04
									End If
								End If
							Else
								' Before 2018-2019 the cess is 3%, and the surcharge divisor is
								' 110 * 1.03 = 113.3.
								dblEducationCess = (dblTotalTDS + dblSurcharge) * 0.03
								' Pension Scheme Employee
								If Val(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 3).Tag) = 1 Then
									dblTotalTDS = (dblNetTax / 113.3) * 100
									dblSurcharge = dblTotalTDS * 0.1
									dblEducationCess = (dblTotalTDS + dblSurcharge) * 0.03
								ElseIf dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "").Length > 0 Then
									If IIf(IsDBNull(dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "")(0)("SurchargeApplicable")) = True, 0, dsPAYScale.Tables(0).Select("EmployeeId=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "")(0)("SurchargeApplicable")) = 1 Then
										dblTotalTDS = (dblNetTax / 113.3) * 100
										dblSurcharge = dblTotalTDS * 0.1
										dblEducationCess = (dblTotalTDS + dblSurcharge) * 0.03

									End If
								End If
							End If
							' With no months left, no adjustment rows are touched, and division by
							' zero is avoided.
							If intMonthsRemaining > 0 Then
								dblTotalTDS = Math.Round(dblTotalTDS / intMonthsRemaining, 2)
								If dblSurcharge > 0 Then
									dblSurcharge = Math.Round(dblSurcharge / intMonthsRemaining, 2)
								End If
								dblEducationCess = Math.Round(dblEducationCess / intMonthsRemaining, 2)

								' The monthly total is rebuilt from the rounded parts. For
								' example, 50000 and 2000 over 12 months give 4166.67 + 166.67 =
								' 4333.34.
								dblNetTax = dblTotalTDS + dblSurcharge + dblEducationCess
								' To Check the lesser FY Tax is Deducted or Not

								If curTDSADeducted = 0 Then
									TPFormMain.StrSql = "Delete From [Employee TDS Adjustment Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID And  FY=@FY"
									TPFormMain.CheckDatabaseConnection()
									TPFormMain.sqlCmdTPForms = New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
									AddEmployeeFYParameters(TPFormMain.sqlCmdTPForms, intRow)
									TPFormMain.sqlCmdTPForms.CommandTimeout = 0
									TPFormMain.sqlCmdTPForms.ExecuteNonQuery()

									TPFormMain.StrSql = "Select * From [Employee TDS Adjustment Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID And  FY=@FY"
									TDSkl = Nothing
									' ds153 and dtTDS are reused across rows, so they are cleared
									' before the refill. The refill returns an empty table after
									' the delete above and supplies the schema for the new rows.
									ds153.Clear()
									dtTDS.Clear()
									TPFormMain.CheckDatabaseConnection()
									TDSkl = New SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
									AddEmployeeFYParameters(TDSkl.SelectCommand, intRow)
									TDSkl.Fill(ds153, "TDSAdjustment")
									dtTDS = ds153.Tables("TDSAdjustment")
									''Insert New rows for Adjustment
									For intNewTDSAdjustmentMonthID = intNewTDSAdjustmentMonthID To 11
										objRow = dtTDS.NewRow
										objRow("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
										objRow("EmployeeID") = sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text
										objRow("FY") = Strings.Left(cboFinancialYear.Text, 4)
										Dim MonthValue As String
										' Turns the month ID into an upper-case short month name.
										' A MAR-start year maps IDs 10 and 11 to January and
										' February and the others to ID + 3; an April-start year
										' maps IDs 9 to 11 to January to March and the others to
										' ID + 4.
										If strMonthStart = "MAR" Then
											If intNewTDSAdjustmentMonthID >= 10 And intNewTDSAdjustmentMonthID <= 11 Then
												MonthValue = "01/" & IIf(intNewTDSAdjustmentMonthID = 10, "01", "02") & "/1999"
											Else
												MonthValue = "01/" & (intNewTDSAdjustmentMonthID + 3).ToString & "/1999"
											End If
											objRow("MonthName") = UCase(MonthName(Month(DateValue(MonthValue)), True))
										Else
											If intNewTDSAdjustmentMonthID >= 9 And intNewTDSAdjustmentMonthID <= 11 Then
												MonthValue = "01/" & IIf(intNewTDSAdjustmentMonthID = 9, "01", IIf(intNewTDSAdjustmentMonthID = 10, "02", "03")) & "/1999"
											Else
												MonthValue = "01/" & (intNewTDSAdjustmentMonthID + 4).ToString & "/1999"
											End If
											objRow("MonthName") = UCase(MonthName(Month(DateValue(MonthValue)), True))
										End If
										' Amounts are filled in only when blnBifurcate is set.
										' Otherwise the rows carry just keys, month name and ID.
										If blnBifurcate = True Then
											objRow("Tax") = dblTotalTDS
											objRow("Surcharge") = dblSurcharge
											objRow("EC") = dblEducationCess
											objRow("TotalTDS") = dblNetTax
											objRow("TDSTYPEFlag") = intEmployeeTaxComputation
										End If
										objRow("MonthID") = intNewTDSAdjustmentMonthID
										dtTDS.Rows.Add(objRow)
									Next
									' The command builder derives the insert command from the
									' adapter's select, so Update writes the newly added rows.
									sqlQBuilder = New SqlCommandBuilder(TDSkl)
									TDSkl.Update(ds153, "TDSAdjustment")

								Else
									' Some tax already deducted: only with blnBifurcate set are
									' the months without an actual deduction in [Employee TDS
									' Details] rewritten with the new monthly amounts.
									If blnBifurcate = True Then
										TPFormMain.StrSql = "Update [Employee TDS Adjustment Details] Set Tax=" & dblTotalTDS.ToString & ",Surcharge=" & dblSurcharge.ToString & " ,EC=" & dblEducationCess.ToString & ",TotalTDS=" & dblNetTax.ToString & ",TDSTYPEFlag=" & intEmployeeTaxComputation.ToString & "  Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID And FY=@FY And  MonthName not In (Select Distinct MonthName From [Employee TDS Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID And  FY=@FY)"

										TPFormMain.CheckDatabaseConnection()
										TPFormMain.sqlCmdTPForms = New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
										AddEmployeeFYParameters(TPFormMain.sqlCmdTPForms, intRow)
										TPFormMain.sqlCmdTPForms.CommandTimeout = 0
										' Zero rows affected means no open month row exists. The
										' schedule is then rebuilt the same way as above, and the
										' months already deducted are overwritten with actual
										' figures.
										If TPFormMain.sqlCmdTPForms.ExecuteNonQuery() = 0 Then
											TPFormMain.StrSql = "Delete From [Employee TDS Adjustment Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID And  FY=@FY"
											TPFormMain.sqlCmdTPForms = New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
											AddEmployeeFYParameters(TPFormMain.sqlCmdTPForms, intRow)
											TPFormMain.sqlCmdTPForms.CommandTimeout = 0
											TPFormMain.sqlCmdTPForms.ExecuteNonQuery()


											TPFormMain.StrSql = "Select * From [Employee TDS Adjustment Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID And  FY=@FY"
											TDSkl = Nothing
											ds153.Clear()
											dtTDS.Clear()
											TPFormMain.CheckDatabaseConnection()
											TDSkl = New SqlDataAdapter(TPFormMain.StrSql, TPFormMain.cnTpForms)
											AddEmployeeFYParameters(TDSkl.SelectCommand, intRow)
											TDSkl.Fill(ds153, "TDSAdjustment")
											dtTDS = ds153.Tables("TDSAdjustment")
											''Insert New rows for Adjustment
											For intNewTDSAdjustmentMonthID = intNewTDSAdjustmentMonthID To 11
												objRow = dtTDS.NewRow
												objRow("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
												objRow("EmployeeID") = sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text
												objRow("FY") = Strings.Left(cboFinancialYear.Text, 4)
												Dim MonthValue As String
												If strMonthStart = "MAR" Then
													If intNewTDSAdjustmentMonthID >= 10 And intNewTDSAdjustmentMonthID <= 11 Then
														MonthValue = "01/" & IIf(intNewTDSAdjustmentMonthID = 10, "01", "02") & "/1999"
													Else
														MonthValue = "01/" & (intNewTDSAdjustmentMonthID + 3).ToString & "/1999"
													End If
													objRow("MonthName") = UCase(MonthName(Month(DateValue(MonthValue)), True))
												Else
													If intNewTDSAdjustmentMonthID >= 9 And intNewTDSAdjustmentMonthID <= 11 Then
														MonthValue = "01/" & IIf(intNewTDSAdjustmentMonthID = 9, "01", IIf(intNewTDSAdjustmentMonthID = 10, "02", "03")) & "/1999"
													Else
														MonthValue = "01/" & (intNewTDSAdjustmentMonthID + 4).ToString & "/1999"
													End If
													objRow("MonthName") = UCase(MonthName(Month(DateValue(MonthValue)), True))
												End If
												If blnBifurcate = True Then
													objRow("Tax") = dblTotalTDS
													objRow("Surcharge") = dblSurcharge
													objRow("EC") = dblEducationCess
													objRow("TotalTDS") = dblNetTax
													objRow("TDSTYPEFlag") = intEmployeeTaxComputation
												End If
												objRow("MonthID") = intNewTDSAdjustmentMonthID
												dtTDS.Rows.Add(objRow)
											Next
											sqlQBuilder = New SqlCommandBuilder(TDSkl)
											TDSkl.Update(ds153, "TDSAdjustment")

											' Joins on month name to copy each deducted month's
											' tax, surcharge and cess from [Employee TDS Details]
											' into the freshly built schedule.
											TPFormMain.StrSql = "Update [Employee TDS Adjustment Details] Set Tax=[Employee TDS Details].TDSDeducted,Surcharge=[Employee TDS Details].Surcharge, EC=[Employee TDS Details].EducationCess,TotalTDS=[Employee TDS Details].TDSDeducted + [Employee TDS Details].Surcharge + [Employee TDS Details].EducationCess  From [Employee TDS Details] Where [Employee TDS Adjustment Details].DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And  [Employee TDS Adjustment Details].EmployeeID=@EmployeeID And [Employee TDS Adjustment Details].FY=@FY And  [Employee TDS Adjustment Details].EmployeeID=[Employee TDS Details].EmployeeID And [Employee TDS Adjustment Details].DeductorAssesseeNo=[Employee TDS Details].DeductorAssesseeNo And [Employee TDS Adjustment Details].[MonthName]=[Employee TDS Details].[MonthName] And [Employee TDS Details].FY=@FY"
											TPFormMain.CheckDatabaseConnection()
											TPFormMain.sqlCmdTPForms = New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
											AddEmployeeFYParameters(TPFormMain.sqlCmdTPForms, intRow)
											TPFormMain.sqlCmdTPForms.CommandTimeout = 0
											TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
										End If
									End If
								End If
							End If
						End If

					ElseIf sprEmployeeTDSSheet_Sheet1.Cells(intRow, 5).Value = True Then
						' Year-to-date path: the actual tax for the row is split into base,
						' surcharge and cess. Column 7's tag selects the 10% surcharge split, and
						' the parts are rounded to 2 decimals.
						dblNetTax = dblActualTDS(intRow)
						If dblNetTax >= 0 Then
							If cboFinancialYear.Text >= "2018-2019" Then
								If Val(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 7).Tag) = 1 Then
									dblNetTax = Math.Round((dblNetTax / 114.4) * 100, 2)
									dblSurcharge = Math.Round(dblNetTax * 0.1, 2)
									dblEducationCess = Math.Round((dblNetTax + dblSurcharge) * 0.04, 2)
								Else
									dblNetTax = Math.Round((dblNetTax / 104) * 100, 2)
									dblSurcharge = 0
									dblEducationCess = Math.Round((dblNetTax + dblSurcharge) * 0.04, 2)
								End If
							Else
								If Val(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 7).Tag) = 1 Then
									dblNetTax = Math.Round((dblNetTax / 113.3) * 100, 2)
									dblSurcharge = Math.Round(dblNetTax * 0.1, 2)
									dblEducationCess = Math.Round((dblNetTax + dblSurcharge) * 0.03, 2)
								Else
									dblNetTax = Math.Round((dblNetTax / 103) * 100, 2)
									dblSurcharge = 0
									dblEducationCess = Math.Round((dblNetTax + dblSurcharge) * 0.03, 2)
								End If
							End If
						Else
							' A negative actual tax writes a zero row.
							dblNetTax = 0
							dblSurcharge = 0
							dblEducationCess = 0
						End If
						dblTotalTDS = dblNetTax + dblSurcharge + dblEducationCess

						'IF Salary is not Calculated Get the current month and run TDS from current month to current financial year end month
						If dsSalaryCalculated.Tables(0).Select("EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "").Length = 0 Then
							If IsDate(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 28).Text) = True Then
								dtDOJ = DateValue(sprEmployeeTDSSheet_Sheet1.Cells(intRow, 28).Text)
								If Year(dtDOJ) < Strings.Left(cboFinancialYear.Text, 4) Then
									intMonthsRemaining = 12
									intNewTDSAdjustmentMonthID = 0
								ElseIf Year(dtDOJ) > Strings.Right(cboFinancialYear.Text, 4) Then
									intMonthsRemaining = 0
								ElseIf strMonthStart = "MAR" Then
									If Month(dtDOJ) >= 3 And Month(dtDOJ) <= 12 Then
										intMonthsRemaining = 13 - (Month(dtDOJ) - 2)
										intNewTDSAdjustmentMonthID = Month(dtDOJ) - 3
									ElseIf (Month(dtDOJ) >= 1 And Month(dtDOJ) <= 2) And Year(dtDOJ) = Strings.Right(cboFinancialYear.Text, 4) Then
										intMonthsRemaining = 13 - (Month(dtDOJ) + 10)
										intNewTDSAdjustmentMonthID = Month(dtDOJ) + 9
									Else
										intMonthsRemaining = 12
										intNewTDSAdjustmentMonthID = 0
									End If
								Else
									If Month(dtDOJ) >= 4 And Month(dtDOJ) <= 12 Then
										intMonthsRemaining = 13 - (Month(dtDOJ) - 3)
										intNewTDSAdjustmentMonthID = Month(dtDOJ) - 4
									ElseIf (Month(dtDOJ) >= 1 And Month(dtDOJ) <= 3) And Year(dtDOJ) = Strings.Right(cboFinancialYear.Text, 4) Then
										intMonthsRemaining = 13 - (Month(dtDOJ) + 9)
										intNewTDSAdjustmentMonthID = Month(dtDOJ) + 8
									Else
										intMonthsRemaining = 12
										intNewTDSAdjustmentMonthID = 0
									End If
								End If
							Else
								intMonthsRemaining = 12
								intNewTDSAdjustmentMonthID = 0
							End If
						Else
							' When salary has been calculated, the adjustment goes into the month
							' after the highest calculated MonthID. A null maximum counts as -1,
							' so it starts at month 0.
							intNewTDSAdjustmentMonthID = IIf(IsDBNull(dsSalaryCalculated.Tables(0).Compute("Max(MonthID)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & "")) = True, -1, dsSalaryCalculated.Tables(0).Compute("Max(MonthID)", "EmployeeID=" & sprEmployeeTDSSheet_Sheet1.Cells(intRow, 8).Text.ToString & ""))
							intNewTDSAdjustmentMonthID = intNewTDSAdjustmentMonthID + 1
							' Once all 12 months are calculated, no adjustment row is written for
							' this row, and it goes straight to the saved tag below.
							If intNewTDSAdjustmentMonthID >= 12 Then
								GoTo NextTDSRow
							End If
						End If
						' Uses the same ID-to-month mapping as the rebuild loops to name the
						' single month that receives the adjustment.
						If strMonthStart = "MAR" Then
							If intNewTDSAdjustmentMonthID + 3 >= 13 And intNewTDSAdjustmentMonthID + 3 <= 14 Then
								strMonth = IIf(intNewTDSAdjustmentMonthID + 3 = 13, "JAN", "FEB")
							Else
								strMonth = UCase(MonthName(Month(DateValue("01/" & (intNewTDSAdjustmentMonthID + 3).ToString & "/1999")), True))
							End If
						Else
							If intNewTDSAdjustmentMonthID + 4 >= 13 And intNewTDSAdjustmentMonthID + 4 <= 15 Then
								strMonth = IIf(intNewTDSAdjustmentMonthID + 4 = 13, "JAN", IIf(intNewTDSAdjustmentMonthID + 4 = 14, "FEB", "MAR"))
							Else
								strMonth = UCase(MonthName(Month(DateValue("01/" & (intNewTDSAdjustmentMonthID + 4).ToString & "/1999")), True))
							End If
						End If
						' Deletes any existing row for that month before the insert, so the month
						' holds exactly one adjustment row.
						TPFormMain.StrSql = "Delete From [Employee TDS Adjustment Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID And  FY=@FY And Upper(MonthName)='" & UCase(strMonth) & "'"
						TPFormMain.CheckDatabaseConnection()
						TPFormMain.sqlCmdTPForms = New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
						AddEmployeeFYParameters(TPFormMain.sqlCmdTPForms, intRow)
						TPFormMain.sqlCmdTPForms.CommandTimeout = 0
						TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
						' The type flag is fixed at 2 here, and TotalTDS is the sum of the three
						' rounded parts.
						TPFormMain.StrSql = "Insert Into [Employee TDS Adjustment Details] (DeductorAssesseeNo,EmployeeID,FY,MonthName,Tax,Surcharge,EC,TotalTDS,TDSTYPEFlag,MonthID) Values  (" & TPFormMain.intDeductorAssesseeNo.ToString & " ,@EmployeeID,@FY,'" & strMonth & "'," & dblNetTax.ToString & "," & dblSurcharge.ToString & "," & dblEducationCess.ToString & "," & dblTotalTDS.ToString & ",2," & intNewTDSAdjustmentMonthID.ToString & ")"
						TPFormMain.CheckDatabaseConnection()
						TPFormMain.sqlCmdTPForms = New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
						AddEmployeeFYParameters(TPFormMain.sqlCmdTPForms, intRow)
						TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
						' Every other month without an actual deduction is zeroed, leaving the
						' whole adjustment in the chosen month.
						TPFormMain.StrSql = "Update [Employee TDS Adjustment Details] Set Tax=0 ,Surcharge=0,EC=0,TotalTDS=0,TDSTYPEFlag=2 Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And  EmployeeID=@EmployeeID And FY=@FY And  MonthName <> '" & strMonth & "' And MonthName Not In  (Select Distinct MonthName From [Employee TDS Details] Where DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And EmployeeID=@EmployeeID  And FY=@FY)"
						TPFormMain.CheckDatabaseConnection()
						TPFormMain.sqlCmdTPForms = New SqlCommand(TPFormMain.StrSql, TPFormMain.cnTpForms)
						AddEmployeeFYParameters(TPFormMain.sqlCmdTPForms, intRow)
						TPFormMain.sqlCmdTPForms.CommandTimeout = 0
						TPFormMain.sqlCmdTPForms.ExecuteNonQuery()
					End If
				End If
NextTDSRow:
				' The Tag in column 0 marks the row as saved. It runs for every row, including
				' blank ones and those skipped by the GoTo.
				sprEmployeeTDSSheet_Sheet1.Cells(intRow, 0).Tag = 1
				If EmpForThoseTaxComputedFromPayScale.Contains(intRow) Then
					EmpForThoseTaxComputedFromPayScale.Remove(intRow)
				End If
			Next
			' Reached only when the loop completes. After an exception, intUpdatedRow keeps its
			' old value.
			intUpdatedRow = -1
		Catch ex As Exception
			' Exceptions are logged, not rethrown. Rows saved before the failure stay written,
			' since no transaction wraps the loop.
			Call Errors.LogError(ex.Message, "SaveTDSDetails", True)
		Finally
			' Clears the shared SQL text and command, closes the shared reader and restores the
			' cursor, whether the method succeeds, fails or exits early.
			TPFormMain.StrSql = Nothing
			TPFormMain.sqlCmdTPForms = Nothing
			TPFormMain.sqlReaderTPForms.Close()
			Me.Cursor = Cursors.Default
		End Try
	End Sub

	Private Sub AddEmployeeFYParameters(ByVal cmdTDS As SqlCommand, ByVal intRowNo As Integer)
		cmdTDS.Parameters.AddWithValue("@EmployeeID", sprEmployeeTDSSheet_Sheet1.Cells(intRowNo, 8).Text.ToString)
		' FY is stored as the first four characters of the financial year text. For example,
		' "2019-2020" is stored as "2019".
		cmdTDS.Parameters.AddWithValue("@FY", Strings.Left(cboFinancialYear.Text, 4))
	End Sub
End Class
