' Loads a saved profession tax return into the form and totals its monthly employee grid.
' FillFormFromSavedData runs four lookups in turn, each keyed on the deductor's assessee number,
' the first four characters of the chosen financial year, the selected return period and the
' upper-cased branch. Their results fill the header text boxes, the employment tax grid, the
' monthly employee slab grid and the challan grid. The method reuses the class-level query string,
' command and reader for each lookup, closing the reader before the next query.
' ComputeTotalEmployees rebuilds row 12 of the slab grid as the column sums of rows 0 to 11.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports excel = Microsoft.Office.Interop.Excel
Partial Public Class frmFormProfessionTax
    Inherits System.Windows.Forms.Form

    Private Sub FillFormFromSavedData()
        Try
            ' The flag starts False here and becomes True only when no employment tax rows are
            ' found for the current selection.
            blnFromComputation = False
            ' The year is matched only on the first four characters of cboFY, so anything after
            ' them is ignored. The branch match ignores case because both sides are upper-cased.
            StrSql = "Select * From [ProfessionTax] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And ReturnPeriod=@ReturnPeriod And Upper(Branch)=@Branch"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@ReturnPeriod", cboMonths.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            ' Only the first matching row is used. Missing text columns become empty strings and
            ' missing amounts become 0.
            If sqlReaderTPForms.Read Then
                txtName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("AssesseeName")), "", sqlReaderTPForms.Item("AssesseeName"))
                txtAddress1.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Address1")), "", sqlReaderTPForms.Item("Address1"))
                txtAddress2.Text = IIf(IsDBNull(sqlReaderTPForms.Item("Address2")), "", sqlReaderTPForms.Item("Address2"))
                txtCertificateNo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("CertificateNo")), "", sqlReaderTPForms.Item("CertificateNo"))
                txtBSTRCNO.Text = IIf(IsDBNull(sqlReaderTPForms.Item("BSTRCNO")), "", sqlReaderTPForms.Item("BSTRCNO"))
                txtTaxAmount.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TaxAmount")), 0, sqlReaderTPForms.Item("TaxAmount"))
                txtInterestAmount.Text = IIf(IsDBNull(sqlReaderTPForms.Item("InterestAmount")), 0, sqlReaderTPForms.Item("InterestAmount"))
                txtLessExcessPaid.Text = IIf(IsDBNull(sqlReaderTPForms.Item("LessExcessTaxPaid")), 0, sqlReaderTPForms.Item("LessExcessTaxPaid"))
                txtNetAmountPayable.Text = IIf(IsDBNull(sqlReaderTPForms.Item("NetAmountPayable")), 0, sqlReaderTPForms.Item("NetAmountPayable"))
                tpdtPeriodFrom.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PeriodFrom")), "", sqlReaderTPForms.Item("PeriodFrom"))
                tpdtPeriodTo.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PeriodTo")), "", sqlReaderTPForms.Item("PeriodTo"))
                tpdtDatedfrom.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PeriodFrom_PARTB")), "", sqlReaderTPForms.Item("PeriodFrom_PARTB"))
                tpdtDatedto.Text = IIf(IsDBNull(sqlReaderTPForms.Item("PeriodTo_PARTB")), "", sqlReaderTPForms.Item("PeriodTo_PARTB"))
                CboLocPTtaxOff.Text = IIf(IsDBNull(sqlReaderTPForms.Item("LocOfPTOff")), "", sqlReaderTPForms.Item("LocOfPTOff"))
                txtGRN.Text = IIf(IsDBNull(sqlReaderTPForms.Item("GRN")), "", sqlReaderTPForms.Item("GRN"))
                txtTIN.Text = IIf(IsDBNull(sqlReaderTPForms.Item("TIN")), "", sqlReaderTPForms.Item("TIN"))
                txtBankName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("BankName")), "", sqlReaderTPForms.Item("BankName"))
                txtBranchName.Text = IIf(IsDBNull(sqlReaderTPForms.Item("BranchName")), "", sqlReaderTPForms.Item("BranchName"))

                ' A null payment type gives Val("") = 0, so it checks chkRC just as a stored 0
                ' does. A stored 1 checks chkEC, and any other value leaves both boxes as they
                ' were.
                If Val(IIf(IsDBNull(sqlReaderTPForms.Item("TypeOfPayment")), "", sqlReaderTPForms.Item("TypeOfPayment"))) = 0 Then
                    chkRC.Checked = True
                ElseIf Val(IIf(IsDBNull(sqlReaderTPForms.Item("TypeOfPayment")), "", sqlReaderTPForms.Item("TypeOfPayment"))) = 1 Then
                    chkEC.Checked = True
                End If
                CboLocPTtaxOff.Text = IIf(IsDBNull(sqlReaderTPForms.Item("LocOfPTOff")), "", sqlReaderTPForms.Item("LocOfPTOff"))
            End If
            ' The reader must be closed before the next ExecuteReader on the same connection,
            ' because SqlClient allows one open reader per connection by default.
            sqlReaderTPForms.Close()

            StrSql = "Select * From TaxesFromEmployements Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And ReturnPeriod=@ReturnPeriod  And Upper(Branch) =@Branch Order By intRowID"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@ReturnPeriod", cboMonths.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            Dim intRow As Integer

            If sqlReaderTPForms.HasRows Then
                intRow = 0

                Do While sqlReaderTPForms.Read
                    If sprTaxesOnEmployments.Visible Then
                        ' The stored intRowID is used directly as the grid row. Rows absent from
                        ' the table therefore leave their grid cells untouched instead of shifting
                        ' later rows up.
                        intRow = sqlReaderTPForms.Item("intRowID")
                        sprTaxesOnEmployments_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("NoOfEmployees")), 0, sqlReaderTPForms.Item("NoOfEmployees"))
                        sprTaxesOnEmployments_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TaxDeducted")), 0, sqlReaderTPForms.Item("TaxDeducted"))
                    Else
                        intRow = sqlReaderTPForms.Item("intRowID")
                        sprTaxesOnEmployments_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("NoOfEmployees")), 0, sqlReaderTPForms.Item("NoOfEmployees"))
                        sprTaxesOnEmployments_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TaxDeducted")), 0, sqlReaderTPForms.Item("TaxDeducted"))
                    End If
                Loop
            Else
                ' No saved employment tax rows exist for this assessee, year, period and branch.
                blnFromComputation = True
            End If
            sqlReaderTPForms.Close()
            StrSql = "Select * From [ProfTaxNoOfEmployees] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY =@FY And ReturnPeriod=@ReturnPeriod And Upper(Branch)=@Branch  Order By intRowID"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@ReturnPeriod", cboMonths.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

            If sqlReaderTPForms.HasRows Then
                intRow = 0
                Do While sqlReaderTPForms.Read
                    intRow = sqlReaderTPForms.Item("intRowID")
                    ' Row 12 is the totals row and is read from the Total columns, while rows 0 to
                    ' 11 take the five per-row counts. In both cases grid columns 0 to 4 map to
                    ' the stored columns in the same order.
                    If intRow = 12 Then
                        sprEmployeeMonthly_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Total2500")), 0, sqlReaderTPForms.Item("Total2500"))
                        sprEmployeeMonthly_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Total3500")), 0, sqlReaderTPForms.Item("Total3500"))
                        sprEmployeeMonthly_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Total5000")), 0, sqlReaderTPForms.Item("Total5000"))
                        sprEmployeeMonthly_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Total10000")), 0, sqlReaderTPForms.Item("Total10000"))
                        sprEmployeeMonthly_Sheet1.Cells(intRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalBeyond10000")), 0, sqlReaderTPForms.Item("TotalBeyond10000"))
                    Else
                        sprEmployeeMonthly_Sheet1.Cells(intRow, 0).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DoNotExceed2500")), 0, sqlReaderTPForms.Item("DoNotExceed2500"))
                        sprEmployeeMonthly_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DoNotExcedd2500To3500")), 0, sqlReaderTPForms.Item("DoNotExcedd2500To3500"))
                        sprEmployeeMonthly_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DoNotExceed3500To5000")), 0, sqlReaderTPForms.Item("DoNotExceed3500To5000"))
                        sprEmployeeMonthly_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DoNotExceed5000To10000")), 0, sqlReaderTPForms.Item("DoNotExceed5000To10000"))
                        sprEmployeeMonthly_Sheet1.Cells(intRow, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DonotExceed10000")), 0, sqlReaderTPForms.Item("DonotExceed10000"))
                    End If
                Loop

            End If

            sqlReaderTPForms.Close()
            ' Values are cleared across the whole challan sheet, so rows from an earlier selection
            ' do not linger when fewer challans are saved for this one.
            sprChallandet_Sheet1.ClearRange(0, 0, sprChallandet_Sheet1.RowCount, sprChallandet_Sheet1.ColumnCount, False)
            Dim da As SqlClient.SqlDataAdapter
            Dim dt As DataTable
            Dim dRow As DataRow

            da = New SqlClient.SqlDataAdapter()
            dt = New DataTable
            StrSql = ""

            ' This table's key column is spelled AssesseNo, unlike the other three tables queried
            ' above.
            StrSql = "select * from PTChallanDetails Where AssesseNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And ReturnPeriod=@ReturnPeriod And Upper(Branch)=@Branch"
            da = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            da.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(cboFY.Text, 4))
            da.SelectCommand.Parameters.AddWithValue("@ReturnPeriod", cboMonths.Text)
            da.SelectCommand.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            da.Fill(dt)
            Dim i As Integer

            ' Challans are placed by DataTable position, in whatever order the query returns them,
            ' since it has no Order By. For example, the third row fetched goes to grid row 2.
            For i = 0 To dt.Rows.Count - 1
                dRow = dt.Rows(i)

                sprChallandet_Sheet1.Cells(i, 0).Text = IIf(IsDBNull(dRow.Item("ChalanNo")), "", dRow.Item("ChalanNo"))
                sprChallandet_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(dRow.Item("Amount")), 0, dRow.Item("Amount"))
                sprChallandet_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(dRow.Item("PaymentDate")), "", dRow.Item("PaymentDate"))
                sprChallandet_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(dRow.Item("NameofBank")), "", dRow.Item("NameofBank"))
                sprChallandet_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(dRow.Item("BranchName")), "", dRow.Item("BranchName"))
                sprChallandet_Sheet1.Cells(i, 5).Text = IIf(IsDBNull(dRow.Item("SrNo")), "", dRow.Item("SrNo"))
            Next
        Catch ex As Exception
            ' Any failure is logged under this method's name. Fields filled before the error keep
            ' their new values, and later sections stay as they were.
            LogError(ex.Message, "FillFormFromSavedData", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' This closes the reader if an exception left it open. Closing an already closed
            ' SqlDataReader has no effect, so the normal path is unaffected.
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Totals are recomputed from the grid text alone, one column at a time across the five slab
    ''' columns.
    ''' </summary>
    Private Sub ComputeTotalEmployees()
        Dim intRowCtr As Integer
        Dim intColCtr As Integer

        For intColCtr = 0 To 4
            ' Setting the total to 0 first means repeated calls do not add onto an earlier total.
            sprEmployeeMonthly_Sheet1.Cells(12, intColCtr).Text = 0
            For intRowCtr = 0 To 11
                ' Val turns blank or non-numeric text into 0, so such cells add nothing. For
                ' example, a column holding 3 in row 0, 5 in row 4 and blanks elsewhere ends with
                ' 8 in row 12.
                sprEmployeeMonthly_Sheet1.Cells(12, intColCtr).Text = Val(sprEmployeeMonthly_Sheet1.Cells(12, intColCtr).Text) + Val(sprEmployeeMonthly_Sheet1.Cells(intRowCtr, intColCtr).Text)
            Next
        Next
    End Sub

End Class
