' Windows form for an annual provident fund return, in which one spread sheet holds per-member
' wages and contributions and another holds monthly remittances. Both sheets can be filled from
' the database, keyed by intDeductorAssesseeNo and by the first four characters of
' cboFinancialYear's text, and the form can save, delete or print the return. After each fill the
' form sets blnMemberDetailsChanged or blnRemittenceDetailsChanged. Most handlers reset the
' form-level StrSql and sqlCmdTPForms in their Finally blocks, and several also close
' sqlReaderTPForms there. The context menu items act on whichever spread currently has focus,
' chosen by the active control's name.
Partial Public Class PFAnnualReturn1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Form-level loop counter used only by FillDetailsFromChallan.
    ''' </summary>
    Dim intRow As Integer

    Friend WithEvents sprMemberParticulars As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprRemitances As FarPoint.Win.Spread.FpSpread
    Friend WithEvents mnuInsertRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeleteRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPrintSheet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCalculator As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Reloads the member sheet after the user confirms. Each employee in AnnualReturn2BasicInfo
    ''' for the year is joined to the summed contribution rows, and the totals are written to the
    ''' member sheet and to the two summary text boxes. Because Exit Sub inside the Try still runs
    ''' Finally, the cursor is restored on every path.
    ''' </summary>
    Private Sub btnFillFromPaymentDetails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromPaymentDetails.Click


        Try
            Me.Cursor = Cursors.WaitCursor

            If MsgBox("This will clear the Member's Details and freshly load from Payment Details for F.Y." & cboFinancialYear.Text & vbCrLf & "Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub


            Dim da As New SqlClient.SqlDataAdapter
            Dim W8, Amt, WgeAmt As Double

            Dim ds As New DataSet
            Dim dr As DataRow
            Dim dt1 As New DataTable

            ' The grid is emptied before the query runs. If the query then finds nothing, the
            ' sheet stays blank.
            sprMemberParticulars_Sheet1.ClearRange(0, 0, sprMemberParticulars_Sheet1.NonEmptyRowCount, sprMemberParticulars_Sheet1.NonEmptyColumnCount, True)

            ' The LEFT JOIN keeps employees that have no contribution rows, and their summed
            ' columns come back NULL. GROUP BY folds several monthly contribution rows per
            ' employee into one total row.
            StrSql = "select p.EmployeeID, p.Name,p.AccountNo,sum(q.EPF) as EPF, sum(q.AmountOfWages) as AmountOfWages,sum(q.EPFDiff) as EPFDiff, sum(q.PensionFund)as PensionFund from AnnualReturn2BasicInfo as P  Left Join   " & _
                 "(select * from [Annual Return Contribution Info] " & _
                 " where AssesseeNo = @AssesseeNo And FY = @FY )as q   on p.EmployeeID = q.EmployeeID" & _
                 " where p.AssesseeNo = @AssesseeNo And p.FinancialYear = @FY Group By p.EmployeeID, p.Name,p.AccountNo"

            Dim w As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            w.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            ' Only the first four characters are passed as the year, so a combo text of "2023-24"
            ' queries FY = "2023".
            w.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            ds.Clear()
            w.Fill(ds, "Form6ADetails")
            If ds.Tables(0).Rows.Count = 0 Then
                MsgBox("No Data Available n form 3A")
                Exit Sub
            End If
            dt1 = ds.Tables(0)

            Dim TotEPF, TotWages As Double
            TotEPF = 0
            TotWages = 0


            For Cnt As Integer = 0 To dt1.Rows.Count - 1
                dr = dt1.Rows(Cnt)
                ' The sheet grows one row at a time so that the row count stays one ahead of the
                ' last filled row. For example, with RowCount 5, writing row 4 raises it to 6.
                If Cnt >= sprMemberParticulars_Sheet1.RowCount - 1 Then
                    sprMemberParticulars_Sheet1.RowCount = sprMemberParticulars_Sheet1.RowCount + 1
                End If
                sprMemberParticulars_Sheet1.Cells(Cnt, 1).Text = IIf(IsDBNull(dr("Name")), "", dr!Name)
                sprMemberParticulars_Sheet1.Cells(Cnt, 0).Text = IIf(IsDBNull(dr("AccountNo")), "", dr!AccountNo)
                ' A NULL sum turns into "", and Val("") gives 0, so members with no contributions
                ' show zero amounts.
                W8 = Val(IIf(IsDBNull(dr("EPF")), "", dr!EPF))
                WgeAmt = Val(IIf(IsDBNull(dr("AmountOfWages")), "", dr!AmountOfWages))
                TotWages = TotWages + WgeAmt
                sprMemberParticulars_Sheet1.Cells(Cnt, 2).Text = WgeAmt
                sprMemberParticulars_Sheet1.Cells(Cnt, 3).Text = W8
                ' The aggregate adds EPF, EPFDiff and PensionFund for each member. For example,
                ' 1200 + 300 + 500 adds 2000 to TotEPF, while wages are totalled separately.
                TotEPF = TotEPF + W8 + Val(IIf(IsDBNull(dr("EPFDiff")), "", dr("EPFDiff"))) + Val(IIf(IsDBNull(dr("PensionFund")), "", dr("PensionFund")))
                sprMemberParticulars_Sheet1.Cells(Cnt, 4).Text = Val(IIf(IsDBNull(dr("EPFDiff")), "", dr("EPFDiff")))
                sprMemberParticulars_Sheet1.Cells(Cnt, 5).Text = Val(IIf(IsDBNull(dr("PensionFund")), "", dr("PensionFund")))
                ' Column 10 stores the numeric EmployeeID alongside the displayed name and account
                ' number.
                sprMemberParticulars_Sheet1.Cells(Cnt, 10).Text = Val(IIf(IsDBNull(dr("EmployeeID")), "", dr("EmployeeID")))
            Next

            ' Admin charges are 1.1% of total wages, so 250000 gives 2750. Math.Round uses
            ' banker's rounding by default, so an exact .5 goes to the even number.
            txtADMCharges.Text = Math.Round(Val(TotWages) * 0.011)
            txtAggrgateContributions.Text = Math.Round(TotEPF)
            blnMemberDetailsChanged = True
        Catch ex As Exception
            LogError(ex.Message, "LoadPFContributionDetails", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try
    End Sub


    ''' <summary>
    ''' Copies challan amounts into the remittance sheet by month. Each non-empty sheet row's column
    ''' 0 text is looked up against the Month column of the fetched rows. When a row matches,
    ''' Part1Total1 to Part1Total5 and PaymentDate are written from the first matching record, and
    ''' rows without a match stay blank.
    ''' </summary>
    Private Sub FillDetailsFromChallan()
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim da As New SqlClient.SqlDataAdapter
            Dim ds As New DataSet

            ' Clearing starts at column 1, so the month labels in column 0 survive. The matching
            ' loop below depends on those labels and on the non-empty row count they keep up.
            sprRemitances_Sheet1.ClearRange(0, 1, sprRemitances_Sheet1.NonEmptyRowCount, sprRemitances_Sheet1.NonEmptyColumnCount, True)
            ' The year parameter is compared with the AY column of the challan table.
            StrSql = "Select * From [Employee Provident Fund Challan Details] Where AssesseeNo=@AssesseeNo And AY=@FY Order By Month"

            Dim D3 As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            D3.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            D3.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            D3.Fill(ds, "Remittence")

            If ds.Tables(0).Rows.Count > 0 Then
                For intRow = 0 To sprRemitances_Sheet1.NonEmptyRowCount - 1
                    ' The month cell text becomes a DataTable filter expression. When several
                    ' records share a month, only the first is used.
                    If ds.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(intRow, 0).Text & "'").Length > 0 Then

                        ' NULL amounts are shown as 0 and a NULL payment date as an empty string.
                        ' Part1Total2 goes to column 3 and Part1Total3 to column 2, so the column
                        ' order is not the field order.
                        sprRemitances_Sheet1.Cells(intRow, 1).Text = IIf(IsDBNull(ds.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(intRow, 0).Text & "'")(0).Item("Part1Total1")), 0, ds.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(intRow, 0).Text & "'")(0).Item("Part1Total1"))
                        sprRemitances_Sheet1.Cells(intRow, 3).Text = IIf(IsDBNull(ds.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(intRow, 0).Text & "'")(0).Item("Part1Total2")), 0, ds.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(intRow, 0).Text & "'")(0).Item("Part1Total2"))
                        sprRemitances_Sheet1.Cells(intRow, 2).Text = IIf(IsDBNull(ds.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(intRow, 0).Text & "'")(0).Item("Part1Total3")), 0, ds.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(intRow, 0).Text & "'")(0).Item("Part1Total3"))
                        sprRemitances_Sheet1.Cells(intRow, 4).Text = IIf(IsDBNull(ds.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(intRow, 0).Text & "'")(0).Item("Part1Total4")), 0, ds.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(intRow, 0).Text & "'")(0).Item("Part1Total4"))
                        sprRemitances_Sheet1.Cells(intRow, 5).Text = IIf(IsDBNull(ds.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(intRow, 0).Text & "'")(0).Item("Part1Total5")), 0, ds.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(intRow, 0).Text & "'")(0).Item("Part1Total5"))
                        sprRemitances_Sheet1.Cells(intRow, 6).Text = IIf(IsDBNull(ds.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(intRow, 0).Text & "'")(0).Item("PaymentDate")), "", ds.Tables(0).Select("Month='" & sprRemitances_Sheet1.Cells(intRow, 0).Text & "'")(0).Item("PaymentDate"))

                    End If
                Next
            End If
            ' The flag is set even when no challan rows were found and the sheet was only cleared.
            blnRemittenceDetailsChanged = True
        Catch ex As Exception
            LogError(ex.Message, "FillDetailsFromChallan", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Asks for confirmation and then hands off to FillDetailsFromChallan, which has its own error
    ''' handling and cleanup.
    ''' </summary>
    Private Sub btnFillFromChallan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromChallan.Click
        Try
            If MsgBox("This will clear the Remittances Amount From sheet and load it from Challan." & vbCrLf & "Do you want to continue ? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            FillDetailsFromChallan()

        Catch ex As Exception
            LogError(ex.Message, "btnFillFromChallan_Click", True)

        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            sqlReaderTPForms.Close()
        End Try

    End Sub

    ''' <summary>
    ''' With no financial year selected, the handler returns without a message. The Finally block
    ''' closes the shared reader only if it is still open.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If cboFinancialYear.SelectedIndex = -1 Then Exit Sub
            SaveForm6A()
        Catch ex As Exception
            LogError(ex.Message, "btnSave_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If sqlReaderTPForms.IsClosed = False Then
                sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' After confirmation, the handler removes the return's basic, member and remittance records
    ''' for the assessee and year in one batch. All three statements share the two parameters.
    ''' ClearForm6A is reached only if the batch succeeds, because an exception jumps straight to
    ''' Catch.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            If cboFinancialYear.SelectedIndex = -1 Then Exit Sub
            If MsgBox("Do you want to delete the Form No. 6 A for -" & UCase(txtEstablishmentName.Text) & " for FY - " & cboFinancialYear.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            StrSql = "Delete From [Form 6A Basic Details] Where AssesseeNo=@AssesseeNo And FY=@FY "
            StrSql = StrSql & vbCrLf & "Delete From [Form 6A member Details] Where AssesseeNo=@AssesseeNo And FY=@FY"
            StrSql = StrSql & vbCrLf & "Delete From [Form 6A Remittance Details] Where AssesseeNo=@AssesseeNo And FY=@FY"
            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
            sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
            sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            sqlCmdTPForms.ExecuteNonQuery()
            ClearForm6A()
        Catch ex As Exception
            LogError(ex.Message, "btnDelete_Click", True)
        Finally
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Uses the focused spread to decide the action. Member rows are removed through
    ''' DeleteRowFromSpread, while remittance rows are only blanked. In both cases an ActiveRowIndex
    ''' of -1 means no row is active and nothing happens.
    ''' </summary>
    Private Sub mnuDeleteRow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuDeleteRow.Click
        Try
            Dim intCurrentRow As Integer

            Select Case Me.ActiveControl.Name
                Case "sprMemberParticulars"
                    intCurrentRow = sprMemberParticulars_Sheet1.ActiveRowIndex
                    If intCurrentRow = -1 Then Exit Sub
                    DeleteRowFromSpread(sprMemberParticulars, intCurrentRow)

                Case "sprRemitances"
                    intCurrentRow = sprRemitances_Sheet1.ActiveRowIndex
                    If intCurrentRow = -1 Then Exit Sub
                    ' The remittance row is kept and cleared from column 1 onward, so its month
                    ' label in column 0 remains for later challan matching.
                    sprRemitances_Sheet1.ClearRange(intCurrentRow, 1, 1, sprRemitances_Sheet1.NonEmptyColumnCount, True)
            End Select
        Catch ex As Exception
            LogError(ex.Message, "mnuDeleteRow_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' Only the member sheet has an insert branch, so the menu item does nothing when the
    ''' remittance sheet has focus.
    ''' </summary>
    Private Sub mnuInsertRow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuInsertRow.Click
        Try
            Dim intCurrentRow As Integer

            Select Case Me.ActiveControl.Name
                Case "sprMemberParticulars"
                    intCurrentRow = sprMemberParticulars_Sheet1.ActiveRowIndex
                    If intCurrentRow = -1 Then Exit Sub
                    AddRowToSpread(sprMemberParticulars, intCurrentRow)
            End Select

        Catch ex As Exception
            LogError(ex.Message, "mnuInsertRow_Click", True)
        End Try
    End Sub

    ''' <summary>
    ''' Both headers are built before checking which spread has focus. The establishment name is
    ''' upper-cased, and the address fields go on separate lines.
    ''' </summary>
    Private Sub mnuPrintSheet_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPrintSheet.Click
        Try
            Dim strHeader1 As String = "Establishment Name : " & UCase(txtEstablishmentName.Text) & vbCrLf & _
                                       "Address : " & txtEsttAddr1.Text & vbCrLf & txtEsttaddr2.Text & vbCrLf & _
                                       txtEsttAddr3.Text
            Dim strHeader2 As String = "Date : " & Format(Today, "dd/MM/yyyy")

            Select Case Me.ActiveControl.Name
                Case "sprMemberParticulars"
                    PrintSpreadSheet(sprMemberParticulars, strHeader1, strHeader2)

                Case "sprRemitances"
                    PrintSpreadSheet(sprRemitances, strHeader1, strHeader2)
            End Select
        Catch ex As Exception
            LogError(ex.Message, "mnuPrintSheet_Click", True)
        End Try
    End Sub

End Class
