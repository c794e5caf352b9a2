' Computes employer provident-fund totals for one salary month from [Monthly Salary Details] and
' writes them into the sprPartcularDetails grid. LoadEmployerWagesNew reads employees in two
' passes that share one branch or registration-number filter: first those with wages up to 15000,
' then those above 15000. Both passes add into the same running totals and into column 1 of the
' sheet. The contribution rate is looked up once in frmOrganisationIndex.dsPFMaster. The split
' totals are then balanced against the employer amount before the charge cells are derived from
' the wage cells.
Imports BrivoTra.clsExcelReports
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports FarPoint.Win
Imports TeamNet.Data.FileExport
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Partial Public Class frmForm12A
    Inherits System.Windows.Forms.Form

    Private Sub LoadEmployerWagesNew()
        ' Any runtime error jumps to ErrHand1, which logs it and resumes at ErrHand. The normal
        ' path also falls through to ErrHand, so that cleanup runs on both paths.
        On Error GoTo ErrHand1
        Dim strState As String
        Dim strBranchList As String
        ' The label stays visible after the method returns, to show that the grid was filled by
        ' this computation.
        lblStatus.Text = "Filled from Computation"
        lblStatus.Visible = True

        'Variables for storing Wages, PF, FPF and EPF amounts.
        Dim dblNoOfDays As Double
        Dim dblPF As Double
        Dim dblFPF As Double
        Dim dblEPF As Double
        ' Both employer totals receive the same per-row additions. The PF total also has (wages -
        ' 15000) * 0.0116 taken off for second-pass rows under 58, and dblEPFDifference collects
        ' exactly the amount taken off.
        Dim dblEmployerPFAmt As Double
        Dim dblEmployerEPFAmt As Double
        Dim dblEPFDifference As Double
        Dim intAge As Integer

        Dim arr() As String
        Dim i As Integer
        Dim j As Integer

        Dim strFixedPFWagesComponent As Double
        Dim strVariablePFWagesComponent As Double

        ' Builds a quoted SQL list from the comma-separated text and drops entries equal to ALL in
        ' any case. Single quotes are doubled, so "A,B'C" becomes 'A','B''C'. Spaces around
        ' entries are kept as typed.
        arr = Split(txtChallanBranch.Text, ",")
        For i = 0 To arr.Length - 1
            If UCase(arr(i)) <> "ALL" Then
                If strState = "" Then
                    strState = "'" & Replace(arr(i), "'", "''") & "'"
                Else
                    strState = strState & ",'" & Replace(arr(i), "'", "''") & "'"
                End If
            End If
        Next

        ' Starts at index 1, so item 0 of the checked list never enters the branch list.
        For i = 1 To chklstBranchList.Items.Count - 1
            If strBranchList = "" Then
                strBranchList = "'" & Replace(CStr(chklstBranchList.Items.Item(i)), "'", "''") & "'"
            Else
                strBranchList = strBranchList & ",'" & Replace(CStr(chklstBranchList.Items.Item(i)), "'", "''") & "'"
            End If
        Next

        ' First pass covers employees of this deductor whose wage for the chosen FY and month is
        ' above 0 and at most 15000, with a positive PF.
        StrSql = "select IsNull(p.DOB,'') as DOB,p.EmployeeId,q.* from [EmployeeInfo] p Right Join (Select EmployeeId,Wages From [Monthly Salary Details] Where DeductorAssesseeNo= '" & intDeductorAssesseeNo.ToString & "' And FY=@FY And  Upper(SalMonth)=@SalMonth And Wages > 0 And Wages Is Not Null And Wages <= 15000 And PF > 0 And PF Is Not Null And EmployeeId In (select Distinct EmployeeId from EmployeeInfo where DeductorId = '" & intDeductorId.ToString & "') )q on p.EmployeeId = q.EmployeeId where p.DeductorId = '" & intDeductorId.ToString & "' "
        ' The filter comes from the state checkbox, then the registration-number checkbox, and is
        ' empty if neither is checked. The contribution rate is chosen in the same branches.
        If chkStateWise.Checked Then
            Select Case Trim(strState)
                Case "", "ALL"
                    ' With no branch named in the text box, the whole branch list is used, but
                    ' only when a state is selected.
                    If cboState.SelectedIndex >= 0 Then
                        StrSql = StrSql & " And q.EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strBranchList & "))"
                    Else
                        StrSql = StrSql & ""
                    End If
                Case Else
                    StrSql = StrSql & " And q.EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strState & "))"
            End Select
            ' The rate is read from the first dsPFMaster row matching the state. A missing row or
            ' a DBNull rate gives 12.
            If frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & cboState.Text & "'").Length > 0 Then
                dblBranchPFContributionRate = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & cboState.Text & "'")(0)("PFContributionRate")), 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFState='" & cboState.Text & "'")(0)("PFContributionRate"))
            Else
                dblBranchPFContributionRate = 12
            End If
        ElseIf chkRegistrationNoWise.Checked Then
            Select Case cboRegistrationNo.SelectedIndex
                Case -1
                    StrSql = StrSql & ""
                Case Else
                    StrSql = StrSql & " And q.EmployeeID In (Select EmployeeID From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & " And State IN (Select PFState From [Deductor PF Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And PFRegistrationNo = @RegNo))"
            End Select
            If frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFRegistrationNo='" & cboRegistrationNo.Text & "'").Length > 0 Then
                dblBranchPFContributionRate = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFRegistrationNo='" & cboRegistrationNo.Text & "'")(0)("PFContributionRate")), 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("PFRegistrationNo='" & cboRegistrationNo.Text & "'")(0)("PFContributionRate"))
            Else
                dblBranchPFContributionRate = 12
            End If
        Else
            ' With neither checkbox set, the rate comes from the first row whose PFState is null,
            ' again defaulting to 12.
            If frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'").Length > 0 Then
                dblBranchPFContributionRate = IIf(IsDBNull(frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0)("PFContributionRate")), 12, frmOrganisationIndex.dsPFMaster.Tables(0).Select("ISNULL(PFState,'Null Column')='Null Column'")(0)("PFContributionRate"))
            Else
                dblBranchPFContributionRate = 12
            End If
        End If
        ' @RegNo is always supplied, even when the SQL text does not reference it.
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboAY.Text, 4))
        sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
        sqlCmdTPForms.Parameters.AddWithValue("@RegNo", cboRegistrationNo.Text)
        ' A timeout of 0 lets the query run without a time limit.
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

        j = 0
        Do While sqlReaderTPForms.Read
            intAge = 0
            ' A null DOB is replaced by today, which gives age 0. The age counts completed years,
            ' so DOB 31-Dec-1966 checked on 1-Jan-2024 gives 57.
            If IIf(IsDBNull(sqlReaderTPForms("DOB")) = True, DateTime.Now, sqlReaderTPForms("DOB")) <> Nothing Then
                If IsDate(IIf(IsDBNull(sqlReaderTPForms("DOB")) = True, DateTime.Now, sqlReaderTPForms("DOB"))) = True Then
                    intAge = DateDiff(DateInterval.Year, DateValue(IIf(IsDBNull(sqlReaderTPForms("DOB")) = True, DateTime.Now, sqlReaderTPForms("DOB"))), Today)
                    If DateValue(IIf(IsDBNull(sqlReaderTPForms("DOB")) = True, DateTime.Now, sqlReaderTPForms("DOB"))).AddYears(intAge) > Today Then intAge = intAge - 1
                End If
            End If
            dblNoOfDays = 0
            ' j counts first-pass rows, so the box ends holding the first-pass count. The second
            ' pass adds to it.
            txtTotalNoOfEmployees.Text = j + 1
            ' Row 0 takes row 1 plus this wage, then rows 1 and 2 copy row 0, so all three hold
            ' the running total. For wages 10000 and 12000 with row 1 starting empty, every row
            ' ends at 22000.
            sprPartcularDetails_Sheet1.Cells(0, 1).Value = Val(sprPartcularDetails_Sheet1.Cells(1, 1).Value) + Math.Round(Val(IIf(IsDBNull(sqlReaderTPForms("Wages")), 0, sqlReaderTPForms("Wages"))))       'Fixed wages component
            dblNoOfDays = Math.Round(Val(IIf(IsDBNull(sqlReaderTPForms("Wages")), 0, sqlReaderTPForms("Wages"))))
            ' This pass uses a fixed 12% for both employer totals, not
            ' dblBranchPFContributionRate.
            dblEmployerEPFAmt = dblEmployerEPFAmt + Math.Round(dblNoOfDays * 0.12)
            dblEmployerPFAmt = dblEmployerPFAmt + Math.Round(dblNoOfDays * 0.12)
            sprPartcularDetails_Sheet1.Cells(1, 1).Value = Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value)
            sprPartcularDetails_Sheet1.Cells(2, 1).Value = Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value)
            ' At 58 or older the whole rate goes to dblFPF. Younger rows split it: for wage 10000
            ' and rate 12, dblFPF gains 1200 - 833 = 367 and dblEPF gains 833.
            If intAge >= 58 Then
                dblFPF = dblFPF + Math.Round((dblNoOfDays * dblBranchPFContributionRate / 100), 0)           'Fixed amount
            Else
                dblFPF = dblFPF + Math.Round((dblNoOfDays * dblBranchPFContributionRate / 100), 0) - Math.Round(dblNoOfDays * 0.0833, 0)           'Fixed amount
                dblEPF = dblEPF + Math.Round(dblNoOfDays * 0.0833, 0)
            End If
            j = j + 1
        Loop
        sqlReaderTPForms.Close()
        sqlCmdTPForms = Nothing
        StrSql = Nothing

        'Fetching wages, PF, FPF and EPF of employees having wages greater than Rs.15000/-
        StrSql = "select IsNull(p.DOB,'')as DOB,p.EmployeeId,q.* from [EmployeeInfo] p Right Join (Select EmployeeId,Wages From [Monthly Salary Details] Where DeductorAssesseeNo= '" & intDeductorAssesseeNo.ToString & "' And FY=@FY And  Upper(SalMonth)=@SalMonth And Wages > 15000 And PF > 0 And PF Is Not Null And EmployeeId In (select Distinct EmployeeId from EmployeeInfo where DeductorId = '" & intDeductorId.ToString & "') )q on p.EmployeeId = q.EmployeeId where p.DeductorId = '" & intDeductorId.ToString & "' "
        ' The filter repeats the first pass. The rate set there is reused, so it is not looked up
        ' again.
        If chkStateWise.Checked Then
            Select Case Trim(strState)
                Case "", "ALL"
                    If cboState.SelectedIndex >= 0 Then
                        StrSql = StrSql & " And q.EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strBranchList & "))"
                    Else
                        StrSql = StrSql & ""
                    End If
                Case Else
                    StrSql = StrSql & " And q.EmployeeID In (Select EmployeeId From [EmployeeInfo] Where DeductorId=" & intDeductorId.ToString & " And Upper(Branch) In (" & strState & "))"
            End Select
        ElseIf chkRegistrationNoWise.Checked Then
            Select Case cboRegistrationNo.SelectedIndex
                Case -1
                    StrSql = StrSql & ""
                Case Else
                    StrSql = StrSql & " And q.EmployeeID In (Select EmployeeID From EmployeeInfo Where DeductorId=" & intDeductorId.ToString & " And State IN (Select PFState From [Deductor PF Details] Where DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " And PFRegistrationNo = @RegNo))"
            End Select
        End If
        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
        sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboAY.Text, 4))
        sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
        sqlCmdTPForms.Parameters.AddWithValue("@RegNo", cboRegistrationNo.Text)
        sqlCmdTPForms.CommandTimeout = 0
        sqlReaderTPForms = sqlCmdTPForms.ExecuteReader

        ' dblNoOfDays holds the rounded wage of the current row, not a day count.
        strFixedPFWagesComponent = 0
        strVariablePFWagesComponent = 0
        dblPF = 0
        j = 0
        dblNoOfDays = 0
        Do While sqlReaderTPForms.Read
            intAge = 0
            If IIf(IsDBNull(sqlReaderTPForms("DOB")) = True, DateTime.Now, sqlReaderTPForms("DOB")) <> Nothing Then
                If IsDate(IIf(IsDBNull(sqlReaderTPForms("DOB")) = True, DateTime.Now, sqlReaderTPForms("DOB"))) = True Then
                    intAge = DateDiff(DateInterval.Year, DateValue(IIf(IsDBNull(sqlReaderTPForms("DOB")) = True, DateTime.Now, sqlReaderTPForms("DOB"))), Today)
                    If DateValue(IIf(IsDBNull(sqlReaderTPForms("DOB")) = True, DateTime.Now, sqlReaderTPForms("DOB"))).AddYears(intAge) > Today Then intAge = intAge - 1
                End If
            End If
            j = j + 1
            dblNoOfDays = Math.Round(Val(IIf(IsDBNull(sqlReaderTPForms("Wages")), 0, sqlReaderTPForms("Wages"))))

            'Employer PF and EPF Amount.
            dblEmployerPFAmt = dblEmployerPFAmt + Math.Round((dblNoOfDays * (dblBranchPFContributionRate) / 100))
            ' Unlike the first pass, the employer totals here use the looked-up rate on the full
            ' wage.
            dblEmployerEPFAmt = dblEmployerEPFAmt + Math.Round((dblNoOfDays * (dblBranchPFContributionRate) / 100))

            ' Rows 1 and 2 grow by 15000 per employee, while row 0 grows by the full wage. A
            ' single wage of 20010 adds 15000, 15000 and 20010.
            sprPartcularDetails_Sheet1.Cells(1, 1).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(1, 1).Value) + 15000)    'Fixed PF wages component
            sprPartcularDetails_Sheet1.Cells(2, 1).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(2, 1).Value) + 15000, 0) 'Fixed FVF PF wages component
            sprPartcularDetails_Sheet1.Cells(0, 1).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value) + (dblNoOfDays)) 'Variable PF wages component
            txtTotalNoOfEmployees.Text = Val(txtTotalNoOfEmployees.Text) + 1
            strFixedPFWagesComponent = strFixedPFWagesComponent + dblNoOfDays
            If intAge >= 58 Then
                ' dblPF is overwritten per row, not summed. It is added into dblFPF on the line
                ' after the If.
                dblPF = (dblNoOfDays * (dblBranchPFContributionRate) / 100)
                strVariablePFWagesComponent = 0
                dblEPFDifference = Math.Round(dblEPFDifference)
            Else
                ' For wage 20010, rate 12, age 40: dblPF = 734.367 and the variable part = 5010 *
                ' 0.0833 = 417.333, so 1152 goes to dblFPF. The employer PF total loses 58.116,
                ' which dblEPFDifference gains.
                dblPF = dblNoOfDays * ((dblBranchPFContributionRate - 8.33) / 100)
                strVariablePFWagesComponent = (dblNoOfDays - 15000) * 0.0833
                dblEmployerPFAmt = dblEmployerPFAmt - ((dblNoOfDays - 15000) * 0.0116)
                dblEPFDifference = dblEPFDifference + ((dblNoOfDays - 15000) * 0.0116)
            End If
            ' The running total is rounded before each addition, so no fraction carries between
            ' rows.
            dblFPF = Math.Round(dblFPF) + Math.Round((dblPF + strVariablePFWagesComponent), 0)
            ' 1250 is 8.33% of 15000, rounded, and it is added for every row under age 58 in this pass.
            If intAge < 58 Then dblEPF = Math.Round(dblEPF) + Math.Round(1250)
            j = j + 1
        Loop
        sqlReaderTPForms.Close()

        ' Row 0 can hold a fractional sum only if the wages were fractional, so it is rounded
        ' before display.
        sprPartcularDetails_Sheet1.Cells(0, 1).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value), 0)       'Variable PF wages component
        sprPartcularDetails_Sheet1.Cells(1, 1).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(1, 1).Value), 0)
        sprPartcularDetails_Sheet1.Cells(2, 1).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(2, 1).Value), 0)

        'Balancing Employer PF and EPF Amount.
        If dblFPF + dblEPF <> dblEmployerEPFAmt Then
            ' Either branch leaves dblFPF = dblEmployerEPFAmt - dblEPF, so the two split totals
            ' always add up to the employer amount. Continuing the 20010 example: 1152 + 1250 =
            ' 2402 against 2401, so dblFPF becomes 1151.
            If dblEmployerEPFAmt > dblFPF + dblEPF Then
                dblFPF = dblFPF + (dblEmployerEPFAmt - (dblFPF + dblEPF))
            Else
                If dblFPF + dblEPF > dblEmployerEPFAmt Then
                    dblFPF = dblFPF - ((dblFPF + dblEPF) - dblEmployerEPFAmt)
                End If
            End If
        End If

        ' Row 0 takes the employer PF and dblFPF totals, and row 1 takes dblEPFDifference and
        ' dblEPF. Columns 2/4 and 3/5 get identical values.
        sprPartcularDetails_Sheet1.Cells(0, 2).Value = Math.Round(dblEmployerPFAmt)
        sprPartcularDetails_Sheet1.Cells(0, 4).Value = Math.Round(dblEmployerPFAmt)
        sprPartcularDetails_Sheet1.Cells(1, 2).Value = Math.Round(dblEPFDifference)
        sprPartcularDetails_Sheet1.Cells(1, 4).Value = Math.Round(dblEPFDifference)

        sprPartcularDetails_Sheet1.Cells(0, 3).Value = Math.Round(dblFPF)
        sprPartcularDetails_Sheet1.Cells(0, 5).Value = Math.Round(dblFPF)
        sprPartcularDetails_Sheet1.Cells(1, 3).Value = Math.Round(dblEPF)
        sprPartcularDetails_Sheet1.Cells(1, 5).Value = Math.Round(dblEPF)

        ' The year text is compared as a string, not as a number, so it must keep the same
        ' "yyyy-yyyy" layout for the order to hold.
        If cboAY.Text >= "2019-2020" Then
            ' Admin charges use row 2, the capped wage total, while the EDLI cells use row 0, the
            ' full wage total. For row 2 = 37000 this gives 185.
            sprPartcularDetails_Sheet1.Cells(2, 5).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(2, 1).Value) * 0.005)  'EPF-Admin Charges
            sprPartcularDetails_Sheet1.Cells(2, 3).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(2, 1).Value) * 0.005)  'EPF-Admin Charges

            sprPartcularDetails_Sheet1.Cells(0, 6).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value) * 0.011)  'EDLI-Admin Charges
            sprPartcularDetails_Sheet1.Cells(2, 6).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value) * 0.0001)  'EDLI-Admin Charges

            sprPartcularDetails_Sheet1.Cells(0, 7).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value) * 0.011)  'EDLI-Inspection Charges
            sprPartcularDetails_Sheet1.Cells(2, 7).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value) * 0.0001)  'EDLI-Inspection Charges
        Else
            sprPartcularDetails_Sheet1.Cells(2, 5).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(2, 1).Value) * 0.005)  'EPF-Admin Charges
            sprPartcularDetails_Sheet1.Cells(2, 3).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(2, 1).Value) * 0.005)  'EPF-Admin Charges

            ' In the older branch the row 2 charge cells are set to 0 rather than computed.
            sprPartcularDetails_Sheet1.Cells(0, 6).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value) * 0.005)  'EDLI-Admin Charges
            sprPartcularDetails_Sheet1.Cells(2, 6).Value = 0

            sprPartcularDetails_Sheet1.Cells(0, 7).Value = Math.Round(Val(sprPartcularDetails_Sheet1.Cells(0, 1).Value) * 0.005)  'EDLI-Inspection Charges
            sprPartcularDetails_Sheet1.Cells(2, 7).Value = 0
        End If
' Shared exit: clears the command and SQL text, closes the reader and restores the cursor. On the
' normal path the reader has already been closed once.
ErrHand:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
ErrHand1:
        ' The third argument is passed as True. The message records the form and method names.
        LogError(Err.Description, "frmForm12A - LoadEmployerWagesNew", True)
        Resume ErrHand


    End Sub

End Class
