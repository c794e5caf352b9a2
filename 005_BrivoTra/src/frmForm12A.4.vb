' Fills this form's contribution period and its subscriber-count grid from the deductor's FY
' range, salary and PF tables, and checks key fields before a save. FillFromAttreg reads the
' month, assessment-year, branch, state and registration-number selections and loads wages through
' one of two loaders. It then derives the period dates from the deductor's FY range row, runs two
' count queries on the shared connection cnTpForms and writes three rows of counts to
' sprSubscribersDetails_Sheet1. strFyStart is kept at form level, and the shared reader
' sqlReaderTPForms is closed when the method exits. CheckBeforeSave stops at the first failing
' check and reports it in a message box.
Imports System.Data.SqlClient
Partial Public Class frmForm12A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Month in which the deductor's financial year starts, read from StartingYear by
    ''' FillFromAttreg and defaulting to "APR"; for APR and MAR it decides which FY the previous
    ''' month's salary lookup uses.
    ''' </summary>
    Dim strFyStart As String

    ''' <summary>
    ''' FillFromAttreg sets these to the derived period start and end as dd/MM/yyyy text, and sets
    ''' txtContributionMonth to the month name followed by the end date's year.
    ''' </summary>
    Friend WithEvents mskCurrencyPeriodFrom As System.Windows.Forms.MaskedTextBox
    Friend WithEvents mskCurrencyPeriodTo As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtContributionMonth As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Fills the period boxes and the three count rows of the subscriber grid for the selected
    ''' month. Any runtime error is logged through LogError and control resumes at L0, so the reader
    ''' and command cleanup runs on both the normal and the failing path.
    ''' </summary>
    Private Sub FillFromAttreg()
        Dim strStateMonthSplit() As String
        Dim StrDeductorBranchCode As String
        Dim strDeductorStateCode As String
        Dim sqlCmdStateType As SqlCommand
        Dim intNumOfSalaryCriteria As Integer
        Dim intNumOfEmployees As Integer
        Dim strstartDate As String
        Dim strenddate As String
        Dim strRemittdate As String
        Dim strmonthleap As String
        Dim intmonthable As Integer
        Dim grosswagesamount As String
        Dim grosswagesCount As String
        Dim PFWages As String
        Dim VPFamount As String
        Dim StrMonth As String
        Dim strMonthFullEndDate As String
        Dim strAYFirstPart As String
        Dim intRecordCount As Integer
        Dim strStateWiseConditionText As String
        Dim strRegistrationNoWiseConditionText As String
        Dim intAY As Integer
        intRecordCount = 0
        On Error GoTo L1
        lblStatus.Visible = True
        lblStatus.Text = "Filled From Payment Details."

        strStateMonthSplit = Split(txtChallanBranch.Text, ",")
        ' The branch filters below, as quoted SQL literals: the typed branches other than ALL, and the
        ' selected state's branches (the list after its "ALL" item 0).
        For Each strBranch As String In strStateMonthSplit
            If UCase(strBranch) <> "ALL" Then StrDeductorBranchCode = StrDeductorBranchCode & IIf(StrDeductorBranchCode = "", "'", ",'") & Replace(strBranch, "'", "''") & "'"
        Next
        For intBranch As Integer = 1 To chklstBranchList.Items.Count - 1
            strDeductorStateCode = strDeductorStateCode & IIf(strDeductorStateCode = "", "'", ",'") & Replace(CStr(chklstBranchList.Items(intBranch)), "'", "''") & "'"
        Next
        ' And binds tighter than Or, so the new loader runs from SEP of 2014-2015 onward, or for
        ' any AY text that sorts at or after "2015-2016". The AY test compares strings, which
        ' orders correctly only while every AY has the same yyyy-yyyy form.
        If cboMonth.SelectedIndex >= cboMonth.Items.IndexOf("SEP") And cboAY.Text = "2014-2015" Or cboAY.Text >= "2015-2016" Then
            Call LoadEmployerWagesNew()
        Else
            Call LoadEmployerWages()
        End If
        Dim SqlCmdNew As New SqlClient.SqlCommand
        ' Takes the newest FY range row at or before strAY; only the first row read is used, and a
        ' null strAY is sent as an empty string.
        StrSql = "Select * From dbo.[Deductor FY Range Info] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And FinancialYear <= @FinancialYear ORDER By FinancialYear DESC"
        Dim sqlCmd As New SqlClient.SqlCommand(StrSql, (cnTpForms))
        sqlCmd.Parameters.AddWithValue("@FinancialYear", If(strAY, ""))
        Dim dr As SqlClient.SqlDataReader = sqlCmd.ExecuteReader
        If dr.Read Then
            strstartDate = IIf(IsDBNull(dr.Item("MonthStartFrom")), "01", dr.Item("MonthStartFrom"))
            ' The month index is treated as JAN = 0 to DEC = 11, so SelectedIndex + 1 is the month
            ' number. FEB (index 1) takes its day count from the AY's second year, e.g. AY
            ' "2015-2016" gives DaysInMonth(2016, 2) = 29.
            If cboMonth.SelectedIndex = 1 Then
                strenddate = IIf(IsDBNull(dr.Item("MonthEndAT")), DateTime.DaysInMonth(Val(cboAY.Text.Substring(5, 4)), cboMonth.SelectedIndex + 1), dr.Item("MonthEndAT"))
            Else
                strenddate = IIf(IsDBNull(dr.Item("MonthEndAT")), DateTime.DaysInMonth(Val(cboAY.Text.Substring(0, 4)), cboMonth.SelectedIndex + 1), dr.Item("MonthEndAT"))
            End If
            intmonthable = IIf(IsDBNull(dr.Item("MonthOf")), 1, dr.Item("MonthOf"))
            strFyStart = IIf(IsDBNull(dr.Item("StartingYear")), "APR", dr.Item("StartingYear"))
        Else
            ' With no FY range row the period is the whole calendar month: day 1 up to the
            ' placeholder "Month End", which is replaced below.
            strstartDate = "01"
            strenddate = "Month End"
            intmonthable = 1
            strFyStart = "APR"
        End If

        ' Also catches a stored MonthEndAT of "Month End" and turns it into the real last day, the
        ' same way as above.
        If strenddate = "Month End" Then
            If cboMonth.SelectedIndex = 1 Then
                strenddate = DateTime.DaysInMonth(Val(cboAY.Text.Substring(5, 4)), cboMonth.SelectedIndex + 1)
            Else
                strenddate = DateTime.DaysInMonth(Val(cboAY.Text.Substring(0, 4)), cboMonth.SelectedIndex + 1)
            End If
        End If
        dr.Close()
        ' StrMonth becomes the previous month's name, and strMonthFullEndDate the FY whose salary
        ' rows hold that month. For APR with an APR-start year, the previous month MAR belongs to
        ' the prior FY, so strAY "2015" gives "2014". strAY must hold a whole-number year, or
        ' Convert.ToInt32 raises and the error handler ends the method.
        If cboMonth.Text = "APR" Then
            StrMonth = "MAR"
            If strFyStart = "APR" Then
                strAYFirstPart = Convert.ToInt32(strAY) - 1
                strMonthFullEndDate = strAYFirstPart.ToString()
            Else
                strMonthFullEndDate = strAY
            End If

            mskCurrencyPeriodFrom.Text = DateValue(("01" & "/" & cboMonth.Text & "/") + IIf(cboMonth.SelectedIndex > 9, Microsoft.VisualBasic.Right(cboAY.Text, 4), Microsoft.VisualBasic.Left(cboAY.Text, 4)))
            mskCurrencyPeriodTo.Text = DateValue(CStr(DateTime.DaysInMonth(Year(DateValue(mskCurrencyPeriodFrom.Text)), Month(DateValue(mskCurrencyPeriodFrom.Text)))) + "/" & Month(DateValue(mskCurrencyPeriodFrom.Text)) & "/" & Year(DateValue(mskCurrencyPeriodFrom.Text)))
        ElseIf cboMonth.Text = "MAR" Then
            StrMonth = "FEB"
            If strFyStart = "APR" Then
                strMonthFullEndDate = strAY
            Else
                strAYFirstPart = Convert.ToInt32(strAY) - 1
                strMonthFullEndDate = strAYFirstPart.ToString()
            End If
        ElseIf cboMonth.Text = "JAN" Then
            StrMonth = "DEC"
            strMonthFullEndDate = strAY
        Else
            strMonthFullEndDate = strAY
            ' Other months take the item just before them in cboMonth, e.g. MAY gives APR, in the
            ' same FY.
            StrMonth = cboMonth.Items(cboMonth.SelectedIndex - 1)
        End If

        ' Builds d/m/yyyy strings. With MonthOf 0 the period starts in the previous month and ends
        ' in the selected one, and JAN (index 0) starts in December of the AY's first year. JAN to
        ' MAR use the AY's second year, APR onward the first. Example: MonthStartFrom 21,
        ' MonthEndAT 20, MonthOf 0, MAY and AY "2015-2016" give 21/4/2015 to 20/5/2015.
        Select Case cboMonth.SelectedIndex
            Case 0
                If intmonthable = 0 Then
                    strstartDate = strstartDate & "/12" & "/" & cboAY.Text.Substring(0, 4)
                    strenddate = strenddate & "/" & cboMonth.SelectedIndex + 1 & "/" & cboAY.Text.Substring(5, 4)
                Else
                    strstartDate = strstartDate & "/" & cboMonth.SelectedIndex + 1 & "/" & cboAY.Text.Substring(5, 4)
                    strenddate = strenddate & "/" & cboMonth.SelectedIndex + 1 & "/" & cboAY.Text.Substring(5, 4)
                End If
            Case 1, 2
                If intmonthable = 0 Then
                    strstartDate = strstartDate & "/" & cboMonth.SelectedIndex & "/" & cboAY.Text.Substring(5, 4)
                    strenddate = strenddate & "/" & cboMonth.SelectedIndex + 1 & "/" & cboAY.Text.Substring(5, 4)
                Else
                    strstartDate = strstartDate & "/" & cboMonth.SelectedIndex + 1 & "/" & cboAY.Text.Substring(5, 4)
                    strenddate = strenddate & "/" & cboMonth.SelectedIndex + 1 & "/" & cboAY.Text.Substring(5, 4)
                End If
            Case 3
                If intmonthable = 0 Then
                    strstartDate = strstartDate & "/" & cboMonth.SelectedIndex & "/" & Val(cboAY.Text.Substring(0, 4))
                    strenddate = strenddate & "/" & cboMonth.SelectedIndex + 1 & "/" & cboAY.Text.Substring(0, 4)
                Else
                    strstartDate = strstartDate & "/" & cboMonth.SelectedIndex + 1 & "/" & cboAY.Text.Substring(0, 4)
                    strenddate = strenddate & "/" & cboMonth.SelectedIndex + 1 & "/" & cboAY.Text.Substring(0, 4)
                End If
            Case Else
                If intmonthable = 0 Then
                    strstartDate = strstartDate & "/" & cboMonth.SelectedIndex & "/" & cboAY.Text.Substring(0, 4)
                    strenddate = strenddate & "/" & cboMonth.SelectedIndex + 1 & "/" & cboAY.Text.Substring(0, 4)
                Else
                    strstartDate = strstartDate & "/" & cboMonth.SelectedIndex + 1 & "/" & cboAY.Text.Substring(0, 4)
                    strenddate = strenddate & "/" & cboMonth.SelectedIndex + 1 & "/" & cboAY.Text.Substring(0, 4)
                End If
        End Select
        ' The strings are day/month/year, so the result relies on DateValue reading them day
        ' first.
        mskCurrencyPeriodFrom.Text = Format(DateValue(strstartDate), "dd/MM/yyyy")
        mskCurrencyPeriodTo.Text = Format(DateValue(strenddate), "dd/MM/yyyy")
        ' The year is the last four characters of the end date, so a JAN period that starts in
        ' December is labelled with the January year.
        txtContributionMonth.Text = cboMonth.Text & " " & Microsoft.VisualBasic.Right(strenddate, 4)
        ' Starts as the total employee count entered on the form and is reduced below by the
        ' employees who joined in the period.
        intNumOfSalaryCriteria = Val(txtTotalNoOfEmployees.Text)

        ' Counts PF-applicable employees with a salary row for the previous month in the FY worked
        ' out above, using the first four characters of strMonthFullEndDate as the FY.
        StrSql = "Select Count(*) From [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY='" & Microsoft.VisualBasic.Left(strMonthFullEndDate, 4) & "' And Upper(SalMonth)='" & UCase(StrMonth) & "' And  EmployeeID In (Select Distinct EmployeeID From [Employee PFVPF Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And PFApplicable=1)"
        ' Optional scope filter, built the same way for both counts. Typed branches win; with none
        ' typed, the selected state's branch list is used, and with no state selected the count
        ' covers all employees. Registration-number scope keeps employees whose state maps to that
        ' PF registration number.
        If chkStateWise.Checked = True Then
            Select Case Trim(StrDeductorBranchCode)
                Case "", "ALL"
                    If cboState.SelectedIndex >= 0 Then
                        StrSql = StrSql + " And EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strDeductorStateCode & "))"
                    Else
                        StrSql = StrSql
                    End If
                Case Else
                    StrSql = StrSql + " And EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & StrDeductorBranchCode & "))"
            End Select
        ElseIf chkRegistrationNoWise.Checked = True Then
            Select Case cboRegistrationNo.SelectedIndex
                Case -1
                    StrSql = StrSql
                Case Else
                    StrSql = StrSql + " And EmployeeID In (Select EmployeeID From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & " And State IN (Select PFState From [Deductor PF Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And PFRegistrationNo = @PFRegistrationNo))"
            End Select
        End If

        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' The parameter is added whatever the scope, so the command works whether or not the SQL
        ' text holds @PFRegistrationNo.
        sqlCmdTPForms.Parameters.AddWithValue("@PFRegistrationNo", cboRegistrationNo.Text)
        ' A timeout of 0 lets the count run with no time limit.
        sqlCmdTPForms.CommandTimeout = 0
        intNumOfEmployees = IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), 0, sqlCmdTPForms.ExecuteScalar)

        ' Row 0 holds the previous month's salaried PF employees, written to columns 1 to 3.
        sprSubscribersDetails_Sheet1.Cells(0, 1).Text = CStr(intNumOfEmployees)
        sprSubscribersDetails_Sheet1.Cells(0, 2).Text = Val(sprSubscribersDetails_Sheet1.Cells(0, 1).Text)
        sprSubscribersDetails_Sheet1.Cells(0, 3).Text = Val(sprSubscribersDetails_Sheet1.Cells(0, 1).Text)

        ' Counts employees whose PFApplicableDate, stored as day/month/year text and converted
        ' with style 103, falls inside the period just built.
        StrSql = "Select Count(*) From [Employee PFVPF Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Convert(datetime,PFApplicableDate,103)>='" & Format(DateValue(strstartDate), "MM/dd/yyyy") & "' And  Convert(datetime,PFApplicableDate,103)<='" & Format(DateValue(strenddate), "MM/dd/yyyy") & "'"
        If chkStateWise.Checked = True Then
            Select Case Trim(StrDeductorBranchCode)
                Case "", "ALL"
                    If cboState.SelectedIndex >= 0 Then
                        StrSql = StrSql + " And EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strDeductorStateCode & "))"
                    Else
                        StrSql = StrSql
                    End If
                Case Else
                    StrSql = StrSql + " And EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & StrDeductorBranchCode & "))"
            End Select
        ElseIf chkRegistrationNoWise.Checked = True Then
            Select Case cboRegistrationNo.SelectedIndex
                Case -1
                    StrSql = StrSql
                Case Else
                    StrSql = StrSql + " And EmployeeID In (Select EmployeeID From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & " And State IN (Select PFState From [Deductor PF Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And PFRegistrationNo = @PFRegistrationNo))"
            End Select
        End If
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@PFRegistrationNo", cboRegistrationNo.Text)
        sqlCmdTPForms.CommandTimeout = 0
        intRecordCount = IIf(IsDBNull(sqlCmdTPForms.ExecuteScalar), 0, sqlCmdTPForms.ExecuteScalar)
        ' Total employees less those who joined in the period.
        intNumOfSalaryCriteria = intNumOfSalaryCriteria - intRecordCount

        sprSubscribersDetails_Sheet1.Cells(1, 1).Text = intRecordCount
        sprSubscribersDetails_Sheet1.Cells(1, 2).Text = Val(sprSubscribersDetails_Sheet1.Cells(1, 1).Text)
        sprSubscribersDetails_Sheet1.Cells(1, 3).Text = Val(sprSubscribersDetails_Sheet1.Cells(1, 1).Text)

        ' Row 2 is the previous month's count less the employees who were not new this period,
        ' floored at 0. Example: 50 in row 0, a total of 55 and 8 new gives 55 - 8 = 47, then 50 -
        ' 47 = 3; with a total of 60, 50 - 52 gives 0.
        intNumOfSalaryCriteria = IIf(intNumOfEmployees - intNumOfSalaryCriteria < 0, 0, intNumOfEmployees - intNumOfSalaryCriteria)

        sprSubscribersDetails_Sheet1.Cells(2, 1).Text = CStr(intNumOfSalaryCriteria)
        sprSubscribersDetails_Sheet1.Cells(2, 2).Text = Val(sprSubscribersDetails_Sheet1.Cells(2, 1).Text)
        sprSubscribersDetails_Sheet1.Cells(2, 3).Text = Val(sprSubscribersDetails_Sheet1.Cells(2, 1).Text)
' Cleanup reached from both the normal and the error path; it closes the local reader if still
' open and also closes the shared sqlReaderTPForms.
L0:     StrSql = Nothing
        If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
        sqlCmdTPForms = Nothing
        sqlReaderTPForms.Close()
        Exit Sub
' Resume L0 clears the error and runs the cleanup, so the caller never sees the exception, and the
' grid keeps whatever rows were written before the failure.
L1:     LogError(Err.Description, "frmForm12A - FillFromAttreg", True)
        Resume L0
    End Sub

    ''' <summary>
    ''' Returns False with a message at the first failed check, and later checks don't run.
    ''' Comparing a String to Nothing is also true for empty text, so a blank code number fails
    ''' while a blank rate or date cell passes.
    ''' </summary>
    Private Function CheckBeforeSave() As Boolean
        CheckBeforeSave = True
        If txtCodeNo.Text = Nothing Then
            MsgBox("Please Fill the Code No. ", MsgBoxStyle.Information)
            CheckBeforeSave = False
            Exit Function
        ElseIf txtContributionrate.Text <> Nothing AndAlso Len(txtContributionrate.Text) > 4 Then
            MsgBox("Statutory rate of contribution should be of 4 Character length", MsgBoxStyle.Information)
            CheckBeforeSave = False
            Exit Function
        ElseIf sprPartcularDetails_Sheet1.Cells(0, 8).Text <> Nothing AndAlso IsDate(sprPartcularDetails_Sheet1.Cells(0, 8).Text) = False Then
            MsgBox("Improper date of remittance .", MsgBoxStyle.Information)
            CheckBeforeSave = False
            Exit Function
        ElseIf sprPartcularDetails_Sheet1.Cells(1, 8).Text <> Nothing AndAlso IsDate(sprPartcularDetails_Sheet1.Cells(1, 8).Text) = False Then
            MsgBox("Improper date of remittance .", MsgBoxStyle.Information)
            CheckBeforeSave = False
            Exit Function
        ElseIf sprPartcularDetails_Sheet1.Cells(2, 8).Text <> Nothing AndAlso IsDate(sprPartcularDetails_Sheet1.Cells(2, 8).Text) = False Then
            MsgBox("Improper date of remittance .", MsgBoxStyle.Information)
            CheckBeforeSave = False
            Exit Function
        End If
    End Function

End Class
