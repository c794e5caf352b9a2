' Turns one parsed deductee record from an imported file into either a display row or saved
' database rows, depending on the blnLoadChallanInSpread flag. In display mode it only writes
' cells into the SprTDSDetails sheet and advances intTransactionRow. Otherwise it finds or creates
' the deductee, saving new deductee and link rows at once, and then builds a transaction row tied
' to the current challan through lnChallanID. The method relies on form-level state set by earlier
' challan processing: intChallanRow, lnChallanID, strFY, the nature-of-payment strings, and a
' challan row that is already last in dtChallan.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Partial Public Class frmImportFVUFIle
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FVUFields is the record's field array, indexed by position. Index 9 is the PAN, 12 the name,
    ''' 21 the amount, 13 to 16 the tax parts, 22 and 23 the dates and 29 the reason code.
    ''' </summary>
    Private Sub ReadDeducteeDetails(FVUFields As Object)
        Try
            ' In display mode nothing reaches the data tables, so the spread can be filled as a
            ' preview.
            If blnLoadChallanInSpread Then
                'load deductee information in spread
                If intTransactionRow >= (SprTDSDetails_Sheet1.RowCount - 1) Then
                    ' The sheet grows by one row when the write position reaches its last row, so
                    ' there is always a row to fill.
                    SprTDSDetails_Sheet1.RowCount = SprTDSDetails_Sheet1.RowCount + 1
                End If
                ' The first column holds the challan number as intChallanRow minus one, which ties
                ' the deductee to the challan row above it.
                SprTDSDetails_Sheet1.Cells(intTransactionRow, 0).Text = intChallanRow - 1
                SprTDSDetails_Sheet1.Cells(intTransactionRow, 1).Text = FVUFields(7) 'section
                SprTDSDetails_Sheet1.Cells(intTransactionRow, 2).Text = FVUFields(9) 'pan
                SprTDSDetails_Sheet1.Cells(intTransactionRow, 3).Text = FVUFields(12) 'deductee name
                ' The date field is assumed to be ddmmyyyy and is split into dd/mm/yyyy, so
                ' "15042023" becomes "15/04/2023".
                SprTDSDetails_Sheet1.Cells(intTransactionRow, 4).Text = Strings.Left(FVUFields(22), 2) & "/" & Mid(FVUFields(22), 3, 2) & "/" & Strings.Right(FVUFields(22), 4) 'paid/credited date
                SprTDSDetails_Sheet1.Cells(intTransactionRow, 5).Text = FVUFields(21) 'amount paid/credited
                SprTDSDetails_Sheet1.Cells(intTransactionRow, 6).Text = FVUFields(27)   'book entry
                SprTDSDetails_Sheet1.Cells(intTransactionRow, 7).Text = FVUFields(13) 'Tax
                SprTDSDetails_Sheet1.Cells(intTransactionRow, 8).Text = FVUFields(14) 'surcharge
                SprTDSDetails_Sheet1.Cells(intTransactionRow, 9).Text = FVUFields(15) 'education cess
                SprTDSDetails_Sheet1.Cells(intTransactionRow, 10).Text = FVUFields(16) 'total tax
                SprTDSDetails_Sheet1.Cells(intTransactionRow, 11).Text = FVUFields(18) 'certificate no
                SprTDSDetails_Sheet1.Cells(intTransactionRow, 12).Text = Strings.Left(FVUFields(23), 2) & "/" & Mid(FVUFields(23), 3, 2) & "/" & Strings.Right(FVUFields(23), 4) 'deducted date
                ' The rate cell is left empty when the rate is blank or parses to zero.
                If Val(FVUFields(25)) <> 0 Then
                    SprTDSDetails_Sheet1.Cells(intTransactionRow, 13).Value = FVUFields(25) 'rate
                End If
                SprTDSDetails_Sheet1.Cells(intTransactionRow, 14).Text = FVUFields(29) ' reason for non deduction
                intTransactionRow = intTransactionRow + 1
            Else
                Dim strSql As String
                strSql = "PAN='" + FVUFields(9) + "'"
                ' Single quotes in the name are doubled so the DataTable.Select filter stays
                ' valid. The match is on PAN, name and deductor together.
                strSql = strSql & " And Name='" & Replace(FVUFields(12), "'", "''") & "' And DeductorId=" & TPFormMain.intDeductorId.ToString & ""
                Dim strStatus As String
                If dsDeductee.Tables(0).Select(strSql).Length > 0 Then
                    lnDeducteeID = dsDeductee.Tables(0).Select(strSql)(0)("DeducteeId")
                    ' An existing deductee with a null Status gives an empty string for the
                    ' transaction's DeducteeStatus.
                    strStatus = IIf(IsDBNull(dsDeductee.Tables(0).Select(strSql)(0)("Status")), "", dsDeductee.Tables(0).Select(strSql)(0)("Status"))
                Else
                    ' The new id is one more than the largest nonzero DeducteeId, so an empty
                    ' table gives 1.
                    lnDeducteeID = IIf(IsDBNull(dtDeductee.Compute("Max(DeducteeId)", "DeducteeId <> 0")), 0, dtDeductee.Compute("Max(DeducteeId)", "DeducteeId <> 0")) + 1
                    lnAssesseeNo = lnAssesseeNo + 1
                    rDeductee = dtDeductee.NewRow
                    rDeductee.Item("DeductorId") = TPFormMain.intDeductorId
                    rDeductee.Item("DeducteeId") = lnDeducteeID
                    rDeductee.Item("AssesseeNo") = lnAssesseeNo
                    rDeductee.Item("PAN") = FVUFields(9)
                    ' The status comes from the fourth character of the PAN. Any unmatched letter
                    ' falls back to "Private Company", and a PAN shorter than four characters
                    ' throws.
                    Select Case FVUFields(9).ToString.Substring(3, 1)
                        Case "P" : rDeductee.Item("Status") = "Individual"
                        Case "H" : rDeductee.Item("Status") = "HUF"
                        Case "C" : rDeductee.Item("Status") = "Private Company"
                        Case "F" : rDeductee.Item("Status") = "Firm"
                        Case "A" : rDeductee.Item("Status") = "AOP"
                        Case "T" : rDeductee.Item("Status") = "AOP (Trusts)"
                        Case "B" : rDeductee.Item("Status") = "BOI"
                        Case "L" : rDeductee.Item("Status") = "Local Authority"
                        Case "J" : rDeductee.Item("Status") = "Artificial Judicial Person"
                        Case Else : rDeductee.Item("Status") = "Private Company"
                    End Select

                    strStatus = rDeductee.Item("Status")
                    rDeductee.Item("Name") = FVUFields(12)
                    dtDeductee.Rows.Add(rDeductee)
                    qryBuilder = New SqlCommandBuilder(adDeductee)
                    ' The new deductee is saved at once, so later records with the same PAN and
                    ' name find it instead of creating a duplicate.
                    adDeductee.Update(dsDeductee, "DeducteeDetails")

                    rLinkRow = dtLinkTable.NewRow
                    rLinkRow.Item("AssesseeNo") = lnAssesseeNo
                    rLinkRow.Item("DeductorId") = TPFormMain.intDeductorId
                    rLinkRow.Item("DeducteeId") = lnDeducteeID
                    dtLinkTable.Rows.Add(rLinkRow)
                    qryBuilder = New SqlCommandBuilder(adLinkTable)
                    ' The link row connecting deductor, deductee and assessee number is saved at
                    ' once as well.
                    adLinkTable.Update(dsLinkTable, "LinkTable")
                End If
                ' Transaction ids are numbered per deductor assessee number and per four-character
                ' financial year, starting at 1 when none exist.
                lnTransactionID = IIf(IsDBNull(dtTransaction.Compute("Max(TransactionID)", "DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And FY='" & Strings.Left(strFY, 4) & "'")), 0, dtTransaction.Compute("Max(TransactionID)", "DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And FY='" & Strings.Left(strFY, 4) & "'")) + 1
                rTransaction = dtTransaction.NewRow
                rTransaction.Item("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
                rTransaction.Item("DeducteeID") = lnDeducteeID
                rTransaction.Item("FY") = Strings.Left(strFY, 4)
                rTransaction.Item("FormType") = "Form 26Q"
                Dim dtrTrans As String
                dtrTrans = Strings.Left(FVUFields(22), 2) & "/" & Mid(FVUFields(22), 3, 2) & "/" & Strings.Right(FVUFields(22), 4)
                rTransaction.Item("PaymentDate") = DateValue(dtrTrans)
                ' Both date strings go through DateValue, so a malformed date raises an exception
                ' and the record is abandoned.
                dtrTrans = Strings.Left(FVUFields(23), 2) & " / " & Mid(FVUFields(23), 3, 2) & " / " & Strings.Right(FVUFields(23), 4)
                rTransaction.Item("DeductionDate") = DateValue(dtrTrans)
                rTransaction.Item("NatureOfPayment") = strNarureOfPayment
                rTransaction.Item("PaymentDescription") = strPaymentDescription
                rTransaction.Item("SectionDetails") = strSectionDetails
                rTransaction.Item("DeducteeName") = FVUFields(12)
                rTransaction.Item("DeducteeStatus") = strStatus
                rTransaction.Item("DeducteePAN") = FVUFields(9)
                If Val(FVUFields(14)) > 0 Then
                    rTransaction.Item("SurchargeApplicable") = 1
                Else
                    rTransaction.Item("SurchargeApplicable") = 0
                End If
                If Val(FVUFields(25)) <> 0 Then
                    rTransaction.Item("TDSRate") = FVUFields(25)
                End If
                rTransaction.Item("RateChangedStatus") = 0
                rTransaction.Item("Tax") = FVUFields(13)
                rTransaction.Item("Surcharge") = FVUFields(14)
                rTransaction.Item("EC") = FVUFields(15)
                rTransaction.Item("TotalTDS") = FVUFields(16)
                ' The net amount is the amount paid minus total TDS, so 10000 paid with 1000
                ' deducted stores 9000.
                rTransaction.Item("AmtAfterTDS") = FVUFields(21) - FVUFields(16)
                rTransaction.Item("AmtPaidCredited") = FVUFields(21)
                rTransaction.Item("TransactionID") = lnTransactionID
                ' The challan flag value 2 and lnChallanID link this transaction to the challan
                ' currently being imported.
                rTransaction.Item("ChallanFlag") = 2
                rTransaction.Item("ChllanID") = lnChallanID
                rTransaction.Item("ReasonForNonDeduction") = FVUFields(29)
                ' Reason codes A and B mark the rate as changed and store it as a fraction, so a
                ' rate of 2 becomes 0.02.
                If FVUFields(29) = "A" Or FVUFields(29) = "B" Then
                    rTransaction.Item("RateChangedStatus") = 1
                    rTransaction.Item("ChangedRate") = FVUFields(25) / 100
                End If
                rTransaction.Item("BookEntry") = FVUFields(27)
                ' The transaction is only added to dtTransaction; this method issues no adapter
                ' update for it.
                dtTransaction.Rows.Add(rTransaction)
                ' The tax category is written to the last row of dtChallan, which is assumed to be
                ' this record's challan. Field 7 equal to 1 selects COMPANIES.
                If FVUFields(7) = 1 Then
                    dtChallan.Rows(dtChallan.Rows.Count - 1).Item("TaxApplicable") = TPFormMain.TaxApplicable.COMPANIES
                Else
                    dtChallan.Rows(dtChallan.Rows.Count - 1).Item("TaxApplicable") = TPFormMain.TaxApplicable.NON_COMPANIES
                End If
            End If
        Catch ex As Exception
            ' Errors are logged with the method name and not rethrown. Any deductee and link rows
            ' saved before the failure stay saved.
            Errors.LogError(ex.Message, "ReadDeducteeDetails", True)
        End Try

    End Sub

End Class
