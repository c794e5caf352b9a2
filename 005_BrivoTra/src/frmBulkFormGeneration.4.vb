' Builds Form 16A certificate records for one deductor and assessment year from certificate data
' that the form has already loaded, replacing the records for the chosen period. The method reads
' the existing master and detail rows into one DataSet and deletes the rows for the selected
' period inside a transaction. It then appends one master row per certificate row and one detail
' row per matching payment line, numbering them on from the highest serial left after the delete.
' The form's four-row quarter grid decides which quarters are included and whether Original or
' Revised lines are used. Both tables are written back through command-builder inserts in the same
' transaction, and any exception rolls everything back and is logged.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Data
Imports System.Drawing.Printing
Imports CrystalDecisions
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win
Imports FarPoint.Excel
Imports FarPoint.CalcEngine
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports TaxProUpdate
Imports BrivoTra.Encryption

Partial Public Class frmBulkFormGeneration
    Inherits System.Windows.Forms.Form

#Region "Certificate Generation and Printing 16A"
    ''' <summary>
    ''' Depends on state other members fill: dtCertificates (one row per deductee, PAN and section,
    ''' with a Quarter column in quarterly mode) and dsCertificate.Tables(0) (the payment lines with
    ''' addresses, quarter and return type). cboCertificateGenerationType selects the mode: index 0
    ''' is annual, index 1 is per quarter, and indices 2 to 13 take the period from the form's
    ''' strFromDate and strToDate fields.
    ''' </summary>
    Private Sub GenerateForm16A()
        Dim trnCertificates As SqlTransaction = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim da As New SqlDataAdapter
            Dim dataAdapter As New SqlDataAdapter
            Dim dschallan As New DataSet
            Dim dtF16Master As New DataTable
            Dim dtF16Detail As New DataTable
            Dim cmdBuilder As New SqlCommandBuilder
            Dim dRowF16 As DataRow
            Dim dRowChallan As DataRow
            Dim lngFormSrNo As Long
            Dim strQuarter As String
            Dim strReturnType As String
            Dim strFromDate As String
            Dim strToDate As String
            Dim strQuarterName As String
            Dim strQuarterCode As String
            Dim strChallanFilter As String

            ' With no certificate rows nothing is read, deleted or written, but the success
            ' message below is still shown.
            If dtCertificates.Rows.Count > 0 Then

                ' Both tables are filled before the delete runs, so they still hold the rows about
                ' to be removed. The loop uses those old rows to carry forward an earlier
                ' certificate's status, issue date and number.
                StrSql = "Select * From [Form No 16A] Where AssesseeNo=@AssesseeNo And AY=@AY "
                da = New SqlDataAdapter(StrSql, cnTpForms)
                da.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
                da.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Right(cboFY.Text, 4))
                da.Fill(dschallan, "Form16")
                dtF16Master = dschallan.Tables("Form16")

                ' The detail adapter stays separate from da so that each one can get its own
                ' command builder and Update call at the end.
                StrSql = "Select * From [Form 16A TDS] Where AssesseeNo=@AssesseeNo And AY=@AY "
                dataAdapter = New SqlDataAdapter(StrSql, cnTpForms)
                dataAdapter.SelectCommand.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
                dataAdapter.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Right(cboFY.Text, 4))
                dataAdapter.Fill(dschallan, "Form16TDS")
                dtF16Detail = dschallan.Tables("Form16TDS")

                ' The delete has to match the rows this run will write back: the Quarter value
                ' 'Annual' for index 0, each ticked grid quarter for index 1, and the combo text
                ' otherwise.
                If cboCertificateGenerationType.SelectedIndex = 0 Then
                    StrSql = "Delete From [Form No 16A] Where AssesseeNo=@AssesseeNo And AY=@AY " & "And Quarter='Annual'"
                    StrSql &= vbCrLf & "Delete From [Form 16A TDS] Where AssesseeNo=@AssesseeNo And AY=@AY " & "And Quarter='Annual'"
                ElseIf cboCertificateGenerationType.SelectedIndex = 1 Then
                    ' Builds one pair of deletes for each ticked grid row, using parameters
                    ' @Quarter0 to @Quarter3. For example, with rows 0 and 2 ticked, the text
                    ' holds four Delete statements that use @Quarter0 and @Quarter2.
                    StrSql = ""
                    For I = 0 To 3
                        ' Column 1 of each grid row is the include tick. Row 0 stands for Q1, and
                        ' so on through row 3 for Q4.
                        If sprPartyList_Sheet1.Cells(I, 1).Value = True Then
                            If StrSql = "" Then
                                StrSql = "Delete From [Form No 16A] Where AssesseeNo=@AssesseeNo And AY=@AY " & "And Quarter=@Quarter" & I.ToString
                                StrSql &= vbCrLf & "Delete From [Form 16A TDS] Where AssesseeNo=@AssesseeNo And AY=@AY " & "And Quarter=@Quarter" & I.ToString
                            Else
                                StrSql &= vbCrLf & "Delete From [Form No 16A] Where AssesseeNo=@AssesseeNo And AY=@AY " & "And Quarter=@Quarter" & I.ToString
                                StrSql &= vbCrLf & "Delete From [Form 16A TDS] Where AssesseeNo=@AssesseeNo And AY=@AY " & "And Quarter=@Quarter" & I.ToString
                            End If
                        End If
                    Next
                Else
                    StrSql = "Delete From [Form No 16A] Where AssesseeNo=@AssesseeNo And AY=@AY " & "And Quarter=@Quarter"
                    StrSql &= vbCrLf & "Delete From [Form 16A TDS] Where AssesseeNo=@AssesseeNo And AY=@AY " & "And Quarter=@Quarter"
                End If

                ' Every possible parameter is added whichever branch built the text, so the SQL
                ' only needs to reference the ones it uses.
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
                sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Right(cboFY.Text, 4))
                sqlCmdTPForms.Parameters.AddWithValue("@Quarter", cboCertificateGenerationType.Text)
                ' Column 0 text of each grid row is the Quarter value that the per-quarter deletes
                ' match.
                For I = 0 To 3
                    sqlCmdTPForms.Parameters.AddWithValue("@Quarter" & I.ToString, sprPartyList_Sheet1.Cells(I, 0).Text)
                Next
                ' A timeout of 0 lets the batch run without a time limit.
                sqlCmdTPForms.CommandTimeout = 0
                ' The deletes run inside a transaction that is committed only after both Update
                ' calls succeed. An exception later in the loop goes to the Catch, which rolls
                ' the transaction back so the earlier certificates are kept.
                trnCertificates = cnTpForms.BeginTransaction()
                sqlCmdTPForms.Transaction = trnCertificates
                sqlCmdTPForms.ExecuteNonQuery()

                ' The maximum is read inside the transaction after the delete, so the numbering
                ' continues from the rows that remain. For example, if the highest remaining
                ' FormSrNo is 12 and three certificates are produced, they get 13, 14 and 15.
                StrSql = "Select Max(FormSrNo) From [Form No 16A] Where AssesseeNo=@AssesseeNo And AY=@AY"
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@AssesseeNo", intDeductorAssesseeNo)
                sqlCmdTPForms.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Right(cboFY.Text, 4))
                sqlCmdTPForms.CommandTimeout = 0
                sqlCmdTPForms.Transaction = trnCertificates
                ' A table with no rows for this assessee and year gives DBNull, and numbering then
                ' starts from 1.
                lngFormSrNo = IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar()), 0, sqlCmdTPForms.ExecuteScalar())

                ' Each certificate row yields at most one master row. Rows whose quarter is
                ' unticked are skipped with Continue For.
                For I = 0 To dtCertificates.Rows.Count - 1
                    ' The counter is advanced before the quarter checks, so a row skipped below
                    ' still uses up a serial number.
                    lngFormSrNo = lngFormSrNo + 1
                    If cboCertificateGenerationType.SelectedIndex = 0 Then
                        ' This DataTable.Select filter finds the certificate's payment lines in
                        ' dsCertificate. Single quotes in the name are doubled so that a name
                        ' containing an apostrophe still forms a valid filter literal.
                        strFilter = "DudecteePAN='" & dtCertificates.Rows(I).Item("DudecteePAN") & "' And DudecteeName='" & dtCertificates.Rows(I).Item("DudecteeName").ToString.Replace("'", "''") & "' And SectionCode='" & dtCertificates.Rows(I).Item("SectionCode") & "'"
                        ' The dates are built as dd/MM/yyyy strings from the two years in the FY
                        ' text. For example, for "2019-2020" Left gives 2019 and Right gives 2020,
                        ' so the annual period is 01/04/2019 to 31/03/2020.
                        strFromDate = "01/04/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                        strToDate = "31/03/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                        strQuarterName = "Annual"
                    ElseIf cboCertificateGenerationType.SelectedIndex = 1 Then
                        ' In quarterly mode the filter also pins the row's own quarter, so the
                        ' address lookup and the payment lines come only from that quarter.
                        strFilter = "DudecteePAN='" & dtCertificates.Rows(I).Item("DudecteePAN") & "' And DudecteeName='" & dtCertificates.Rows(I).Item("DudecteeName").ToString.Replace("'", "''") & "' And SectionCode='" & dtCertificates.Rows(I).Item("SectionCode") & "' And Quarter='" & dtCertificates.Rows(I).Item("Quarter") & "'"
                        ' For each quarter, the matching grid row decides whether it is included
                        ' and whether Revised or Original lines are taken, and the period dates
                        ' are set. Q1 to Q3 use the first year of the FY text and Q4 uses the
                        ' second.
                        Select Case dtCertificates.Rows(I).Item("Quarter")
                            Case "Q1"
                                If sprPartyList_Sheet1.Cells(0, 1).Value = False Then
                                    Continue For
                                Else
                                    ' Any text in column 2 other than "Revised" counts as
                                    ' Original.
                                    If sprPartyList_Sheet1.Cells(0, 2).Text = "Revised" Then
                                        strReturnType = "Revised"
                                    Else
                                        strReturnType = "Original"
                                    End If
                                    strFromDate = "01/04/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                                    strToDate = "30/06/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                                    strQuarterName = "Q1"
                                End If
                            Case "Q2"
                                If sprPartyList_Sheet1.Cells(1, 1).Value = False Then
                                    Continue For
                                Else
                                    If sprPartyList_Sheet1.Cells(1, 2).Text = "Revised" Then
                                        strReturnType = "Revised"
                                    Else
                                        strReturnType = "Original"
                                    End If
                                    strFromDate = "01/07/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                                    strToDate = "30/09/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                                    strQuarterName = "Q2"
                                End If
                            Case "Q3"
                                If sprPartyList_Sheet1.Cells(2, 1).Value = False Then
                                    Continue For
                                Else
                                    If sprPartyList_Sheet1.Cells(2, 2).Text = "Revised" Then
                                        strReturnType = "Revised"
                                    Else
                                        strReturnType = "Original"
                                    End If
                                    strFromDate = "01/10/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                                    strToDate = "31/12/" & Microsoft.VisualBasic.Left(cboFY.Text, 4)
                                    strQuarterName = "Q3"
                                End If
                            Case "Q4"
                                If sprPartyList_Sheet1.Cells(3, 1).Value = False Then
                                    Continue For
                                Else
                                    If sprPartyList_Sheet1.Cells(3, 2).Text = "Revised" Then
                                        strReturnType = "Revised"
                                    Else
                                        strReturnType = "Original"
                                    End If
                                    ' Q4 falls in the following calendar year, so it takes the
                                    ' right-hand year. For "2019-2020" that gives 01/01/2020 to
                                    ' 31/03/2020.
                                    strFromDate = "01/01/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                                    strToDate = "31/03/" & Microsoft.VisualBasic.Right(cboFY.Text, 4)
                                    strQuarterName = "Q4"
                                End If
                        End Select
                        ' The return type is appended so that only lines of the chosen type become
                        ' detail rows for the quarter.
                        strChallanFilter = strFilter & " And ReturnType='" & strReturnType & "'"
                    Else
                        ' The filter has no quarter condition here. Unlike quarterly mode, the
                        ' detail lines are limited only by the return type chosen below.
                        strFilter = "DudecteePAN='" & dtCertificates.Rows(I).Item("DudecteePAN") & "' And DudecteeName='" & dtCertificates.Rows(I).Item("DudecteeName").ToString.Replace("'", "''") & "' And SectionCode='" & dtCertificates.Rows(I).Item("SectionCode") & "'"
                        ' Me.strFromDate and Me.strToDate are form fields, distinct from the local
                        ' variables of the same name that they are copied into.
                        strFromDate = Me.strFromDate
                        strToDate = Me.strToDate
                        strQuarterName = cboCertificateGenerationType.Text

                        ' Each group of three consecutive selections is tied to one grid row, so
                        ' its tick and return type govern that whole group.
                        Select Case cboCertificateGenerationType.SelectedIndex
                            Case 2, 3, 4
                                If sprPartyList_Sheet1.Cells(0, 1).Value = False Then
                                    Continue For
                                Else
                                    If sprPartyList_Sheet1.Cells(0, 2).Text = "Revised" Then
                                        strReturnType = "Revised"
                                    Else
                                        strReturnType = "Original"
                                    End If
                                End If
                            ' Indices 5 to 7 follow grid row 1, the same way as the group above.
                            Case 5, 6, 7
                                If sprPartyList_Sheet1.Cells(1, 1).Value = False Then
                                    Continue For
                                Else
                                    If sprPartyList_Sheet1.Cells(1, 2).Text = "Revised" Then
                                        strReturnType = "Revised"
                                    Else
                                        strReturnType = "Original"
                                    End If
                                End If
                            Case 8, 9, 10
                                If sprPartyList_Sheet1.Cells(2, 1).Value = False Then
                                    Continue For
                                Else
                                    If sprPartyList_Sheet1.Cells(2, 2).Text = "Revised" Then
                                        strReturnType = "Revised"
                                    Else
                                        strReturnType = "Original"
                                    End If
                                End If
                            Case 11, 12, 13
                                If sprPartyList_Sheet1.Cells(3, 1).Value = False Then
                                    Continue For
                                Else
                                    If sprPartyList_Sheet1.Cells(3, 2).Text = "Revised" Then
                                        strReturnType = "Revised"
                                    Else
                                        strReturnType = "Original"
                                    End If
                                End If
                        End Select
                        strChallanFilter = strFilter & " And ReturnType='" & strReturnType & "'"
                    End If
                    ' Unlike strFilter, this filter runs against the master rows read before the
                    ' delete, matched on payee name, PAN, section and quarter name, to find a
                    ' previous certificate for the same payee and period.
                    strQuarter = "PayeeName='" & dtCertificates.Rows(I).Item("DudecteeName").ToString.Replace("'", "''") & "' And PayeePAN='" & dtCertificates.Rows(I).Item("DudecteePAN") & "' And SectionCode='" & dtCertificates.Rows(I).Item("SectionCode") & "' And Quarter='" & strQuarterName & "'"

                    dRowF16 = dtF16Master.NewRow

                    dRowF16("AssesseeNo") = intDeductorAssesseeNo
                    dRowF16("AY") = Microsoft.VisualBasic.Right(cboFY.Text, 4)
                    dRowF16("SectionCode") = dtCertificates.Rows(I).Item("SectionCode")
                    dRowF16("Quarter") = strQuarterName
                    ' A null name or PAN is stored as an empty string instead of DBNull.
                    dRowF16("PayeeName") = IIf(IsDBNull(dtCertificates.Rows(I).Item("DudecteeName")) = True, "", dtCertificates.Rows(I).Item("DudecteeName"))
                    ' The address comes from the first payment line that matches strFilter. The
                    ' lookup assumes at least one such line exists, because the (0) index would
                    ' fail on an empty result.
                    dRowF16("PayeeAdd1") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strFilter)(0).Item("Address1")) = True, "", dsCertificate.Tables(0).Select(strFilter)(0).Item("Address1"))
                    dRowF16("PayeeAdd2") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strFilter)(0).Item("Address2")) = True, "", dsCertificate.Tables(0).Select(strFilter)(0).Item("Address2"))
                    dRowF16("PayeeAdd3") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strFilter)(0).Item("Address3")) = True, "", dsCertificate.Tables(0).Select(strFilter)(0).Item("Address3"))
                    dRowF16("PayeePAN") = IIf(IsDBNull(dtCertificates.Rows(I).Item("DudecteePAN")) = True, "", dtCertificates.Rows(I).Item("DudecteePAN"))
                    dRowF16("PeriodFrom") = strFromDate
                    dRowF16("PeriodTo") = strToDate
                    ' The certificate date is the current day stored as dd/MM/yyyy text. Place and
                    ' designation are read from controls on frmOrganisationIndex.
                    dRowF16("Date") = Format(Today, "dd/MM/yyyy")
                    dRowF16("Place") = frmOrganisationIndex.cboCity.Text
                    dRowF16("FullName") = lblDeductorName.Text
                    dRowF16("Designation") = frmOrganisationIndex.txtDesignation.Text
                    ' The master row and all of its detail rows share this serial, which links
                    ' them.
                    dRowF16("FormSrNo") = lngFormSrNo

                    ' When an earlier certificate exists, an "Issued" status, its issue date and
                    ' its certificate number are kept. Any other earlier status becomes
                    ' "Prepared", and a payee with no earlier row is also "Prepared".
                    If dschallan.Tables("Form16").Select(strQuarter).Length > 0 Then
                        If IIf(IsDBNull(dschallan.Tables("Form16").Select(strQuarter)(0).Item("CertificateStatus")) = True, "", dschallan.Tables("Form16").Select(strQuarter)(0).Item("CertificateStatus")) = "Issued" Then
                            dRowF16("CertificateStatus") = "Issued"
                        Else
                            dRowF16("CertificateStatus") = "Prepared"
                        End If
                        dRowF16("IssueDate") = IIf(IsDBNull(dschallan.Tables("Form16").Select(strQuarter)(0).Item("IssueDate")) = True, "", dschallan.Tables("Form16").Select(strQuarter)(0).Item("IssueDate"))
                        dRowF16("CertificateNo") = IIf(IsDBNull(dschallan.Tables("Form16").Select(strQuarter)(0).Item("CertificateNo")) = True, "", dschallan.Tables("Form16").Select(strQuarter)(0).Item("CertificateNo"))
                    Else
                        dRowF16("CertificateStatus") = "Prepared"
                    End If

                    ' New rows are in the Added state, so the final Update inserts only these. The
                    ' filled rows stay Unchanged and are not sent again, even though they were
                    ' deleted in the database.
                    dtF16Master.Rows.Add(dRowF16)

                    ' An annual certificate collects lines from every ticked quarter, each with
                    ' that quarter's own return type, under the one serial number.
                    If cboCertificateGenerationType.SelectedIndex = 0 Then
                        For K = 0 To 3
                            If sprPartyList_Sheet1.Cells(K, 1).Value = True Then
                                ' The grid row index maps to the quarter code: row K gives "Q" and
                                ' K+1, so row 0 gives Q1.
                                strQuarterCode = "Q" & (K + 1).ToString
                                If sprPartyList_Sheet1.Cells(K, 2).Text = "Revised" Then
                                    strReturnType = "Revised"
                                Else
                                    strReturnType = "Original"
                                End If
                                ' This uses strFilter, which has no quarter condition in annual
                                ' mode, and adds the quarter code and return type.
                                strChallanFilter = strFilter & " And Quarter='" & strQuarterCode & "' And ReturnType='" & strReturnType & "'"

                                ' Select is evaluated again for each field, so every line reads
                                ' from the J-th row of the same filtered result.
                                For J = 0 To dsCertificate.Tables(0).Select(strChallanFilter).Length - 1
                                    dRowChallan = dtF16Detail.NewRow

                                    dRowChallan("AssesseeNo") = intDeductorAssesseeNo
                                    dRowChallan("AY") = Microsoft.VisualBasic.Right(cboFY.Text, 4)
                                    dRowChallan("SectionCode") = dtCertificates.Rows(I).Item("SectionCode")
                                    ' Detail rows are labelled "Annual" whichever quarter they
                                    ' came from, so the annual delete at the top removes them on
                                    ' the next run.
                                    dRowChallan("Quarter") = "Annual"

                                    dRowChallan("DateOfPayment") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("DateOfCredit")) = True, "", dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("DateOfCredit"))
                                    ' Null amounts become 0 and null text or dates become an empty
                                    ' string, so every detail column is filled.
                                    dRowChallan("AmountPaid") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("AmountOfPayment")) = True, 0, dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("AmountOfPayment"))
                                    dRowChallan("TDS") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("TDS")) = True, 0, dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("TDS"))
                                    dRowChallan("Surcharge") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("Surcharge")) = True, 0, dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("Surcharge"))
                                    dRowChallan("EducationCess") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("EducationCess")) = True, 0, dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("EducationCess"))
                                    dRowChallan("Interest") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("Interest")) = True, 0, dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("Interest"))
                                    dRowChallan("Other") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("Other")) = True, 0, dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("Other"))
                                    dRowChallan("TotalTaxDeposited") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("TotalTaxDeposited")) = True, 0, dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("TotalTaxDeposited"))
                                    dRowChallan("ChequeDDNo") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("ChqNo")) = True, "", dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("ChqNo"))
                                    dRowChallan("BSRCode") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("BankBranchCode")) = True, "", dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("BankBranchCode"))
                                    dRowChallan("DateOfDeduction") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("DateOfTDS")) = True, "", dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("DateOfTDS"))
                                    dRowChallan("DateCG") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("DateOfChallan")) = True, "", dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("DateOfChallan"))
                                    dRowChallan("ChallanNo") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("ChallanNo")) = True, "", dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("ChallanNo"))
                                    ' The shared serial ties each detail line to the master row
                                    ' created just above.
                                    dRowChallan("FormSrNo") = lngFormSrNo

                                    dtF16Detail.Rows.Add(dRowChallan)
                                Next
                            End If
                        Next
                    Else
                        ' For quarterly and period certificates, the lines are those matching
                        ' strChallanFilter, which was built with the return type for this row.
                        For J = 0 To dsCertificate.Tables(0).Select(strChallanFilter).Length - 1
                            dRowChallan = dtF16Detail.NewRow

                            dRowChallan("AssesseeNo") = intDeductorAssesseeNo
                            dRowChallan("AY") = Microsoft.VisualBasic.Right(cboFY.Text, 4)
                            dRowChallan("SectionCode") = dtCertificates.Rows(I).Item("SectionCode")
                            ' The detail Quarter matches the master's quarter name, which is what
                            ' the selective deletes at the top look for.
                            dRowChallan("Quarter") = strQuarterName

                            dRowChallan("DateOfPayment") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("DateOfCredit")) = True, "", dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("DateOfCredit"))
                            dRowChallan("AmountPaid") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("AmountOfPayment")) = True, 0, dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("AmountOfPayment"))
                            dRowChallan("TDS") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("TDS")) = True, 0, dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("TDS"))
                            dRowChallan("Surcharge") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("Surcharge")) = True, 0, dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("Surcharge"))
                            dRowChallan("EducationCess") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("EducationCess")) = True, 0, dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("EducationCess"))
                            dRowChallan("Interest") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("Interest")) = True, 0, dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("Interest"))
                            dRowChallan("Other") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("Other")) = True, 0, dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("Other"))
                            dRowChallan("TotalTaxDeposited") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("TotalTaxDeposited")) = True, 0, dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("TotalTaxDeposited"))
                            dRowChallan("ChequeDDNo") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("ChqNo")) = True, "", dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("ChqNo"))
                            dRowChallan("BSRCode") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("BankBranchCode")) = True, "", dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("BankBranchCode"))
                            dRowChallan("DateOfDeduction") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("DateOfTDS")) = True, "", dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("DateOfTDS"))
                            dRowChallan("DateCG") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("DateOfChallan")) = True, "", dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("DateOfChallan"))
                            dRowChallan("ChallanNo") = IIf(IsDBNull(dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("ChallanNo")) = True, "", dsCertificate.Tables(0).Select(strChallanFilter)(J).Item("ChallanNo"))
                            dRowChallan("FormSrNo") = lngFormSrNo

                            dtF16Detail.Rows.Add(dRowChallan)
                        Next
                    End If
                Next

                ' The builder generates the insert from the adapter's select. It reads schema
                ' through that select, and on a connection with a pending transaction SqlClient
                ' requires each command to carry it, which is why the transaction is set before
                ' GetInsertCommand.
                cmdBuilder = New SqlCommandBuilder(da)
                da.SelectCommand.Transaction = trnCertificates
                da.InsertCommand = cmdBuilder.GetInsertCommand()
                da.InsertCommand.Transaction = trnCertificates
                ' Master rows are written first, and only Added rows are inserted.
                da.Update(dschallan, "Form16")
                ' The detail rows are saved after the master rows, in a separate call within the
                ' same transaction, so a failure here keeps neither of them.
                cmdBuilder = New SqlCommandBuilder(dataAdapter)
                dataAdapter.SelectCommand.Transaction = trnCertificates
                dataAdapter.InsertCommand = cmdBuilder.GetInsertCommand()
                dataAdapter.InsertCommand.Transaction = trnCertificates
                dataAdapter.Update(dschallan, "Form16TDS")
                ' The deletes and both inserts become permanent together here.
                trnCertificates.Commit()
                ' Clearing the reference keeps the Catch from trying to roll back a transaction
                ' that has already committed if the message box below throws.
                trnCertificates = Nothing

            End If
            ' The message refers to data taken from Form No. 26Q for the selected financial year.
            ' It is shown whenever no exception occurred, including when there were no certificate
            ' rows.
            MsgBox("All Certificate Generated Successfully from available data in Form No. 26Q For F.Y." & Me.cboFY.Text & ".", MsgBoxStyle.Information)
        Catch ex As Exception
            ' The reference is Nothing before BeginTransaction or after the commit, and in either
            ' case there is nothing to roll back.
            If Not trnCertificates Is Nothing Then
                trnCertificates.Rollback()
            End If
            ' The error is logged under this method's name, and the user sees no success message.
            Call Errors.LogError(ex.Message, "GenerateForm16A", True)
        Finally
            ' StrSql and sqlCmdTPForms are shared form fields, so they are cleared after every run
            ' whatever the outcome.
            StrSql = Nothing
            sqlCmdTPForms = Nothing
            ' The shared reader is closed if another routine left it set, because this method
            ' never opens it.
            If Not sqlReaderTPForms Is Nothing Then
                sqlReaderTPForms.Close()
            End If
            Me.Cursor = Cursors.Default
        End Try
    End Sub
#End Region

End Class
