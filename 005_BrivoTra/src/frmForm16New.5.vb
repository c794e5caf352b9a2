' Event handlers that keep the Form 16 grids and text boxes consistent as the user edits them.
' Picking an item in column 0 of the investment or deductions grid writes a section code into
' column 1 of the same row. The salary and tax boxes feed each other in a chain: txtTdsDeduTotal
' is copied into txtTDSCurrEmployer, which updates txtTotalTDS, which in turn updates
' txtBalanceTaxPayable. Choosing a payee resets the form, loads data keyed by the second
' "|"-separated field of the combo text, and then clears the shared query state held on
' TPFormMain.
Partial Public Class frmForm16New
    Inherits System.Windows.Forms.Form

    Private Sub SprInvestment_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles SprInvestment.SelectionChanged

    End Sub

    ''' <summary>
    ''' Runs whenever the combo selection changes, and only acts on column 0. Every item maps to
    ''' "80C" except the three pension entries. Case Else also gives "80C", so unlisted or empty
    ''' text still gets a code. For example, "Tuition Fees" gives "80C", while "Contribution to
    ''' Pension Funds u/s 80CCC" gives "80CCC".
    ''' </summary>
    Private Sub SprInvestment_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles SprInvestment.ComboSelChange
        Dim StrText As String
        If e.Column = 0 Then
            StrText = SprInvestment_Sheet1.Cells(e.Row, 0).Text
            Select Case StrText
                Case "Life Insurance Premia"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "Public Provident Fund"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "Statutory Provident Fund"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "Recognised Provident Fund"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "National Saving Certificate"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "Accrued Interest on NSC"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "House Loan Repayment (HBA)"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "Unit Linked Insurance Plan"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "Group Insurance Scheme"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "IDBI Bonds"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "ICICI Bonds"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "Deferred Annuity Scheme"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "Approved Superannuation Fund"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "Tuition Fees"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "Post Office Saving Bank (CTD)"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "Eligible Equity Shares or Debentures"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "Units of Approved Mutual Fund"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "Central Government Security"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "Deposit Scheme by Central Government"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case "Infrastructure Bonds"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                ' These three pension entries are the only ones that produce a code other than
                ' "80C".
                Case "Contribution to Pension Funds u/s 80CCC"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80CCC"
                Case "Employees Contribution to Pension Scheme of Central Govt. u/s 80CCD"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80CCD"
                Case "Contribution by the Central Govt. to Pension Scheme u/s 80CCD"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80CCD"
                Case "Other(Specify)"
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
                Case Else
                    SprInvestment_Sheet1.Cells(e.Row, 1).Text = "80C"
            End Select
        End If
    End Sub

    Private Sub sprDeductions_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDeductions.ComboSelChange

    End Sub

    Private Sub sprDeductions_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles sprDeductions.SelectionChanged

    End Sub

    ''' <summary>
    ''' Runs on ComboCloseUp, so the code is written when the dropdown closes. There is no Case Else
    ''' here. If the text matches no listed entry, column 1 keeps whatever it held before.
    ''' </summary>
    Private Sub sprDeductions_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDeductions.ComboCloseUp
        Dim StrText As String
        If e.Column = 0 Then
            StrText = sprDeductions_Sheet1.Cells(e.Row, 0).Text

            Select Case StrText
                Case "Mediclaim Insurance Premium"
                    sprDeductions_Sheet1.Cells(e.Row, 1).Text = "80D"
                Case "Maintenance & Treatment of Handicapped Dependent"
                    sprDeductions_Sheet1.Cells(e.Row, 1).Text = "80DD"
                Case "Medical Treatment of Specified Disease"
                    sprDeductions_Sheet1.Cells(e.Row, 1).Text = "80DDB"
                Case "Repayment of Loan for Higher Education"
                    sprDeductions_Sheet1.Cells(e.Row, 1).Text = "80E"
                Case "Donations for Scientific Research or Rural Development"
                    sprDeductions_Sheet1.Cells(e.Row, 1).Text = "80GGA"
                Case "Permanent Physical Disability"
                    sprDeductions_Sheet1.Cells(e.Row, 1).Text = "80U"
                Case "Profits from industrial undertakings engaged in Infrastructure development, etc"
                    sprDeductions_Sheet1.Cells(e.Row, 1).Text = "80IA"
                Case "Profits from industrial undertakings other than Infrastructure development"
                    sprDeductions_Sheet1.Cells(e.Row, 1).Text = "80IB"
                Case "Royalty income of aurthors of books other than text books"
                    sprDeductions_Sheet1.Cells(e.Row, 1).Text = "80QQB" 'Income from royalty by resident authors of certain books other than text-books
                Case "Royalty on patents"
                    sprDeductions_Sheet1.Cells(e.Row, 1).Text = "80RRB" 'NPWP Wef Assessment yr 2008 - 09 thru add section 80RRB
                Case "Interest on Investments & Deposites"
                    sprDeductions_Sheet1.Cells(e.Row, 1).Text = "80L" 'Interest on certain kinds of long term investments
                Case "Rent Paid for Residential Accomodtion"
                    sprDeductions_Sheet1.Cells(e.Row, 1).Text = "80GG" 'Deduction in respect of rent paid
                Case "Donations to Certain Funds, Charitable Institutions"
                    sprDeductions_Sheet1.Cells(e.Row, 1).Text = "80G" 'Deduction in respect of donations to charitable institutions
                ' This entry gets the label "Others" instead of a section number.
                Case "Other Deduction under Chapter VIA"
                    sprDeductions_Sheet1.Cells(e.Row, 1).Text = "Others"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Both boxes share this handler, so editing either one recomputes the salary income. Val reads
    ''' the leading numeric part of the text and gives 0 for empty or non-numeric text. For example,
    ''' a total of 500000 with an aggregate of 150000 gives 350000. Only this handler sets
    ''' blnUpdate.
    ''' </summary>
    Private Sub txtAggrgate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAggrgate.TextChanged, txtTotalSal.TextChanged
        TPFormMain.blnUpdate = True
        txtSalaryIncome.Text = Val(txtTotalSal.Text) - Val(txtAggrgate.Text)
    End Sub

    ''' <summary>
    ''' Fires when txtTotalTDS changes, including the change made by the handler below. The result
    ''' can be negative: 40000 - 45000 gives -5000.
    ''' </summary>
    Private Sub txtBCTT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBCTT.TextChanged, txtTotalTDS.TextChanged
        txtBalanceTaxPayable.Text = Val(txtBCTT.Text) - Val(txtTotalTDS.Text)
    End Sub

    Private Sub txtTDSCurrEmployer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTDSCurrEmployer.TextChanged, txtTDSPrevEmployer.TextChanged
        ' Writing txtTotalTDS fires the balance handler above. For example, 30000 + 12000 gives
        ' 42000, and the balance is then recomputed from that figure.
        txtTotalTDS.Text = Val(txtTDSCurrEmployer.Text) + Val(txtTDSPrevEmployer.Text)
    End Sub

    Private Sub txtTdsDeduTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTdsDeduTotal.TextChanged
        ' Copying the value into txtTDSCurrEmployer starts the whole chain, ending at
        ' txtBalanceTaxPayable.
        txtTDSCurrEmployer.Text = txtTdsDeduTotal.Text
    End Sub

    Private Sub cboPayeeList1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPayeeList1.SelectedIndexChanged
        Try
            Me.Cursor = Cursors.WaitCursor

            ' Exit Sub inside the Try still runs the Finally block, so the cursor is restored even
            ' when nothing is selected.
            If cboPayeeList1.SelectedIndex = -1 Then Exit Sub

            Dim StrPayeeName(5) As String
            ' Split returns a new array that replaces the six-element one declared above. If the
            ' text has no "|", index 1 does not exist, and the resulting exception is caught and
            ' logged below. For example, "A | B" yields "B" after Trim.
            StrPayeeName = Split(cboPayeeList1.Text, "|")

            ' The reset is called before the load, so the new payee's data is applied to a cleared
            ' form.
            ResetForm16Corporate()
            LoadForm16Corporate(StrPayeeName(1).Trim())

        Catch ex As Exception
            Errors.LogError(ex.Message, "cboPayeeList1_SelectedIndexChanged", True)
        Finally
            ' This runs whether the load succeeded or failed. It clears the SQL text and command
            ' held on TPFormMain and closes the reader if one exists, so the next query does not
            ' find a stale reader still open.
            TPFormMain.StrSql = Nothing
            TPFormMain.sqlCmdTPForms = Nothing
            If TPFormMain.sqlReaderTPForms IsNot Nothing Then TPFormMain.sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub SprInvestment_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles SprInvestment.CellClick
    End Sub

End Class
