' Turns the split fields of import-file records into rows of the form's in-memory deductee, link,
' salary and transaction tables. The salary and TDS readers first find the employee by name words,
' PAN and deductor, or create one; a new deductee and its link row are written to the database at
' once. Each then appends a salary or transaction row numbered one past the highest ID for the
' current deductor assessee and year. The Chapter VI-A reader fills in the most recent salary row,
' so it must run after the salary record it belongs to. Failures are logged, not rethrown.
Partial Public Class frmImportFVUFIle
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes field 6 into the last salary row: into ChapterVIADed when field 5 is "OTHERS",
    ''' otherwise into Dedu80CCE. A later record of the same kind overwrites the earlier value
    ''' rather than adding to it. If no salary row exists yet, Rows(-1) throws and the error is only
    ''' logged.
    ''' </summary>
    Private Sub ReadChapterVIADetails(ByVal FVUFields)
        Try
            If FVUFields(5) = "OTHERS" Then
                dtSalaryDetails.Rows(dtSalaryDetails.Rows.Count - 1).Item("ChapterVIADed") = FVUFields(6)
            Else
                dtSalaryDetails.Rows(dtSalaryDetails.Rows.Count - 1).Item("Dedu80CCE") = FVUFields(6)
            End If
        Catch ex As Exception
            Errors.LogError(ex.Message, "ReadChapterVIADetails", True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads one salary record: resolves the employee from the name in field 8 and the PAN in field
    ''' 6, then appends a salary row for that employee.
    ''' </summary>
    Private Sub ReadSalaryDetails(ByVal FVUFields)
        Try
            ' The name is split on single spaces. Three words are read as first, middle and last
            ' name; any other count matches on the first and last words only.
            Dim FullName = Split(FVUFields(8), " ")
            Dim strPAN As String
            If FullName.length = 3 Then
                ' Quotes are doubled so the names can sit inside DataTable.Select expression
                ' literals.
                strPAN = "FirstName='" + Replace(FullName(0), "'", "''") + "' And MiddleName='" + Replace(FullName(1), "'", "''") + "' And LastName='" + Replace(FullName(2), "'", "''") + "'"
            Else
                ' A one-word name such as "RAVI" is matched, and stored below, as both first and
                ' last name.
                strPAN = "FirstName='" + Replace(FullName(0), "'", "''") + "' And LastName='" + Replace(FullName(FullName.length - 1), "'", "''") + "'"
            End If

            ' The lookup is scoped to the current deductor, so the same PAN under another deductor
            ' counts as a new employee.
            strPAN = strPAN + " And PAN='" + Replace(FVUFields(6), "'", "''") + "' And DeductorID=" + TPFormMain.intDeductorId.ToString + ""

            Dim lnEmpNo As Long
            If dtDeductee.Select(strPAN).Length > 0 Then
                ' When several rows match, the first one's EmployeeId is used.
                lnEmpNo = dtDeductee.Select(strPAN)(0).Item("EmployeeId")
            Else
                ' The new EmployeeId is one past the highest non-zero id; with ids 3 and 7 it
                ' becomes 8, and with none it becomes 1.
                lnEmpNo = IIf(IsDBNull(dtDeductee.Compute("Max(EmployeeId)", "EmployeeId <> 0")), 0, dtDeductee.Compute("Max(EmployeeId)", "EmployeeId <> 0")) + 1
                rDeductee = dtDeductee.NewRow
                rDeductee.Item("DeductorId") = TPFormMain.intDeductorId
                rDeductee.Item("EmployeeId") = lnEmpNo
                ' lnAssesseeNo is a form-level counter, so each new deductee takes the next number
                ' in sequence within this import.
                lnAssesseeNo += 1
                rDeductee.Item("AssesseeNo") = lnAssesseeNo
                rDeductee.Item("PAN") = FVUFields(6)
                rDeductee.Item("FirstName") = FullName(0)
                If FullName.length = 3 Then
                    rDeductee.Item("MiddleName") = FullName(1)
                Else
                    rDeductee.Item("MiddleName") = ""
                End If
                rDeductee.Item("LastName") = FullName(FullName.length - 1)
                ' Field 10 is read as ddmmyyyy; "01042023" becomes "01/04/2023". It is also used
                ' for PeriodFrom below.
                rDeductee.Item("JoinDate") = Microsoft.VisualBasic.Left(FVUFields(10), 2) & "/" & Mid(FVUFields(10), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(10), 4)
                dtDeductee.Rows.Add(rDeductee)

                qryBuilder = New SqlClient.SqlCommandBuilder(adDeductee)
                ' The new deductee is saved before the salary row is built, so it stays in the
                ' database even if a later step fails.
                adDeductee.Update(dsDeductee, "DeducteeDetails")

                '********Link Tables with Deductee Details Table
                rLinkRow = dtLinkTable.NewRow
                rLinkRow = dtLinkTable.NewRow
                ' The link row repeats the deductee's AssesseeNo, DeductorId and EmployeeId and is
                ' saved right away as well.
                rLinkRow.Item("AssesseeNo") = lnAssesseeNo
                rLinkRow.Item("DeductorId") = TPFormMain.intDeductorId
                rLinkRow.Item("EmployeeId") = lnEmpNo
                dtLinkTable.Rows.Add(rLinkRow)

                qryBuilder = New SqlClient.SqlCommandBuilder(adLinkTable)
                adLinkTable.Update(dsLinkTable, "LinkTable")
            End If

            Dim lnSalaryID As Long
            ' SalaryID counts within the current deductor assessee and the first four characters
            ' of strFY; with existing IDs 1 to 4 the new row gets 5.
            lnSalaryID = IIf(IsDBNull(dtSalaryDetails.Compute("Max(SalaryID)", "DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And FY='" & Microsoft.VisualBasic.Left(strFY, 4) & "'")), 0, dtSalaryDetails.Compute("Max(SalaryID)", "DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And FY='" & Microsoft.VisualBasic.Left(strFY, 4) & "'")) + 1
            rSalaryRow = dtSalaryDetails.NewRow
            rSalaryRow.Item("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
            rSalaryRow.Item("FY") = Microsoft.VisualBasic.Left(strFY, 4)
            rSalaryRow.Item("EmployeeID") = lnEmpNo
            rSalaryRow.Item("SalaryID") = lnSalaryID
            rSalaryRow.Item("EmployeeName") = FVUFields(8)
            rSalaryRow.Item("EmployeePAN") = FVUFields(6)
            rSalaryRow.Item("PeriodFrom") = Microsoft.VisualBasic.Left(FVUFields(10), 2) & "/" & Mid(FVUFields(10), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(10), 4)
            rSalaryRow.Item("PeriodTo") = Microsoft.VisualBasic.Left(FVUFields(11), 2) & "/" & Mid(FVUFields(11), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(11), 4)
            rSalaryRow.Item("SalaryandAll") = FVUFields(12)
            rSalaryRow.Item("Perquisites") = 0
            rSalaryRow.Item("ProfitInLieu") = 0
            rSalaryRow.Item("ProfitInLieu") = 0
            rSalaryRow.Item("ProfTax") = FVUFields(15)
            rSalaryRow.Item("OtherIncome") = FVUFields(17)
            rSalaryRow.Item("TaxableIncome") = FVUFields(22)
            rSalaryRow.Item("Tax") = FVUFields(23)
            rSalaryRow.Item("Surcharge") = FVUFields(24)
            rSalaryRow.Item("EC") = FVUFields(25)
            ' TotalTax is recomputed from fields 23 to 25 with Val, so "1000", "0" and "30" give
            ' 1030, and a blank field counts as 0.
            rSalaryRow.Item("TotalTax") = Val(FVUFields(23)) + Val(FVUFields(24)) + Val(FVUFields(25))
            rSalaryRow.Item("Relief89") = FVUFields(26)
            rSalaryRow.Item("NetTaxPayable") = FVUFields(27)
            rSalaryRow.Item("TotalTDSPaid") = FVUFields(28)
            rSalaryRow.Item("ShortFallorExcess") = FVUFields(29)
            ' The salary row is only added to the table here and is not pushed to the database in
            ' this method.
            dtSalaryDetails.Rows.Add(rSalaryRow)

        Catch ex As Exception
            Errors.LogError(ex.Message, "ReadSalaryDetails", True)
        End Try
    End Sub

    ''' <summary>
    ''' Reads one TDS deduction record: resolves the employee from the name in field 12 and the PAN
    ''' in field 9, then appends a transaction row tied to the current challan.
    ''' </summary>
    Private Sub ReadSalaryTDSDetails(ByVal FVUFields)
        Try
            Dim FullName As String = FVUFields(12)
            Dim ChallanDate As String = FVUFields(9)
            Dim Emp = Split(FullName, " ")

            Dim strPAN As String
            If Emp.length = 3 Then
                strPAN = "FirstName='" + Replace(Emp(0), "'", "''") + "' And MiddleName='" + Replace(Emp(1), "'", "''") + "' And LastName='" + Replace(Emp(2), "'", "''") + "'"
            Else
                strPAN = "FirstName='" + Replace(Emp(0), "'", "''") + "' And LastName='" + Replace(Emp(Emp.length - 1), "'", "''") + "'"
            End If

            strPAN = strPAN + " And PAN='" + Replace(FVUFields(9), "'", "''") + "' And DeductorId=" + TPFormMain.intDeductorId.ToString + ""

            Dim lnEmpNo As Long
            If dtDeductee.Select(strPAN).Length > 0 Then
                lnEmpNo = dtDeductee.Select(strPAN)(0).Item("EmployeeId")
            Else
                lnEmpNo = IIf(IsDBNull(dtDeductee.Compute("Max(EmployeeId)", "EmployeeId <> 0")), 0, dtDeductee.Compute("Max(EmployeeId)", "EmployeeId <> 0")) + 1
                rDeductee = dtDeductee.NewRow
                rDeductee.Item("DeductorId") = TPFormMain.intDeductorId
                rDeductee.Item("EmployeeId") = lnEmpNo
                lnAssesseeNo += 1
                rDeductee.Item("AssesseeNo") = lnAssesseeNo
                rDeductee.Item("PAN") = FVUFields(9)
                rDeductee.Item("FirstName") = Emp(0)
                ' Any name of three or more words gets its second word as middle name here, but
                ' the lookup above uses a middle name only for exactly three words.
                If Emp.length > 2 Then
                    rDeductee.Item("MiddleName") = Emp(1)
                Else
                    rDeductee.Item("MiddleName") = ""
                End If
                rDeductee.Item("LastName") = Emp(Emp.length - 1)
                ' A new deductee gets a join date of 1 April of the year taken from the first four
                ' characters of strFY, plus the current time as EntryDate.
                rDeductee.Item("JoinDate") = "01/04/" & Microsoft.VisualBasic.Left(strFY, 4)
                rDeductee.Item("EntryDate") = Date.Now.ToString
                dtDeductee.Rows.Add(rDeductee)

                qryBuilder = New SqlClient.SqlCommandBuilder(adDeductee)
                adDeductee.Update(dsDeductee, "DeducteeDetails")

                '********Link Tables with Deductee Details Table
                rLinkRow = dtLinkTable.NewRow
                rLinkRow.Item("AssesseeNo") = lnAssesseeNo
                rLinkRow.Item("DeductorId") = TPFormMain.intDeductorId
                rLinkRow.Item("EmployeeId") = lnEmpNo
                dtLinkTable.Rows.Add(rLinkRow)

                qryBuilder = New SqlClient.SqlCommandBuilder(adLinkTable)
                adLinkTable.Update(dsLinkTable, "LinkTable")
            End If

            Dim lnTransID As Long
            ' TransactionID is numbered within the current deductor assessee and year, in the same
            ' way as SalaryID.
            lnTransID = IIf(IsDBNull(dtTransaction.Compute("Max(TransactionID)", "DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And FY='" & Microsoft.VisualBasic.Left(strFY, 4) & "'")), 0, dtTransaction.Compute("Max(TransactionID)", "DeductorAssesseeNo=" & TPFormMain.intDeductorAssesseeNo.ToString & " And FY='" & Microsoft.VisualBasic.Left(strFY, 4) & "'")) + 1
            rTransaction = dtTransaction.NewRow
            rTransaction.Item("DeductorAssesseeNo") = TPFormMain.intDeductorAssesseeNo
            rTransaction.Item("FY") = Microsoft.VisualBasic.Left(strFY, 4)
            rTransaction.Item("EmployeeID") = lnEmpNo
            rTransaction.Item("EmployeeName") = FVUFields(12)
            rTransaction.Item("PAN") = FVUFields(9)
            rTransaction.Item("TaxableAmount") = FVUFields(21)
            ' Surcharge counts as applicable whenever field 14 reads as more than zero.
            rTransaction.Item("SCApplicable") = IIf(Val(FVUFields(14)) > 0, "Yes", "No")
            rTransaction.Item("TotalTax") = FVUFields(13)
            rTransaction.Item("ReasonForLowerDeduction") = FVUFields(29)
            rTransaction.Item("PaymentDate") = Microsoft.VisualBasic.Left(FVUFields(22), 2) & "/" & Mid(FVUFields(22), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(22), 4)
            rTransaction.Item("DeductionDate") = Microsoft.VisualBasic.Left(FVUFields(23), 2) & "/" & Mid(FVUFields(23), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(23), 4)
            rTransaction.Item("Tax") = FVUFields(13)
            rTransaction.Item("Surcharge") = FVUFields(14)
            rTransaction.Item("EC") = FVUFields(15)
            rTransaction.Item("TotalTDS") = FVUFields(16)
            ' The two string fields are converted to numbers by the subtraction; "50000" minus
            ' "5000" stores 45000.
            rTransaction.Item("AmtAfterTDS") = FVUFields(21) - FVUFields(16)
            ' lnChallanID is form state, so the row is linked to whichever challan was current
            ' when this record was read.
            rTransaction.Item("ChallanID") = lnChallanID
            rTransaction.Item("TransactionID") = lnTransID
            rTransaction.Item("ChallanFlag") = 2
            rTransaction.Item("DepositDate") = Microsoft.VisualBasic.Left(FVUFields(24), 2) & "/" & Mid(FVUFields(24), 3, 2) & "/" & Microsoft.VisualBasic.Right(FVUFields(24), 4)
            dtTransaction.Rows.Add(rTransaction)

        Catch ex As Exception
            ' Rows already saved or added before the failure remain, and the caller gets no signal
            ' beyond the log entry.
            Errors.LogError(ex.Message, "ReadSalaryTDSDetails", True)
        End Try

    End Sub

End Class
