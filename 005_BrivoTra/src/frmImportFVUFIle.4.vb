' Turns parsed FVU file lines, passed in as arrays of fields indexed by position, into rows of the
' form's in-memory challan, deductee and transaction tables. A challan line creates a row under
' the next ChallanID and keeps that ID in the shared lnChallanID. Each TCS deductee line read
' afterwards stamps that ID on its transaction row and rewrites TaxApplicable on the last challan
' row, so challan lines must be read before their deductee lines. Unknown deductees are written
' straight to the database through the deductee and link-table adapters, while challan and
' transaction rows are only added to their tables here. Exceptions are logged with the method name
' and not rethrown.
Option Explicit On

#Region " Imports "
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.Office.Interop
Imports CrystalDecisions.Windows.Forms
Imports FarPoint.Win.Spread
Imports Microsoft.VisualBasic.FileIO
Imports FarPoint.Win.Spread.CellType
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json
Imports RestSharp
Imports Newtonsoft.Json.Serialization
Imports TeamNet.Data.FileExport
#End Region

Partial Public Class frmImportFVUFIle
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' FVUFields is untyped, so indexing into it is late-bound. Resetting these shared narrative
    ''' strings and the spread flag clears values left over from the previous challan.
    ''' </summary>
    Private Sub ReadSalaryChallanDetails(ByVal FVUFields)


        Try

            blnLoadChallanInSpread = False
            strNarureOfPayment = ""
            strPaymentDescription = ""
            strSectionDetails = ""


            'STEP 1: INSERT RECORDS IN CHALLAN TABLE

            lnChallanID = IIf(IsDBNull(dtChallan.Compute("Max(ChallanID)", "AssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAY, 4) & "'")), 0, dtChallan.Compute("Max(ChallanID)", "AssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAY, 4) & "'")) + 1
            ' lnChallanID now holds one above the highest ChallanID for this deductor and the
            ' first four characters of strAY, e.g. "2023-24" gives "2023". It stays set after this
            ' call for the transaction rows that follow.
            rChallan = dtChallan.NewRow
            rChallan("ChallanID") = lnChallanID
            rChallan("AssesseeNo") = TPFormMain.intDeductorAssesseeNo
            rChallan("AY") = Microsoft.VisualBasic.Left(strAY, 4)
            rChallan("ChallanNo") = "ITNS281"
            ' Field 17 holds the date as ddmmyyyy digits, e.g. "05062023" becomes "05/06/2023".
            ' The same string is also used for the payment and cheque dates.
            rChallan("ChallanDate") = Microsoft.VisualBasic.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(17), 4)
            rChallan("SectionCode") = FVUFields(20)
            rChallan("IncomeTax") = FVUFields(21)
            rChallan("Surcharge") = FVUFields(22)
            rChallan("Interest") = FVUFields(24)
            rChallan("Other") = FVUFields(25)
            rChallan("Total") = FVUFields(26)
            rChallan("EducationCess") = FVUFields(23)
            rChallan("TotalAsPerComputation") = FVUFields(26)
            rChallan("DateOfPayment") = Microsoft.VisualBasic.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(17), 4)
            rChallan("ChqNo") = FVUFields(35)
            rChallan("ChqDate") = Microsoft.VisualBasic.Left(FVUFields(17), 2) & "/" & Mid(FVUFields(17), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(17), 4)
            rChallan("BSRCode") = FVUFields(15)
            rChallan("ChallanSrNo") = FVUFields(11)
            rChallan("Quarter") = strQuarter
            ' The value 9 stays only until ReadTCSDeducteeDetails rewrites TaxApplicable on the
            ' last challan row.
            rChallan("TaxApplicable") = 9
            rChallan("BookEntry") = FVUFields(13)

            ' The row is only added to the in-memory table; nothing here saves it to the database.
            dtChallan.Rows.Add(rChallan)


        Catch ex As Exception

            ' If a step after the ID is computed fails, the row is not added, but lnChallanID
            ' already holds the new ID.
            Errors.LogError(ex.Message, "ReadSalaryChallanDetails", True)

        End Try
    End Sub

    Private Sub ReadTCSDeducteeDetails(ByVal FVUFields)

        Dim strFilterDeductee As String
        Dim strDeducteeStatus As String
        Dim strTemp As String



        Try


            ' Deductees match on PAN, exact name and deductor. Single quotes in the name are
            ' doubled so the filter expression stays valid, e.g. O'Neil becomes O''Neil.
            strFilterDeductee = "PAN='" + FVUFields(9) + "' And Name='" + Replace(FVUFields(12), "'", "''") + "' And DeductorId=" + TPFormMain.intDeductorId.ToString() + ""

            If dsDeductee.Tables(0).Select(strFilterDeductee).Length > 0 Then

                ' The first match is used when several rows qualify, and a null Status becomes an
                ' empty string.
                lnDeducteeID = dsDeductee.Tables(0).Select(strFilterDeductee)(0)("PurchaserId")
                strDeducteeStatus = IIf(IsDBNull(dsDeductee.Tables(0).Select(strFilterDeductee)(0)("Status")), "", dsDeductee.Tables(0).Select(strFilterDeductee)(0)("Status"))

            Else

                ' A new PurchaserId is one above the highest non-zero one in dtDeductee. The
                ' shared lnAssesseeNo counter is advanced so each new deductee gets its own
                ' assessee number.
                lnDeducteeID = IIf(IsDBNull(dtDeductee.Compute("Max(PurchaserId)", "PurchaserId<>0")), 0, dtDeductee.Compute("Max(PurchaserId)", " PurchaserId <> 0")) + 1

                lnAssesseeNo = lnAssesseeNo + 1


                rDeductee = dtDeductee.NewRow
                rDeductee("DeductorId") = TPFormMain.intDeductorId
                rDeductee("PurchaserId") = lnDeducteeID
                rDeductee("AssesseeNo") = lnAssesseeNo
                rDeductee("PAN") = FVUFields(9)


                ' The fourth PAN character picks the status, e.g. "ABCPE1234F" gives "P",
                ' Individual. Unlisted letters fall back to Private Company. A PAN shorter than
                ' four characters throws, so the line is logged and skipped.
                Select Case FVUFields(9).ToString.Substring(3, 1)
                    Case "P"
                        rDeductee("Status") = "Individual"
                    Case "H"
                        rDeductee("Status") = "HUF"
                    Case "C"
                        rDeductee("Status") = "Private Company"
                    Case "F"
                        rDeductee("Status") = "Firm"
                    Case "A"
                        rDeductee("Status") = "AOP"
                    Case "T"
                        rDeductee("Status") = "AOP (Trusts)"
                    Case "B"
                        rDeductee("Status") = "BOI"
                    Case "L"
                        rDeductee("Status") = "Local Authority"
                    Case "J"
                        rDeductee("Status") = "Artificial Judicial Person"
                    Case Else
                        rDeductee("Status") = "Private Company"
                End Select

                strDeducteeStatus = rDeductee("Status")

                rDeductee("Name") = FVUFields(12)
                dtDeductee.Rows.Add(rDeductee)
                'Add deductee details in database

                qryBuilder = New SqlCommandBuilder(adDeductee)

                ' The new deductee is saved at once, before its link row and transaction, so a
                ' failure later in this method leaves it saved.
                adDeductee.Update(dsDeductee, "DeducteeDetails")


                'Update LinkTable
                rLinkRow = dtLinkTable.NewRow
                ' The link row ties the new assessee number to the deductor and PurchaserId, and
                ' it is saved immediately the same way.
                rLinkRow("AssesseeNo") = lnAssesseeNo
                rLinkRow("DeductorId") = TPFormMain.intDeductorId
                rLinkRow("PurchaserId") = lnDeducteeID
                dtLinkTable.Rows.Add(rLinkRow)

                qryBuilder = New SqlCommandBuilder(adLinkTable)

                adLinkTable.Update(dsLinkTable, "LinkTable")

            End If

            ' TransactionId is numbered per deductor assessee and per the first four characters of
            ' strFY, one above the current highest.
            lnTransactionID = IIf(IsDBNull(dtTransaction.Compute("Max(TransactionId)", "DeductorAssesseeNo=" + TPFormMain.intDeductorAssesseeNo.ToString() + " And FY='" + Microsoft.VisualBasic.Left(strFY, 4) + "'")), 0, dtTransaction.Compute("Max(TransactionId)", "DeductorAssesseeNo=" + TPFormMain.intDeductorAssesseeNo.ToString() + " And FY='" + Microsoft.VisualBasic.Left(strFY, 4) + "'")) + 1

            rTransaction = dtTransaction.NewRow
            rTransaction("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
            rTransaction("PurchaserID") = lnDeducteeID
            rTransaction("FY") = Microsoft.VisualBasic.Left(strFY, 4)
            rTransaction("FormType") = "Form 26EQ"


            ' Fields 22 and 23 are ddmmyyyy payment and deduction dates rebuilt with separators.
            ' DateValue parses them by the current culture's date order.
            strTemp = Microsoft.VisualBasic.Left(FVUFields(22), 2) & "/" & Mid(FVUFields(22), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(22), 4)
            rTransaction("PaymentDate") = DateValue(strTemp)

            strTemp = Microsoft.VisualBasic.Left(FVUFields(23), 2) & " / " & Mid(FVUFields(23), 3, 2) & " / " & Microsoft.VisualBasic.Right(FVUFields(23), 4)
            rTransaction("DeductionDate") = DateValue(strTemp)

            ' strSectionCode and strPaymentDescription are shared values that this method does not
            ' set.
            rTransaction("Section") = strSectionCode
            rTransaction("SectionDetails") = strPaymentDescription


            rTransaction("PurchaserName") = FVUFields(12)
            rTransaction("PurchaserStatus") = strDeducteeStatus
            rTransaction("PurchaserPAN") = FVUFields(9)

            ' Any positive surcharge in field 14 turns AddSurcharge on.
            If Val(FVUFields(14)) > 0 Then
                rTransaction("AddSurcharge") = 1
            Else
                rTransaction("AddSurcharge") = 0
            End If

            If Val(FVUFields(25)) <> 0 Then
                ' The rate in field 25 is stored as a fraction, e.g. 10 becomes 0.1. When the rate
                ' is zero, the Rate column is left unset.
                rTransaction("Rate") = FVUFields(25) / 100
            End If

            rTransaction("TotalValueOfPurchase") = FVUFields(21)
            rTransaction("CustomeRateStatus") = 0
            rTransaction("IncomeTax") = FVUFields(13)
            rTransaction("Surcharge") = FVUFields(14)
            rTransaction("EC") = FVUFields(15)
            rTransaction("TotalTDS") = FVUFields(16)

            ' Field 16 is added to field 21, e.g. 10000 and 100 give 10100.
            rTransaction("AmountAfterTDS") = Val(FVUFields(21)) + Val(FVUFields(16))
            rTransaction("AmountPaid") = FVUFields(21)

            rTransaction("TransactionID") = lnTransactionID
            rTransaction("ChallanFlag") = 2

            ' This links the transaction to the challan most recently created by
            ' ReadSalaryChallanDetails.
            rTransaction("ChallanID") = lnChallanID

            rTransaction("ReasonForLowerDeduction") = FVUFields(29)

            ' Reason codes A and B mark a custom rate, stored as the same fraction as Rate.
            If FVUFields(29) = "A" Or FVUFields(29) = "B" Then
                rTransaction("CustomeRateStatus") = 1
                rTransaction("CustomRate") = FVUFields(25) / 100
            End If
            rTransaction("PaidByBookEntry") = FVUFields(27)

            dtTransaction.Rows.Add(rTransaction)

            ' The last dtChallan row is taken as the current challan. Field 7 equal to 1 marks it
            ' as companies and any other value as non-companies, and every deductee line rewrites
            ' it.
            If FVUFields(7) = 1 Then
                dtChallan.Rows(dtChallan.Rows.Count - 1)("TaxApplicable") = TPFormMain.TaxApplicable.COMPANIES
            Else
                dtChallan.Rows(dtChallan.Rows.Count - 1)("TaxApplicable") = TPFormMain.TaxApplicable.NON_COMPANIES
            End If

        Catch ex As Exception

            ' Errors are logged and swallowed, so the caller goes on with the next line.
            Errors.LogError(ex.Message, "ReadTCSDeducteeDetails", True)

        End Try


    End Sub



End Class
