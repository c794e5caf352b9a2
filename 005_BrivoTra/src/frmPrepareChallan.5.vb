' Builds a tax deposit challan from chosen deduction rows, refreshes the challan grid for the
' current year, quarter and branch, and stores a quarter's Form24Q acknowledgement number.
' PrepareChallan sums the qualifying rows of sprChallanDetails and asks for interest per row up to
' a typed payment date. It then inserts one Challan row under the next free ChallanID and links
' those rows to it in [Employee Quarterly TDS Details], after which it calls LoadChallan and
' LoadEmpTDSDetailsFromSaveddata to redraw both grids. LoadChallan also refills cboChallanList1,
' txtTotalChallan and the form-level strChallanIDCollection and lnChallanCount. All three methods
' share the form-level StrSql, sqlCmdTPForms and sqlReaderTPForms fields and the cnTpForms
' connection, and send exceptions to LogError instead of rethrowing.
Imports System.Data.SqlClient
Partial Public Class frmPrepareChallan
    Inherits System.Windows.Forms.Form

    Private Sub PrepareChallan()
        Try
            Dim lngChallanId As Long
            Dim strAy As String
            Dim strChequeDate As String
            Dim strTransactionIDs As String
            Dim dblTotalIncomeTax As Double
            Dim dblTotalSurchage As Double
            Dim dblTotalEducationCess As Double
            Dim dblTotalInterest As Double
            Dim dblTotalPenalty As Double
            Dim dblTotalOtherAmount As Double
            Dim dblTotal As Double
            Dim dblTotalAsPerComputaion As Double
            Dim dblInterest As Double
            Dim lngTransactionId As Long

            Dim intApplicable As Object
            Me.Cursor = Cursors.WaitCursor
            ' Stored as the new challan's TaxApplicable; LoadChallan later labels a challan
            ' Company or Non-Company by comparing that column with TaxApplicable.COMPANIES.
            intApplicable = 9

            strChequeDate = ""
            ' InputBox returns an empty string on Cancel, so cancelling is handled by the same
            ' check as a bad date, and the Finally block still restores the cursor after the Exit
            ' Sub.
            strChequeDate = InputBox("Payment Date", "TaxPro EnterPrize", Format(Today, "dd/MM/yyyy"))

            If Trim(strChequeDate) = "" Or IsDate(strChequeDate) = False Then
                MsgBox("Not a valid Payment Date.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The assessment year is the financial year's first four characters plus one, e.g. a
            ' year text starting with 2023 gives 2024, held as the string "2024".
            strAy = Convert.ToInt64(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) + 1

            ' MAX gives NULL when this assessee has no challan for the year, so numbering restarts
            ' at 1 per assessee and assessment year; otherwise the highest ID plus one is used,
            ' e.g. 7 gives 8.
            strSql = "Select max(ChallanID)  From Challan Where AY='" & Microsoft.VisualBasic.Left(strAy, 4) & "' And AssesseeNo =" & intDeductorAssesseeNo.ToString & ""

            sqlCmdTPForms = New SqlCommand(strSql, cnTpForms)

            If IsDBNull(sqlCmdTPForms.ExecuteScalar) Then
                lngChallanId = 1
            Else
                lngChallanId = sqlCmdTPForms.ExecuteScalar + 1
            End If

            'First, Calculating Challan amount for all selected transaction or non modified transaction.
            dblTotalIncomeTax = dblTotalAsPerComputaion = dblTotal = dblTotalOtherAmount = dblTotalPenalty = dblTotalEducationCess = dblTotalSurchage = 0

            For i = 0 To sprChallanDetails_Sheet1.NonEmptyRowCount - 1
                ' A row qualifies when it is selected in column 0 or blnPrepareChallanForAll is
                ' set, and both column 1 and column 2 give 0 through Val, which a blank cell also
                ' does.
                If (sprChallanDetails_Sheet1.IsSelected(i, 0) Or blnPrepareChallanForAll = True) And Val(sprChallanDetails_Sheet1.Cells(i, 2).Text) = 0 And Val(sprChallanDetails_Sheet1.Cells(i, 1).Text) = 0 Then
                    dblTotalIncomeTax = dblTotalIncomeTax + Val(sprChallanDetails_Sheet1.Cells(i, 7).Value)
                    dblTotalSurchage = dblTotalSurchage + Val(sprChallanDetails_Sheet1.Cells(i, 8).Text)
                    dblTotalEducationCess = dblTotalEducationCess + Val(sprChallanDetails_Sheet1.Cells(i, 9).Text)
                    dblTotal = dblTotal + Val(sprChallanDetails_Sheet1.Cells(i, 10).Text)

                    ' Reset before each call so that a call leaving it unchanged adds nothing for
                    ' this row.
                    dblInterest = 0
                    CalculateTDSInterestForProfessional("N", sprChallanDetails_Sheet1.Cells(i, 12).Text, cboFinancialYear.Text, Val(sprChallanDetails_Sheet1.Cells(i, 10).Text), strChequeDate, sprChallanDetails_Sheet1.Cells(i, 12).Text, dblInterest)
                    dblTotalInterest = Val(dblTotalInterest) + dblInterest
                    ' A non-numeric column-15 value ends the whole run in the Catch before any SQL
                    ' is sent; because each ID is rewritten from a Long, the IN list built below
                    ' holds only digits and commas.
                    If Not Long.TryParse(Trim(sprChallanDetails_Sheet1.Cells(i, 15).Text.ToString()), lngTransactionId) Then
                        Throw New FormatException("Invalid transaction ID: " & sprChallanDetails_Sheet1.Cells(i, 15).Text.ToString())
                    End If
                    If strTransactionIDs = "" Then
                        strTransactionIDs = lngTransactionId.ToString()
                    Else
                        strTransactionIDs = strTransactionIDs & "," & lngTransactionId.ToString()
                    End If

                End If

            Next i
            ' Math.Round with no mode rounds halves to the even number, e.g. a summed interest of
            ' 12.5 becomes 12 and 13.5 becomes 14.
            dblTotalInterest = Math.Round(dblTotalInterest, 0)

            If strTransactionIDs = "" Then
                MsgBox("No transaction are available for preparing the challan. If challan is already prepared for the transaction then you can not again generate  the challan for the same", MsgBoxStyle.Information)
                Exit Sub
            End If

            If strTransactionIDs <> "" Then
                ' TotalAsPerComputation keeps the unrounded sum of column 10, while Total is
                ' rebuilt from the RoundAmount results plus the rounded interest, so the two can
                ' differ; penalty and other amounts are never added to in this method.
                dblTotalAsPerComputaion = dblTotal
                dblTotalIncomeTax = RoundAmount(dblTotalIncomeTax)
                dblTotalSurchage = RoundAmount(dblTotalSurchage)
                dblTotalEducationCess = RoundAmount(dblTotalEducationCess)
                dblTotal = dblTotalIncomeTax + dblTotalSurchage + dblTotalEducationCess
                dblTotal = dblTotal + Val(dblTotalInterest)
                ' The delete clears any row already holding the new ChallanID for this assessee
                ' and year, and the delete, insert and update go to the server as one command text
                ' in a single ExecuteNonQuery.
                StrSql = "Delete From Challan Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And ChallanID=" & lngChallanId.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAy, 4) & "'"
                ' ChallanDate is today's date as dd/MM/yyyy, while DateOfPayment is the typed text
                ' passed as a parameter; Fees is always 0.
                StrSql = StrSql & vbCrLf & "Insert Into Challan (ChallanID,AssesseeNo,AY,ChallanNo,IncomeTax,Surcharge,Interest,Fees,Penalty,Other,Total,EducationCess,Quarter,TaxApplicable,ChallanDate,SectionCode,TotalAsPerComputation,DateOfPayment) " & _
                                " Values (" & lngChallanId.ToString & "," & intDeductorAssesseeNo.ToString & ",'" & Microsoft.VisualBasic.Left(strAy, 4) & "','" & "ITNS281" & "'," & dblTotalIncomeTax.ToString & "," & dblTotalSurchage.ToString & "," & Val(dblTotalInterest).ToString & ", 0 ," & Val(dblTotalPenalty).ToString & "," & Val(dblTotalOtherAmount).ToString & "," & Val(dblTotal).ToString & "," & dblTotalEducationCess.ToString & ",@Quarter," & intApplicable.ToString & ",'" & Format(Today, "dd/MM/yyyy") & "','" & strSectionCode & "'," & dblTotalAsPerComputaion.ToString & ",@DateOfPayment)"
                ' Sets ChallanID and ChallanFlag=1 only on the collected transaction IDs in this
                ' deductor's financial year; LoadChallan finds challans through this ChallanID
                ' column.
                StrSql = StrSql & vbCrLf & "Update [Employee Quarterly TDS Details]   Set ChallanID=" & lngChallanId.ToString & " ,ChallanFlag=1 Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=@FinancialYear And  TransactionID In (" & strTransactionIDs & ")"
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@Quarter", cboQuarter.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@DateOfPayment", strChequeDate)
                sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                sqlCmdTPForms.ExecuteNonQuery()

                ' The new challan appears in the grid only if at least one of its linked rows
                ' carries the quarter currently in cboQuarter, since LoadChallan filters on it.
                LoadChallan(strAy)

                ' The deduction rows are reloaded so the newly linked rows show as linked.
                Call LoadEmpTDSDetailsFromSaveddata()
                sprEChallan.Focus()
                ' LoadChallan puts the cheque number in column 13, so focus lands on the first
                ' row's cheque entry.
                sprEChallan_Sheet1.SetActiveCell(0, 13)
            End If
        Catch ex As Exception
            LogError(ex.Message, "PrepareChallan", True)
        Finally
            ' These fields are shared with the other methods of the form, so they are cleared
            ' whether the run succeeded, failed or left early.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds sprEChallan, cboChallanList1, txtTotalChallan, strChallanIDCollection and
    ''' lnChallanCount from the challans of assessment year strAY that are linked to deduction rows
    ''' of the selected financial year and quarter.
    ''' </summary>
    Private Sub LoadChallan(ByVal strAY As String)
        Try

            txtTotalChallan.Text = ""
            ' Clears only the non-empty area; the row count is kept and grown below as needed.
            sprEChallan_Sheet1.ClearRange(0, 0, sprEChallan_Sheet1.NonEmptyRowCount, sprEChallan_Sheet1.NonEmptyColumnCount, True)
            cboChallanList1.Items.Clear()
            ' The first list entry is " | All"; each challan is then added as "ID | date | total".
            cboChallanList1.Items.Add(" | All")

            ' A challan is listed only if some deduction row of this deductor, year and quarter
            ' points to it, so challans with no linked rows are left out.
            StrSql = "Select * From [Challan] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAY, 4) & "'" & " And ChallanID In (Select ChallanID From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=@FinancialYear And  Quarter=@Quarter And ChallanID Is Not Null "
            Select Case cboBranch.SelectedIndex
                ' Selected index 0 or no selection leaves the branch unfiltered.
                Case 0, -1
                    StrSql = StrSql
                Case Else
                    ' Both sides are compared in upper case, since @Branch is filled from UCase of
                    ' the combo text.
                    StrSql = StrSql & " And EmployeeID In (Select EmployeeID From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch)=@Branch)"
            End Select
            ' Closes the IN subquery opened above, so it must follow the optional branch clause.
            StrSql = StrSql & ")"

            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@Quarter", cboQuarter.Text)
            sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' The challans listed are the ones the quarter's return file is made of.
            strChallanIDCollection = ""
            lnChallanCount = 0
            If sqlReaderTPForms.HasRows Then
                i = 0
                Do While sqlReaderTPForms.Read
                    strChallanIDCollection = strChallanIDCollection & IIf(lnChallanCount = 0, "", ",") & sqlReaderTPForms("ChallanID").ToString
                    lnChallanCount = lnChallanCount + 1
                    ' Keeps one spare row after the row being filled, e.g. with 5 rows, filling
                    ' row 4 grows the sheet to 6.
                    If i >= (sprEChallan_Sheet1.RowCount - 1) Then
                        sprEChallan_Sheet1.RowCount = sprEChallan_Sheet1.RowCount + 1
                    End If
                    cboChallanList1.Items.Add(sqlReaderTPForms("ChallanID").ToString + " | " + sqlReaderTPForms("ChallanDate") + " | " + sqlReaderTPForms("Total").ToString)
                    sprEChallan_Sheet1.Cells(i, 0).Text = sqlReaderTPForms("ChallanID")
                    sprEChallan_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms("ChallanDate")), "", sqlReaderTPForms("ChallanDate"))
                    If sqlReaderTPForms("TaxApplicable") = TaxApplicable.COMPANIES Then
                        sprEChallan_Sheet1.Cells(i, 2).Text = "Company"
                    Else
                        sprEChallan_Sheet1.Cells(i, 2).Text = "Non-Company"
                    End If

                    sprEChallan_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms("SectionCode")), "", sqlReaderTPForms("SectionCode"))
                    sprEChallan_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(sqlReaderTPForms("Quarter")), "", sqlReaderTPForms("Quarter"))
                    sprEChallan_Sheet1.Cells(i, 5).Text = IIf(IsDBNull(sqlReaderTPForms("IncomeTax")), 0, sqlReaderTPForms("IncomeTax"))
                    sprEChallan_Sheet1.Cells(i, 6).Text = IIf(IsDBNull(sqlReaderTPForms("Surcharge")), 0, sqlReaderTPForms("Surcharge"))
                    sprEChallan_Sheet1.Cells(i, 7).Text = IIf(IsDBNull(sqlReaderTPForms("EducationCess")), 0, sqlReaderTPForms("EducationCess"))
                    sprEChallan_Sheet1.Cells(i, 8).Text = IIf(IsDBNull(sqlReaderTPForms("Interest")), 0, sqlReaderTPForms("Interest"))
                    sprEChallan_Sheet1.Cells(i, 9).Text = IIf(IsDBNull(sqlReaderTPForms("Fees")), 0, sqlReaderTPForms("Fees"))
                    sprEChallan_Sheet1.Cells(i, 10).Text = IIf(IsDBNull(sqlReaderTPForms("Penalty")), 0, sqlReaderTPForms("Penalty"))
                    sprEChallan_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(sqlReaderTPForms("Other")), 0, sqlReaderTPForms("Other"))
                    sprEChallan_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(sqlReaderTPForms("Total")), 0, sqlReaderTPForms("Total"))
                    ' Running total of column 12 across rows through Val, so a null Total adds 0.
                    txtTotalChallan.Text = Val(txtTotalChallan.Text) + Val(sprEChallan_Sheet1.Cells(i, 12).Text)
                    sprEChallan_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(sqlReaderTPForms("ChqNo")), "", sqlReaderTPForms("ChqNo"))
                    sprEChallan_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(sqlReaderTPForms("ChqDate")), "", sqlReaderTPForms("ChqDate"))
                    sprEChallan_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(sqlReaderTPForms("DrawnOnBank")), "", sqlReaderTPForms("DrawnOnBank"))
                    sprEChallan_Sheet1.Cells(i, 16).Text = IIf(IsDBNull(sqlReaderTPForms("BankBranchName")), "", sqlReaderTPForms("BankBranchName"))
                    sprEChallan_Sheet1.Cells(i, 17).Text = IIf(IsDBNull(sqlReaderTPForms("BSRCode")), "", sqlReaderTPForms("BSRCode"))
                    sprEChallan_Sheet1.Cells(i, 18).Text = IIf(IsDBNull(sqlReaderTPForms("DateOfPayment")), "", sqlReaderTPForms("DateOfPayment"))
                    sprEChallan_Sheet1.Cells(i, 19).Text = IIf(IsDBNull(sqlReaderTPForms("ChallanSrNo")), "", sqlReaderTPForms("ChallanSrNo"))
                    sprEChallan_Sheet1.Cells(i, 20).Text = IIf(IsDBNull(sqlReaderTPForms("TransferVoucherNo")), "", sqlReaderTPForms("TransferVoucherNo"))
                    sprEChallan_Sheet1.Cells(i, 23).Text = IIf(IsDBNull(sqlReaderTPForms("BookEntry")), "", sqlReaderTPForms("BookEntry"))
                    i = i + 1
                Loop
            End If
            ' The Finally block closes the reader again, which also covers an exception thrown
            ' while reading.
            sqlReaderTPForms.Close()

        Catch ex As Exception
            LogError(ex.Message, "LoadChallan", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Upserts the acknowledgement number in txtAckNo for strQuarter, the FY start year from
    ''' cboFinancialYear and form Form24Q.
    ''' </summary>
    Private Sub SaveAckNOForQuarter(ByVal strQuarter As String)
        Try
            ' The guard looks at cboQuarter's selection, while the row is keyed by strQuarter, and
            ' a Nothing strQuarter is stored as an empty string.
            If cboQuarter.SelectedIndex = -1 Then
                MsgBox("Select Quarter the Save Ack. No.", MsgBoxStyle.Information)
                cboQuarter.Focus()
                Exit Sub
            End If
            StrSql = "Select * From [TDS Computation Acknowledgment Nos] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Quarter=@Quarter And FY=@FY And FormSRNO='Form24Q'"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@Quarter", If(strQuarter, ""))
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
            ' The reader is closed in both branches before the next command runs, because an open
            ' SqlDataReader blocks further commands on the same connection unless multiple active
            ' result sets are enabled.
            If sqlReaderTPForms.HasRows = True Then
                sqlReaderTPForms.Close()
                StrSql = " Update [TDS Computation Acknowledgment Nos] Set AckNo=@AckNo Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Quarter=@Quarter And FY=@FY And FormSRNO='Form24Q' "
            Else
                sqlReaderTPForms.Close()
                StrSql = "Insert Into [TDS Computation Acknowledgment Nos] (DeductorAssesseeNo,Quarter,FY,AckNo,FormSRNO) " & _
                "Values(" & intDeductorAssesseeNo.ToString & ",@Quarter,@FY,@AckNo,'Form24Q')"
            End If

            ' A new command needs its parameters added again; @AckNo is unused by the lookup, so
            ' it is only added here.
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@Quarter", If(strQuarter, ""))
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlCmdTPForms.Parameters.AddWithValue("@AckNo", txtAckNo.Text)
            sqlCmdTPForms.ExecuteNonQuery()

        Catch ex As Exception
            LogError(ex.Message, "SaveAckNOForQuarter", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
        End Try
    End Sub

End Class
