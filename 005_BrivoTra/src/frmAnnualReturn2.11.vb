' Builds a "#~#"-separated annual return text file for one deductor and one financial year when
' the create button is clicked. Three queries load the data first: the yearly contribution totals,
' the PF-applicable employees in service during the period, and each employee's basic-info rows
' left-joined to their contribution rows. After the user confirms and the save dialog succeeds,
' the code writes one header line with the totals. It then writes one line for each employee and
' each of that employee's basic-info rows. All output goes through file number 3, which the
' Finally block closes.
Imports System.Data
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic
Imports System.IO
Imports Microsoft.Office.Interop

Partial Public Class frmAnnualReturn2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the shared intDeductorAssesseeNo, intDeductorId, cnTpForms and StrSql, along with the
    ''' form's period, year and code boxes. Nothing is written unless both the confirmation and
    ''' OpenSaveDialog pass.
    ''' </summary>
    Private Sub btnCreateReturnFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateReturnFile.Click

        Dim Da As New SqlDataAdapter
        Dim FilePath As String = Nothing
        Dim Ds As New DataSet
        Dim adptr As SqlDataAdapter

        StrSql = Nothing

        ' With no GROUP BY, this aggregate always returns exactly one row, so Rows(0) exists
        ' later. Its sums are NULL when no contribution row matches, and the header code turns
        ' those into 0.
        StrSql = "select Sum(AmountOfWages) as Wages,Sum(EPF) as EPF, Sum(EPFDiff) as EPFDiff,Sum(PensionFund) as PensionFund " & _
                                    " from [Annual Return Contribution Info] where AssesseeNo = '" & intDeductorAssesseeNo.ToString & "' And FY = @FY"

        adptr = New SqlDataAdapter(StrSql, cnTpForms)
        ' The year key is the first four characters of the financial-year text. The SalInfo query
        ' uses the same key.
        adptr.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4))
        Ds.Clear()
        adptr.Fill(Ds, "TotalContribution")

        ''membership file details 

        Da = New SqlDataAdapter
        Dim Ds2 As New DataSet
        Dim Dr As DataRow
        Dim startmonth As Date

        ' The period-from text is converted implicitly to a Date under the current culture. Text
        ' that cannot be parsed throws here, before any dialog is shown.
        startmonth = mskCurrencyPeriodFrom.Text

        ' Replace collapses the double space left by a missing middle name, so "First" + " " + ""
        ' + " " + "Last" becomes "First Last". The WHERE tests on A columns drop right-join rows
        ' that have no EmployeeInfo match. Dates are parsed as dd/mm/yyyy (style 103), and blank
        ' or "  /  /    " leaving dates do not count as leaving.
        StrSql = "Select Replace(A.FirstName + ' ' + IsNull(A.MiddleName,'') + ' ' + A.LastName,'  ',' ') as Name,A.EmployeeID,A.FatherName, B.PFAccountNo,B.PFApplicable" & _
            " From [EmployeeInfo] A" & _
            " Right Join " & _
            "(Select Distinct PFAccountNo,EmployeeID As EmpID,PFApplicable From [Employee PFVPF Details] Where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "' And PFApplicable = 1 ) B On A.EmployeeID=B.EmpID " & _
            " Where A.DeductorID = '" & intDeductorId.ToString & "' AND Convert(datetime,A.JoinDate,103) <= Convert(datetime,@PeriodTo,103) " & _
            " AND A.EmployeeID not IN (select EmployeeID from EmployeeInfo " & _
            " where ( LeavingDate is not null AND LeavingDate <> '' AND LeavingDate <> '  /  /    ')  And CASE WHEN LeavingDate <> '' AND LeavingDate <> '  /  /    ' THEN Convert(datetime,LeavingDate,103) END < @LeaveBefore)" & _
            " Order By A.FirstName"

        adptr = New SqlDataAdapter(StrSql, cnTpForms)
        adptr.SelectCommand.Parameters.AddWithValue("@PeriodTo", mskCurrncyPeriodTo.Text)
        ' An employee is dropped only if they left before the cutoff, which is one month before
        ' the period start. For a start of 1 April the cutoff is 1 March, so a leaving date of 15
        ' February is excluded and 10 March is kept.
        adptr.SelectCommand.Parameters.AddWithValue("@LeaveBefore", startmonth.AddMonths(-1))
        Ds2.Clear()
        adptr.Fill(Ds2, "EmpDbfDetails")
        '''''SalStatement Info

        StrSql = Nothing



        Da = New SqlDataAdapter
        Dim Ds4 As New DataSet


        ' Both sides carry EmployeeID, so the filled table holds a second, renamed copy, and the
        ' EmployeeID filters below match the basic-info column. Basic-info rows with no
        ' contribution rows keep NULL contribution columns.
        StrSql = "select p.*,q.* from AnnualReturn2BasicInfo as P Left Join " & _
                            "(select * from [Annual Return Contribution Info] where AssesseeNo = '" & intDeductorAssesseeNo.ToString() & "' And FY = @FY )as q" & _
                            " on p.EmployeeID = q.EmployeeID where p.AssesseeNo = '" & intDeductorAssesseeNo.ToString() & "' And p.FinancialYear = @FY "

        adptr = New SqlDataAdapter(StrSql, cnTpForms)
        adptr.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4))
        Ds4.Clear()
        adptr.Fill(Ds4, "SalInfo")


        Dim YesNo As MsgBoxResult
        Dim EmployeeDetailsString As String
        Dim Srow As DataRow
        ' All three queries have already run by this point, so declining only skips writing the
        ' file.
        YesNo = MsgBox("The File generated through this function is based on the data entered or uploaded through the various functions of this software and the employers who wish to generate the File for uploading the electronic return for remittance should satisfy themselves on the correctness of the data of this monthly return.! Are you sure you want to create file", MsgBoxStyle.YesNo)
        If YesNo = MsgBoxResult.No Then
            Exit Sub
        End If

        ' FilePath is reset and rebuilt as the establishment code just below, so whatever it holds
        ' after this call is not used.
        If OpenSaveDialog(FilePath, "") = False Then
            Exit Sub
        End If

        Try
        EmployeeDetailsString = Nothing
        FilePath = Nothing


        ' The establishment code is the region code, then the office code, then the code number's
        ' third slash-separated part left-padded with zeros to seven characters, then "000". For
        ' example, the part "1234" becomes "0001234" followed by "000".
        FilePath = Me.lblRegionCode.Text() & Me.lblOfficeCode.Text()
        Try
            ' When the code number has fewer than three parts, indexing (2) throws before anything
            ' is appended. The Catch then builds the same pattern from the second part.
            If Split(Me.txtCodeNo.Text, "/")(2).Length < 7 Then
                For I = 1 To Math.Abs(Split(Me.txtCodeNo.Text, "/")(2).Length - 7)
                    FilePath &= "0"
                Next
            End If
            FilePath &= (Split(Me.txtCodeNo.Text, "/")(2))
            FilePath &= "000"
        Catch ex As Exception
            If Split(Me.txtCodeNo.Text, "/")(1).Length < 7 Then
                For I = 1 To Math.Abs(Split(Me.txtCodeNo.Text, "/")(1).Length - 7)
                    FilePath &= "0"
                Next
            End If
            FilePath &= (Split(Me.txtCodeNo.Text, "/")(1))
            FilePath &= "000"
        End Try



        ''''''1st Row OF TXt file
        EmployeeDetailsString = EmployeeDetailsString & FilePath & "#~#"
        ' The header fields are: the establishment code, "0", the start month number with the year
        ' key, the four rounded totals, and three zero fields, the last without a trailing
        ' separator.
        EmployeeDetailsString = EmployeeDetailsString & "0#~#"
        ' ConvertMonthToNum is given only the first three letters of the start month text.
        EmployeeDetailsString = EmployeeDetailsString & ConvertMonthToNum(Microsoft.VisualBasic.Left(Me.cboStartMonth.Text, 3)) & Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4) & "#~#"
        ' A NULL total becomes 0. Other totals are rounded to whole numbers with the default
        ' to-even rule, so 1234.5 gives 1234 and 1235.5 gives 1236.
        EmployeeDetailsString = EmployeeDetailsString & Math.Round(IIf(IsDBNull(Ds.Tables(0).Rows(0)("Wages")), 0, Ds.Tables(0).Rows(0)("Wages"))) & "#~#"
        EmployeeDetailsString = EmployeeDetailsString & Math.Round(IIf(IsDBNull(Ds.Tables(0).Rows(0)("EPF")), 0, Ds.Tables(0).Rows(0)("EPF"))) & "#~#"
        EmployeeDetailsString = EmployeeDetailsString & Math.Round(IIf(IsDBNull(Ds.Tables(0).Rows(0)("EPFDiff")), 0, Ds.Tables(0).Rows(0)("EPFDiff"))) & "#~#"
        EmployeeDetailsString = EmployeeDetailsString & Math.Round(IIf(IsDBNull(Ds.Tables(0).Rows(0)("PensionFund")), 0, Ds.Tables(0).Rows(0)("PensionFund"))) & "#~#"
        EmployeeDetailsString = EmployeeDetailsString & "0#~#"
        EmployeeDetailsString = EmployeeDetailsString & "0#~#"
        EmployeeDetailsString = EmployeeDetailsString & "0"


        ' PrintLine writes the text plus a line break to file number 3, so that number must
        ' already be open for output. If it is not, this throws and the Finally still runs.
        PrintLine(3, EmployeeDetailsString)
        For Cnt As Integer = 0 To Ds2.Tables(0).Rows.Count - 1
            Dim PFNumber As String = Nothing

            Dr = Ds2.Tables(0).Rows(Cnt)
            ' The inner loop runs once for each SalInfo row of this employee, so one employee can
            ' produce several lines, and an employee with no rows produces none. A DBNull
            ' EmployeeID is filtered as '0'. The Select is re-run on every pass, and the Cnt2-th
            ' result becomes Srow.
            For Cnt2 As Integer = 0 To Ds4.Tables(0).Select("EmployeeID = '" & IIf(IsDBNull(Dr("EmployeeID")), 0, Dr("EmployeeID")) & "'").Length - 1
                EmployeeDetailsString = Nothing
                Srow = Ds4.Tables(0).Select("EmployeeID = '" & IIf(IsDBNull(Dr("EmployeeID")), 0, Dr("EmployeeID")) & "'")(Cnt2)
                ' PFNumber is left-padded with zeros to seven characters, so "4521" becomes
                ' "0004521". It is appended to the establishment code to form the member field,
                ' and a DBNull account number becomes "0000000".
                PFNumber = IIf(IsDBNull(Dr("PFAccountNo")), 0, Dr("PFAccountNo"))
                If CStr(IIf(IsDBNull(Dr("PFAccountNo")), 0, Dr("PFAccountNo"))).Length < 7 Then
                    For I = 1 To Math.Abs(CStr(IIf(IsDBNull(Dr("PFAccountNo")), 0, Dr("PFAccountNo"))).Length - 7)
                        PFNumber = "0" & PFNumber
                    Next
                End If
                EmployeeDetailsString = EmployeeDetailsString & FilePath & PFNumber & "#~#"
                ' The month number is followed by a year. Months 1 to 3 take the year key plus
                ' one, and other months keep it, so with year key Y, month 2 gets Y+1 and month 7
                ' gets Y.
                EmployeeDetailsString = EmployeeDetailsString & ConvertMonthToNum(IIf(IsDBNull(Srow("ContributionMonth")), "", Srow("ContributionMonth"))) & IIf(Val(ConvertMonthToNum(IIf(IsDBNull(Srow("ContributionMonth")), "", Srow("ContributionMonth")))) >= 1 And Val(ConvertMonthToNum(IIf(IsDBNull(Srow("ContributionMonth")), "", Srow("ContributionMonth")))) <= 3, Val(Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4)) + 1, Microsoft.VisualBasic.Left(Me.cboFinancialYear.Text, 4)) & "#~#"
                EmployeeDetailsString = EmployeeDetailsString & "0#~#"
                EmployeeDetailsString = EmployeeDetailsString & "0#~#"
                EmployeeDetailsString = EmployeeDetailsString & "#~#"


                ' Srow itself matches the employee, so these six tests fail only when no row has
                ' both this employee and Srow's month. Each failed test writes "0". Every test and
                ' every value re-runs the same Select and uses its first row.
                If Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'").Length > 0 Then
                    ' Wages appear twice: here rounded with zero digits, and in the next field
                    ' rounded by the default overload. Both give the same whole number.
                    EmployeeDetailsString = EmployeeDetailsString & Math.Round(IIf(IsDBNull(Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'")(0)("AmountOfWages")), 0, Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'")(0)("AmountOfWages")), 0) & "#~#"
                Else
                    EmployeeDetailsString = EmployeeDetailsString & "0#~#"
                End If
                If Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'").Length > 0 Then
                    EmployeeDetailsString = EmployeeDetailsString & Math.Round(IIf(IsDBNull(Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'")(0)("AmountOfWages")), 0, Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'")(0)("AmountOfWages"))) & "#~#"
                Else
                    EmployeeDetailsString = EmployeeDetailsString & "0#~#"
                End If

                If Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'").Length > 0 Then
                    ' Service days, EPF, EPFDiff, pension and RefAdv are written unrounded, with
                    ' NULL written as 0.
                    EmployeeDetailsString = EmployeeDetailsString & IIf(IsDBNull(Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'")(0)("NoofServiceDays")), 0.0, Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'")(0)("NoofServiceDays")) & "#~#"

                Else
                    EmployeeDetailsString = EmployeeDetailsString & "0#~#"
                End If

                If Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'").Length > 0 Then
                    EmployeeDetailsString = EmployeeDetailsString & IIf(IsDBNull(Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'")(0)("EPF")), 0.0, Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'")(0)("EPF")) & "#~#"
                Else
                    EmployeeDetailsString = EmployeeDetailsString & "0#~#"
                End If

                If Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'").Length > 0 Then
                    EmployeeDetailsString = EmployeeDetailsString & IIf(IsDBNull(Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'")(0)("EPFDiff")), 0.0, Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'")(0)("EPFDiff")) & "#~#"
                Else
                    EmployeeDetailsString = EmployeeDetailsString & "0#~#"
                End If

                If Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'").Length > 0 Then
                    EmployeeDetailsString = EmployeeDetailsString & IIf(IsDBNull(Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'")(0)("PensionFund")), 0.0, Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'")(0)("PensionFund")) & "#~#"
                Else
                    EmployeeDetailsString = EmployeeDetailsString & "0#~#"
                End If

                If Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'").Length > 0 Then
                    EmployeeDetailsString = EmployeeDetailsString & IIf(IsDBNull(Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'")(0)("RefAdv")), 0.0, Ds4.Tables(0).Select("EmployeeID = '" & Dr("EmployeeID") & "' And ContributionMonth = '" & Srow("ContributionMonth") & "'")(0)("RefAdv")) & "#~#"
                Else
                    EmployeeDetailsString = EmployeeDetailsString & "0#~#"
                End If

                ' Fixed fields follow: three empty fields, two "N" fields, one empty field, the
                ' statutory rate text, one empty field, and "1".
                EmployeeDetailsString = EmployeeDetailsString & "#~#"
                EmployeeDetailsString = EmployeeDetailsString & "#~#"
                EmployeeDetailsString = EmployeeDetailsString & "#~#"

                EmployeeDetailsString = EmployeeDetailsString & "N#~#"
                EmployeeDetailsString = EmployeeDetailsString & "N#~#"
                EmployeeDetailsString = EmployeeDetailsString & "#~#"

                EmployeeDetailsString = EmployeeDetailsString & Me.txtStatutoryRate.Text & "#~#"
                EmployeeDetailsString = EmployeeDetailsString & "#~#"
                EmployeeDetailsString = EmployeeDetailsString & "1#~#"


                ' A NULL name from the query is written as an empty field, leaving the separator
                ' count unchanged.
                EmployeeDetailsString = EmployeeDetailsString & IIf(IsDBNull(Dr("Name")), "", Dr("Name")) & "#~#"

                ' These yearly sums cover all SalInfo rows of the employee, so they repeat
                ' unchanged on each of that employee's lines. Compute returns DBNull when nothing
                ' is summed, and that becomes 0. Of the six sums, only the service-day sum is left
                ' unrounded.
                EmployeeDetailsString = EmployeeDetailsString & Math.Round(IIf(IsDBNull(Ds4.Tables(0).Compute("Sum(AmountOfWages)", "EmployeeID = '" & Dr("EmployeeID") & "'")), 0, Ds4.Tables(0).Compute("Sum(AmountOfWages)", "EmployeeID = '" & Dr("EmployeeID") & "'"))) & "#~#"
                EmployeeDetailsString = EmployeeDetailsString & Math.Round(IIf(IsDBNull(Ds4.Tables(0).Compute("Sum(EPF)", "EmployeeID = '" & Dr("EmployeeID") & "'")), 0, Ds4.Tables(0).Compute("Sum(EPF)", "EmployeeID = '" & Dr("EmployeeID") & "'"))) & "#~#"
                EmployeeDetailsString = EmployeeDetailsString & Math.Round(IIf(IsDBNull(Ds4.Tables(0).Compute("Sum(EPFDiff)", "EmployeeID = '" & Dr("EmployeeID") & "'")), 0, Ds4.Tables(0).Compute("Sum(EPFDiff)", "EmployeeID = '" & Dr("EmployeeID") & "'"))) & "#~#"
                EmployeeDetailsString = EmployeeDetailsString & Math.Round(IIf(IsDBNull(Ds4.Tables(0).Compute("Sum(PensionFund)", "EmployeeID = '" & Dr("EmployeeID") & "'")), 0, Ds4.Tables(0).Compute("Sum(PensionFund)", "EmployeeID = '" & Dr("EmployeeID") & "'"))) & "#~#"
                EmployeeDetailsString = EmployeeDetailsString & IIf(IsDBNull(Ds4.Tables(0).Compute("Sum(NoofServiceDays)", "EmployeeID = '" & Dr("EmployeeID") & "'")), 0, Ds4.Tables(0).Compute("Sum(NoofServiceDays)", "EmployeeID = '" & Dr("EmployeeID") & "'")) & "#~#"
                ' The last field has no trailing separator, the same as the end of the header
                ' line.
                EmployeeDetailsString = EmployeeDetailsString & Math.Round(IIf(IsDBNull(Ds4.Tables(0).Compute("Sum(RefAdv)", "EmployeeID = '" & Dr("EmployeeID") & "'")), 0, Ds4.Tables(0).Compute("Sum(RefAdv)", "EmployeeID = '" & Dr("EmployeeID") & "'")))
                PrintLine(3, EmployeeDetailsString)

            Next
        Next


        Finally
        ' This releases file number 3, whether or not every row above was written.
        FileClose(3)
        End Try

    End Sub

End Class
