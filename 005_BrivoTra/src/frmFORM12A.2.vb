' Fills a Form 12A contribution grid from one month's salary rows for the deductor, in two passes:
' one for wages up to 6500 and one for wages above it. LoadEmployerWages builds each query with an
' optional branch, state or registration filter and picks a PF contribution rate from the PF
' master table. It then accumulates wage totals into column 1 of the grid and running employer,
' pension and full-rate totals per employee, using CompletedYears to split members aged 58 or
' more. Finally it reconciles employer plus pension to the full-rate total and derives the
' percentage-based charges from the wage totals.
Partial Public Class frmForm12A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the first four characters of its text are used, as the FY value in both salary queries.
    ''' </summary>
    Friend WithEvents cboAY As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Holds the PF contribution percentage used by both passes of LoadEmployerWages; it starts at
    ''' 12 and is reassigned in the first filter block on every run.
    ''' </summary>
    Dim dblBranchPFContributionRate As Double = 12

    ''' <summary>
    ''' Status label is set before any query runs, so it shows even if a later step fails and the
    ''' error path is taken.
    ''' </summary>
    Private Sub LoadEmployerWages()
        Dim i As Integer, intOver58 As Integer
        On Error GoTo LogErr

        lblStatus.Text = "Filled from Computation"
        lblStatus.Visible = True

        Dim strChallanBranchName As String
        Dim strBranchList As String
        Dim intCtr As Integer
        Dim arrBranch() As String
        Dim intNoofEmployees As Integer

        Dim dblMonthlyGrandTotalAmt As Double
        Dim dblEmployerGrandTotalAmt As Double = 0
        Dim dblPensionFundGrandTotalAmt As Double = 0
        Dim dblErrorEmployerGrandTotalAmt As Double = 0

        ' Builds a quoted, comma-separated SQL list from the challan branch text, dropping any
        ' entry equal to ALL in any case and doubling single quotes. An empty text box leaves the
        ' list empty.
        arrBranch = Split(txtChallanBranch.Text, ",")
        For intCtr = 0 To arrBranch.Length - 1
            If Not UCase(arrBranch(intCtr)) = "ALL" Then
                If strChallanBranchName = "" Then
                    strChallanBranchName = "'" & Replace(arrBranch(intCtr), "'", "''") & "'"
                Else
                    strChallanBranchName = strChallanBranchName & ",'" & Replace(arrBranch(intCtr), "'", "''") & "'"
                End If
            End If
        Next

        ' Starts at index 1, so the first item of the checked list never enters the branch list.
        For intCtr = 1 To chklstBranchList.Items.Count - 1
            If strBranchList = "" Then
                strBranchList = "'" + Replace(CStr(chklstBranchList.Items(intCtr)), "'", "''") + "'"
            Else
                strBranchList = strBranchList + ",'" + Replace(CStr(chklstBranchList.Items(intCtr)), "'", "''") + "'"
            End If
        Next

        ' Selects rows with wages from 1 to 6500 and a positive PF for the chosen year and month,
        ' joined to each employee's DOB. The where clause on p.DeductorId drops salary rows with
        ' no matching EmployeeInfo row.
        StrSql = "select IsNull(p.DOB,'') as DOB,p.EmployeeId,q.* from [EmployeeInfo] p Right Join " & _
                    "(Select EmployeeId,Wages From [Monthly Salary Details] Where DeductorAssesseeNo= '" & _
                    intDeductorAssesseeNo.ToString & "' And FY='" & Replace(Microsoft.VisualBasic.Left(Me.cboAY.Text, 4), "'", "''") & "'" & _
                    " And  Upper(SalMonth)='" & Replace(Me.cboMonth.Text, "'", "''") & "' And Wages > 0 And Wages Is Not Null And Wages <= 6500 And PF > 0 And PF Is Not Null " & _
                    "And EmployeeId In " & _
                    "(select Distinct EmployeeId from EmployeeInfo where DeductorId = '" & intDeductorId.ToString & "') )q on p.EmployeeId = q.EmployeeId where p.DeductorId = '" & intDeductorId.ToString & "' "

        ' The state-wise option filters by branch and takes the rate from the PF master row for
        ' the selected state. With no challan branches and a selected state, the full branch list
        ' is used; with no state selected, no extra filter is added.
        If chkStateWise.Checked = True Then

            Select Case Trim(strChallanBranchName)
                Case "", "ALL"
                    If Me.cboState.SelectedIndex >= 0 Then
                        StrSql = StrSql & " And q.EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strBranchList & "))"
                    Else
                        StrSql = StrSql

                    End If
                Case Else
                    StrSql = StrSql & " And q.EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strChallanBranchName & "))"

            End Select


            ' Uses the PF master row for the state, with 12 when its rate is null. If no row
            ' matches, 12 is used.
            If frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & cboState.Text & "'").Length > 0 Then
                Me.dblBranchPFContributionRate = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & cboState.Text & "'")(0).Item("PFContributionRate")), 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & cboState.Text & "'")(0).Item("PFContributionRate"))
            Else
                Me.dblBranchPFContributionRate = 12
            End If

        ElseIf chkRegistrationNoWise.Checked = True Then

            Select Case cboRegistrationNo.SelectedIndex
                Case -1
                    StrSql = StrSql
                Case Else

                    StrSql = StrSql & " And q.EmployeeID In (Select EmployeeID From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & " And State IN (Select PFState From [Deductor PF Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And PFRegistrationNo = '" & Replace(cboRegistrationNo.Text, "'", "''") & "'))"
            End Select
            ' The rate lookup matches the raw combo text, while the SQL filter above uses the
            ' quote-doubled text.
            If frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFRegistrationNo='" & cboRegistrationNo.Text & "'").Length > 0 Then
                Me.dblBranchPFContributionRate = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFRegistrationNo='" & cboRegistrationNo.Text & "'")(0).Item("PFContributionRate")), 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFRegistrationNo='" & cboRegistrationNo.Text & "'")(0).Item("PFContributionRate"))
            Else
                Me.dblBranchPFContributionRate = 12
            End If

        Else
            ' Without state or registration filtering, the rate comes from the first PF master row
            ' whose PFState is null, else 12.
            If frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'").Length > 0 Then
                Me.dblBranchPFContributionRate = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0).Item("PFContributionRate")), 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0).Item("PFContributionRate"))
            Else
                Me.dblBranchPFContributionRate = 12
            End If

        End If

        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' A timeout of 0 lets the SqlCommand wait without limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
        intCtr = 0

        While sqlReaderTPForms.Read()
            intOver58 = 0
            ' A null DOB is replaced by the current date, giving an age of 0. A DOB that IsDate
            ' rejects also leaves the age at 0, so both count as under 58.
            If IIf(IsDBNull(sqlReaderTPForms!DOB), Date.Now(), sqlReaderTPForms!DOB) <> Nothing Then
                If IsDate(IIf(IsDBNull(sqlReaderTPForms!DOB), Date.Now(), sqlReaderTPForms!DOB)) Then
                    ' The age is counted in completed years, so it rises only on the birthday.
                    intOver58 = CompletedYears(DateValue(IIf(IsDBNull(sqlReaderTPForms!DOB), Date.Now(), sqlReaderTPForms!DOB)), Today)
                End If
            End If
            dblMonthlyGrandTotalAmt = 0
            Me.txtTotalNoOfEmployees.Text = intCtr + 1
            'TotalNoof Employees Totalwages lessthan 6500

            sprPartcularDetails_Sheet1.Cells(0, 1).Value = Val(sprPartcularDetails_Sheet1.Cells(1, 1).Value) + Math.Round(Val(IIf(IsDBNull(sqlReaderTPForms!Wages), 0, sqlReaderTPForms!Wages)))
            dblMonthlyGrandTotalAmt = Math.Round(Val(IIf(IsDBNull(sqlReaderTPForms!Wages), 0, sqlReaderTPForms!Wages)))
            ' Full-rate contribution per employee, summed over both passes; it becomes the total
            ' that employer and pension shares are reconciled against.
            dblErrorEmployerGrandTotalAmt = dblErrorEmployerGrandTotalAmt + Math.Round((dblMonthlyGrandTotalAmt * Me.dblBranchPFContributionRate) / 100)
            sprPartcularDetails_Sheet1.Cells(1, 1).Value = Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value)
            sprPartcularDetails_Sheet1.Cells(2, 1).Value = Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value)

            If intOver58 >= 58 Then
                dblEmployerGrandTotalAmt = dblEmployerGrandTotalAmt + Math.Round((dblMonthlyGrandTotalAmt * Me.dblBranchPFContributionRate) / 100, 0)

            Else
                ' For members under 58, the pension share is moved out of the employer share.
                ' Example: wage 6000 at 12 gives round(720) - round(499.8) = 220 to employer and
                ' 500 to pension.
                dblEmployerGrandTotalAmt = dblEmployerGrandTotalAmt + Math.Round((dblMonthlyGrandTotalAmt * Me.dblBranchPFContributionRate) / 100, 0) - Math.Round(dblMonthlyGrandTotalAmt * 0.0833, 0)
                dblPensionFundGrandTotalAmt = dblPensionFundGrandTotalAmt + Math.Round(dblMonthlyGrandTotalAmt * 0.0833, 0)
            End If

            intCtr = intCtr + 1
        End While
        sqlReaderTPForms.Close()
        'loop for wages greater than 6500
        sqlCmdTPForms = Nothing
        StrSql = Nothing
        ' Same query shape for wages above 6500. The rate chosen in the first filter block is
        ' reused here, so this block repeats only the SQL filters.
        StrSql = "select IsNull(p.DOB,'')as DOB,p.EmployeeId,q.* from [EmployeeInfo] p Right Join " & _
                     "(Select EmployeeId,Wages From [Monthly Salary Details] Where DeductorAssesseeNo= '" & _
                     intDeductorAssesseeNo.ToString & "' And FY='" & Replace(Microsoft.VisualBasic.Left(Me.cboAY.Text, 4), "'", "''") & "'" & _
                     " And  Upper(SalMonth)='" & Replace(Me.cboMonth.Text, "'", "''") & "' And Wages > 6500 And PF > 0 And PF Is Not Null And EmployeeId In " & _
                     "(select Distinct EmployeeId from EmployeeInfo where DeductorId = '" & intDeductorId.ToString & "') )q on p.EmployeeId = q.EmployeeId where p.DeductorId = '" & intDeductorId.ToString & "' "
        If chkStateWise.Checked = True Then

            Select Case Trim(strChallanBranchName)
                Case "", "ALL"
                    If Me.cboState.SelectedIndex >= 0 Then
                        StrSql = StrSql & " And q.EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strBranchList & "))"
                    Else
                        StrSql = StrSql

                    End If
                Case Else
                    StrSql = StrSql & " And q.EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strChallanBranchName & "))"

            End Select

        ElseIf chkRegistrationNoWise.Checked = True Then

            Select Case cboRegistrationNo.SelectedIndex
                Case -1
                    StrSql = StrSql
                Case Else

                    StrSql = StrSql & " And q.EmployeeID In (Select EmployeeID From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & " And State IN (Select PFState From [Deductor PF Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And PFRegistrationNo = '" & Replace(cboRegistrationNo.Text, "'", "''") & "'))"
            End Select

        End If
        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader()
        dblMonthlyGrandTotalAmt = 0
        Dim intEmployerTotalPF As Double = 0
        Dim dblExcessWagesPFAmt As Double = 0
        intCtr = 0
        Dim dblErrorMonthlyGrandTotalAmt As Double = 0
        While sqlReaderTPForms.Read()
            intOver58 = 0
            If IIf(IsDBNull(sqlReaderTPForms!DOB), Date.Now(), sqlReaderTPForms!DOB) <> Nothing Then
                If IsDate(IIf(IsDBNull(sqlReaderTPForms!DOB), Date.Now(), sqlReaderTPForms!DOB)) Then
                    intOver58 = CompletedYears(DateValue(IIf(IsDBNull(sqlReaderTPForms!DOB), Date.Now(), sqlReaderTPForms!DOB)), Today)
                End If
            End If
            intNoofEmployees = intCtr + 1
            dblErrorMonthlyGrandTotalAmt = Math.Round(Val(IIf(IsDBNull(sqlReaderTPForms!Wages), 0, sqlReaderTPForms!Wages)))
            dblErrorEmployerGrandTotalAmt = dblErrorEmployerGrandTotalAmt + Math.Round((dblErrorMonthlyGrandTotalAmt * Me.dblBranchPFContributionRate) / 100)
            ' Rows 1 and 2 add a capped 6500 per employee, while row 0 adds the full wage. Row 0
            ' therefore ends as total wages and rows 1 and 2 as wages capped at 6500.
            sprPartcularDetails_Sheet1.Cells(1, 1).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(1, 1).Value) + 6500)
            sprPartcularDetails_Sheet1.Cells(2, 1).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(2, 1).Value) + 6500, 0)
            sprPartcularDetails_Sheet1.Cells(0, 1).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value) + dblErrorMonthlyGrandTotalAmt, 0)
            ' Adds to the count left by the first pass, so the text box ends as the employee total
            ' of both passes.
            Me.txtTotalNoOfEmployees.Text = Val(Me.txtTotalNoOfEmployees.Text) + 1
            dblMonthlyGrandTotalAmt = dblMonthlyGrandTotalAmt + dblErrorMonthlyGrandTotalAmt
            If intOver58 >= 58 Then

                intEmployerTotalPF = dblErrorMonthlyGrandTotalAmt * Me.dblBranchPFContributionRate / 100
                dblExcessWagesPFAmt = 0
            Else
                ' Example for under 58, wage 10000 at 12: 10000 × 3.67% = 367, plus (10000 - 6500)
                ' × 0.0833 = 291.55, rounds to 659. With the 541 pension share this gives 1200,
                ' the full-rate amount.
                intEmployerTotalPF = dblErrorMonthlyGrandTotalAmt * ((Me.dblBranchPFContributionRate - 8.33) / 100)
                dblExcessWagesPFAmt = (dblErrorMonthlyGrandTotalAmt - 6500) * 0.0833
            End If
            ' The running employer total is rounded again before each addition, so it stays a
            ' whole number.
            dblEmployerGrandTotalAmt = (Math.Round(dblEmployerGrandTotalAmt)) + Math.Round(intEmployerTotalPF + dblExcessWagesPFAmt, 0)
            ' A flat 541 is round(6500 × 0.0833) = round(541.45). It is added for every row of
            ' this loop under 58.
            If intOver58 < 58 Then dblPensionFundGrandTotalAmt = Math.Round(dblPensionFundGrandTotalAmt) + 541
            intCtr = intCtr + 1

        End While
        sqlReaderTPForms.Close()
        sprPartcularDetails_Sheet1.Cells(0, 1).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value), 0)
        sprPartcularDetails_Sheet1.Cells(1, 1).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(1, 1).Value), 0)
        sprPartcularDetails_Sheet1.Cells(2, 1).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(2, 1).Value), 0)
        ' Forces employer plus pension to equal the full-rate total; both branches reduce to
        ' employer = full-rate total - pension. Example: employer 660, pension 541, full-rate 1200
        ' gives 660 - 1 = 659.
        If dblEmployerGrandTotalAmt + dblPensionFundGrandTotalAmt <> dblErrorEmployerGrandTotalAmt Then
            If dblErrorEmployerGrandTotalAmt > dblEmployerGrandTotalAmt + dblPensionFundGrandTotalAmt Then
                dblEmployerGrandTotalAmt = dblEmployerGrandTotalAmt + (dblErrorEmployerGrandTotalAmt - (dblEmployerGrandTotalAmt + dblPensionFundGrandTotalAmt))
            ElseIf dblEmployerGrandTotalAmt + dblPensionFundGrandTotalAmt > dblErrorEmployerGrandTotalAmt Then
                dblEmployerGrandTotalAmt = dblEmployerGrandTotalAmt - (dblEmployerGrandTotalAmt + dblPensionFundGrandTotalAmt - dblErrorEmployerGrandTotalAmt)
            End If
        End If
        ' Columns 2 and 4 of row 0 show the full-rate total, columns 3 and 5 show the employer
        ' share, and row 1 shows the pension share.
        sprPartcularDetails_Sheet1.Cells(0, 2).Value = Math.Round(dblErrorEmployerGrandTotalAmt)
        sprPartcularDetails_Sheet1.Cells(0, 4).Value = Math.Round(dblErrorEmployerGrandTotalAmt)
        sprPartcularDetails_Sheet1.Cells(0, 3).Value = Math.Round(dblEmployerGrandTotalAmt)
        sprPartcularDetails_Sheet1.Cells(0, 5).Value = Math.Round(dblEmployerGrandTotalAmt)
        sprPartcularDetails_Sheet1.Cells(1, 3).Value = Math.Round(dblPensionFundGrandTotalAmt)
        sprPartcularDetails_Sheet1.Cells(1, 5).Value = Math.Round(dblPensionFundGrandTotalAmt)
        ' Row 2 charges are 0.5% of the capped wage total; for example, a capped total of 13000
        ' gives 65.
        sprPartcularDetails_Sheet1.Cells(2, 5).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(2, 1).Value) * 0.005)
        sprPartcularDetails_Sheet1.Cells(2, 3).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(2, 1).Value) * 0.005)
        ' Columns 6 and 7 use the uncapped total in row 0: 1.1% in row 0 and 0.01% in row 2. For
        ' 16000 these give 176 and round(1.6) = 2.
        sprPartcularDetails_Sheet1.Cells(0, 6).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value) * 0.011)
        sprPartcularDetails_Sheet1.Cells(2, 6).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value) * 0.0001)
        sprPartcularDetails_Sheet1.Cells(0, 7).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value) * 0.011)
        sprPartcularDetails_Sheet1.Cells(2, 7).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value) * 0.0001)
Calculate:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        ' Reached both on normal completion and after an error, so a reader left open by a failure
        ' is closed here.
        If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        Exit Sub
LogErr:
        ' The error is logged with the method name, then Resume jumps to the cleanup label and the
        ' method exits without rethrowing.
        LogError(Err.Description, "frmForm12A - LoadEmployerWages", True)
        Resume Calculate

    End Sub

    ''' <summary>
    ''' Returns whole years from dtFrom to dtTo, counting a year only once its anniversary has been
    ''' reached.
    ''' </summary>
    Private Function CompletedYears(ByVal dtFrom As Date, ByVal dtTo As Date) As Integer
        Dim intYears As Integer = dtTo.Year - dtFrom.Year
        ' If the anniversary in dtTo's year is still ahead, the plain year difference is one too
        ' many. Example: a birthday one day after dtTo in a year 58 years later gives 58 - 1 = 57.
        If dtFrom.AddYears(intYears) > dtTo Then intYears = intYears - 1
        Return intYears
    End Function

End Class
