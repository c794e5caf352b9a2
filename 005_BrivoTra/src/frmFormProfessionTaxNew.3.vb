' Reloads a saved profession tax return into the form and recomputes the total row of the monthly
' employee grid. FillFormFromSavedData runs four queries that share one filter: assessee number,
' the first four characters of the year combo, the return period and the upper-cased branch. These
' fill, in turn, the header text boxes, the employment tax grid, the monthly employee slab grid
' and the challan grid. It also sets blnFromComputation when no employment tax rows were saved.
' ComputeTotalEmployees rebuilds row 12 of the monthly grid as the sum of rows 0 to 11 in each of
' the five columns.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports BrivoTra.Errors

Partial Public Class frmFormProfessionTaxNew
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' The loader shares the command and reader fields and the connection cnTpForms. Each reader is
	''' closed before the next ExecuteReader because an open SqlDataReader blocks further commands
	''' on the same connection unless multiple active result sets are enabled.
	''' </summary>
	Private Sub FillFormFromSavedData()
		Try
			' The flag starts False and becomes True only when the employment tax table has no
			' saved rows, so later code can tell whether that grid came from saved data.
			blnFromComputation = False
			' The assessee number is joined into the SQL text, while year, period and branch go in
			' as parameters. Branch is upper-cased on both sides, so its match ignores case.
			StrSql = "Select * From [ProfessionTax] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And ReturnPeriod=@ReturnPeriod And Upper(Branch)=@Branch"
			sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
			sqlCmdTPForms.Parameters.AddWithValue("@FY", VB.Left(cboFY.Text, 4))
			sqlCmdTPForms.Parameters.AddWithValue("@ReturnPeriod", cboMonths.Text)
			sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
			sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
			' Only the first matching row is read. If nothing is saved, every header control keeps
			' its current value.
			If sqlReaderTPForms.Read Then
				txtName.Text = IIf(IsDBNull(sqlReaderTPForms("AssesseeName")), "", sqlReaderTPForms("AssesseeName"))
				txtAddress1.Text = IIf(IsDBNull(sqlReaderTPForms("Address1")), "", sqlReaderTPForms("Address1"))
				txtAddress2.Text = IIf(IsDBNull(sqlReaderTPForms("Address2")), "", sqlReaderTPForms("Address2"))
				txtCertificateNo.Text = IIf(IsDBNull(sqlReaderTPForms("CertificateNo")), "", sqlReaderTPForms("CertificateNo"))
				txtBSTRCNO.Text = IIf(IsDBNull(sqlReaderTPForms("BSTRCNO")), "", sqlReaderTPForms("BSTRCNO"))
				' Numeric columns fall back to 0 rather than an empty string, so a null amount
				' shows as "0" in the text box.
				txtTaxAmount.Text = IIf(IsDBNull(sqlReaderTPForms("TaxAmount")), 0, sqlReaderTPForms("TaxAmount"))
				txtInterestAmount.Text = IIf(IsDBNull(sqlReaderTPForms("InterestAmount")), 0, sqlReaderTPForms("InterestAmount"))
				txtLessExcessPaid.Text = IIf(IsDBNull(sqlReaderTPForms("LessExcessTaxPaid")), 0, sqlReaderTPForms("LessExcessTaxPaid"))
				txtNetAmountPayable.Text = IIf(IsDBNull(sqlReaderTPForms("NetAmountPayable")), 0, sqlReaderTPForms("NetAmountPayable"))
				tpdtPeriodFrom.Text = IIf(IsDBNull(sqlReaderTPForms("PeriodFrom")), "", sqlReaderTPForms("PeriodFrom"))
				tpdtPeriodTo.Text = IIf(IsDBNull(sqlReaderTPForms("PeriodTo")), "", sqlReaderTPForms("PeriodTo"))
				tpdtDatedfrom.Text = IIf(IsDBNull(sqlReaderTPForms("PeriodFrom_PARTB")), "", sqlReaderTPForms("PeriodFrom_PARTB"))
				tpdtDatedto.Text = IIf(IsDBNull(sqlReaderTPForms("PeriodTo_PARTB")), "", sqlReaderTPForms("PeriodTo_PARTB"))
				CboLocPTtaxOff.Text = IIf(IsDBNull(sqlReaderTPForms("LocOfPTOff")), "", sqlReaderTPForms("LocOfPTOff"))
				txtGRN.Text = IIf(IsDBNull(sqlReaderTPForms("GRN")), "", sqlReaderTPForms("GRN"))
				txtTIN.Text = IIf(IsDBNull(sqlReaderTPForms("TIN")), "", sqlReaderTPForms("TIN"))
				txtBankName.Text = IIf(IsDBNull(sqlReaderTPForms("BankName")), "", sqlReaderTPForms("BankName"))
				txtBranchName.Text = IIf(IsDBNull(sqlReaderTPForms("BranchName")), "", sqlReaderTPForms("BranchName"))
				' Val of an empty string is 0, so a null TypeOfPayment checks chkRC. Any value
				' other than 0 or 1 checks neither box, and neither branch clears the other box.
				If Val(IIf(IsDBNull(sqlReaderTPForms("TypeOfPayment")), "", sqlReaderTPForms("TypeOfPayment"))) = 0 Then
					chkRC.Checked = True
				ElseIf Val(IIf(IsDBNull(sqlReaderTPForms("TypeOfPayment")), "", sqlReaderTPForms("TypeOfPayment"))) = 1 Then
					chkEC.Checked = True
				End If
				CboLocPTtaxOff.Text = IIf(IsDBNull(sqlReaderTPForms("LocOfPTOff")), "", sqlReaderTPForms("LocOfPTOff"))
			End If
			sqlReaderTPForms.Close()
			Dim intRowid As Integer
			StrSql = "Select * From TaxesFromEmployements Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And ReturnPeriod=@ReturnPeriod  And Upper(Branch) =@Branch Order By intRowID"
			sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
			sqlCmdTPForms.Parameters.AddWithValue("@FY", VB.Left(cboFY.Text, 4))
			sqlCmdTPForms.Parameters.AddWithValue("@ReturnPeriod", cboMonths.Text)
			sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
			sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
			' An empty result here is the only case that sets blnFromComputation to True.
			If sqlReaderTPForms.HasRows Then
				intRowid = 0
				Do While sqlReaderTPForms.Read
					If sprTaxesOnEmployments.Visible Then
						' The stored intRowID is used directly as the sheet row index, so saved
						' ids must be zero-based and within the grid's row count. Columns 2 and 3
						' receive the employee count and the tax deducted.
						intRowid = sqlReaderTPForms("intRowID")
						sprTaxesOnEmployments_Sheet1.Cells(intRowid, 2).Text = IIf(IsDBNull(sqlReaderTPForms("NoOfEmployees")), 0, sqlReaderTPForms("NoOfEmployees"))
						sprTaxesOnEmployments_Sheet1.Cells(intRowid, 3).Text = IIf(IsDBNull(sqlReaderTPForms("TaxDeducted")), 0, sqlReaderTPForms("TaxDeducted"))
					Else
						intRowid = sqlReaderTPForms("intRowID")
						sprTaxesOnEmployments_Sheet1.Cells(intRowid, 2).Text = IIf(IsDBNull(sqlReaderTPForms("NoOfEmployees")), 0, sqlReaderTPForms("NoOfEmployees"))
						sprTaxesOnEmployments_Sheet1.Cells(intRowid, 3).Text = IIf(IsDBNull(sqlReaderTPForms("TaxDeducted")), 0, sqlReaderTPForms("TaxDeducted"))
					End If
				Loop
			Else
				blnFromComputation = True
			End If
			sqlReaderTPForms.Close()
			StrSql = "Select * From [ProfTaxNoOfEmployees] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY =@FY And ReturnPeriod=@ReturnPeriod And Upper(Branch)=@Branch  Order By intRowID"
			sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
			sqlCmdTPForms.Parameters.AddWithValue("@FY", VB.Left(cboFY.Text, 4))
			sqlCmdTPForms.Parameters.AddWithValue("@ReturnPeriod", cboMonths.Text)
			sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
			sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
			If sqlReaderTPForms.HasRows Then
				intRowid = 0
				Do While sqlReaderTPForms.Read
					' The same direct mapping applies here. Row ids 0 to 11 are month rows read
					' from the slab columns, and row id 12 is the totals row read from the Total
					' columns.
					intRowid = sqlReaderTPForms("intRowID")
					' For the totals row, each Total column fills the same grid column (0 to 4)
					' that its slab counterpart fills on the other rows.
					If intRowid = 12 Then
						sprEmployeeMonthly_Sheet1.Cells(intRowid, 0).Text = IIf(IsDBNull(sqlReaderTPForms("Total2500")), 0, sqlReaderTPForms("Total2500"))
						sprEmployeeMonthly_Sheet1.Cells(intRowid, 1).Text = IIf(IsDBNull(sqlReaderTPForms("Total3500")), 0, sqlReaderTPForms("Total3500"))
						sprEmployeeMonthly_Sheet1.Cells(intRowid, 2).Text = IIf(IsDBNull(sqlReaderTPForms("Total5000")), 0, sqlReaderTPForms("Total5000"))
						sprEmployeeMonthly_Sheet1.Cells(intRowid, 3).Text = IIf(IsDBNull(sqlReaderTPForms("Total10000")), 0, sqlReaderTPForms("Total10000"))
						sprEmployeeMonthly_Sheet1.Cells(intRowid, 4).Text = IIf(IsDBNull(sqlReaderTPForms("TotalBeyond10000")), 0, sqlReaderTPForms("TotalBeyond10000"))
					Else
						sprEmployeeMonthly_Sheet1.Cells(intRowid, 0).Text = IIf(IsDBNull(sqlReaderTPForms("DoNotExceed2500")), 0, sqlReaderTPForms("DoNotExceed2500"))
						sprEmployeeMonthly_Sheet1.Cells(intRowid, 1).Text = IIf(IsDBNull(sqlReaderTPForms("DoNotExcedd2500To3500")), 0, sqlReaderTPForms("DoNotExcedd2500To3500"))
						sprEmployeeMonthly_Sheet1.Cells(intRowid, 2).Text = IIf(IsDBNull(sqlReaderTPForms("DoNotExceed3500To5000")), 0, sqlReaderTPForms("DoNotExceed3500To5000"))
						sprEmployeeMonthly_Sheet1.Cells(intRowid, 3).Text = IIf(IsDBNull(sqlReaderTPForms("DoNotExceed5000To10000")), 0, sqlReaderTPForms("DoNotExceed5000To10000"))
						sprEmployeeMonthly_Sheet1.Cells(intRowid, 4).Text = IIf(IsDBNull(sqlReaderTPForms("DonotExceed10000")), 0, sqlReaderTPForms("DonotExceed10000"))
					End If
				Loop
			End If
			sqlReaderTPForms.Close()
			'Challan Details
			sprChallandet_Sheet1.ClearRange(0, 0, sprChallandet_Sheet1.RowCount, sprChallandet_Sheet1.ColumnCount, False)
			Dim dtaChallPayAdapter As New SqlClient.SqlDataAdapter
			Dim dtChallPayData As New DataTable
			Dim drChallPayRow As DataRow
			StrSql = ""
			StrSql = "select * from PTChallanDetails Where AssesseNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And ReturnPeriod=@ReturnPeriod And Upper(Branch)=@Branch"
			dtaChallPayAdapter = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
			dtaChallPayAdapter.SelectCommand.Parameters.AddWithValue("@FY", VB.Left(cboFY.Text, 4))
			dtaChallPayAdapter.SelectCommand.Parameters.AddWithValue("@ReturnPeriod", cboMonths.Text)
			dtaChallPayAdapter.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
			' Fill loads every challan row into a DataTable at once, so no reader stays open on
			' the connection. The grid was cleared just before, so leftover rows from an earlier
			' load do not survive when fewer challans are saved.
			dtaChallPayAdapter.Fill(dtChallPayData)
			Dim I As Integer
			' Unlike the other two grids, challans are placed by their position in the result, not
			' by a stored row id. The query has no Order By, so the order is whatever the server
			' returns.
			For I = 0 To dtChallPayData.Rows.Count - 1
				drChallPayRow = dtChallPayData.Rows.Item(I)
				sprChallandet_Sheet1.Cells(I, 0).Text = IIf(IsDBNull(drChallPayRow("ChalanNo")), "", drChallPayRow("ChalanNo"))
				sprChallandet_Sheet1.Cells(I, 1).Text = IIf(IsDBNull(drChallPayRow("Amount")), 0, drChallPayRow("Amount"))
				sprChallandet_Sheet1.Cells(I, 2).Text = IIf(IsDBNull(drChallPayRow("PaymentDate")), "", drChallPayRow("PaymentDate"))
				sprChallandet_Sheet1.Cells(I, 3).Text = IIf(IsDBNull(drChallPayRow("NameofBank")), "", drChallPayRow("NameofBank"))
				sprChallandet_Sheet1.Cells(I, 4).Text = IIf(IsDBNull(drChallPayRow("BranchName")), "", drChallPayRow("BranchName"))
				sprChallandet_Sheet1.Cells(I, 5).Text = IIf(IsDBNull(drChallPayRow("SrNo")), "", drChallPayRow("SrNo"))
			Next
		Catch ex As Exception
			' Any failure is logged under this method's name. Controls already filled before the
			' failure keep their new values.
			LogError(ex.Message, "FillFormFromSavedData", True)
		Finally
			StrSql = Nothing
			sqlCmdTPForms = Nothing
			' The reader is closed here as well because an exception can leave it open. Closing an
			' already closed SqlDataReader has no effect.
			If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
		End Try
	End Sub
	''' <summary>
	''' The total row is recomputed from the visible cell text rather than read from the saved Total
	''' columns, so the on-screen sums and the stored totals can differ until this runs.
	''' </summary>
	Private Sub ComputeTotalEmployees()
		Dim intColCount As Integer
		Dim intRowCount As Integer
		For intColCount = 0 To 4
			' Each total is reset to 0 before summing. Val turns blank or non-numeric text into 0,
			' so month cells reading "3", "" and "2" give a total of 5.
			sprEmployeeMonthly_Sheet1.Cells(12, intColCount).Text = 0
			For intRowCount = 0 To 11
				sprEmployeeMonthly_Sheet1.Cells(12, intColCount).Text = Val(sprEmployeeMonthly_Sheet1.Cells(12, intColCount).Text) + Val(sprEmployeeMonthly_Sheet1.Cells(intRowCount, intColCount).Text)
			Next
		Next
	End Sub
End Class
