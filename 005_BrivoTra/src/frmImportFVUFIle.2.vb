' Imports a quarterly FVU text file into the current deductor's challan and transaction tables,
' or, on a later click, saves only the challans that the import left waiting for a nature of
' payment. A full import first checks the header records. It then deletes the deductor's existing
' challans and transactions for the quarter and loads the challan, link, deductee and transaction
' tables into form-level datasets. Each CD, DD, SD and C6A line goes to its matching Read routine,
' and the challan and transaction datasets are then written back through command builders. The
' later pass reuses the adapters, tables, years, quarter and deductor numbers set by the full
' import, so it only works after a full import in the same session.
Option Strict Off
Option Explicit On

Imports BrivoTra.Errors
Partial Public Class frmImportFVUFIle
    Inherits System.Windows.Forms.Form

#Region "Import button Click"
    ''' <summary>
    ''' Runs one of two passes. When both grids still hold rows, only those rows are saved;
    ''' otherwise the file named in txtFVUFile is imported in full. Every exit, including each early
    ''' Exit Sub inside the Try, passes through Finally.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim j As Integer
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Both grids must hold rows for the remaining-transaction pass. If either is empty,
            ' control falls through to a full import, which clears both grids.
            If sprChallanDetails_Sheet1.NonEmptyRowCount > 0 And SprTDSDetails_Sheet1.NonEmptyRowCount > 0 Then  'Only for remaining transaction
                Dim i As Integer = j = -1
                Dim strDeductee As String
                Dim strDeducteeStatus As String

                ' Searches column 1 (the nature-of-payment text) of every non-empty challan row
                ' for an empty cell. The found row and column come back through i and j, and -1 in
                ' both means every row has a value.
                sprChallanDetails.Search(0, "", False, False, False, False, 0, 1, sprChallanDetails_Sheet1.NonEmptyRowCount, 1, i, j)
                If i <> -1 And j <> -1 Then
                    MsgBox("Please give the Nature of Payment for section " + sprChallanDetails_Sheet1.Cells(i, 0).Text + " at row no. " + i.ToString, MsgBoxStyle.Information)
                    Return
                End If

                ' TDS rows are read in one forward sweep, because j is not reset for each challan.
                ' The grid must therefore list challan 0's transactions first, then challan 1's,
                ' and so on, each group contiguous.
                j = 0
                For i = 0 To sprChallanDetails_Sheet1.NonEmptyRowCount - 1
                    ' The new ID is the highest ChallanID in dtChallan for this deductor and
                    ' assessment-year start, plus one, or 1 when there is none. Rows added earlier
                    ' in this loop count too, so existing IDs 1 to 4 make this challan 5 and the
                    ' next one 6.
                    lnChallanID = IIf(IsDBNull(dtChallan.Compute("Max(ChallanID)", "AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY='" & Strings.Left(strAY, 4) & "'")), 0, dtChallan.Compute("Max(ChallanID)", "AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY='" & Strings.Left(strAY, 4) & "'")) + 1    'Generate Sr. No for Challan table

                    rChallan = dtChallan.NewRow
                    rChallan("ChallanID") = lnChallanID
                    rChallan("AssesseeNo") = intDeductorAssesseeNo
                    rChallan("AY") = Strings.Left(strAY, 4)
                    rChallan("ChallanNo") = sprChallanDetails_Sheet1.Cells(i, 11).Text
                    rChallan("ChallanDate") = sprChallanDetails_Sheet1.Cells(i, 10).Text

                    ' Column 0 holds the section code. Through strNarureOfPayment it also becomes
                    ' NatureOfPayment on every transaction of this challan.
                    rChallan("SectionCode") = sprChallanDetails_Sheet1.Cells(i, 0).Text
                    strNarureOfPayment = sprChallanDetails_Sheet1.Cells(i, 0).Text

                    ' Turns the chosen description into the section code stored with the
                    ' transactions. A description that matches no case leaves
                    ' strPaymentDescription and strSectionCode with whatever values they held
                    ' before.
                    Select Case sprChallanDetails_Sheet1.Cells(i, 1).Text
                        Case "Payment to Contractor in the case of Advertising Contracts"
                            strPaymentDescription = "Payment to Contractor in the case of Advertising Contracts"
                            strSectionCode = "194C(1)"
                        Case "Payment to Contractor other than an Advertising Contracts"
                            strPaymentDescription = "Payment to Contractor other than an Advertising Contracts"
                            strSectionCode = "194C(2)"
                        Case "Payment to a Sub-contractor"
                            strPaymentDescription = "Payment to a Sub-contractor"
                            strSectionCode = "194C(3)"
                        Case "Rent of plant, machinery or equipment"
                            strPaymentDescription = "Rent of plant, machinery or equipment"
                            strSectionCode = "194-I(1)"
                        Case "Rent of land, building or furniture to an IND & HUF"
                            strPaymentDescription = "Rent of land, building or furniture to an IND & HUF"
                            strSectionCode = "194-I(2)"
                        Case "Rent of land, building or furniture to other than IND & HUF"
                            strPaymentDescription = "Rent of land, building or furniture to other than IND & HUF"
                            strSectionCode = "194-I(3)"
                    End Select

                    ' Val turns blank or non-numeric cells into 0. The columns are 2 tax, 3
                    ' surcharge, 4 education cess, 5 interest, 6 other and 7 total, and the total
                    ' also fills TotalAsPerComputation.
                    rChallan("IncomeTax") = Val(sprChallanDetails_Sheet1.Cells(i, 2).Value)
                    rChallan("Surcharge") = Val(sprChallanDetails_Sheet1.Cells(i, 3).Value)
                    rChallan("Interest") = Val(sprChallanDetails_Sheet1.Cells(i, 5).Value)
                    rChallan("Other") = Val(sprChallanDetails_Sheet1.Cells(i, 6).Value)
                    rChallan("Total") = Val(sprChallanDetails_Sheet1.Cells(i, 7).Value)
                    rChallan("EducationCess") = Val(sprChallanDetails_Sheet1.Cells(i, 4).Value)
                    rChallan("TotalAsPerComputation") = Val(sprChallanDetails_Sheet1.Cells(i, 7).Value)
                    ' Column 10 supplies the challan date, the payment date and the cheque date
                    ' alike.
                    rChallan("DateOfPayment") = sprChallanDetails_Sheet1.Cells(i, 10).Text
                    rChallan("ChqNo") = sprChallanDetails_Sheet1.Cells(i, 8).Text
                    rChallan("ChqDate") = sprChallanDetails_Sheet1.Cells(i, 10).Text
                    rChallan("BSRCode") = sprChallanDetails_Sheet1.Cells(i, 9).Text
                    rChallan("ChallanSrNo") = sprChallanDetails_Sheet1.Cells(i, 11).Text
                    rChallan("TransferVoucherNo") = sprChallanDetails_Sheet1.Cells(i, 12).Text
                    rChallan("BookEntry") = sprChallanDetails_Sheet1.Cells(i, 13).Text
                    rChallan("Quarter") = strQuarter

                    ' The row is only added in memory here; it reaches the database in the batch
                    ' Update after every challan has been processed.
                    dtChallan.Rows.Add(rChallan)            'Add New Row To Challan table

                    ' Starts from the row where the previous challan stopped. An Exit For at the
                    ' first row of another challan leaves j on that row for the next iteration.
                    For j = j To SprTDSDetails_Sheet1.NonEmptyRowCount - 1
                        ' Column 0 of a TDS row holds the zero-based challan grid row it belongs
                        ' to, compared as text, e.g. "2" for the third challan.
                        If SprTDSDetails_Sheet1.Cells(j, 0).Text = i.ToString Then  'Save only those deductees those are belongs to reference Challan
                            ' A deductee matches an existing one only with the same PAN, the same
                            ' name and this deductor. Single quotes in the name are doubled so the
                            ' DataTable filter expression stays valid.
                            strDeductee = "PAN='" & SprTDSDetails_Sheet1.Cells(j, 2).Text & "'"
                            strDeductee = strDeductee & " And Name='" & Replace(SprTDSDetails_Sheet1.Cells(j, 3).Text, "'", "''") & "' And DeductorId=" & intDeductorId.ToString & ""
                            If dsDeductee.Tables(0).Select(strDeductee).Length > 0 Then
                                lnDeducteeID = dsDeductee.Tables(0).Select(strDeductee)(0)("DeducteeId")  'Already saved

                                ' A stored status of DBNull is carried to the transaction as an
                                ' empty string.
                                strDeducteeStatus = IIf(IsDBNull(dsDeductee.Tables(0).Select(strDeductee)(0)("Status")), "", dsDeductee.Tables(0).Select(strDeductee)(0)("Status"))
                            Else
                                ' The new ID is the highest non-zero DeducteeId plus one, or 1
                                ' when there is none. lnAssesseeNo is incremented before use,
                                ' continuing from the value set during the full import.
                                lnDeducteeID = IIf(IsDBNull(dtDeductee.Compute("Max(DeducteeId)", "DeducteeId <> 0")), 0, dtDeductee.Compute("Max(DeducteeId)", "DeducteeId <> 0")) + 1
                                lnAssesseeNo = lnAssesseeNo + 1

                                rDeductee = dtDeductee.NewRow
                                rDeductee("DeductorId") = intDeductorId
                                rDeductee("DeducteeId") = lnDeducteeID
                                rDeductee("AssesseeNo") = lnAssesseeNo
                                rDeductee("PAN") = SprTDSDetails_Sheet1.Cells(j, 2).Text

                                ' Status comes from the fourth PAN character, e.g. "ABCPE1234F"
                                ' gives "P" and Individual, and any unlisted letter falls to
                                ' Private Company. A PAN shorter than four characters makes
                                ' Substring throw, which ends the pass in the Catch after any
                                ' earlier deductees have already been written.
                                Select Case SprTDSDetails_Sheet1.Cells(j, 2).Text.ToString.Substring(3, 1)       'Fourth character of PAN
                                    Case "P"    'Individual
                                        rDeductee("Status") = "Individual"
                                    Case "H"    'HUF
                                        rDeductee("Status") = "HUF"
                                    Case "C"    'Company
                                        rDeductee("Status") = "Private Company"
                                    Case "F"    'Firm
                                        rDeductee("Status") = "Firm"
                                    Case "A"    'AOP
                                        rDeductee("Status") = "AOP"
                                    Case "T"    'Trust
                                        rDeductee("Status") = "AOP (Trusts)"
                                    Case "B"    'BOI 
                                        rDeductee("Status") = "BOI"
                                    Case "L"    'Local Authority
                                        rDeductee("Status") = "Local Authority"
                                    Case "J"    'Artificial Judicial Person
                                        rDeductee("Status") = "Artificial Judicial Person"
                                    Case Else
                                        rDeductee("Status") = "Private Company"
                                End Select

                                ' Kept so the transaction below gets the deductee status from
                                ' whichever branch supplied it.
                                strDeducteeStatus = rDeductee("Status")  'Used to insert in Transaction table

                                rDeductee("Name") = SprTDSDetails_Sheet1.Cells(j, 3).Text

                                dtDeductee.Rows.Add(rDeductee)      'Add New Row in Deductee Table

                                'New Deductee
                                qryBuilder = New SqlClient.SqlCommandBuilder(adDeductee)
                                ' Each new deductee is written to the database at once, one Update
                                ' per deductee, unlike challans and transactions, which are saved
                                ' after the loop. The command builder derives the insert command
                                ' from the adapter's select.
                                adDeductee.Update(dsDeductee, "DeducteeDetails")


                                'Add the deductee in Assessee Link Table
                                rLinkRow = dtLinkTable.NewRow()

                                ' Ties the new assessee number to the deductor and deductee IDs;
                                ' this row is also saved immediately.
                                rLinkRow("AssesseeNo") = lnAssesseeNo
                                rLinkRow("DeductorId") = intDeductorId
                                rLinkRow("DeducteeId") = lnDeducteeID

                                dtLinkTable.Rows.Add(rLinkRow)

                                qryBuilder = New SqlClient.SqlCommandBuilder(adLinkTable)
                                adLinkTable.Update(dsLinkTable, "LinkTable")
                            End If

                            ' Uses the same max-plus-one scheme as the challan ID, scoped to this
                            ' deductor and the financial-year start, e.g. "2011".
                            lnTransactionID = IIf(IsDBNull(dtTransaction.Compute("Max(TransactionID)", "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY='" & Strings.Left(strFY, 4) & "'")), 0, dtTransaction.Compute("Max(TransactionID)", "DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY='" & Strings.Left(strFY, 4) & "'")) + 1     'Generate Sr. No. for Transaction table

                            rTransaction = dtTransaction.NewRow
                            rTransaction("DeductorAssesseeNo") = intDeductorAssesseeNo
                            rTransaction("DeducteeID") = lnDeducteeID
                            rTransaction("FY") = Strings.Left(strFY, 4)
                            rTransaction("FormType") = "Form 26Q"
                            ' DateValue parses the grid text using the current culture; text it
                            ' cannot parse raises an error handled by the Catch.
                            rTransaction("PaymentDate") = DateValue(SprTDSDetails_Sheet1.Cells(j, 4).Text)
                            rTransaction("DeductionDate") = DateValue(SprTDSDetails_Sheet1.Cells(j, 12).Text)

                            rTransaction("NatureOfPayment") = strNarureOfPayment

                            rTransaction("PaymentDescription") = strPaymentDescription
                            rTransaction("SectionDetails") = strSectionCode

                            rTransaction("DeducteeName") = SprTDSDetails_Sheet1.Cells(j, 3).Text
                            rTransaction("DeducteeStatus") = strDeducteeStatus
                            rTransaction("DeducteePAN") = SprTDSDetails_Sheet1.Cells(j, 2).Text


                            ' The flag is 1 only when the surcharge column is positive.
                            If Val(SprTDSDetails_Sheet1.Cells(j, 8).Text) > 0 Then
                                rTransaction("SurchargeApplicable") = 1
                            Else
                                rTransaction("SurchargeApplicable") = 0
                            End If

                            ' The rate column holds a percentage stored as a fraction, e.g. 2
                            ' becomes 0.02. A zero or blank rate leaves TDSRate unset.
                            If Val(SprTDSDetails_Sheet1.Cells(j, 13).Text) <> 0 Then
                                rTransaction("TDSRate") = Val(SprTDSDetails_Sheet1.Cells(j, 13).Text) / 100
                            End If

                            rTransaction("RateChangedStatus") = 0

                            rTransaction("Tax") = Val(SprTDSDetails_Sheet1.Cells(j, 7).Text)
                            rTransaction("Surcharge") = Val(SprTDSDetails_Sheet1.Cells(j, 8).Text)
                            rTransaction("EC") = Val(SprTDSDetails_Sheet1.Cells(j, 9).Text)
                            rTransaction("TotalTDS") = Val(SprTDSDetails_Sheet1.Cells(j, 10).Text)
                            ' The net amount is amount paid (column 5) minus total TDS (column
                            ' 10), e.g. 10000 - 200 = 9800.
                            rTransaction("AmtAfterTDS") = Val(SprTDSDetails_Sheet1.Cells(j, 5).Text) - Val(SprTDSDetails_Sheet1.Cells(j, 10).Text)
                            rTransaction("AmtPaidCredited") = Val(SprTDSDetails_Sheet1.Cells(j, 5).Text)
                            rTransaction("TransactionID") = lnTransactionID


                            rTransaction("ChallanFlag") = 2                 'Remaining Transacion

                            ' Every transaction in this group points at the challan created in
                            ' this iteration.
                            rTransaction("ChllanID") = lnChallanID          'By default one Challan

                            rTransaction("ReasonForNonDeduction") = SprTDSDetails_Sheet1.Cells(j, 14).Text

                            ' Reason code A or B marks the rate as changed and also stores the
                            ' rate fraction as ChangedRate.
                            If Trim(SprTDSDetails_Sheet1.Cells(j, 14).Text) = "A" Or Trim(SprTDSDetails_Sheet1.Cells(j, 14).Text) = "B" Then
                                rTransaction("RateChangedStatus") = 1
                                rTransaction("ChangedRate") = Val(SprTDSDetails_Sheet1.Cells(j, 13).Text) / 100
                            End If
                            rTransaction("BookEntry") = SprTDSDetails_Sheet1.Cells(j, 6).Text
                            dtTransaction.Rows.Add(rTransaction)       'Add New Row Transaction table

                            ' Writes TaxApplicable on the last row of dtChallan, which is the
                            ' challan added in this iteration. When a challan has several
                            ' transactions, the last one processed decides the value.
                            If SprTDSDetails_Sheet1.Cells(j, 1).Text = CStr(TaxApplicable.COMPANIES) Then
                                dtChallan.Rows.Item(dtChallan.Rows.Count - 1)("TaxApplicable") = TaxApplicable.COMPANIES  'Company
                            Else
                                dtChallan.Rows.Item(dtChallan.Rows.Count - 1)("TaxApplicable") = TaxApplicable.NON_COMPANIES       'Other Than Company
                            End If
                        Else
                            Exit For
                        End If
                    Next

                Next

                'Update Challan
                qryBuilder = New SqlClient.SqlCommandBuilder(adChallan)
                ' Challans are written before transactions. AcceptChanges then marks the rows
                ' unchanged, so a later Update does not send them again.
                adChallan.Update(ds, "Challan")
                ds.Tables("Challan").AcceptChanges()

                'Update TDS Other Than Salary Computation Details
                qryBuilder = New SqlClient.SqlCommandBuilder(adTransaction)
                adTransaction.Update(ds, "Transaction")
                ds.Tables("Transaction").AcceptChanges()

                MsgBox("Remaining transactions imported successfully.", MsgBoxStyle.Information)

                ' Emptying both grids sends the next click down the full-import path.
                sprChallanDetails_Sheet1.ClearRange(0, 0, sprChallanDetails_Sheet1.NonEmptyRowCount, sprChallanDetails_Sheet1.ColumnCount, True)
                SprTDSDetails_Sheet1.ClearRange(0, 0, SprTDSDetails_Sheet1.NonEmptyRowCount, SprTDSDetails_Sheet1.ColumnCount, True)

                Return
            End If

            ' A full import starts by dropping the adapters and emptying every cached table, so
            ' rows from an earlier import or pass are not written again. ds.Clear empties all of
            ' ds's tables, including Challan, Transaction and SalaryDetails.
            adLinkTable = Nothing
            adChallan = Nothing
            adTransaction = Nothing
            adDeductee = Nothing
            'Clean Memory
            ds.Clear()
            dsDeductee.Clear()
            dsLinkTable.Clear()
            dtChallan.Clear()
            dtTransaction.Clear()
            dtDeductee.Clear()
            dtLinkTable.Clear()

            intChallanRow = 0
            intTransactionRow = 0
            sprChallanDetails_Sheet1.ClearRange(0, 0, sprChallanDetails_Sheet1.NonEmptyRowCount, sprChallanDetails_Sheet1.ColumnCount, True)
            SprTDSDetails_Sheet1.ClearRange(0, 0, SprTDSDetails_Sheet1.NonEmptyRowCount, SprTDSDetails_Sheet1.ColumnCount, True)

            adSalaryDetails = Nothing
            dtSalaryDetails.Clear()

            ' The path is checked only after the caches and grids are cleared, so a blank or
            ' missing path still leaves the form emptied.
            If Trim(txtFVUFile.Text) = "" Then
                MsgBox("Please select FVU File to import.", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Not My.Computer.FileSystem.FileExists(txtFVUFile.Text) Then
                MsgBox("Specified file might have been deleted.", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' The challan and link tables are loaded in full before the file is read. The deductee
            ' and transaction tables depend on the form type and are loaded only when the BH line
            ' arrives.
            StrSql = "Select * From [Challan]"
            adChallan = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adChallan.Fill(ds, "Challan")
            dtChallan = ds.Tables("Challan")

            StrSql = "Select * From [AssesseeLinkTable]"
            adLinkTable = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adLinkTable.Fill(dsLinkTable, "LinkTable")
            dtLinkTable = dsLinkTable.Tables("LinkTable")


            ' Set one below the generated number, so the increment made before each new deductee
            ' (as in the pass above) yields the generated number first.
            lnAssesseeNo = frmDeducteeIndex.GenerateAssesseeNo   'Generate New Assessee No for Deductee, 
            lnAssesseeNo = lnAssesseeNo - 1

            ' Opens the text stream for reading; Finally closes it on every exit.
            fs = CreateObject("Scripting.FileSystemObject")                 'For reading file
            FVUfile = fs.OpenTextFile(txtFVUFile.Text, 1, 0)
            While Not FVUfile.AtEndOfStream
                strFVULine = CStr(FVUfile.ReadLine)
                ' Each line is caret-separated, and field 1 names the record type that picks the
                ' branch below. A line with no caret makes FVUFields(1) fail, and the Catch
                ' handles it.
                FVUFields = Split(strFVULine, "^")

                Select Case FVUFields(1)
                    Case "FH"
                        ' An FH line whose field 3 is "C" stops the import before anything is
                        ' deleted.
                        If FVUFields(3) = "C" Then
                            MsgBox("Not Original Return FVU File. Please select Original Return FVU file .", MsgBoxStyle.Information)
                            Exit Sub
                        End If
                    Case "BH"
                        ' Combo index 0 expects 26Q, index 1 expects 27EQ, and any other index
                        ' expects 24Q. A mismatch exits before any delete.
                        If cboTransactionType.SelectedIndex = 0 Then
                            If FVUFields(4) <> "26Q" Then
                                MsgBox("Not 26Q FVU File. Could not load.", MsgBoxStyle.Information)
                                Exit Sub
                            End If
                        ElseIf cboTransactionType.SelectedIndex = 1 Then
                            If FVUFields(4) <> "27EQ" Then
                                MsgBox("Not 27EQ FVU File. Could not load.", MsgBoxStyle.Information)
                                Exit Sub
                            End If
                        Else
                            If FVUFields(4) <> "24Q" Then
                                MsgBox("Not 24Q File.Could not load.", MsgBoxStyle.Information)
                                Exit Sub
                            End If
                        End If

                        ' Builds the years from fields 15 and 16, e.g. "201112" gives "2011-2012".
                        ' Later code keys rows by the first four characters, "2011".
                        strAY = Strings.Left(FVUFields(15), 4) + "-20" + Strings.Right(FVUFields(15), 2)
                        strFY = Strings.Left(FVUFields(16), 4) + "-20" + Strings.Right(FVUFields(16), 2)
                        strQuarter = FVUFields(17)
                        ' Q1 to Q3 fall in the financial year's first calendar year and Q4 in the
                        ' second, e.g. FY "2011-2012" Q4 runs from 01/01/2012 to 31/03/2012. The
                        ' day-first strings are parsed by DateValue under the current culture. An
                        ' unrecognised quarter leaves the previous dates in place.
                        Select Case strQuarter
                            Case "Q1"
                                dtDateFrom = DateValue("01/04/" & Strings.Left(strFY, 4))
                                dtDateTo = DateValue("30/06/" & Strings.Left(strFY, 4))
                            Case "Q2"
                                dtDateFrom = DateValue("01/07/" & Strings.Left(strFY, 4))
                                dtDateTo = DateValue("30/09/" & Strings.Left(strFY, 4))
                            Case "Q3"
                                dtDateFrom = DateValue("01/10/" & Strings.Left(strFY, 4))
                                dtDateTo = DateValue("31/12/" & Strings.Left(strFY, 4))
                            Case "Q4"
                                dtDateFrom = DateValue("01/01/" & Strings.Right(strFY, 4))
                                dtDateTo = DateValue("31/03/" & Strings.Right(strFY, 4))
                        End Select

                        ' Answering No clears the path and exits without deleting anything.
                        If MsgBox("This will delete all the transactions & challan for period " & Format(dtDateFrom, "dd/MM/yyyy").ToString & " to " & Format(dtDateTo, "dd/MM/yyyy").ToString & vbCrLf & "Do you want to continue?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
                            txtFVUFile.Text = ""
                            Exit Sub
                        End If

                        If cboTransactionType.SelectedIndex = 0 Then
                            ' The challan delete comes first in the batch because its subquery
                            ' finds challans through the transactions that the second statement
                            ' removes. Comparing with the day after dtDateTo includes rows at any
                            ' time on the last day, e.g. Q1 2011 covers >= 01/04/2011 and <
                            ' 01/07/2011.
                            StrSql = "Delete From Challan Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY And " & _
                                " ChallanID  In (Select Distinct ChllanID From [TDS Other Than Salary Computation Details]" & _
                                   " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductionDate>=@DateFrom And DeductionDate<@DateToNext)"

                            StrSql = StrSql & vbCrLf & "Delete From [TDS Other Than Salary Computation Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductionDate>=@DateFrom And DeductionDate<@DateToNext"

                            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                            sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Left(strAY, 4))
                            sqlCmdTPForms.Parameters.AddWithValue("@DateFrom", dtDateFrom)
                            sqlCmdTPForms.Parameters.AddWithValue("@DateToNext", dtDateTo.AddDays(1))
                            ' A CommandTimeout of 0 lets the deletes run without a time limit.
                            sqlCmdTPForms.CommandTimeout = 0
                            sqlCmdTPForms.ExecuteNonQuery()

                            ' All three form types load their deductee source under the same table
                            ' name, "DeducteeDetails", so dtDeductee and the Update call above
                            ' work unchanged.
                            StrSql = "Select * From [DeducteeInfo]"
                            adDeductee = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                            adDeductee.Fill(dsDeductee, "DeducteeDetails")
                            dtDeductee = dsDeductee.Tables("DeducteeDetails")

                            ' The 26Q and TCS branches load the whole transaction table, while the
                            ' salary branch loads only this deductor's rows for the year.
                            StrSql = "Select * From [TDS Other Than Salary Computation Details] "
                            adTransaction = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                            adTransaction.Fill(ds, "Transaction")
                            dtTransaction = ds.Tables("Transaction")
                        ElseIf cboTransactionType.SelectedIndex = 1 Then
                            StrSql = "Delete From Challan Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY And " &
                                "  ChallanID In (Select Distinct ChallanID From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString &
                                   " And FY=@FY And  DeductionDate>=@DateFrom And DeductionDate<@DateToNext)"
                            StrSql = StrSql & vbCrLf & "Delete  From [TCS Transaction Entry Table] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And  DeductionDate>=@DateFrom And DeductionDate<@DateToNext"
                            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                            sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Left(strAY, 4))
                            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(strFY, 4))
                            sqlCmdTPForms.Parameters.AddWithValue("@DateFrom", dtDateFrom)
                            sqlCmdTPForms.Parameters.AddWithValue("@DateToNext", dtDateTo.AddDays(1))
                            sqlCmdTPForms.CommandTimeout = 0
                            sqlCmdTPForms.ExecuteNonQuery()


                            StrSql = "Select * From [PurchaserInfo]"
                            adDeductee = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                            adDeductee.Fill(dsDeductee, "DeducteeDetails")
                            dtDeductee = dsDeductee.Tables("DeducteeDetails")

                            StrSql = "Select * From [TCS Transaction Entry Table]"
                            adTransaction = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                            adTransaction.Fill(ds, "Transaction")
                            dtTransaction = ds.Tables("Transaction")
                        Else
                            StrSql = "Delete From Challan Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY And " & _
                             "ChallanID In ( Select Distinct ChallanID From [Salary TDS Transaction Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                               " And FY=@FY And  DeductionDate>=@DateFrom And DeductionDate<@DateToNext)"

                            StrSql = StrSql & vbCrLf & "Delete From [Salary TDS Transaction Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY And " & _
                                " DeductionDate>=@DateFrom ANd DeductionDate<@DateToNext"
                            ' For a Q4 salary file, the annual salary and deduction rows for the
                            ' whole financial year are deleted too.
                            If strQuarter = "Q4" Then
                                StrSql = StrSql & vbCrLf & "Delete From [Annual Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY "

                                StrSql = StrSql & vbCrLf & "Delete From [Annual Salary Deduction Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY"
                            End If

                            sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                            sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Left(strAY, 4))
                            sqlCmdTPForms.Parameters.AddWithValue("@FY", Strings.Left(strFY, 4))
                            sqlCmdTPForms.Parameters.AddWithValue("@DateFrom", dtDateFrom)
                            sqlCmdTPForms.Parameters.AddWithValue("@DateToNext", dtDateTo.AddDays(1))
                            sqlCmdTPForms.CommandTimeout = 0
                            sqlCmdTPForms.ExecuteNonQuery()


                            StrSql = "Select * From [EmployeeInfo]"
                            adDeductee = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                            adDeductee.Fill(dsDeductee, "DeducteeDetails")
                            dtDeductee = dsDeductee.Tables("DeducteeDetails")

                            StrSql = "Select * From [Salary TDS Transaction Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY "
                            adTransaction = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                            adTransaction.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(strFY, 4))
                            adTransaction.Fill(ds, "Transaction")
                            dtTransaction = ds.Tables("Transaction")


                            StrSql = "Select * From [Annual Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY =@FY"
                            adSalaryDetails = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                            adSalaryDetails.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(strFY, 4))
                            adSalaryDetails.Fill(ds, "SalaryDetails")
                            dtSalaryDetails = ds.Tables("SalaryDetails")
                        End If
                    ' CD and DD lines go to a routine chosen by form type, while SD and C6A lines
                    ' always go to the same routine.
                    Case "CD"
                        If cboTransactionType.SelectedIndex = 0 Then
                            ReadChallanDetails(FVUFields)   'Challan Details of 26Q File
                        ElseIf cboTransactionType.SelectedIndex = 1 Then
                            ReadTCSChallanDetails(FVUFields)
                        Else
                            ReadSalaryChallanDetails(FVUFields)
                        End If
                    Case "DD"
                        If cboTransactionType.SelectedIndex = 0 Then
                            ReadDeducteeDetails(FVUFields)  'Deductee Details of 26Q File
                        ElseIf cboTransactionType.SelectedIndex = 1 Then
                            ReadTCSDeducteeDetails(FVUFields)
                        Else
                            ReadSalaryTDSDetails(FVUFields)
                        End If
                    Case "SD"
                        ReadSalaryDetails(FVUFields)
                    Case "C6A"
                        ReadChapterVIADetails(FVUFields)

                End Select
            End While
            ' After the whole file has been read, challans and then transactions are saved in one
            ' batch each. If no BH line was seen, adTransaction is still Nothing here and the
            ' resulting exception goes to the Catch.
            qryBuilder = New SqlClient.SqlCommandBuilder(adChallan)
            adChallan.Update(ds, "Challan")
            ds.Tables("Challan").AcceptChanges()

            qryBuilder = New SqlClient.SqlCommandBuilder(adTransaction)
            adTransaction.Update(ds, "Transaction")
            ds.Tables("Transaction").AcceptChanges()


            ' adSalaryDetails exists only after a salary BH line, and its rows are saved only for
            ' Q4.
            If cboTransactionType.SelectedIndex = 2 And strQuarter = "Q4" Then

                qryBuilder = New SqlClient.SqlCommandBuilder(adSalaryDetails)
                adSalaryDetails.Update(ds, "SalaryDetails")
                ds.Tables("SalaryDetails").AcceptChanges()

            End If

            ' Challans still in the grid need a nature of payment. The panel is enlarged and the
            ' buttons are moved below the grid, and the next click runs the remaining-transaction
            ' pass above.
            If sprChallanDetails_Sheet1.NonEmptyRowCount > 0 Then
                MsgBox("All Transactions From " + txtFVUFile.Text + " imported successfully except following." + vbCrLf + "Please give the Nature of Payment for following Challans & again click on Import Button.", MsgBoxStyle.Information)

                pnlFVU.Size = New System.Drawing.Size(610, 490)
                btnImport.Location = New System.Drawing.Point(226, 456)        'Import Button
                btnClose.Location = New System.Drawing.Point(291, 456)     'Close Button
                sprChallanDetails.Visible = True
            Else
                MsgBox("All transaction & challans imported successfully from " + txtFVUFile.Text + " for Quarter " + strQuarter + " of F.Y." + strFY, MsgBoxStyle.Information)

            End If


        Catch ex As Exception
            ' Any failure is logged here. Deletes and deductee inserts already executed stay in
            ' the database.
            LogError(ex.Message, "btnImport_Click", True)
        Finally
            ' Runs on normal completion, on every early Exit Sub and after the Catch, so the
            ' stream is never left open.
            If FVUfile IsNot Nothing Then
                FVUfile.Close()
                FVUfile = Nothing
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region
End Class
