' Drives a monthly profession tax return-cum-challan form for the deductor, with branches limited
' to those in Maharashtra. Loading the form fills the branches, financial years and registration
' numbers, and selecting a financial year builds the SQL expression of salary heads subject to the
' tax before re-running the month handler. The month handler works out the return period from the
' month and the financial year text, switches the slab rows by date, clears the form, and refills
' it from saved data, from computation and from the previous month's stored counts. Editing the
' sheets recomputes tax and employee totals, and the amount boxes keep the net payable in step.
' Save replaces the stored rows for the assessee, financial year, month and branch in several
' tables one statement at a time, while delete removes them in one batch. StrSql, sqlCmdTPForms
' and sqlReaderTPForms are shared across the class, so each handler resets them in its Finally
' block.
Imports System.Data.SqlClient

Partial Public Class frmFormProfessionTax
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clears entered counts and amounts when the month changes or a return is deleted. ClearRange
    ''' takes start row, start column, row count and column count, so this call empties rows 0 to 4
    ''' of the employee-count column 2 only. The slab labels and rates in columns 0 and 1 stay, and
    ''' the final True limits clearing to data so formatting is kept.
    ''' </summary>
    Private Sub clearFormProfession()
        sprTaxesOnEmployments_Sheet1.ClearRange(0, 2, 5, 1, True)
        txtTaxAmount.Text = ""
        txtInterestAmount.Text = ""
        txtLessExcessPaid.Text = ""
        txtNetAmountPayable.Text = ""

        ' The dates go back to the blank day, month and year pattern rather than to an empty
        ' string.
        tpdtPeriodFrom.Text = "__/__/____"
        tpdtPeriodTo.Text = "__/__/____"
        tpdtDatedfrom.Text = "__/__/____"
        tpdtDatedto.Text = "__/__/____"
        ' Clears rows 0 to 11 of the monthly sheet across every column that holds data.
        sprEmployeeMonthly_Sheet1.ClearRange(0, 0, 12, sprEmployeeMonthly_Sheet1.NonEmptyColumnCount, True)

    End Sub
    ''' <summary>
    ''' Maps an upper-case three-letter month abbreviation to its calendar number, for example "JAN"
    ''' to 1 and "MAR" to 3. The match is case-sensitive, and any other text, including an empty
    ''' string, yields 0. The cases run from April to March, the order of a financial year. Because
    ''' it is Shared, it can be called without a form instance.
    ''' </summary>
    Friend Shared Function FindMonth(ByVal strMonth As String) As Integer
        Select Case strMonth
            Case "APR"
                FindMonth = 4
            Case "MAY"
                FindMonth = 5
            Case "JUN"
                FindMonth = 6
            Case "JUL"
                FindMonth = 7
            Case "AUG"
                FindMonth = 8
            Case "SEP"
                FindMonth = 9
            Case "OCT"
                FindMonth = 10
            Case "NOV"
                FindMonth = 11
            Case "DEC"
                FindMonth = 12
            Case "JAN"
                FindMonth = 1
            Case "FEB"
                FindMonth = 2
            Case "MAR"
                FindMonth = 3
            ' Date.DaysInMonth throws for month 0, so the month handler depends on the month text
            ' being one of the abbreviations above.
            Case Else
                FindMonth = 0
        End Select

    End Function
#Region "form load"
    ''' <summary>
    ''' Fills the combos and header fields from frmOrganisationIndex and from the deductor's stored
    ''' registration details. Setting cboFY, cboBranch and cboMonths at the end raises their change
    ''' handlers, which load the data for the first month. The selections therefore come last, after
    ''' every field they rely on has been filled.
    ''' </summary>
    Private Sub frmFormProfessionTax_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim intCount As Integer
            blnFormLoading = True

            ' With theming on, the panels and buttons reuse images from controls on
            ' frmAttaindenceRegForm instead of holding their own.
            If blnApplyColorTheme Then
                With frmAttaindenceRegForm
                    Panel3.BackgroundImage = .btnbackGround.BackgroundImage
                    butSave1.BackgroundImage = .Button6.BackgroundImage
                    butPreview1.BackgroundImage = .Button6.BackgroundImage
                    butPrint1.BackgroundImage = .Button6.BackgroundImage
                    butDelete1.BackgroundImage = .Button6.BackgroundImage
                    butClose.BackgroundImage = .Button6.BackgroundImage
                    Panel2.BackColor = Color.Transparent
                    Panel1.BackColor = Color.Transparent
                    Panel3.BackColor = Color.White
                    btnValidate.BackgroundImage = .Button6.BackgroundImage
                    butMTR6.BackgroundImage = .Button6.BackgroundImage
                End With
            End If

            ' The office type chosen on the organisation form decides which sheet supplies the
            ' branches. Index 0 reads the branch sheet and index 1 the sub-branch sheet. Any other
            ' index adds no branches, which leaves only "ALL".
            Select Case frmOrganisationIndex.cboOfficeType.SelectedIndex
                Case 0
                    With frmOrganisationIndex
                        For intCount = 0 To .sprBranchInfo_Sheet1.NonEmptyRowCount - 1
                            ' Column 0 holds the branch name and column 3 its state. A name is
                            ' added only once, and only when its trimmed, upper-cased state reads
                            ' MAHARASHTRA. VB's And does not short-circuit, so both tests run for
                            ' every row.
                            If cboBranch.Items.Contains(.sprBranchInfo_Sheet1.Cells(intCount, 0).Text) = False And (Trim(UCase(.sprBranchInfo_Sheet1.Cells(intCount, 3).Text))) = "MAHARASHTRA" Then
                                cboBranch.Items.Add(.sprBranchInfo_Sheet1.Cells(intCount, 0).Text)
                            End If
                        Next
                    End With
                Case 1
                    With frmOrganisationIndex
                        For intCount = 0 To .sprSubBranchDetails_Sheet1.NonEmptyRowCount - 1
                            If cboBranch.Items.Contains(.sprSubBranchDetails_Sheet1.Cells(intCount, 0).Text) = False And (Trim(UCase(.sprSubBranchDetails_Sheet1.Cells(intCount, 3).Text))) = "MAHARASHTRA" Then
                                cboBranch.Items.Add(.sprSubBranchDetails_Sheet1.Cells(intCount, 0).Text)
                            End If
                        Next
                    End With
            End Select
            ' "ALL" is inserted at index 0 after the loop, so selecting index 0 below picks it
            ' whatever branches were found.
            cboBranch.Items.Insert(0, "ALL")
            cboBranch.ForeColor = Color.BlueViolet
            cboMonths.ForeColor = Color.BlueViolet
            cboFY.Items.Clear()
            ' The financial year list is copied from the organisation form, and the selection made
            ' further down copies that form's index. Both lists must therefore stay in the same
            ' order.
            cboFY.Items.AddRange(frmOrganisationIndex.FinancialYearRange)
            cboFY.ForeColor = Color.BlueViolet

            txtPAN.Text = frmOrganisationIndex.txtPAN.Text
            txtTAN.Text = frmOrganisationIndex.txtTAN.Text
            ' The name joins first, middle and last names with single spaces, so an empty middle
            ' name leaves two spaces between the other two.
            txtName.Text = frmOrganisationIndex.txtFirstName.Text + " " + frmOrganisationIndex.txtMiddleName.Text + " " + frmOrganisationIndex.txtLastName.Text
            txtAddress1.Text = frmOrganisationIndex.txtAddress1.Text + " ," + frmOrganisationIndex.txtAddress2.Text
            txtAddress2.Text = frmOrganisationIndex.cboCity.Text + " , " + frmOrganisationIndex.cboState.Text
            lblDeductorName.Text = txtName.Text
            ' Looks first for the deductor's Maharashtra registration. When no row comes back, the
            ' reader is closed before the broader query runs, because by default one connection
            ' cannot hold two open readers.
            StrSql = "Select EnrollmentCertificateNo,ProffessionalTaxRegNo,BSTRCNo From [Deductor PT Reg Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & " And PTState='MAHARASHTRA'"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            If sqlReaderTPForms.Read = False Then
                sqlReaderTPForms.Close()
                ' This fallback has no state filter, so it takes the first row returned for the
                ' deductor whatever its state. A timeout of 0 lets the query wait without limit.
                StrSql = "Select EnrollmentCertificateNo,ProffessionalTaxRegNo,BSTRCNo From [Deductor PT Reg Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString() & ""
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.CommandTimeout = 0
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()

                If sqlReaderTPForms.Read = True Then
                    ' Both certificate boxes take the professional tax registration number, and
                    ' DBNull becomes an empty string. IIf evaluates both of its branches, so the
                    ' column is read even when it is null.
                    txtProfessionTaxRegCertfctNo.Text = IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo"))
                    txtCertificateNo.Text = IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo"))
                    txtBSTRCNO.Text = IIf(IsDBNull(sqlReaderTPForms("BSTRCNo")), "", sqlReaderTPForms("BSTRCNo"))

                End If
            Else
                ' Uses the same field mapping as the fallback branch, but reads from the
                ' Maharashtra row.
                txtProfessionTaxRegCertfctNo.Text = IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo"))
                txtCertificateNo.Text = IIf(IsDBNull(sqlReaderTPForms("ProffessionalTaxRegNo")), "", sqlReaderTPForms("ProffessionalTaxRegNo"))
                txtBSTRCNO.Text = IIf(IsDBNull(sqlReaderTPForms("BSTRCNo")), "", sqlReaderTPForms("BSTRCNo"))

            End If
            sqlReaderTPForms.Close()
            ' Setting this index raises cboFY_SelectedIndexChanged, which builds the allowance
            ' expression and calls the month handler. That handler returns at once while no month
            ' is selected. The month data then loads when cboMonths is set just below.
            cboFY.SelectedIndex = frmOrganisationIndex.cboFinancialYear.SelectedIndex
            cboBranch.SelectedIndex = 0
            cboMonths.SelectedIndex = 0
            ' Today's date is written in day/month/year form.
            tpdtDate.Text = DateTime.Now.ToString("dd/MM/yyyy")
            TxtProfessionPlace.Text = frmOrganisationIndex.cboCity.Text

        Catch ex As Exception
            ' Errors are logged rather than raised, so a failed lookup leaves the form open with
            ' whatever was filled before the failure.
            LogError(ex.Message, "frmFormProfessionTax_Load", True)
        Finally
            ' Resets the shared SQL text, command and reader. The reader is closed again here so
            ' that an exception between opening and closing it does not leave it open on the
            ' shared connection. Closing an already closed SqlDataReader has no effect.
            StrSql = ""
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If
        End Try
    End Sub
#End Region
#Region "cbo"
    ''' <summary>
    ''' Rebuilds strPTApplicableAllowance, a SQL expression that sums the salary heads subject to
    ''' profession tax, and then refreshes the month. It uses the salary structure of the latest
    ''' financial year not after the selected one, where the year is the first four characters of
    ''' the cboFY text.
    ''' </summary>
    Private Sub cboFY_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFY.SelectedIndexChanged
        Try
            strPTApplicableAllowance = ""
            ' The expression was cleared just before this check, so it stays empty when no year is
            ' selected.
            If cboFY.SelectedIndex = -1 Then
                Exit Sub
            End If
            ' For example, a structure listing Basic and DA as applicable gives "
            ' Isnull([Basic],0) + Isnull([DA],0)". Each head name becomes a bracketed column name,
            ' so it must match a column of whatever table the expression is later used against.
            StrSql = "Select Distinct SalaryDetails From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString() & " And  DeductorId=" & intDeductorId.ToString() & " And FinancialYear=(Select Max(FinancialYear) From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString() & " And  DeductorID=" & intDeductorId.ToString() & " And FinancialYear<=@FinancialYear) And PTApplicable = 1 And SalaryDetails Is Not Null And SalaryDetails <> ''"
            sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", Microsoft.VisualBasic.Left(cboFY.Text, 4))
            sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
            If sqlReaderTPForms.HasRows = True Then
                While sqlReaderTPForms.Read()
                    If strPTApplicableAllowance = "" Then
                        strPTApplicableAllowance = " Isnull([" + sqlReaderTPForms(0) + "],0)"
                    Else
                        strPTApplicableAllowance = strPTApplicableAllowance & " + Isnull([" + sqlReaderTPForms(0) + "],0)"
                    End If

                End While
            End If
            sqlReaderTPForms.Close()

            ' Overtime is appended with a leading plus. When no heads apply, the expression
            ' therefore starts with "+", which SQL Server reads as a unary plus.
            If blnConsiderOTInPFPTESIC Then
                strPTApplicableAllowance = strPTApplicableAllowance & " + Isnull([Overtime],0)"
            End If
            ' Calls the month handler directly so that the period, slabs and stored counts follow
            ' the new year.
            cboMonths_SelectedIndexChanged(sender, e)
        Catch ex As Exception
            LogError(ex.Message, "cboFY_SelectedIndexChanged", True)
        Finally
            StrSql = ""
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Reloads everything for the chosen month in order: it computes the period end, sets the slab
    ''' layout for that date, clears the form, fills saved and computed data, copies last month's
    ''' stored counts into the monthly sheet and recomputes totals. The cursor is restored in
    ''' Finally, including when the method exits early.
    ''' </summary>
    Private Sub cboMonths_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMonths.SelectedIndexChanged
        Try
            Cursor = Cursors.WaitCursor


            Dim intMonthNo As Integer
            If cboMonths.SelectedIndex = -1 Then
                Exit Sub
            End If
            ' Only the month number of this date is used, and the year is replaced on the next
            ' step. DateValue parses the abbreviation, so "01/JAN/1999" gives month 1.
            strDate = "01/" & cboMonths.Text & "/" & "1999"
            ' With months listed April to March, indices 0 to 8 are April to December and take the
            ' financial year's first year. Later indices are January to March and take its last
            ' year. With a cboFY text such as "2009-2010" and FEB selected, this gives
            ' "28/2/2010".
            If cboMonths.SelectedIndex <= 8 Then
                strDate = Date.DaysInMonth(CType(Microsoft.VisualBasic.Left(cboFY.Text, 4), Integer), DateAndTime.Month(DateValue(strDate))).ToString & "/" & DateAndTime.Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
            Else
                strDate = Date.DaysInMonth(CType(Microsoft.VisualBasic.Right(cboFY.Text, 4), Integer), DateAndTime.Month(DateValue(strDate))).ToString & "/" & DateAndTime.Month(DateValue(strDate)).ToString & "/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
            End If
            ' Periods ending before the cutoff show the two lowest slab rows and charge Rs.120 for
            ' the 3,500 to 5,000 band. Later periods hide those rows and the first two monthly
            ' columns, and set the 5,000 band to NIL. DateValue reads the literal in the current
            ' culture's day and month order.
            If DateValue(strDate) < DateValue("01/07/2009") Then
                sprTaxesOnEmployments_Sheet1.Rows(0, 1).Visible = True
                sprTaxesOnEmployments_Sheet1.Cells(2, 0).Text = "Exceed Rs 3,500 but do not exceed Rs.5000"
                sprTaxesOnEmployments_Sheet1.Cells(2, 1).Text = "Rs.120"
                sprEmployeeMonthly_Sheet1.Columns(0, 1).Visible = True
                sprEmployeeMonthly_Sheet1.ColumnHeader.Columns(2).Label = "Exceed Rs 3500 to 5000"
            Else
                sprTaxesOnEmployments_Sheet1.Rows(0, 1).Visible = False
                sprTaxesOnEmployments_Sheet1.Cells(2, 0).Text = "Do not Exceed Rs.5000"
                sprTaxesOnEmployments_Sheet1.Cells(2, 1).Text = "NIL"
                sprEmployeeMonthly_Sheet1.Columns(0, 1).Visible = False
                sprEmployeeMonthly_Sheet1.ColumnHeader.Columns(2).Label = "Do not exceed Rs. 5000"
            End If
            clearFormProfession()
            labReadOnly.Visible = False
            ' Here intMonthNo is the calendar month. Further down the same variable is reused as a
            ' sheet row index.
            intMonthNo = FindMonth(cboMonths.Text)
            If cboMonths.SelectedIndex > 8 Then
                ' Builds each period date as digit text: "01", the month padded to two digits,
                ' then the year. For JAN in "2009-2010", From is "01012010" and To is "31012010",
                ' because January has 31 days.
                tpdtPeriodFrom.Text = ("01" & IIf(intMonthNo.ToString().Length = 1, "0" & intMonthNo.ToString(), intMonthNo.ToString()) & Microsoft.VisualBasic.Right(cboFY.Text, 4))
                tpdtPeriodTo.Text = (Date.DaysInMonth(CType(Microsoft.VisualBasic.Right(cboFY.Text, 4), Integer), intMonthNo).ToString + IIf(intMonthNo.ToString().Length = 1, "0" & intMonthNo.ToString(), intMonthNo.ToString()) & Microsoft.VisualBasic.Right(cboFY.Text, 4))
            Else
                tpdtPeriodFrom.Text = ("01" & IIf(intMonthNo.ToString().Length = 1, "0" & intMonthNo.ToString(), intMonthNo.ToString()) & Microsoft.VisualBasic.Left(cboFY.Text, 4))
                tpdtPeriodTo.Text = (Date.DaysInMonth(CType(Microsoft.VisualBasic.Left(cboFY.Text, 4), Integer), intMonthNo).ToString + IIf(intMonthNo.ToString().Length = 1, "0" & intMonthNo.ToString(), intMonthNo.ToString()) & Microsoft.VisualBasic.Left(cboFY.Text, 4))
            End If
            ' The Part B dates start as copies of the return period.
            tpdtDatedfrom.Text = tpdtPeriodFrom.Text
            tpdtDatedto.Text = tpdtPeriodTo.Text
            ' Saved values load after the clear above, so entries from a previously shown month do
            ' not linger when nothing is stored. When the form came from the computation, its
            ' figures are applied after the saved data.
            Call FillFormFromSavedData()
            If Me.blnFromComputation = True Then
                Call LoadFormFromComputation()
            End If

            ' For every month after the first, the stored band counts of the previous month in the
            ' list are read and written into that month's row of the monthly sheet. For example,
            ' with MAY selected at index 1, the APR return is read and written to row 0. The first
            ' month has no earlier row, so nothing is fetched.
            If cboMonths.SelectedIndex > 0 Then

                ' The branch match upper-cases both sides, because the branch is stored as shown
                ' in the combo.
                StrSql = "Select Emp2500,Emp3500,Emp5000,Emp10000,EmpGrtThn10000 From ProfessionTax Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And ReturnPeriod =@ReturnPeriod And Upper(Branch)=@Branch"

                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFY.Text, 4))
                sqlCmdTPForms.Parameters.AddWithValue("@ReturnPeriod", CStr(cboMonths.Items(cboMonths.SelectedIndex - 1)))
                sqlCmdTPForms.Parameters.AddWithValue("@Branch", UCase(cboBranch.Text))
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
                If sqlReaderTPForms.Read = True Then
                    intMonthNo = cboMonths.SelectedIndex - 1
                    ' Columns 0 to 4 of the row take the five counts in select order, and DBNull
                    ' is shown as 0.
                    sprEmployeeMonthly_Sheet1.Cells(intMonthNo, 0).Text = IIf(IsDBNull(sqlReaderTPForms(0)), 0, sqlReaderTPForms(0))

                    sprEmployeeMonthly_Sheet1.Cells(intMonthNo, 1).Text = IIf(IsDBNull(sqlReaderTPForms(1)), 0, sqlReaderTPForms(1))

                    sprEmployeeMonthly_Sheet1.Cells(intMonthNo, 2).Text = IIf(IsDBNull(sqlReaderTPForms(2)), 0, sqlReaderTPForms(2))

                    sprEmployeeMonthly_Sheet1.Cells(intMonthNo, 3).Text = IIf(IsDBNull(sqlReaderTPForms(3)), 0, sqlReaderTPForms(3))

                    sprEmployeeMonthly_Sheet1.Cells(intMonthNo, 4).Text = IIf(IsDBNull(sqlReaderTPForms(4)), 0, sqlReaderTPForms(4))
                End If

                sqlReaderTPForms.Close()

            End If

            ' Totals are recomputed last, once the saved, computed and previous-month values are
            ' all in place.
            Call ComputeTotalEmployees()

        Catch ex As Exception
            LogError(ex.Message, "cboMonths_SelectedIndexChanged", True)

        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try

    End Sub

#End Region
#Region "txt"

    ''' <summary>
    ''' Keeps the net payable equal to tax plus interest minus excess paid; for example, 2500 + 100
    ''' - 50 gives 2550. Val reads the leading number of each box and treats empty text as 0.
    ''' Assigning the net box raises this handler again, but the inputs are unchanged, so it writes
    ''' the same text and raises no further change.
    ''' </summary>
    Private Sub txtInterestAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInterestAmount.TextChanged, txtTaxAmount.TextChanged, txtNetAmountPayable.TextChanged
        blnFormChanged = True
        txtNetAmountPayable.Text = Val(txtTaxAmount.Text) + Val(txtInterestAmount.Text) - Val(txtLessExcessPaid.Text)
    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' Replaces the stored return for one key: the assessee, the first four characters of the
    ''' financial year, the month and the branch. For that key, ProfessionTax gets one summary row,
    ''' TaxesFromEmployements one row per slab and ProfTaxNoOfEmployees one row per monthly row.
    ''' PTChallanDetails is updated in place when bank details are on.
    ''' </summary>
    Private Sub butSave1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSave1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Without a year or month the key would be incomplete, so nothing is saved, and the
            ' Finally block still restores the cursor.
            If cboFY.SelectedIndex = -1 Or cboMonths.SelectedIndex = -1 Then Exit Sub
            Dim dtPeriodFrom As Date = CDate(tpdtPeriodFrom.Text)
            Dim dtPeriodTo As Date = CDate(tpdtPeriodTo.Text)
            Dim dtPeriodFromPartB As Date = CDate(tpdtDatedfrom.Text)
            Dim dtPeriodToPartB As Date = CDate(tpdtDatedto.Text)
            ' Deleting before inserting keeps at most one summary row per key from this form. The
            ' branch is compared upper-cased, so a stored name in different case still matches.
            StrSql = "Delete From ProfessionTax Where AssesseeNo=" & intDeductorAssesseeNo.ToString & _
            " And FY=@FY And ReturnPeriod=@ReturnPeriod And Upper(Branch)=@Branch"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.Add("@FY", SqlDbType.NVarChar).Value = Strings.Left(cboFY.Text, 4)
            sqlCmdTPForms.Parameters.Add("@ReturnPeriod", SqlDbType.NVarChar).Value = cboMonths.Text
            sqlCmdTPForms.Parameters.Add("@Branch", SqlDbType.NVarChar).Value = UCase(cboBranch.Text)
            sqlCmdTPForms.ExecuteNonQuery()
            StrSql = "Insert Into ProfessionTax (AssesseeNo,FY,ReturnPeriod,AssesseeName,Address1,Address2,CertificateNo,BSTRCNO,TaxAmount,InterestAmount,LessExcessTaxPaid,NetAmountPayable,PeriodFrom,PeriodTo,PeriodFrom_PARTB,PeriodTo_PARTB,Emp3500,Emp5000,Emp7500,Emp10000,EmpGrtThn10000,Branch,LocOfPTOff,GRN,TIN,TypeOfPayment,BankName,BranchName) Values (@AssesseeNo,@FY,@ReturnPeriod,@AssesseeName,@Address1,@Address2,@CertificateNo,@BSTRCNO,@TaxAmount,@InterestAmount,@LessExcessTaxPaid,@NetAmountPayable,@PeriodFrom,@PeriodTo,@PeriodFrom_PARTB,@PeriodTo_PARTB,@Emp3500,@Emp5000,@Emp7500,@Emp10000,@EmpGrtThn10000,@Branch,@LocOfPTOff,@GRN,@TIN,@TypeOfPayment,@BankName,@BranchName)"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.Add("@AssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo.ToString
            sqlCmdTPForms.Parameters.Add("@FY", SqlDbType.NVarChar).Value = Strings.Left(cboFY.Text, 4)
            sqlCmdTPForms.Parameters.Add("@ReturnPeriod", SqlDbType.NVarChar).Value = cboMonths.Text
            sqlCmdTPForms.Parameters.Add("@AssesseeName", SqlDbType.NVarChar).Value = txtName.Text
            sqlCmdTPForms.Parameters.Add("@Address1", SqlDbType.NVarChar).Value = txtAddress1.Text
            sqlCmdTPForms.Parameters.Add("@Address2", SqlDbType.NVarChar).Value = txtAddress2.Text
            sqlCmdTPForms.Parameters.Add("@CertificateNo", SqlDbType.NVarChar).Value = txtProfessionTaxRegCertfctNo.Text
            sqlCmdTPForms.Parameters.Add("@BSTRCNO", SqlDbType.NVarChar).Value = txtBSTRCNO.Text
            ' Amounts go through Val, so an empty or non-numeric box stores 0.
            sqlCmdTPForms.Parameters.Add("@TaxAmount", SqlDbType.Float).Value = Val(txtTaxAmount.Text)
            sqlCmdTPForms.Parameters.Add("@InterestAmount", SqlDbType.Float).Value = Val(txtInterestAmount.Text)
            sqlCmdTPForms.Parameters.Add("@LessExcessTaxPaid", SqlDbType.Float).Value = Val(txtLessExcessPaid.Text)
            sqlCmdTPForms.Parameters.Add("@NetAmountPayable", SqlDbType.Float).Value = Val(txtNetAmountPayable.Text)
            ' The dates were parsed before the delete above, so text that does not parse stops
            ' the save before anything is removed. No transaction wraps these statements, so each
            ' one commits on its own.
            sqlCmdTPForms.Parameters.Add("@PeriodFrom", SqlDbType.SmallDateTime).Value = dtPeriodFrom
            sqlCmdTPForms.Parameters.Add("@PeriodTo", SqlDbType.SmallDateTime).Value = dtPeriodTo
            sqlCmdTPForms.Parameters.Add("@PeriodFrom_PARTB", SqlDbType.SmallDateTime).Value = dtPeriodFromPartB
            sqlCmdTPForms.Parameters.Add("@PeriodTo_PARTB", SqlDbType.SmallDateTime).Value = dtPeriodToPartB
            ' Each band count stored is the taxes-sheet count for that row minus the total in row
            ' 12 of the monthly sheet for the column of the same index. For example, 10 in the
            ' taxes sheet and 4 in the total stores 6.
            sqlCmdTPForms.Parameters.Add("@Emp2500", SqlDbType.BigInt).Value = Val(sprTaxesOnEmployments_Sheet1.Cells(0, 2).Text) - Val(sprEmployeeMonthly_Sheet1.Cells(12, 0).Text).ToString
            sqlCmdTPForms.Parameters.Add("@Emp3500", SqlDbType.BigInt).Value = Val(sprTaxesOnEmployments_Sheet1.Cells(1, 2).Text) - Val(sprEmployeeMonthly_Sheet1.Cells(12, 1).Text).ToString
            sqlCmdTPForms.Parameters.Add("@Emp5000", SqlDbType.BigInt).Value = Val(sprTaxesOnEmployments_Sheet1.Cells(2, 2).Text) - Val(sprEmployeeMonthly_Sheet1.Cells(12, 2).Text).ToString
            sqlCmdTPForms.Parameters.Add("@Emp7500", SqlDbType.BigInt).Value = Val(sprTaxesOnEmployments_Sheet1.Cells(3, 2).Text) - Val(sprEmployeeMonthly_Sheet1.Cells(12, 3).Text).ToString
            sqlCmdTPForms.Parameters.Add("@Emp10000", SqlDbType.BigInt).Value = Val(sprTaxesOnEmployments_Sheet1.Cells(4, 2).Text) - Val(sprEmployeeMonthly_Sheet1.Cells(12, 4).Text).ToString
            sqlCmdTPForms.Parameters.Add("@EmpGrtThn10000", SqlDbType.BigInt).Value = Val(sprTaxesOnEmployments_Sheet1.Cells(5, 2).Text) - Val(sprEmployeeMonthly_Sheet1.Cells(12, 5).Text).ToString
            ' The branch is stored as shown in the combo, while the deletes and lookups match it
            ' in upper case.
            sqlCmdTPForms.Parameters.Add("@Branch", SqlDbType.NVarChar).Value = cboBranch.Text
            sqlCmdTPForms.Parameters.Add("@LocOfPTOff", SqlDbType.NVarChar).Value = CboLocPTtaxOff.Text
            sqlCmdTPForms.Parameters.Add("@GRN", SqlDbType.NVarChar).Value = txtGRN.Text
            sqlCmdTPForms.Parameters.Add("@TIN", SqlDbType.NVarChar).Value = txtTIN.Text
            ' TypeOfPayment stores 1 when chkEC is ticked and 0 otherwise.
            If chkEC.Checked Then
                sqlCmdTPForms.Parameters.Add("@TypeOfPayment", SqlDbType.TinyInt).Value = 1
            Else
                sqlCmdTPForms.Parameters.Add("@TypeOfPayment", SqlDbType.TinyInt).Value = 0
            End If
            sqlCmdTPForms.Parameters.Add("@BankName", SqlDbType.NVarChar).Value = txtBankName.Text
            sqlCmdTPForms.Parameters.Add("@BranchName", SqlDbType.NVarChar).Value = txtBranchName.Text
            sqlCmdTPForms.ExecuteNonQuery()

            'To store the sheet in the TaxesFromEmployement table
            StrSql = "Delete From TaxesFromEmployements Where AssesseeNo=" & intDeductorAssesseeNo.ToString & _
            " And FY=@FY And ReturnPeriod=@ReturnPeriod And Upper(Branch)=@Branch"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.Add("@FY", SqlDbType.NVarChar).Value = Strings.Left(cboFY.Text, 4)
            sqlCmdTPForms.Parameters.Add("@ReturnPeriod", SqlDbType.NVarChar).Value = cboMonths.Text
            sqlCmdTPForms.Parameters.Add("@Branch", SqlDbType.NVarChar).Value = UCase(cboBranch.Text)
            sqlCmdTPForms.ExecuteNonQuery()
            ' The loop stops one row before the last non-empty row of the taxes sheet, so that
            ' final row is not stored. intRowID keeps each row's position in the sheet.
            For i As Integer = 0 To sprTaxesOnEmployments_Sheet1.NonEmptyRowCount - 2
                StrSql = "Insert Into TaxesFromEmployements (AssesseeNo,FY,ReturnPeriod,NoOfEmployees,TaxDeducted,intRowID,Branch) Values (@AssesseeNo,@FY,@ReturnPeriod,@NoOfEmployees,@TaxDeducted,@intRowID,@Branch)"
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.Add("@AssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo.ToString
                sqlCmdTPForms.Parameters.Add("@FY", SqlDbType.NVarChar).Value = Strings.Left(cboFY.Text, 4)
                sqlCmdTPForms.Parameters.Add("@ReturnPeriod", SqlDbType.NVarChar).Value = cboMonths.Text
                ' The count and tax cells go through Val, so an empty cell stores 0.
                sqlCmdTPForms.Parameters.Add("@NoOfEmployees", SqlDbType.BigInt).Value = Val(sprTaxesOnEmployments_Sheet1.Cells(i, 2).Text).ToString
                sqlCmdTPForms.Parameters.Add("@TaxDeducted", SqlDbType.BigInt).Value = Val(sprTaxesOnEmployments_Sheet1.Cells(i, 3).Text).ToString
                sqlCmdTPForms.Parameters.Add("@intRowID", SqlDbType.Int).Value = i.ToString
                sqlCmdTPForms.Parameters.Add("@Branch", SqlDbType.NVarChar).Value = cboBranch.Text
                sqlCmdTPForms.ExecuteNonQuery()
                StrSql = Nothing : sqlCmdTPForms = Nothing
            Next
            StrSql = "Delete From ProfTaxNoOfEmployees Where AssesseeNo=" & intDeductorAssesseeNo.ToString & _
           " And FY=@FY And ReturnPeriod=@ReturnPeriod And Upper(Branch)=@Branch"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.Add("@FY", SqlDbType.NVarChar).Value = Strings.Left(cboFY.Text, 4)
            sqlCmdTPForms.Parameters.Add("@ReturnPeriod", SqlDbType.NVarChar).Value = cboMonths.Text
            sqlCmdTPForms.Parameters.Add("@Branch", SqlDbType.NVarChar).Value = UCase(cboBranch.Text)
            sqlCmdTPForms.ExecuteNonQuery()
            ' Rows 0 to 11 go into the per-band columns, and row 12 goes into the Total columns of
            ' the same table, told apart by intRowID 12. In both cases only columns 0 to 4 of the
            ' sheet are stored.
            For i As Integer = 0 To sprEmployeeMonthly_Sheet1.NonEmptyRowCount - 1
                If i = 12 Then
                    StrSql = "Insert Into ProfTaxNoOfEmployees (AssesseeNo,FY,ReturnPeriod,Total2500,Total3500,Total5000,Total10000,TotalBeyond10000,intRowID,Branch)  Values (@AssesseeNo,@FY,@ReturnPeriod,@Total2500,@Total3500,@Total5000,@Total10000,@TotalBeyond10000,@intRowID,@Branch)"
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.Add("@AssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo.ToString
                    sqlCmdTPForms.Parameters.Add("@FY", SqlDbType.NVarChar).Value = Strings.Left(cboFY.Text, 4)
                    sqlCmdTPForms.Parameters.Add("@ReturnPeriod", SqlDbType.NVarChar).Value = cboMonths.Text

                    sqlCmdTPForms.Parameters.Add("@Total2500", SqlDbType.BigInt).Value = Val(sprEmployeeMonthly_Sheet1.Cells(i, 0).Text).ToString
                    sqlCmdTPForms.Parameters.Add("@Total3500", SqlDbType.BigInt).Value = Val(sprEmployeeMonthly_Sheet1.Cells(i, 1).Text).ToString
                    sqlCmdTPForms.Parameters.Add("@Total5000", SqlDbType.BigInt).Value = Val(sprEmployeeMonthly_Sheet1.Cells(i, 2).Text).ToString
                    sqlCmdTPForms.Parameters.Add("@Total10000", SqlDbType.BigInt).Value = Val(sprEmployeeMonthly_Sheet1.Cells(i, 3).Text).ToString
                    sqlCmdTPForms.Parameters.Add("@TotalBeyond10000", SqlDbType.BigInt).Value = Val(sprEmployeeMonthly_Sheet1.Cells(i, 4).Text).ToString
                    sqlCmdTPForms.Parameters.Add("@intRowID", SqlDbType.Int).Value = i.ToString
                    sqlCmdTPForms.Parameters.Add("@Branch", SqlDbType.NVarChar).Value = cboBranch.Text
                Else
                    StrSql = "Insert Into ProfTaxNoOfEmployees (AssesseeNo,FY,ReturnPeriod,DoNotExceed2500,DoNotExcedd2500To3500,DoNotExceed3500To5000,DoNotExceed5000To10000,DonotExceed10000,intRowID,Branch)  Values (@AssesseeNo,@FY,@ReturnPeriod,@DoNotExceed2500,@DoNotExcedd2500To3500,@DoNotExceed3500To5000,@DoNotExceed5000To10000,@DonotExceed10000,@intRowID,@Branch)"
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.Parameters.Add("@AssesseeNo", SqlDbType.BigInt).Value = intDeductorAssesseeNo.ToString
                    sqlCmdTPForms.Parameters.Add("@FY", SqlDbType.NVarChar).Value = Strings.Left(cboFY.Text, 4)
                    sqlCmdTPForms.Parameters.Add("@ReturnPeriod", SqlDbType.NVarChar).Value = cboMonths.Text
                    sqlCmdTPForms.Parameters.Add("@DoNotExceed2500", SqlDbType.BigInt).Value = Val(sprEmployeeMonthly_Sheet1.Cells(i, 0).Text).ToString
                    sqlCmdTPForms.Parameters.Add("@DoNotExcedd2500To3500", SqlDbType.BigInt).Value = Val(sprEmployeeMonthly_Sheet1.Cells(i, 1).Text).ToString
                    sqlCmdTPForms.Parameters.Add("@DoNotExceed3500To5000", SqlDbType.BigInt).Value = Val(sprEmployeeMonthly_Sheet1.Cells(i, 2).Text).ToString
                    sqlCmdTPForms.Parameters.Add("@DoNotExceed5000To10000", SqlDbType.BigInt).Value = Val(sprEmployeeMonthly_Sheet1.Cells(i, 3).Text).ToString
                    sqlCmdTPForms.Parameters.Add("@DonotExceed10000", SqlDbType.BigInt).Value = Val(sprEmployeeMonthly_Sheet1.Cells(i, 4).Text).ToString
                    sqlCmdTPForms.Parameters.Add("@intRowID", SqlDbType.Int).Value = i.ToString
                    sqlCmdTPForms.Parameters.Add("@Branch", SqlDbType.NVarChar).Value = cboBranch.Text
                End If
                sqlCmdTPForms.ExecuteNonQuery()
                StrSql = Nothing : sqlCmdTPForms = Nothing
            Next
            labReadOnly.Visible = False
            ' Challan rows are saved only when bank details are enabled, and the success message
            ' appears only on this path.
            If blnbankdetails Then
                Dim adp As New SqlClient.SqlDataAdapter  ' For table PTChallanDetails
                Dim dt As New DataTable
                Dim r, r1 As DataRow
                Dim intSerias As Integer
                Dim strFillter As String
                StrSql = ""
                ' The select loads the rows already stored for the key. In this table the assessee
                ' column is spelled AssesseNo.
                StrSql = "select * from PTChallanDetails Where AssesseNo=" & intDeductorAssesseeNo.ToString & _
                " And FY=@FY And ReturnPeriod=@ReturnPeriod And Upper(Branch)=@Branch"
                adp = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                adp.SelectCommand.Parameters.Add("@FY", SqlDbType.NVarChar).Value = Strings.Left(cboFY.Text, 4)
                adp.SelectCommand.Parameters.Add("@ReturnPeriod", SqlDbType.NVarChar).Value = cboMonths.Text
                adp.SelectCommand.Parameters.Add("@Branch", SqlDbType.NVarChar).Value = UCase(cboBranch.Text)
                adp.Fill(dt)
                ' Each sheet row is matched to a stored row by the serial number in column 5: a
                ' match is overwritten in place, and otherwise a new row is added. Stored rows
                ' with no matching sheet row stay as they were. An empty serial cell reads as 0,
                ' so it matches only a stored SrNo of 0.
                For i As Integer = 0 To sprChallandet_Sheet1.NonEmptyRowCount - 1
                    intSerias = CInt(Val(sprChallandet_Sheet1.Cells(i, 5).Value))
                    strFillter = "SrNo = " & intSerias.ToString & " "
                    If dt.Select(strFillter).Length > 0 Then
                        r = dt.Select(strFillter)(0)
                        r("AssesseNo") = intDeductorAssesseeNo.ToString
                        r("FY") = Strings.Left(cboFY.Text, 4)
                        r("ReturnPeriod") = cboMonths.Text
                        r("Branch") = cboBranch.Text
                        r("ChalanNo") = sprChallandet_Sheet1.Cells(i, 0).Text
                        r("Amount") = Val(sprChallandet_Sheet1.Cells(i, 1).Value)
                        r("PaymentDate") = sprChallandet_Sheet1.Cells(i, 2).Text
                        r("NameofBank") = sprChallandet_Sheet1.Cells(i, 3).Text
                        r("BranchName") = sprChallandet_Sheet1.Cells(i, 4).Text
                    Else
                        'add new row
                        r1 = dt.NewRow
                        r1("AssesseNo") = intDeductorAssesseeNo.ToString
                        r1("FY") = Strings.Left(cboFY.Text, 4)
                        r1("ReturnPeriod") = cboMonths.Text
                        r1("Branch") = cboBranch.Text
                        r1("ChalanNo") = sprChallandet_Sheet1.Cells(i, 0).Text
                        r1("Amount") = Val(sprChallandet_Sheet1.Cells(i, 1).Value)
                        r1("PaymentDate") = sprChallandet_Sheet1.Cells(i, 2).Text
                        r1("NameofBank") = sprChallandet_Sheet1.Cells(i, 3).Text
                        r1("BranchName") = sprChallandet_Sheet1.Cells(i, 4).Text
                        dt.Rows.Add(r1)
                    End If
                Next
                ' The command builder derives insert and update commands from the adapter's
                ' select, and generating updates needs the select to return a key column. Update
                ' then writes the changed and added rows.
                Dim bldr As New SqlClient.SqlCommandBuilder
                bldr = New SqlClient.SqlCommandBuilder(adp)
                adp.Update(dt)
                ' AcceptChanges marks the local rows as unchanged once they have been written.
                dt.AcceptChanges()
                MsgBox("Save Sucessfully")
            End If
        Catch ex As Exception
            LogError(ex.Message, "butSave1_Click", True)
        Finally
            StrSql = Nothing : sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    '@ DELETE - To delete the data from the database for a various tuple
    Private Sub butDelete1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDelete1.Click
        ' Asks for confirmation, and answering No leaves all data untouched.
        If MsgBox("Do you want to Delete Return Cum Challan For - " & txtName.Text & " for month of " & cboMonths.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        ' The four deletes run as one batch in a single command and share the three parameters.
        ' Without a transaction, each statement commits as it runs.
        StrSql = "Delete From ProfessionTax Where AssesseeNo=" & intDeductorAssesseeNo.ToString & _
           " And FY=@FY And ReturnPeriod=@ReturnPeriod And Upper(Branch)=@Branch"
        StrSql = StrSql & vbCrLf & "Delete From ProfTaxNoOfEmployees Where AssesseeNo=" & intDeductorAssesseeNo.ToString & _
               " And FY=@FY And ReturnPeriod=@ReturnPeriod And Upper(Branch)=@Branch"
        StrSql = StrSql & vbCrLf & "Delete From TaxesFromEmployements Where AssesseeNo=" & intDeductorAssesseeNo.ToString & _
               " And FY=@FY And ReturnPeriod=@ReturnPeriod And Upper(Branch)=@Branch"
        StrSql = StrSql & vbCrLf & "Delete From PTChallanDetails Where AssesseNo=" & intDeductorAssesseeNo.ToString & _
               " And FY=@FY And ReturnPeriod=@ReturnPeriod And Upper(Branch)=@Branch"
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.Add("@FY", SqlDbType.NVarChar).Value = Strings.Left(cboFY.Text, 4)
        sqlCmdTPForms.Parameters.Add("@ReturnPeriod", SqlDbType.NVarChar).Value = cboMonths.Text
        sqlCmdTPForms.Parameters.Add("@Branch", SqlDbType.NVarChar).Value = UCase(cboBranch.Text)
        sqlCmdTPForms.ExecuteNonQuery()
        MsgBox("Form Deleted Successfully.")
        labReadOnly.Visible = False
        ' Only the entered values are cleared, so the year, month and branch selections stay.
        clearFormProfession()
    End Sub

    '@ CLOSE
    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the report, fills it through PopulateFormProfessionTax and opens it in a preview
    ''' window. Without the payroll module, an expired trial stops here, before any report is built.
    ''' </summary>
    Private Sub butPreview1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPreview1.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If Not blnPayRollModule And TrialVersionExpired Then
                MsgBox("Trail Version of Payroll Module is Expired.Contact Northwind Software Pvt. Ltd.", MsgBoxStyle.Information)
                Exit Sub
            End If
            Dim frm As New frmRepPreview
            Dim TMargin As CrystalDecisions.Shared.PageMargins
            Me.Cursor = Cursors.WaitCursor
            frm.Text = "Returm Cum Challan For Month - " & cboMonths.Text & " of F.Y. - " & cboFY.Text
            ' A new report object is created on each preview, so settings from an earlier preview
            ' do not carry over.
            crFormProfession = Nothing
            crFormProfession = New FormProfessionTax
            PopulateFormProfessionTax()

            TMargin = crFormProfession.PrintOptions.PageMargins
            ' Each stored margin is multiplied by 56.7, the number of twips in a millimetre, so it
            ' is read as millimetres. For example, 10 becomes 567, and an empty value reads as 0
            ' through Val.
            TMargin.topMargin = CInt(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Profession Tax Top Margin")) * 56.7)
            TMargin.leftMargin = CInt(Val(GetKeyValue("Software\Northwind Software\TaxPro EnterPrize", "Profession Tax Left Margin")) * 56.7)

            crFormProfession.PrintOptions.ApplyPageMargins(TMargin)
            frm.crsReportViewer.ReportSource = crFormProfession
            frm.Show()
        Catch Ex As Exception
            LogError(Ex.Message, "cmdPreview_Click", True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Any edit in the monthly sheet marks the form as changed and recomputes the totals at once.
    ''' </summary>
    Private Sub sprEmployeeMonthly_EditChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEmployeeMonthly.EditChange
        blnFormChanged = True
        ComputeTotalEmployees()
    End Sub

    ''' <summary>
    ''' Only edits to count column 2 recompute tax. Row 0 is left without tax, and row 4 uses a
    ''' fixed charge per employee. Other rows read their rate from column 1, and the tax amount is
    ''' then re-summed from column 3 over every non-empty row.
    ''' </summary>
    Private Sub sprTaxesOnEmployments_EditChange(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprTaxesOnEmployments.EditChange
        If e.Column = 2 Then
            ' The total is reset to 0 before the loop adds each row's tax. Each assignment raises
            ' the amount handler, so the net payable follows.
            txtTaxAmount.Text = 0
            Select Case e.Row
                Case 0
                Case 4
                    ' Row 4 charges 300 per employee in MAR and 200 in any other month, so 8
                    ' employees give 2400 in MAR and 1600 otherwise.
                    Dim dblMultiplierForFourthRow As Double = IIf(cboMonths.Text = "MAR", 300, 200)
                    sprTaxesOnEmployments_Sheet1.Cells(e.Row, 3).Text = dblMultiplierForFourthRow * Val(sprTaxesOnEmployments_Sheet1.Cells(e.Row, 2).Text)
                Case Else
                    ' The rate is the column 1 text after its first three characters. "Rs.120"
                    ' gives 120, so 7 employees give 840, while "NIL" leaves an empty string that
                    ' Val reads as 0. Substring throws if the text is shorter than three
                    ' characters.
                    Dim dbl As Double = Val(sprTaxesOnEmployments_Sheet1.Cells(e.Row, 1).Text.Substring(3))
                    sprTaxesOnEmployments_Sheet1.Cells(e.Row, 3).Text = dbl * Val(sprTaxesOnEmployments_Sheet1.Cells(e.Row, 2).Text)
            End Select
            For r As Integer = 0 To sprTaxesOnEmployments_Sheet1.NonEmptyRowCount - 1
                txtTaxAmount.Text = Val(txtTaxAmount.Text) + Val(sprTaxesOnEmployments_Sheet1.Cells(r, 3).Text)
            Next
        End If
        blnFormChanged = True
    End Sub

    ''' <summary>
    ''' Shared handler for the header and date boxes that only marks the form as changed.
    ''' </summary>
    Private Sub tpdtDate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBSTRCNO.TextChanged, txtAddress1.TextChanged, txtDesignation.TextChanged, txtAddress2.TextChanged, txtCertificateNo.TextChanged, tpdtPeriodFrom.TextChanged, tpdtPeriodTo.TextChanged, tpdtDatedfrom.TextChanged, tpdtDatedto.TextChanged, tpdtDate.TextChanged
        blnFormChanged = True
    End Sub
End Class
