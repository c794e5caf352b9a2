' Builds Form 16 certificate data for one deductor and year from salary details and Form 24Q TDS
' and challan rows already in memory or in the database, then replaces every stored certificate
' row for that deductor and year in one transaction. For each employee in dtCertificates it fills
' a main certificate row, Chapter VI-A deduction rows, quarter TDS summary rows and two annexure
' tables of challan rows, all linked by a running FormSrNo. Section 10 and other-income rows are
' gathered as batched INSERT text instead of adapter rows. The reads must come before the delete,
' because the loaded rows supply carried-over certificate fields and the select commands the
' adapters need to build their inserts.
Imports BrivoTra.CommonWeb
Imports System.ComponentModel
Imports System.Math
Imports System.Data.SqlClient

Partial Public Class frmBulkFormGeneration
    Inherits System.Windows.Forms.Form

#Region "------------------------------ Generate Form 16 (new) ---------------------------------"
    ''' <summary>
    ''' Reads the deductor number, the financial year text in cboFY and the ticked quarters in
    ''' sprPartyList_Sheet1. It writes only when every certificate has been built; any exception
    ''' rolls back and is logged, so the stored data stays as it was before the run.
    ''' </summary>
    Private Sub GenerateForm16new()
        ' Stays Nothing until the save step begins. The Catch rolls back only when it is set, and
        ' it is reset to Nothing after Commit, so a failure after the commit does not call
        ' Rollback on a finished transaction.
        Dim trnCertificates As SqlTransaction = Nothing
        Try
            ' The wait cursor is restored in Finally on every exit, including the early Exit Sub
            ' after success.
            Cursor = Cursors.WaitCursor

            ' Each of these adapters keeps its select command after filling, and a
            ' SqlCommandBuilder later derives the INSERT from that select, so the same adapter
            ' object must be used for both Fill and Update.
            Dim taCorp As New SqlDataAdapter
            Dim taChapVIAcorp As New SqlDataAdapter
            Dim taTDS As New SqlDataAdapter
            Dim taHP As New SqlDataAdapter
            Dim taPT As New SqlDataAdapter
            Dim taTDSBIN As New SqlDataAdapter
            Dim taTDSCIN As New SqlDataAdapter

            Dim dsCorp As New DataSet
            Dim dsTDS As New DataSet
            Dim dsTDSDtl As New DataSet
            Dim dsPT As New DataSet
            Dim dsTDSBIN As New DataSet
            Dim dsTDSCIN As New DataSet

            Dim dtCorp As New DataTable
            Dim dtChapVIACorp As New DataTable
            Dim dtTDS As New DataTable
            Dim dtPT As New DataTable
            Dim dtHP As New DataTable
            Dim dtTDSBIN As New DataTable
            Dim dtTDSCIN As New DataTable


            Dim drF16New As DataRow
            Dim drTDS As DataRow
            Dim drTDSBIN As DataRow
            Dim drTDSCIN As DataRow
            Dim intRes As Integer
            Dim strSelect As String
            Dim intSrNo As Long
            ' Replaced by a new builder for each adapter just before its Update; only the most
            ' recent builder is held here.
            Dim cmdBd = New SqlCommandBuilder

            ' Holds the SrNo of the employee's main salary row. Deduction detail rows point back
            ' to it through SalDetailSrNo, which is how the Chapter VI-A lookups find this
            ' employee's detail lines.
            Dim intSalDetailSrNo As Integer = 0
            ' Both strings collect one INSERT per certificate, joined with line breaks, and run as
            ' single batches inside the transaction. They stay empty when dtCertificates has no
            ' rows, and the empty check later skips them.
            Dim strSQL16DedUnderSec10 As String = ""
            Dim strSQLOtherDeduction As String = ""
            ' The year is the last four characters of the financial year text, so "2013-2014"
            ' gives "2014". It goes in as the @AY parameter, while the deductor number is built
            ' into the text.
            StrSql = "Select * From [FormNo16NewCorp] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"
            taCorp = New SqlDataAdapter(StrSql, cnTpForms)
            taCorp.SelectCommand.Parameters.AddWithValue("@AY", Strings.Right(cboFY.Text, 4))
            dsCorp.Clear()
            ' Existing certificates for this deductor and year load into table "Form16new"; new
            ' rows are added to the same table, so later Select calls see both.
            intRes = taCorp.Fill(dsCorp, "Form16new")
            dtCorp = dsCorp.Tables("Form16new")

            StrSql = "Select * From [FormNo16newChapVIADeduction] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"
            taChapVIAcorp = New SqlDataAdapter(StrSql, cnTpForms)
            taChapVIAcorp.SelectCommand.Parameters.AddWithValue("@AY", Strings.Right(cboFY.Text, 4))
            ' Chapter VI-A rows share dsCorp with the main certificate table under a separate
            ' table name, and each is updated through its own adapter.
            taChapVIAcorp.Fill(dsCorp, "ChapterVIA")
            dtChapVIACorp = dsCorp.Tables("ChapterVIA")

            ' Quarter is sorted by length first and then by text, so a shorter code always comes
            ' ahead of a longer one. Sorting on text alone would put "Q10" before "Q2".
            StrSql = "select * from [Form 24Q TDS Details] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " AND AY=@AY Order By len(Quarter),Quarter"
            Dim taTDSDtl As New SqlDataAdapter(StrSql, cnTpForms)
            taTDSDtl.SelectCommand.Parameters.AddWithValue("@AY", Strings.Right(cboFY.Text, 4))
            dsTDSDtl.Clear()
            ' These 24Q deductee rows are never written back; they only feed the quarter TDS sums
            ' matched by deductee PAN or name.
            taTDSDtl.Fill(dsTDSDtl, "TDSdetail")
            Dim dtTDSdetail As DataTable = dsTDSDtl.Tables("TDSdetail")


            StrSql = "select * from [FormNo16NewSummTDS] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"
            taTDS = New SqlDataAdapter(StrSql, cnTpForms)
            taTDS.SelectCommand.Parameters.AddWithValue("@AY", Strings.Right(cboFY.Text, 4))
            dsTDS.Clear()
            ' The quarter TDS summary table receives one row per employee for each ticked quarter
            ' that has matching 24Q rows.
            intRes = taTDS.Fill(dsTDS, "TDS")
            dtTDS = dsTDS.Tables("TDS")

            StrSql = "select * from [FormNo16newTdsBIN] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"
            taTDSBIN = New SqlDataAdapter(StrSql, cnTpForms)
            taTDSBIN.SelectCommand.Parameters.AddWithValue("@AY", Strings.Right(cboFY.Text, 4))
            dsTDSBIN.Clear()
            ' The BIN and CIN tables receive the annexure rows for book-entry challans and for
            ' ordinary challans in turn.
            taTDSBIN.Fill(dsTDSBIN, "TDSBIN")
            dtTDSBIN = dsTDSBIN.Tables("TDSBIN")

            StrSql = "select * from [FormNo16newTdsCIN] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"
            taTDSCIN = New SqlDataAdapter(StrSql, cnTpForms)
            taTDSCIN.SelectCommand.Parameters.AddWithValue("@AY", Strings.Right(cboFY.Text, 4))
            dsTDSCIN.Clear()
            taTDSCIN.Fill(dsTDSCIN, "TDSCIN")
            dtTDSCIN = dsTDSCIN.Tables("TDSCIN")

            ' Every table this run writes is cleared for the deductor and year in one batch, so
            ' each run rebuilds all certificates rather than merging. The reads above must run
            ' first: the loaded Form16new rows still hold earlier certificate status, issue date
            ' and number for carry-over, and each adapter needs its select to build commands for
            ' Update. The delete runs only after every certificate is built, and in one
            ' transaction with the saves below, so an error on the way keeps the earlier
            ' certificates.
            StrSql = "Delete From [FormNo16NewCorp] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"
            ' All seven deletes go in one command text separated by line breaks, so they run as
            ' one batch and share the single @AY parameter.
            StrSql = StrSql & vbCrLf & "Delete From [FormNo16newChapVIADeduction] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"
            StrSql = StrSql & vbCrLf & "Delete From [FormNo16newTdsBIN] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"
            StrSql = StrSql & vbCrLf & "Delete From [FormNo16newTdsCIN] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"
            StrSql = StrSql & vbCrLf & "Delete From [FormNo16NewSummTDS] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"
            StrSql = StrSql & vbCrLf & "Delete From [Form16DedUnderSection10] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"
            StrSql = StrSql & vbCrLf & "Delete From [FormNo16OtherDeduction] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY=@AY"
            ' The command is only prepared here; it executes after all certificates are built, as
            ' the first statement of the transaction.
            Dim cmdDeleteOld As New SqlCommand(StrSql, cnTpForms)
            cmdDeleteOld.Parameters.AddWithValue("@AY", Strings.Right(cboFY.Text, 4))
            ' A timeout of zero means the batch may run for any length of time without the client
            ' cancelling it.
            cmdDeleteOld.CommandTimeout = 0
            ' The delete replaces every row of the same deductor and year, so numbering restarts
            ' at 1. Each certificate then takes the next FormSrNo, which links it to its Chapter
            ' VI-A, TDS, annexure and batched insert rows.
            intSrNo = 0

            ' Column 0 of each certificate row is the employee name and column 1 is the PAN; both
            ' are used to match rows in the other tables.
            For I = 0 To dtCertificates.Rows.Count - 1

                ' The name has its single quotes doubled for the DataTable expression syntax.
                ' Every Select(strFilter)(0) below takes the first matching salary row; when none
                ' matches, indexing the empty array throws, the Catch rolls back and no
                ' certificate from this run is saved.
                strFilter = "EmployeePAN='" & dtCertificates.Rows(I)(1) & "' And EmployeeName='" & Replace(dtCertificates.Rows(I)(0).ToString, "'", "''") & "'"

                ' NewRow from dtCorp gives the new certificate the same columns as the loaded
                ' table, which the builder's INSERT expects.
                drF16New = dtCorp.NewRow
                intSrNo = intSrNo + 1
                drF16New("AssesseeNo") = intDeductorAssesseeNo.ToString
                drF16New("AY") = Strings.Right(cboFY.Text, 4)
                drF16New("FormSrNo") = intSrNo

                ' Each field in this block follows the same pattern: a DBNull salary value becomes
                ' 0 (or "" for text) before it is stored in the certificate row.
                drF16New("SalaryA") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("GrossSalary17_1")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("GrossSalary17_1"))
                drF16New("SalaryB") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("GrossSalary17_2")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("GrossSalary17_2"))
                drF16New("SalaryC") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("GrossSalary17_3")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("GrossSalary17_3"))
                ' Val turns each stored part into a number before adding, so salary parts of
                ' 500000, 20000 and 0 give a SalaryTotal of 520000.
                drF16New("SalaryTotal") = Val(drF16New("SalaryA")) + Val(drF16New("SalaryB")) + Val(drF16New("SalaryC"))
                drF16New("Allowance") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("Lessundersection10")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("Lessundersection10"))
                ' The Section 10 allowance is stored twice: in the certificate row and as a
                ' description-and-amount row in the batched insert, keyed by the same FormSrNo.
                ' The amount is placed into the SQL text as a number, with DBNull turned into 0.
                strSQL16DedUnderSec10 = strSQL16DedUnderSec10 & vbCrLf & "Insert Into [Form16DedUnderSection10] (AssesseeNo, AY, FormSrNo,Description,Amount) " & _
                                                                          " Values (" & intDeductorAssesseeNo.ToString & ", @AY, " & intSrNo.ToString & ",'" & _
                                                                          "Allowance Exempt u/s 10'," & IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("Lessundersection10")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("Lessundersection10")).ToString & ")"
                ' This is a string comparison of the year text. "2014-2015" sorts after
                ' "2013-2014" and takes CurrEmployerTaxableSal, while "2012-2013" sorts before it
                ' and takes TotalSal332.
                If cboFY.Text >= "2013-2014" Then
                    drF16New("Balance") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("CurrEmployerTaxableSal")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("CurrEmployerTaxableSal"))
                Else
                    drF16New("Balance") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("TotalSal332")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("TotalSal332"))
                End If
                ' These fields copy the salary computation figures as they are; none are
                ' recalculated here.
                drF16New("EntAllow") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("Deduction16ii")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("Deduction16ii"))
                drF16New("TaxOnEmployment") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("Deduction16iii")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("Deduction16iii"))
                drF16New("AggregateDed") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("TotalDeductions333")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("TotalDeductions333"))
                drF16New("SalaryIncome") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("IncomeChargeable334")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("IncomeChargeable334"))
                drF16New("OtherIncome") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("IncomeUnderHead335")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("IncomeUnderHead335"))
                ' Income under other heads is also written as an "Other Income" row in the second
                ' batched insert for this FormSrNo.
                strSQLOtherDeduction = strSQLOtherDeduction & vbCrLf & "Insert Into [FormNo16OtherDeduction] (AssesseeNo, AY, FormSrNo,Description,Amount) " & _
                                                                          " Values (" & intDeductorAssesseeNo.ToString & ", @AY, " & intSrNo.ToString & ",'" & _
                                                                          "Other Income'," & IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("IncomeUnderHead335")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("IncomeUnderHead335")).ToString & ")"
                drF16New("GrossIncome") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("GrossTotalIncome336")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("GrossTotalIncome336"))
                drF16New("TotalDeduction") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("TotAmtDeductible339")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("TotAmtDeductible339"))
                drF16New("TotalIncome") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("TotTaxableIncome340")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("TotTaxableIncome340"))
                drF16New("TaxOnTotalIncome") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("TaxOnTotalIncome341")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("TaxOnTotalIncome341"))
                drF16New("EducationCess") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("EducationCess343")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("EducationCess343"))
                ' Adds tax, surcharge and cess after converting each with Val. Tax of 100000,
                ' surcharge of 0 and cess of 3000 give 103000.
                drF16New("TaxPlusSCEduCess") = Val(drF16New("TaxOnTotalIncome")) + Val(IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("Surcharge342")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("Surcharge342"))) + Val(drF16New("EducationCess"))
                drF16New("Relief89") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("TaxRelief89_344")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("TaxRelief89_344"))
                drF16New("TaxPayable") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("NetTaxPayable345")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("NetTaxPayable345"))
                ' Place comes from the city on the organisation form, and Date is today's date
                ' stored as text in day/month/year form.
                drF16New("Place") = frmOrganisationIndex.cboCity.Text
                drF16New("Date") = Format(Today(), "dd/MM/yyyy")
                ' A null SrNo gives 0, which then matches only detail rows whose SalDetailSrNo is
                ' 0.
                intSalDetailSrNo = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("SrNo")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("SrNo"))
                ' When the TDS authority table has a row, its first row supplies the signatory.
                ' Otherwise the name falls back to the deductor label and the designation to the
                ' organisation form. In both cases FullName equals TDSAuthority and
                ' VerifyDesignation equals TDSAuthDesignation.
                If frmOrganisationIndex.TDSAuthority.Tables(0).Rows.Count > 0 Then

                    drF16New("VerifyDesignation") = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0)("PersonResponsibleDesignation")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0)("PersonResponsibleDesignation"))
                    drF16New("FullName") = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0)("PersonResponsibleName")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0)("PersonResponsibleName"))
                    drF16New("TDSAuthority") = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0)("PersonResponsibleName")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0)("PersonResponsibleName"))
                    drF16New("TDSAuthDesignation") = IIf(IsDBNull(frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0)("PersonResponsibleDesignation")), "", frmOrganisationIndex.TDSAuthority.Tables(0).Rows(0)("PersonResponsibleDesignation"))
                Else
                    drF16New("VerifyDesignation") = frmOrganisationIndex.txtDesignation.Text
                    drF16New("FullName") = lblDeductorName.Text
                    drF16New("TDSAuthority") = lblDeductorName.Text
                    drF16New("TDSAuthDesignation") = frmOrganisationIndex.txtDesignation.Text
                End If


                drF16New("EmployeeName") = dtCertificates.Rows(I)(0)
                drF16New("PAN") = dtCertificates.Rows(I)(1)
                drF16New("Tan") = frmOrganisationIndex.txtTAN.Text
                ' Period dates are copied as stored, and "" is used when the salary row has none.
                drF16New("PeriodFrom") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("DateFrom")), "", dsSalaryDetails.Tables(0).Select(strFilter)(0)("DateFrom"))
                drF16New("PeriodTo") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("DateTo")), "", dsSalaryDetails.Tables(0).Select(strFilter)(0)("DateTo"))
                drF16New("TDSAuthFather") = frmOrganisationIndex.txtPRFatherName.Text

                drF16New("EmployeeDesignation") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("EmployeeDesignation")), "", dsSalaryDetails.Tables(0).Select(strFilter)(0)("EmployeeDesignation"))

                ' Matches the employee by name and PAN in the Form16new table, which holds both
                ' the loaded rows and rows added earlier in this loop. An employee certified
                ' before keeps their status, issue date and certificate number. A new employee
                ' starts as "Prepared", and a repeated name and PAN in dtCertificates picks up the
                ' values of the earlier match.
                If dsCorp.Tables("Form16new").Select("EmployeeName='" & Replace(dtCertificates.Rows(I)(0).ToString, "'", "''") & "' And PAN='" & dtCertificates.Rows(I)(1) & "'").Length > 0 Then
                    drF16New("CertificateStatus") = IIf(IsDBNull(dsCorp.Tables("Form16new").Select("EmployeeName='" & Replace(dtCertificates.Rows(I)(0).ToString, "'", "''") & "' And PAN='" & dtCertificates.Rows(I)(1) & "'")(0)("CertificateStatus")), "", dsCorp.Tables("Form16new").Select("EmployeeName='" & Replace(dtCertificates.Rows(I)(0).ToString, "'", "''") & "' And PAN='" & dtCertificates.Rows(I)(1) & "'")(0)("CertificateStatus"))
                    drF16New("IssueDate") = IIf(IsDBNull(dsCorp.Tables("Form16new").Select("EmployeeName='" & Replace(dtCertificates.Rows(I)(0).ToString, "'", "''") & "' And PAN='" & dtCertificates.Rows(I)(1) & "'")(0)("IssueDate")), "", dsCorp.Tables("Form16new").Select("EmployeeName='" & Replace(dtCertificates.Rows(I)(0).ToString, "'", "''") & "' And PAN='" & dtCertificates.Rows(I)(1) & "'")(0)("IssueDate"))
                    drF16New("CertificateNo") = IIf(IsDBNull(dsCorp.Tables("Form16new").Select("EmployeeName='" & Replace(dtCertificates.Rows(I)(0).ToString, "'", "''") & "' And PAN='" & dtCertificates.Rows(I)(1) & "'")(0)("CertificateNo")), "", dsCorp.Tables("Form16new").Select("EmployeeName='" & Replace(dtCertificates.Rows(I)(0).ToString, "'", "''") & "' And PAN='" & dtCertificates.Rows(I)(1) & "'")(0)("CertificateNo"))
                Else
                    drF16New("CertificateStatus") = "Prepared"
                End If
                ' Val makes these three numeric even if the stored value is text, and DBNull still
                ' becomes 0 first.
                drF16New("Ded80CCF") = Val(IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("TotAmtDeductundr80CCF")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("TotAmtDeductundr80CCF")))
                drF16New("PrevEmployerTaxableIncome") = Val(IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("PrevEmployerTaxableSal")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("PrevEmployerTaxableSal")))
                drF16New("Surcharge") = Val(IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("Surcharge342")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("Surcharge342")))
                ' Collects the TotalTaxDeducted sums of the ticked quarters for this employee
                ' only; it restarts at 0 for each certificate.
                Dim dblTaxPaidOthers As Double = 0
                ' When the employee has no 80CCE detail rows linked to their main salary row, one
                ' summary row is written from the main row's AggrAmtOfDeductions337, labelled
                ' "80CCE" with SectionID "80C". If detail rows exist, the loop below writes them
                ' instead and the summary row is skipped.
                If dsSalaryDetails.Tables(0).Select(strFilter & " And AggrAmtOfDeductions337 > 0 AND UnderSection = '80CCE' And SalDetailSrNo = " & intSalDetailSrNo.ToString & "").Length = 0 Then
                    If dsSalaryDetails.Tables(0).Select(strFilter & " And AggrAmtOfDeductions337 > 0 And SrNo = " & intSalDetailSrNo.ToString & "").Length > 0 Then
                        drTDS = dtChapVIACorp.NewRow
                        drTDS("AssesseeNo") = intDeductorAssesseeNo
                        drTDS("AY") = Strings.Right(cboFY.Text, 4)
                        drTDS("FormSrNo") = intSrNo
                        drTDS("Description") = "80CCE"
                        drTDS("SectionID") = "80C"
                        drTDS("DeductibleAmt") = Val(IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter & " And AggrAmtOfDeductions337 > 0 And SrNo = " & intSalDetailSrNo.ToString & "")(0)("AggrAmtOfDeductions337")), 0, dsSalaryDetails.Tables(0).Select(strFilter & " And AggrAmtOfDeductions337 > 0  And SrNo = " & intSalDetailSrNo.ToString & "")(0)("AggrAmtOfDeductions337")))
                        drTDS("UnderSection") = "80CCE"
                        dtChapVIACorp.Rows.Add(drTDS)

                    End If
                End If
                ' Writes one Chapter VI-A row for each 80CCE detail line, taking its description,
                ' section and deductible amount. The filter also applies the PAN and name
                ' condition, so detail rows must carry the same PAN and name as the main row.
                For J = 0 To dsSalaryDetails.Tables(0).Select(strFilter & " And AggrAmtOfDeductions337 > 0 AND UnderSection = '80CCE' And SalDetailSrNo = " & intSalDetailSrNo.ToString & "").Length - 1

                    drTDS = dtChapVIACorp.NewRow
                    drTDS("AssesseeNo") = intDeductorAssesseeNo
                    drTDS("AY") = Strings.Right(cboFY.Text, 4)
                    drTDS("FormSrNo") = intSrNo
                    drTDS("Description") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter & " And AggrAmtOfDeductions337 > 0 AND UnderSection = '80CCE' And SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("DeductionFor")), "", dsSalaryDetails.Tables(0).Select(strFilter & " And AggrAmtOfDeductions337 > 0 AND UnderSection = '80CCE' And SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("DeductionFor"))
                    drTDS("SectionID") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter & " And AggrAmtOfDeductions337 > 0 AND UnderSection = '80CCE' And SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("SectionID")), "", dsSalaryDetails.Tables(0).Select(strFilter & " And AggrAmtOfDeductions337 > 0 AND UnderSection = '80CCE' And SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("SectionID"))
                    drTDS("DeductibleAmt") = Val(IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter & " And AggrAmtOfDeductions337 > 0 AND UnderSection = '80CCE' And SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("DeductibleAmount")), 0, dsSalaryDetails.Tables(0).Select(strFilter & " And AggrAmtOfDeductions337 > 0 AND UnderSection = '80CCE' And SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("DeductibleAmount")))
                    drTDS("UnderSection") = "80CCE"
                    dtChapVIACorp.Rows.Add(drTDS)
                Next

                ' Works the same way as the 80CCE case, for deductions outside 80CCE: a single
                ' "Others" summary row from AmtDeductible338 when there are no detail rows, and
                ' otherwise one row per detail line.
                If dsSalaryDetails.Tables(0).Select(strFilter & " And AmtDeductible338 > 0 AND (UnderSection ='Others' or UnderSection = 'OTHERS') AND SalDetailSrNo = " & intSalDetailSrNo.ToString & "").Length = 0 Then
                    If dsSalaryDetails.Tables(0).Select(strFilter & " And AmtDeductible338 > 0 AND  SrNo = " & intSalDetailSrNo.ToString & "").Length > 0 Then
                        drTDS = dtChapVIACorp.NewRow
                        drTDS("AssesseeNo") = intDeductorAssesseeNo
                        drTDS("AY") = Strings.Right(cboFY.Text, 4)
                        drTDS("FormSrNo") = intSrNo
                        drTDS("Description") = "Others"
                        drTDS("SectionID") = "Others"
                        drTDS("DeductibleAmt") = Val(IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter & " And AmtDeductible338 > 0 AND SrNo = " & intSalDetailSrNo.ToString & "")(0)("AmtDeductible338")), 0, dsSalaryDetails.Tables(0).Select(strFilter & " And AmtDeductible338 > 0 AND SrNo = " & intSalDetailSrNo.ToString & "")(0)("AmtDeductible338")))
                        drTDS("UnderSection") = "Others"
                        dtChapVIACorp.Rows.Add(drTDS)

                    End If
                End If
                ' Unlike the 80CCE rows, these detail rows also copy GrossAmount and
                ' QualifyingAmount; the summary row above leaves those columns unset.
                For J = 0 To dsSalaryDetails.Tables(0).Select(strFilter & " And AmtDeductible338 > 0 AND (UnderSection ='Others' or UnderSection = 'OTHERS') AND SalDetailSrNo = " & intSalDetailSrNo.ToString & "").Length - 1
                    drTDS = dtChapVIACorp.NewRow
                    drTDS("AssesseeNo") = intDeductorAssesseeNo
                    drTDS("AY") = Strings.Right(cboFY.Text, 4)
                    drTDS("FormSrNo") = intSrNo
                    drTDS("Description") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter & " And AmtDeductible338 > 0 AND UnderSection ='Others' AND SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("DeductionFor")), "", dsSalaryDetails.Tables(0).Select(strFilter & " And AmtDeductible338 > 0 AND UnderSection ='Others' AND SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("DeductionFor"))
                    drTDS("SectionID") = IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter & " And AmtDeductible338 > 0 AND UnderSection ='Others' AND SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("SectionID")), "", dsSalaryDetails.Tables(0).Select(strFilter & " And AmtDeductible338 > 0 AND UnderSection ='Others' AND SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("SectionID"))
                    drTDS("DeductibleAmt") = Val(IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter & " And AmtDeductible338 > 0 AND UnderSection ='Others' AND SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("DeductibleAmount")), 0, dsSalaryDetails.Tables(0).Select(strFilter & " And AmtDeductible338 > 0 AND UnderSection ='Others' AND SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("DeductibleAmount")))
                    drTDS("GrossAmount") = Val(IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter & " And AmtDeductible338 > 0 AND UnderSection ='Others' AND SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("GrossAmount")), 0, dsSalaryDetails.Tables(0).Select(strFilter & " And AmtDeductible338 > 0 AND UnderSection ='Others' AND SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("GrossAmount")))
                    drTDS("QualifyingAmt") = Val(IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter & " And AmtDeductible338 > 0 AND UnderSection ='Others' AND SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("QualifyingAmount")), 0, dsSalaryDetails.Tables(0).Select(strFilter & " And AmtDeductible338 > 0 AND UnderSection ='Others' AND SalDetailSrNo = " & intSalDetailSrNo.ToString & "")(J)("QualifyingAmount")))
                    drTDS("UnderSection") = "Others"
                    dtChapVIACorp.Rows.Add(drTDS)
                Next

                ' This starting value is replaced in every ticked quarter. If no quarter is
                ' ticked, no TDS summary rows are added and TDSCurrEmployer ends at 0.
                strSelect = " SrNo = " & intSrNo & " "
                ' Rows 0 to 3 of the party list stand for Q1 to Q4. Column 1 is the tick that
                ' includes the quarter, and column 2 holds the return type text.
                For K = 0 To 3
                    If sprPartyList_Sheet1.Cells(K, 1).Value = True Then
                        strSelect = ""
                        ' A PAN that is blank or one of the three placeholder values cannot
                        ' identify the deductee, so 24Q rows are matched by deductee name instead.
                        ' DudecteeName and DudecteePAN are the column names as stored.
                        If UCase(dtCertificates.Rows(I)(1)) = "PANAPPLIED" Or UCase(dtCertificates.Rows(I)(1)) = "PANNOTAVBL" _
                            Or UCase(dtCertificates.Rows(I)(1)) = "PANINVALID" Or UCase(dtCertificates.Rows(I)(1)) = "" Then
                            strSelect = "DudecteeName='" & Replace(dtCertificates.Rows(I)(0).ToString, "'", "''") & "'  And Quarter='Q" & (K + 1).ToString & "'"
                        Else
                            strSelect = " DudecteePAN='" & dtCertificates.Rows(I)(1) & "' And Quarter='Q" & (K + 1).ToString & "'"
                        End If
                        ' The return type is compared without regard to case; "REVISED" selects
                        ' Revised rows, and any other text, including blank, selects Original.
                        If UCase(sprPartyList_Sheet1.Cells(K, 2).Text) = "REVISED" Then
                            strSelect = strSelect & " And ReturnType='Revised'"
                        Else
                            strSelect = strSelect & " And ReturnType='Original'"
                        End If

                        ' A quarter adds a summary row only when the employee has at least one 24Q
                        ' row for that quarter and return type.
                        If dsTDSDtl.Tables(0).Select(strSelect).Length > 0 Then

                            ' Although the variable is named for the BIN table, this row belongs
                            ' to dtTDS, the quarter summary table.
                            drTDSBIN = dtTDS.NewRow
                            drTDSBIN("AssesseeNo") = intDeductorAssesseeNo
                            drTDSBIN("AY") = Strings.Left(frmForm16New.cboAssessmentYear.Text, 4)
                            drTDSBIN("Quarter") = IIf(IsDBNull(dsTDSDtl.Tables(0).Select(strSelect)(0)("Quarter")), 0, dsTDSDtl.Tables(0).Select(strSelect)(0)("Quarter"))

                            ' The receipt number comes from the text box for the quarter code on
                            ' the row. A code outside Q1 to Q4, or a null that becomes 0, matches
                            ' no case and leaves the receipt column unset.
                            Select Case IIf(IsDBNull(dsTDSDtl.Tables(0).Select(strSelect)(0)("Quarter")), 0, dsTDSDtl.Tables(0).Select(strSelect)(0)("Quarter"))
                                Case "Q1"
                                    drTDSBIN("ReceiptNoOFOrigTDS") = frmForm16New.txtReceiptNo1.Text
                                Case "Q2"
                                    drTDSBIN("ReceiptNoOFOrigTDS") = frmForm16New.txtReceiptNo2.Text
                                Case "Q3"
                                    drTDSBIN("ReceiptNoOFOrigTDS") = frmForm16New.txtReceiptNo3.Text
                                Case "Q4"
                                    drTDSBIN("ReceiptNoOFOrigTDS") = frmForm16New.txtReceiptNo4.Text
                            End Select

                            ' Compute adds up every matching 24Q row, not only the first. Q1 rows
                            ' of 1200 and 800 store 2000 here and raise dblTaxPaidOthers by 2000.
                            drTDSBIN("AmtOfTaxDeduc") = IIf(IsDBNull(dsTDSDtl.Tables(0).Compute("sum(TotalTaxDeducted)", strSelect)), 0, dsTDSDtl.Tables(0).Compute("sum(TotalTaxDeducted)", strSelect))
                            dblTaxPaidOthers = dblTaxPaidOthers + Val(IIf(IsDBNull(dsTDSDtl.Tables(0).Compute("sum(TotalTaxDeducted)", strSelect)), 0, dsTDSDtl.Tables(0).Compute("sum(TotalTaxDeducted)", strSelect)))
                            drTDSBIN("AmtOfTaxDeposit") = IIf(IsDBNull(dsTDSDtl.Tables(0).Compute("sum(TotalTaxDeposited)", strSelect)), 0, dsTDSDtl.Tables(0).Compute("sum(TotalTaxDeposited)", strSelect))

                            drTDSBIN("FormSrNo") = intSrNo
                            dtTDS.Rows.Add(drTDSBIN)

                        End If
                    End If
                Next
                ' This is the total deducted over all ticked quarters by the current employer.
                drF16New("TDSCurrEmployer") = dblTaxPaidOthers
                drF16New("TDSPrevEmployer") = Val(IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("TDSPrevEmployer")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("TDSPrevEmployer")))
                ' Current plus previous employer TDS: 36000 this year and 4000 from a previous
                ' employer give a TotalTDS of 40000.
                drF16New("TotalTDS") = dblTaxPaidOthers + Val(Val(IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("TDSPrevEmployer")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("TDSPrevEmployer"))))
                ' Net tax payable minus TotalTDS. Net tax of 50000 against TDS of 40000 leaves
                ' 10000; if the TDS is higher the result is negative.
                drF16New("BalanceTaxPayable") = Val(IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("NetTaxPayable345")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("NetTaxPayable345"))) - Val(dblTaxPaidOthers + Val(Val(IIf(IsDBNull(dsSalaryDetails.Tables(0).Select(strFilter)(0)("TDSPrevEmployer")), 0, dsSalaryDetails.Tables(0).Select(strFilter)(0)("TDSPrevEmployer")))))
                ' The certificate row is added only after the TDS totals are set, so it enters the
                ' table complete.
                dtCorp.Rows.Add(drF16New)

                For K = 0 To 3
                    Dim taTemp As New SqlDataAdapter
                    Dim dsTemp As New DataSet
                    Dim warning As String = String.Empty
                    ' Same quarter tick and deductee filter as the summary loop above; the filter
                    ' is rebuilt because strSelect changed there.
                    If sprPartyList_Sheet1.Cells(K, 1).Value = True Then
                        strSelect = ""
                        If UCase(dtCertificates.Rows(I)(1)) = "PANAPPLIED" Or UCase(dtCertificates.Rows(I)(1)) = "PANNOTAVBL" _
                          Or UCase(dtCertificates.Rows(I)(1)) = "PANINVALID" Or UCase(dtCertificates.Rows(I)(1)) = "" Then
                            strSelect = "DudecteeName='" & Replace(dtCertificates.Rows(I)(0).ToString, "'", "''") & "'  And Quarter='Q" & (K + 1).ToString & "'"
                        Else
                            strSelect = "DudecteePAN='" & dtCertificates.Rows(I)(1) & "' And Quarter='Q" & (K + 1).ToString & "'"
                        End If
                        If UCase(sprPartyList_Sheet1.Cells(K, 2).Text) = "REVISED" Then
                            strSelect = strSelect & " And ReturnType='Revised'"
                        Else
                            strSelect = strSelect & " And ReturnType='Original'"
                        End If

                        ' The uppercased return type text picks Revised or Original inside the SQL
                        ' below, in the same way as in the in-memory filter.
                        warning = UCase(sprPartyList_Sheet1.Cells(K, 2).Text)

                        StrSql = ""
                        ' Gets the challans for the quarter and return type from a subquery and
                        ' joins the deductee rows to them by ChallanRowNo. It sums
                        ' TotalTaxDeposited per challan and deductee, bringing back bank code,
                        ' challan date and voucher number. The grouping keeps one row for each
                        ' deductee and challan pair.
                        StrSql = "Select A.ChallanRowNo,A.DudecteeName,A.DudecteePAN,A.Quarter,A.ReturnType, B.BankBranchCode, B.DateOfChallan , " & _
                                 "B.TransferVoucherNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited  From [Form 24Q TDS Details] A Right Join " & _
                                 " (Select AssesseeNo, AY, Quarter, ReturnType, SrNo, BankBranchCode, DateOfChallan, TransferVoucherNo " & _
                                 "From [Form 24Q Challan Details] Where AssesseeNo =" & intDeductorAssesseeNo.ToString & _
                                 " And AY = @AY" & _
                                 " And Quarter ='Q" & (K + 1).ToString & "'" & _
                                 " And ReturnType = '" & IIf(warning = "REVISED", "Revised", "Original") & "'" & _
                                 "  And UPPER( TDSBYBookEntry ) = 'Yes' ) B on A.AssesseeNo = B.AssesseeNo" & _
                                 " and A.Quarter = B.Quarter and A.ReturnType = B.ReturnType and A.AY = B.AY" & _
                                 " And A.ChallanRowNo = B.SrNo Where A.AssesseeNo =" & intDeductorAssesseeNo.ToString & _
                                 " And A.AY = @AY" & _
                                 " And A.Quarter ='Q" & (K + 1).ToString & "'" & _
                                 " And A.ReturnType = '" & IIf(warning = "REVISED", "Revised", "Original") & "'" & _
                                 " Group By A.ChallanRowNo,A.DudecteeName,A.DudecteePAN,A.Quarter,A.ReturnType," & _
                                 "B.BankBranchCode, B.DateOfChallan , B.TransferVoucherNo"


                        taTemp = New SqlDataAdapter(StrSql, cnTpForms)
                        taTemp.SelectCommand.Parameters.AddWithValue("@AY", Strings.Right(cboFY.Text, 4))
                        dsTemp.Clear()
                        ' The query returns every deductee of the quarter; strSelect then keeps
                        ' only this employee's rows in memory. It runs once per employee per
                        ' ticked quarter.
                        intRes = taTemp.Fill(dsTemp, "AnnexureI")

                        ' Each grouped challan row for the employee becomes one BIN row carrying
                        ' the certificate's FormSrNo.
                        For J = 0 To dsTemp.Tables(0).Select(strSelect).Length - 1
                            drTDSBIN = dtTDSBIN.NewRow
                            drTDSBIN("AssesseeNo") = intDeductorAssesseeNo
                            drTDSBIN("AY") = Strings.Left(frmForm16New.cboAssessmentYear.Text, 4)
                            drTDSBIN("TaxDepResEmpBIN") = IIf(IsDBNull(dsTemp.Tables(0).Select(strSelect)(J)("TotalTaxDeposited")), 0, dsTemp.Tables(0).Select(strSelect)(J)("TotalTaxDeposited"))
                            drTDSBIN("ReceiptNoFrm24G") = IIf(IsDBNull(dsTemp.Tables(0).Select(strSelect)(J)("BankBranchCode")), "", dsTemp.Tables(0).Select(strSelect)(J)("BankBranchCode"))
                            drTDSBIN("DDoSeqNo") = IIf(IsDBNull(dsTemp.Tables(0).Select(strSelect)(J)("TransferVoucherNo")), "", dsTemp.Tables(0).Select(strSelect)(J)("TransferVoucherNo"))
                            drTDSBIN("DateOfTaxDepos") = IIf(IsDBNull(dsTemp.Tables(0).Select(strSelect)(J)("DateOfChallan")), "", dsTemp.Tables(0).Select(strSelect)(J)("DateOfChallan"))
                            drTDSBIN("FormSrNo") = intSrNo
                            dtTDSBIN.Rows.Add(drTDSBIN)
                        Next

                    End If
                Next

                ' Annexure II rows: challans not marked as book entry, which means marked "NO",
                ' blank or null, with the challan number stored as ChallanSrNo.
                For K = 0 To 3
                    Dim taTemp As New SqlDataAdapter
                    Dim dsTemp As New DataSet
                    Dim warning As String = String.Empty
                    If sprPartyList_Sheet1.Cells(K, 1).Value = True Then
                        strSelect = ""
                        If UCase(dtCertificates.Rows(I)(1)) = "PANAPPLIED" Or UCase(dtCertificates.Rows(I)(1)) = "PANNOTAVBL" _
                            Or UCase(dtCertificates.Rows(I)(1)) = "PANINVALID" Or UCase(dtCertificates.Rows(I)(1)) = "" Then
                            strSelect = "DudecteeName='" & Replace(dtCertificates.Rows(I)(0).ToString, "'", "''") & "' And Quarter='Q" & (K + 1).ToString & "'"
                        Else
                            strSelect = "DudecteePAN='" & dtCertificates.Rows(I)(1) & "' And Quarter='Q" & (K + 1).ToString & "'"
                        End If
                        If UCase(sprPartyList_Sheet1.Cells(K, 2).Text) = "REVISED" Then
                            strSelect = strSelect & " And ReturnType='Revised'"
                        Else
                            strSelect = strSelect & " And ReturnType='Original'"
                        End If

                        warning = UCase(sprPartyList_Sheet1.Cells(K, 2).Text)

                        StrSql = ""
                        ' The same join and grouping as Annexure I, except that the subquery keeps
                        ' the other challans and returns ChallanNo in place of the transfer
                        ' voucher number.
                        StrSql = "Select A.ChallanRowNo,A.DudecteeName,A.DudecteePAN,A.Quarter ,A.ReturnType,  B.BankBranchCode, B.DateOfChallan , " & _
                                 "B.ChallanNo, sum(A.TotalTaxDeposited) as TotalTaxDeposited  From [Form 24Q TDS Details] A Right Join " & _
                                 " (Select AssesseeNo, AY, Quarter, ReturnType, SrNo, BankBranchCode, DateOfChallan, ChallanNo " & _
                                 "From [Form 24Q Challan Details] Where AssesseeNo =" & intDeductorAssesseeNo.ToString & _
                                 " And AY = @AY" & _
                                 " And Quarter ='Q" & (K + 1).ToString & "'" & _
                                 " And ReturnType = '" & IIf(warning = "REVISED", "Revised", "Original") & "'" & _
                                 "   AND ( UPPER(TDSBYBookEntry) = 'NO' or TDSBYBookEntry IS NULL Or UPPER(TDSBYBookEntry) = '' )) B on A.AssesseeNo = B.AssesseeNo" & _
                                 " and A.Quarter = B.Quarter and A.ReturnType = B.ReturnType and A.AY = B.AY" & _
                                 " And A.ChallanRowNo = B.SrNo Where A.AssesseeNo =" & intDeductorAssesseeNo.ToString & _
                                 " And A.AY = @AY" & _
                                 " And A.Quarter ='Q" & (K + 1).ToString & "'" & _
                                 " And A.ReturnType = '" & IIf(warning = "REVISED", "Revised", "Original") & "'" & _
                                 "Group By A.ChallanRowNo,A.DudecteeName,A.DudecteePAN,A.Quarter,A.ReturnType," & _
                                 "B.BankBranchCode, B.DateOfChallan , B.ChallanNo "


                        taTemp = New SqlDataAdapter(StrSql, cnTpForms)
                        taTemp.SelectCommand.Parameters.AddWithValue("@AY", Strings.Right(cboFY.Text, 4))
                        dsTemp.Clear()
                        intRes = taTemp.Fill(dsTemp, "AnnexureII")

                        ' Each matching grouped row becomes one CIN row, with the bank code stored
                        ' as BSRCode.
                        For J = 0 To dsTemp.Tables(0).Select(strSelect).Length - 1
                            drTDSCIN = dtTDSCIN.NewRow
                            drTDSCIN("AssesseeNo") = intDeductorAssesseeNo
                            drTDSCIN("AY") = Strings.Left(frmForm16New.cboAssessmentYear.Text, 4)
                            drTDSCIN("TaxDepResEmpCIN") = IIf(IsDBNull(dsTemp.Tables(0).Select(strSelect)(J)("TotalTaxDeposited")), 0, dsTemp.Tables(0).Select(strSelect)(J)("TotalTaxDeposited"))
                            drTDSCIN("DateOfTaxDeposCIN") = IIf(IsDBNull(dsTemp.Tables(0).Select(strSelect)(J)("DateOfChallan")), "", dsTemp.Tables(0).Select(strSelect)(J)("DateOfChallan"))
                            drTDSCIN("BSRCode") = IIf(IsDBNull(dsTemp.Tables(0).Select(strSelect)(J)("BankBranchCode")), "", dsTemp.Tables(0).Select(strSelect)(J)("BankBranchCode"))
                            drTDSCIN("ChallanSrNo") = IIf(IsDBNull(dsTemp.Tables(0).Select(strSelect)(J)("ChallanNo")), "", dsTemp.Tables(0).Select(strSelect)(J)("ChallanNo"))
                            drTDSCIN("FormSrNo") = intSrNo
                            dtTDSCIN.Rows.Add(drTDSCIN)
                        Next
                    End If
                Next
            Next


            ' SqlCommandBuilder builds the INSERT from the adapter's select. Only rows added in
            ' this run are Added; rows loaded before the delete stay Unchanged and are not sent.
            ' If one of those loaded rows were edited, Update would issue an UPDATE against a
            ' deleted row, affect zero rows and throw DBConcurrencyException.
            ' Each builder's insert takes the transaction from its adapter's select.
            trnCertificates = cnTpForms.BeginTransaction()
            ' SqlClient refuses to run a command on a connection with a pending local transaction
            ' unless the command is given that transaction, so every command in this block is
            ' assigned it before it runs.
            cmdDeleteOld.Transaction = trnCertificates
            ' The old rows go first, so the inserts that follow do not sit beside the previous
            ' run's certificates for the same deductor and year.
            cmdDeleteOld.ExecuteNonQuery()
            cmdBd = New SqlCommandBuilder(taCorp)
            taCorp.SelectCommand.Transaction = trnCertificates
            ' The main certificate table is saved first, followed by Chapter VI-A, the quarter
            ' summary, then the two annexures. Every table in the batch delete is written again
            ' after it.
            intRes = taCorp.Update(dsCorp, "Form16new")
            cmdBd = New SqlCommandBuilder(taChapVIAcorp)
            taChapVIAcorp.SelectCommand.Transaction = trnCertificates
            intRes = taChapVIAcorp.Update(dsCorp, "ChapterVIA")

            cmdBd = New SqlCommandBuilder(taTDS)
            taTDS.SelectCommand.Transaction = trnCertificates
            intRes = taTDS.Update(dsTDS, "TDS")

            cmdBd = New SqlCommandBuilder(taTDSBIN)
            taTDSBIN.SelectCommand.Transaction = trnCertificates
            intRes = taTDSBIN.Update(dsTDSBIN, "TDSBIN")

            cmdBd = New SqlCommandBuilder(taTDSCIN)
            taTDSCIN.SelectCommand.Transaction = trnCertificates
            intRes = taTDSCIN.Update(dsTDSCIN, "TDSCIN")

            ' The batch is empty only when no certificates were built; in that case nothing is
            ' sent.
            If strSQL16DedUnderSec10 <> "" Then
                sqlCmdTPForms = New SqlCommand(strSQL16DedUnderSec10, cnTpForms)
                ' Every INSERT in the batch names @AY, so this single parameter supplies the year
                ' to all of them.
                sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Right(cboFY.Text, 4))
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.Transaction = trnCertificates
                sqlCmdTPForms.ExecuteNonQuery()
            End If

            If strSQLOtherDeduction <> "" Then
                sqlCmdTPForms = New SqlCommand(strSQLOtherDeduction, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@AY", Strings.Right(cboFY.Text, 4))
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.Transaction = trnCertificates
                sqlCmdTPForms.ExecuteNonQuery()
            End If
            ' After the commit the variable is cleared, so a later error in this block cannot try
            ' to roll back a finished transaction.
            trnCertificates.Commit()
            trnCertificates = Nothing
            MsgBox("All certificates generated successfully from available data in Form No. 24Q For F.Y." & cboFY.Text, MsgBoxStyle.Information)
            Exit Sub
        Catch ex As Exception
            ' If the failure happens before BeginTransaction, nothing has been deleted or written.
            ' Otherwise the rollback restores the deleted rows and drops the partial inserts.
            If Not trnCertificates Is Nothing Then trnCertificates.Rollback()
            Call LogError(ex.Message, "GenerateForm16new", True)
        Finally
            ' Clears the shared command text and command fields and closes any reader left open on
            ' the shared field, then restores the cursor, whether the method succeeded or failed.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            If Not sqlReaderTPForms Is Nothing Then sqlReaderTPForms.Close()
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region
End Class
