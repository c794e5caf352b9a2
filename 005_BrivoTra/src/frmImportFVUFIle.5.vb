' Builds one challan row for a TCS deduction from an already split record and appends it to the
' shared table dtChallan. The next ChallanID is worked out per deductor and assessment year. Field
' 17 supplies all three dates, and the nature-of-payment code in field 20 picks the section code.
' The routine reads form-level state (strAY, strQuarter) that must be set before it is called.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class frmImportFVUFIle
    Inherits System.Windows.Forms.Form
    Private Sub ReadTCSChallanDetails(ByVal FVUFields As Object)

        Try
            ' ChallanID is one more than the highest existing ID for this deductor and the first
            ' four characters of strAY. Compute returns DBNull when no row matches, so the first
            ' challan gets 1. IIf evaluates both branches, so Compute runs twice in every case.
            lnChallanID = IIf(IsDBNull(dtChallan.Compute("Max(ChallanID)", "AssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And AY='" & Strings.Left(strAY, 4) & "'")), 0, dtChallan.Compute("Max(ChallanID)", "AssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And AY='" & Strings.Left(strAY, 4) & "'")) + 1

            rChallan = dtChallan.NewRow()
            rChallan.Item("ChallanID") = lnChallanID
            rChallan.Item("AssesseeNo") = TPFormMain.intDeductorAssesseeNo
            rChallan.Item("AY") = Strings.Left(strAY, 4)
            rChallan.Item("ChallanNo") = "ITNS281"
            ' Field 17 is read as ddmmyyyy, so "15062010" becomes "15/06/2010". DateOfPayment and
            ' ChqDate reuse the same value and formatting.
            rChallan.Item("ChallanDate") = Strings.Left(FVUFields(17), 2) & "/" & Strings.Mid(FVUFields(17), 3, 2) & "/" & Strings.Right(FVUFields(17), 4)
            strNarureOfPayment = FVUFields(20)
            Select Case strNarureOfPayment
                Case "A"
                    strPaymentDescription = "Alcoholic Liquor for human consumption"
                    strSectionCode = "6CA"
                Case "B"
                    strPaymentDescription = "Timber obtained under forest lease"
                    strSectionCode = "6CB"
                Case "C"
                    strPaymentDescription = "Timber obtained by any mode other than under forest lease"
                    strSectionCode = "6CC"
                Case "D"
                    strPaymentDescription = "Any other forest produce (not being the timber or tendu leaves)"
                    strSectionCode = "6CD"
                Case "E"
                    strPaymentDescription = "Scrap"
                    strSectionCode = "6CE"
                Case "F"
                    strPaymentDescription = "Parking Lot"
                    strSectionCode = "6CF"
                Case "G"
                    strPaymentDescription = "Toll Plaza"
                    strSectionCode = "6CG"
                Case "H"
                    strPaymentDescription = "Mining and quarrying"
                    strSectionCode = "6CH"
                Case "I"
                    strPaymentDescription = "Tendu leaves"
                    strSectionCode = "6CI"
                ' An unrecognised code leaves SectionCode empty rather than raising an error.
                Case Else
                    strPaymentDescription = ""
                    strSectionCode = ""
            End Select

            rChallan.Item("SectionCode") = strSectionCode
            ' Amounts map by position: 21 income tax, 22 surcharge, 23 education cess, 24
            ' interest, 25 other and 26 total. Field 26 also fills TotalAsPerComputation.
            rChallan.Item("IncomeTax") = FVUFields(21)
            rChallan.Item("Surcharge") = FVUFields(22)
            rChallan.Item("Interest") = FVUFields(24)
            rChallan.Item("Other") = FVUFields(25)
            rChallan.Item("Total") = FVUFields(26)
            rChallan.Item("EducationCess") = FVUFields(23)
            rChallan.Item("TotalAsPerComputation") = FVUFields(26)
            rChallan.Item("DateOfPayment") = Strings.Left(FVUFields(17), 2) & "/" & Strings.Mid(FVUFields(17), 3, 2) & "/" & Strings.Right(FVUFields(17), 4)
            rChallan.Item("ChqNo") = FVUFields(35)
            rChallan.Item("ChqDate") = Strings.Left(FVUFields(17), 2) & "/" & Strings.Mid(FVUFields(17), 3, 2) & "/" & Strings.Right(FVUFields(17), 4)
            rChallan.Item("BSRCode") = FVUFields(15)
            rChallan.Item("ChallanSrNo") = FVUFields(11)
            rChallan.Item("Quarter") = strQuarter
            rChallan.Item("BookEntry") = FVUFields(13)
            ' The row joins the table only here, so an exception in any earlier step adds nothing.
            dtChallan.Rows.Add(rChallan)
        Catch ex As Exception
            ' The error is logged and swallowed, so the caller carries on with its next record.
            Call LogError(ex.Message, "ReadChallanDetails", True)
        End Try

    End Sub
End Class
