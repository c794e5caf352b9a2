' Saves the rows of the e-challan grid into the Challan table, and reloads employee quarterly TDS
' rows into the challan-details grid. Both jobs are scoped by the form's deductor assessee number.
' SaveChallanPrepared walks the non-empty rows of sprEChallan_Sheet1. For each row it gives a
' blank row a new ChallanID, then updates or inserts the matching Challan record, and when a
' serial is present it stamps the linked TDS detail rows with ChallanFlag 2.
' LoadEmpTDSDetailsFromSaveddata builds one query from the form's selectors, fills
' sprChallanDetails_Sheet1 and accumulates tax totals into text boxes. Both methods use the shared
' StrSql, sqlCmdTPForms, sqlReaderTPForms and the open connection cnTpForms, and they report
' errors through LogError instead of rethrowing.
Partial Public Class frmPrepareChallan
    Inherits System.Windows.Forms.Form

#Region "Save Functions"
    ''' <summary>
    ''' Each grid row maps to one Challan record, keyed by assessee number, the first four
    ''' characters of strAssYear and the ChallanID in column 0. The method commits no transaction,
    ''' so rows written before a failure stay written.
    ''' </summary>
    Private Sub SaveChallanPrepared()
        Try
            ' With no filled rows there is nothing to save, and no queries run.
            If Me.sprEChallan_Sheet1.NonEmptyRowCount = 0 Then
                Exit Sub
            End If

            Dim nIncometax As Integer
            Dim strChallanSr As String

            With Me
                ' The loop counter is the form-level intRow, reached through the With block, so
                ' its last value remains visible to other code on the form after the loop.
                For .intRow = 0 To Me.sprEChallan_Sheet1.NonEmptyRowCount - 1
                    ' A blank column 0 means a new challan, so it takes the current maximum
                    ' ChallanID for this assessee and year plus one. For example, a maximum of 7
                    ' gives 8, and no rows at all returns DBNull, which gives 1.
                    If Me.sprEChallan_Sheet1.Cells(.intRow, 0).Text = "" Then
                        StrSql = "Select max(ChallanID)  From Challan Where AY=@AY And AssesseeNo =" & intDeductorAssesseeNo.ToString & ""
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Left(strAssYear, 4))
                        If IsDBNull(sqlCmdTPForms.ExecuteScalar) Then
                            Me.sprEChallan_Sheet1.Cells(.intRow, 0).Text = 1
                        Else
                            Me.sprEChallan_Sheet1.Cells(.intRow, 0).Text = sqlCmdTPForms.ExecuteScalar + 1
                        End If
                        StrSql = Nothing : sqlCmdTPForms = Nothing
                    End If

                    ' Column 2 picks the TaxApplicable code. The exact text "Company" gives 8, and
                    ' any other text, blank included, gives 9.
                    Select Case Me.sprEChallan_Sheet1.Cells(.intRow, 2).Text
                        Case "Company"
                            nIncometax = 8
                        Case Else
                            nIncometax = 9
                    End Select
                    ' Column 23 is stored as BookEntry in both the update path and the insert
                    ' path.
                    strChallanSr = Me.sprEChallan_Sheet1.Cells(.intRow, 23).Text

                    ' This existence probe on assessee, year and ChallanID decides whether the row
                    ' is updated in place or inserted.
                    StrSql = "Select * From [Challan] Where" & _
                            " AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY And ChallanID=@ChallanID"
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Left(strAssYear, 4))
                    sqlCmdTPForms.Parameters.AddWithValue("@ChallanID", Me.sprEChallan_Sheet1.Cells(.intRow, 0).Text.ToString)
                    sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                    If sqlReaderTPForms.HasRows Then
                        ' The reader is closed before the next command runs because it shares
                        ' cnTpForms with that command.
                        sqlReaderTPForms.Close()
                        ' Columns 5 to 12 pass through Val, so non-numeric text is stored as its
                        ' leading number or as 0 (for example, "12abc" becomes 12 and "" becomes
                        ' 0). ChallanNo is always the literal 'ITNS281'.
                        StrSql = "Update Challan Set " & _
                                 "ChallanNo='ITNS281',ChallanDate=@ChallanDate,TaxApplicable=" & nIncometax.ToString & ",IncomeTax=" & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 5).Text).ToString & " ,Surcharge=" & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 6).Text).ToString & ", EducationCess = " & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 7).Text).ToString & " ,Interest=" & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 8).Text).ToString & " ,Fees=" & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 9).Text).ToString & ",Penalty=" & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 10).Text).ToString & ",Other=" & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 11).Text).ToString & ",Total=" & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 12).Text).ToString & ",ChqNo=@ChqNo,ChqDate=@ChqDate,DrawnOnBank=@DrawnOnBank,DateOfPayment=@DateOfPayment ,BankBranchName=@BankBranchName,BSRCode=@BSRCode ,ChallanSrNo=@ChallanSrNo ,  TransferVoucherNo= @TransferVoucherNo,BookEntry=@BookEntry Where " & _
                                " AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY And ChallanID=@ChallanID"
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.Parameters.AddWithValue("@ChallanDate", Me.sprEChallan_Sheet1.Cells(.intRow, 1).Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@ChqNo", Me.sprEChallan_Sheet1.Cells(.intRow, 13).Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@ChqDate", Me.sprEChallan_Sheet1.Cells(.intRow, 14).Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@DrawnOnBank", Me.sprEChallan_Sheet1.Cells(.intRow, 15).Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@DateOfPayment", Me.sprEChallan_Sheet1.Cells(.intRow, 18).Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@BankBranchName", Me.sprEChallan_Sheet1.Cells(.intRow, 16).Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@BSRCode", Me.sprEChallan_Sheet1.Cells(.intRow, 17).Text)
                        ' In this update path, columns 19 and 20 are passed as typed, while the
                        ' insert path trims them.
                        sqlCmdTPForms.Parameters.AddWithValue("@ChallanSrNo", Me.sprEChallan_Sheet1.Cells(.intRow, 19).Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@TransferVoucherNo", Me.sprEChallan_Sheet1.Cells(.intRow, 20).Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@BookEntry", strChallanSr)
                        sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Left(strAssYear, 4))
                        sqlCmdTPForms.Parameters.AddWithValue("@ChallanID", Me.sprEChallan_Sheet1.Cells(.intRow, 0).Text.ToString)
                        sqlCmdTPForms.ExecuteNonQuery()
                    Else
                        sqlReaderTPForms.Close()
                        ' The insert writes the same fields as the update, plus the key columns
                        ' ChallanID, AssesseeNo and AY.
                        StrSql = "Insert Into Challan (ChallanID,AssesseeNo,AY,ChallanNo,ChallanDate,TaxApplicable,IncomeTax,Surcharge,EducationCess,Interest,Fees,Penalty,Other,Total,ChqNo,ChqDate,DrawnOnBank,DateOfPayment,BankBranchName,BSRCode,ChallanSrNo,TransferVoucherNo,BookEntry)" & _
                                " Values (@ChallanID," & intDeductorAssesseeNo.ToString & ",@AY,'ITNS281',@ChallanDate," & nIncometax.ToString & "," & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 5).Text).ToString & "," & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 6).Text).ToString & "," & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 7).Text).ToString & ", " & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 8).Text).ToString & ", " & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 9).Text).ToString & "," & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 10).Text).ToString & "," & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 11).Text).ToString & "," & Val(Me.sprEChallan_Sheet1.Cells(.intRow, 12).Text).ToString & ",@ChqNo,@ChqDate,@DrawnOnBank,@DateOfPayment,@BankBranchName,@BSRCode,@ChallanSrNo,@TransferVoucherNo,@BookEntry)"

                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.Parameters.AddWithValue("@ChallanID", Me.sprEChallan_Sheet1.Cells(.intRow, 0).Text.ToString)
                        sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Left(strAssYear, 4))
                        sqlCmdTPForms.Parameters.AddWithValue("@ChallanDate", Me.sprEChallan_Sheet1.Cells(.intRow, 1).Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@ChqNo", Me.sprEChallan_Sheet1.Cells(.intRow, 13).Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@ChqDate", Me.sprEChallan_Sheet1.Cells(.intRow, 14).Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@DrawnOnBank", Me.sprEChallan_Sheet1.Cells(.intRow, 15).Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@DateOfPayment", Me.sprEChallan_Sheet1.Cells(.intRow, 18).Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@BankBranchName", Me.sprEChallan_Sheet1.Cells(.intRow, 16).Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@BSRCode", Me.sprEChallan_Sheet1.Cells(.intRow, 17).Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@ChallanSrNo", Trim(Me.sprEChallan_Sheet1.Cells(.intRow, 19).Text))
                        sqlCmdTPForms.Parameters.AddWithValue("@TransferVoucherNo", Trim(Me.sprEChallan_Sheet1.Cells(.intRow, 20).Text))
                        sqlCmdTPForms.Parameters.AddWithValue("@BookEntry", strChallanSr)
                        sqlCmdTPForms.ExecuteNonQuery()
                    End If

                    ' Because And binds tighter than Or, this test is true whenever column 19,
                    ' trimmed, is non-empty. The column 18 check never decides the outcome by
                    ' itself.
                    If Me.sprEChallan_Sheet1.Cells(.intRow, 18).Text <> "" And Trim(Me.sprEChallan_Sheet1.Cells(.intRow, 19).Text) <> "" Or Trim(Me.sprEChallan_Sheet1.Cells(.intRow, 19).Text) <> "" Then
                        ' Every TDS detail row of the selected financial year and quarter that
                        ' carries this ChallanID gets ChallanFlag 2, and column 18 becomes its
                        ' DepositDate.
                        StrSql = "Update [Employee Quarterly TDS Details] Set ChallanFlag=2,DepositDate=@DepositDate Where" & _
                            " DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FinancialYear=@FinancialYear And Quarter=@Quarter And " & _
                            "ChallanID=@ChallanID"
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.Parameters.AddWithValue("@DepositDate", Me.sprEChallan_Sheet1.Cells(.intRow, 18).Text)
                        ' Only the first four characters of the financial-year combo text are
                        ' matched against FinancialYear.
                        sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Strings.Left(cboFinancialYear.Text, 4))
                        sqlCmdTPForms.Parameters.AddWithValue("@Quarter", cboQuarter.Text)
                        sqlCmdTPForms.Parameters.AddWithValue("@ChallanID", Me.sprEChallan_Sheet1.Cells(.intRow, 0).Text.ToString)
                        sqlCmdTPForms.ExecuteNonQuery()
                    End If
                Next

            End With

        Catch ex As Exception
            ' An exception stops the whole loop, so the rows after the failing one are not saved.
            ' The context label passed to LogError names the menu click handler rather than this
            ' method.
            LogError(ex.Message, "mnusaveChallan_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' The grid is rebuilt from scratch on each call. Row order follows DeductionDate, and the four
    ''' total boxes end up as sums over the loaded rows only.
    ''' </summary>
    Private Sub LoadEmpTDSDetailsFromSaveddata()
        Try
            ' The grid is cleared of values and formatting, then reset to 20 blank rows, so no
            ' rows from an earlier load survive.
            Me.sprChallanDetails_Sheet1.ClearRange(0, 0, Me.sprChallanDetails_Sheet1.RowCount, Me.sprChallanDetails_Sheet1.ColumnCount, True)
            Me.sprChallanDetails_Sheet1.RowCount = 0
            Me.sprChallanDetails_Sheet1.RowCount = 20
            StrSql = "Select * From [Employee Quarterly TDS Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " " & _
                  " And FinancialYear=@FinancialYear And Quarter=@Quarter"
            ' With the month option unchecked, DeductionDate is compared with the masked period
            ' boxes, and both sides are converted with SQL style 103 (day/month/year text).
            If chkFillFromMonth.Checked = False Then
                StrSql = StrSql & " And convert(datetime,DeductionDate,103) >=convert(datetime,@PeriodFrom,103) And convert(datetime,DeductionDate,103) <=convert(datetime,@PeriodTo,103)"
            Else
                ' With the month option checked, the quarter code selects three month names. Any
                ' quarter text other than Q1 to Q4 falls back to the date-range filter.
                If cboQuarter.Text = "Q1" Then
                    StrSql = StrSql & " And MonthName IN ('APR','MAY','JUN') "
                ElseIf cboQuarter.Text = "Q2" Then
                    StrSql = StrSql & " And MonthName IN ('JUL','AUG','SEP') "
                ElseIf cboQuarter.Text = "Q3" Then
                    StrSql = StrSql & " And MonthName IN ('OCT','NOV','DEC') "
                ElseIf cboQuarter.Text = "Q4" Then
                    StrSql = StrSql & " And MonthName IN ('JAN','FEB','MAR') "
                Else
                    StrSql = StrSql & " And convert(datetime,DeductionDate,103) >=convert(datetime,@PeriodFrom,103) And convert(datetime,DeductionDate,103) <=convert(datetime,@PeriodTo,103)"
                End If
            End If
            With Me

                ' Index 0 or -1 applies no branch filter. Any other index restricts rows to
                ' employees of this deductor whose upper-cased branch matches the combo text.
                Select Case Me.cboBranch.SelectedIndex
                    Case -1, 0
                        StrSql = StrSql
                    Case Else
                        StrSql = StrSql & " And EmployeeID In (Select EmployeeID From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch)=@Branch"

                        ' The branch subquery is narrowed further by varRUSDA. Show_R keeps ERUA 1
                        ' or NULL, Show_U keeps ERUA 0, and any other value adds no ERUA
                        ' condition.
                        Select Case frmOrganisationIndex.varRUSDA
                            Case frmOrganisationIndex.RUSDA.Show_R
                                StrSql = StrSql & " And (ERUA=1 Or ERUA Is Null)"
                            Case frmOrganisationIndex.RUSDA.Show_U
                                StrSql = StrSql & " And ERUA=0"
                        End Select
                        StrSql = StrSql & ")"
                End Select

                Select Case Me.cboEmployeeList1.SelectedIndex
                    Case -1, 0
                        StrSql = StrSql
                    Case Else
                        ' The dtEmp row is SelectedIndex minus one, because combo entry 0 stands
                        ' for no employee filter. For example, index 3 reads dtEmp row 2, and the
                        ' ID is appended to the SQL as raw text.
                        StrSql = StrSql & " And EmployeeID=" & IIf(IsDBNull(dtEmp.Rows(Me.cboEmployeeList1.SelectedIndex - 1).Item("EmployeeId").ToString) = True, "", dtEmp.Rows(Me.cboEmployeeList1.SelectedIndex - 1).Item("EmployeeId").ToString).ToString & ""
                End Select

                ' The combo index maps to a flag value: 1 gives ChallanFlag 1, 2 gives 0, 3 gives
                ' 2, and 0 or -1 adds no condition.
                Select Case cboChallanStaus.SelectedIndex
                    Case -1, 0
                        StrSql = StrSql
                    Case 2
                        StrSql = StrSql & " And ChallanFlag= 0 "
                    Case 1
                        StrSql = StrSql & " And ChallanFlag= 1 "
                    Case 3
                        StrSql = StrSql & " And ChallanFlag= 2 "
                End Select
                Dim lstarray(3) As String
                ' The challan combo text is split on "|", and its first piece, trimmed, becomes
                ' @ChallanID. For example, "5 | ..." yields "5".
                lstarray = Split(cboChallanList1.Text, "|")
                Select Case Me.cboChallanList1.SelectedIndex
                    Case -1, 0
                        StrSql = StrSql
                    Case Else
                        StrSql = StrSql & " And ChallanID=@ChallanID"
                End Select

                Select Case Me.cboMonth.SelectedIndex
                    Case -1, 0
                        StrSql = StrSql
                    Case Else
                        StrSql = StrSql & " And MonthName=@MonthName"

                End Select
                StrSql = StrSql & " Order By DeductionDate"
                ' Every parameter is added on each call, whether or not the built SQL references
                ' it. Parameters the text does not use are sent but have no effect.
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Strings.Left(cboFinancialYear.Text, 4))
                sqlCmdTPForms.Parameters.AddWithValue("@Quarter", cboQuarter.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@PeriodFrom", Me.mskPeriodFrom.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@PeriodTo", Me.mskPeriodTo.Text)
                sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(Me.cboBranch.Text))
                sqlCmdTPForms.Parameters.AddWithValue("@ChallanID", lstarray(0).ToString.Trim)
                sqlCmdTPForms.Parameters.AddWithValue("@MonthName", Me.cboMonth.Text)
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                ' The totals are reset before reading, so an empty result leaves all four boxes at
                ' 0.
                Me.txtTotalTDS.Text = 0
                Me.txtTotalSurcharge.Text = 0
                Me.txtTotalEC.Text = 0
                Me.txtTotalTax.Text = 0
                If sqlReaderTPForms.HasRows Then
                    i = 0
                    Do While sqlReaderTPForms.Read
                        ' A row is inserted once i reaches the second-to-last row, which keeps one
                        ' spare row at the bottom. For example, with 20 rows the insert happens at
                        ' i = 19, giving 21 rows.
                        If i >= Me.sprChallanDetails_Sheet1.RowCount - 1 Then
                            Me.sprChallanDetails_Sheet1.AddRows(i, 1)
                        End If
                        Me.sprChallanDetails_Sheet1.Cells(i, 0).Text = sqlReaderTPForms.Item("EmployeeID")
                        Me.sprChallanDetails_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ChallanID")) = True, "", sqlReaderTPForms.Item("ChallanID"))
                        Me.sprChallanDetails_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ChallanFlag")) = True, "", sqlReaderTPForms.Item("ChallanFlag"))
                        ' Rows whose flag is blank or 0 stay editable, and rows already tied to a
                        ' challan (flag 1 or 2) are locked.
                        If Me.sprChallanDetails_Sheet1.Cells(i, 2).Text = "" Or Me.sprChallanDetails_Sheet1.Cells(i, 2).Text = "0" Then
                            Me.sprChallanDetails_Sheet1.Rows(i).Locked = False
                        Else
                            Me.sprChallanDetails_Sheet1.Rows(i).Locked = True
                        End If
                        Me.sprChallanDetails_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployeeName")) = True, "", sqlReaderTPForms.Item("EmployeeName"))
                        Me.sprChallanDetails_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EmployeePan")) = True, "", sqlReaderTPForms.Item("EmployeePan"))
                        Me.sprChallanDetails_Sheet1.Cells(i, 5).Text = IIf(IsDBNull(sqlReaderTPForms.Item("MonthName")) = True, "", sqlReaderTPForms.Item("MonthName"))
                        Me.sprChallanDetails_Sheet1.Cells(i, 6).Text = IIf(IsDBNull(sqlReaderTPForms.Item("AmountPaid")) = True, 0, sqlReaderTPForms.Item("AmountPaid"))
                        Me.sprChallanDetails_Sheet1.Cells(i, 7).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TDS")) = True, 0, sqlReaderTPForms.Item("TDS"))
                        ' Each total is rebuilt by taking Val of the running box text and adding
                        ' the cell's value. Because of this, the boxes hold plain numbers with no
                        ' formatting.
                        Me.txtTotalTDS.Text = Val(Me.txtTotalTDS.Text) + Val(Me.sprChallanDetails_Sheet1.Cells(i, 7).Value)
                        Me.sprChallanDetails_Sheet1.Cells(i, 8).Text = IIf(IsDBNull(sqlReaderTPForms.Item("Surcharge")) = True, 0, sqlReaderTPForms.Item("Surcharge"))
                        Me.txtTotalSurcharge.Text = Val(Me.txtTotalSurcharge.Text) + Val(Me.sprChallanDetails_Sheet1.Cells(i, 8).Value)
                        Me.sprChallanDetails_Sheet1.Cells(i, 9).Text = IIf(IsDBNull(sqlReaderTPForms.Item("EducationCess")) = True, 0, sqlReaderTPForms.Item("EducationCess"))
                        Me.txtTotalEC.Text = Val(Me.txtTotalEC.Text) + Val(Me.sprChallanDetails_Sheet1.Cells(i, 9).Value)
                        Me.sprChallanDetails_Sheet1.Cells(i, 10).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TotalTDS")) = True, 0, sqlReaderTPForms.Item("TotalTDS"))
                        Me.txtTotalTax.Text = Val(Me.txtTotalTax.Text) + Val(Me.sprChallanDetails_Sheet1.Cells(i, 10).Value)
                        ' A date cell is filled only when the stored value parses as a date.
                        ' Otherwise it stays empty from the earlier clear.
                        If IsDate(IIf(IsDBNull(sqlReaderTPForms.Item("DateofPayment")) = True, "", sqlReaderTPForms.Item("DateofPayment"))) = True Then
                            Me.sprChallanDetails_Sheet1.Cells(i, 11).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DateofPayment")) = True, "", sqlReaderTPForms.Item("DateofPayment"))
                        End If

                        If IsDate(IIf(IsDBNull(sqlReaderTPForms.Item("DeductionDate")) = True, "", sqlReaderTPForms.Item("DeductionDate"))) = True Then
                            Me.sprChallanDetails_Sheet1.Cells(i, 12).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DeductionDate")) = True, "", sqlReaderTPForms.Item("DeductionDate"))
                        End If

                        If IsDate(IIf(IsDBNull(sqlReaderTPForms.Item("DepositDate")) = True, "", sqlReaderTPForms.Item("DepositDate"))) = True Then
                            Me.sprChallanDetails_Sheet1.Cells(i, 13).Text = IIf(IsDBNull(sqlReaderTPForms.Item("DepositDate")) = True, "", sqlReaderTPForms.Item("DepositDate"))
                        End If

                        ' For the placeholder PAN texts PANAPPLIED, PANNOTAVBL and PANINVALID, the
                        ' reason column is forced to "C" and the stored ReasonForNonDeduction is
                        ' ignored.
                        If UCase(Trim(Me.sprChallanDetails_Sheet1.Cells(i, 4).Text)) = "PANAPPLIED" Or UCase(Trim(Me.sprChallanDetails_Sheet1.Cells(i, 4).Text)) = "PANNOTAVBL" Or UCase(Trim(Me.sprChallanDetails_Sheet1.Cells(i, 4).Text)) = "PANINVALID" Then
                            Me.sprChallanDetails_Sheet1.Cells(i, 14).Text = "C"
                        Else
                            Me.sprChallanDetails_Sheet1.Cells(i, 14).Text = IIf(IsDBNull(sqlReaderTPForms.Item("ReasonForNonDeduction")) = True, "", sqlReaderTPForms.Item("ReasonForNonDeduction"))
                        End If

                        Me.sprChallanDetails_Sheet1.Cells(i, 15).Text = IIf(IsDBNull(sqlReaderTPForms.Item("TransactionID")) = True, 0, sqlReaderTPForms.Item("TransactionID"))
                        ' Every loaded row starts with the tag "0" on its TransactionID cell.
                        Me.sprChallanDetails_Sheet1.Cells(i, 15).Tag = "0"
                        ' The row colour follows the flag: one tint for 1, another for 2, and
                        ' white for blank, 0 or any other value.
                        Select Case Me.sprChallanDetails_Sheet1.Cells(i, 2).Text
                            Case 1
                                Me.sprChallanDetails_Sheet1.Rows(i).BackColor = Color.FromArgb(202, 187, 230)
                            Case 2
                                Me.sprChallanDetails_Sheet1.Rows(i).BackColor = Color.FromArgb(189, 251, 241)
                            Case Else
                                Me.sprChallanDetails_Sheet1.Rows(i).BackColor = Color.White
                        End Select
                        i = i + 1
                    Loop
                    sqlReaderTPForms.Close()
                End If
            End With
        Catch ex As Exception
            LogError(ex.Message, "LoadEmpTDSDetailsFromSaveddata", True)
        Finally
            ' The finally block also closes the reader, so an exception in the middle of a read
            ' does not leave the shared connection busy for the next command.
            StrSql = Nothing : sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then
                sqlReaderTPForms.Close()
            End If
        End Try
    End Sub

End Class
