Imports System.IO
Imports System.Math
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType


Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a payslip on frmPaySlip's spread from the Payslip.xml template, then mails it or
    ''' prints it. After the licence, permission, focus and empty-summary checks it calls
    ''' GeneratePayslip and reads the employee's joined earning and deduction rows into EmpAttr. It
    ''' inserts detail rows to fit the larger head count, replaces the header placeholders and
    ''' writes the detail lines and totals. It then appends the optional leave, advance, loan and
    ''' signature sections. It relies on state shared with other methods, including blnSpreadReport,
    ''' strSelectSum, dsPayScale, dsEmployee and the payment summary and attendance sheets on this
    ''' form.
    ''' </summary>
    Private Sub GenerateCustomizePayslipSelectedVeltetra()
        ' A runtime error anywhere below jumps to Err1, which logs it and resumes at Skip1. A
        ' failure part-way therefore leaves frmPaySlip holding whatever had been written so far,
        ' and the mail or print step at the end does not run.
        On Error GoTo Err1
        Dim Col As Integer
        Dim sprBasicInfo As FarPoint.Win.Spread.CellType.TextCellType
        Dim intCountNoOfRows As Integer
        Dim intRows As Integer

        ' Wrapping text lets the advance and loan table captions span several lines, and
        ' GetPreferredHeight later sizes their rows to fit.
        sprBasicInfo = New FarPoint.Win.Spread.CellType.TextCellType
        With sprBasicInfo
            .WordWrap = True
            .Multiline = True
        End With
        ' These are the filter and sort strings passed to dsPayScale.Select. They are assigned
        ' inside the Gross Pay placeholder cases and again before the detail lines of each block,
        ' so the most recent assignment is the one a lookup uses.
        Dim strFilterBasicDetails As String = ""
        Dim strSortBasicDetails As String = ""

        ' CheckDatabaseConnection is called ahead of every query in this method, right before
        ' cnTpForms is handed to an adapter or command.
        CheckDatabaseConnection()
        ' An expired demo licence stops here, before any database read.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            ' The message box is the sole feedback for an expired licence. The method returns
            ' before the cursor changes or any query runs.
            MsgBox("Demo Expired. To activate TaxPro EnetrPrize contact Example Software Pvt. Ltd." & vbNewLine & _
                   "Ph: (0000) 5550100(100 lines)", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Read-only users without admin level cannot generate payslips.
        If blnReadOnly = True And blnAdminLevel = False Then
            ' The return is silent. Neither flag is set in this method; both are read as they
            ' stand.
            Exit Sub
        End If

        ' The wait cursor is set after the licence and permission exits, so those two return with
        ' the cursor untouched. The two early returns below reset it themselves, and Skip1 resets
        ' it at the end.
        Me.Cursor = Cursors.WaitCursor
        ' The adapter created here is replaced before use by the one built for the attendance
        ' register query below.
        Dim adAdvanceSummary As New SqlClient.SqlDataAdapter
        Dim adFbtSummary As SqlClient.SqlDataAdapter
        ' ds receives one table, AttendanceDetails, so the Total Overtime Hrs placeholder can read
        ' it as ds.Tables(0).
        Dim ds As DataSet

        ds = New DataSet

        ' Nothing is generated while the attendance register has focus.
        If Me.ActiveControl.Name = "sprAttaindenceReg" Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' An empty payment summary has no active row whose column 0 could supply the EmployeeID
        ' used by the per-employee queries, so the method returns before running any of them.
        If sprpaymentSummary_Sheet1.NonEmptyRowCount = 0 Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' The flag is True only for the duration of the GeneratePayslip call below.
        blnSpreadReport = True

        ' The month's attendance register feeds the Total Overtime Hrs placeholder. The month is
        ' compared in upper case on both sides.
        StrSql = "Select * From [Employee Attaindence Register] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & _
                 " And AY=@AY And Upper(MonthName)=@MonthName"
        CheckDatabaseConnection()
        ' The month and AY are passed as parameters. The deductor numbers are concatenated into
        ' the SQL text as integers.
        adAdvanceSummary = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        ' AY is the first four characters of the financial-year text.
        adAdvanceSummary.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        adAdvanceSummary.SelectCommand.Parameters.AddWithValue("@MonthName", UCase(cboMonth.Text))
        ds.Clear()
        adAdvanceSummary.Fill(ds, "AttendanceDetails")

        ' Builds the year-to-date SUM list in the shared strSelectSum before GeneratePayslip is
        ' called. This method does not read it again.
        If blnPrintYtoDDetailsInPayslip = True Then
            ' The list opens with fixed deduction sums plus LeaveEncashment. Each is aliased to
            ' its own name except LoanInstallment, which is aliased LoanInstallemnt as written.
            strSelectSum = "Select Sum(PF) As PF,Sum(ESIC) AS ESIC,Sum(PT) As PT , Sum(TDS) As TDS,Sum(Advance) As Advance,Sum(LoanInstallment) As LoanInstallemnt,Sum(AdditionalFixDeduction) As AdditionalFixDeduction,Sum(LeaveEncashment) As LeaveEncashment"
            ' SpCommission and Overtime are added only when their options are set, so the column
            ' list of strSelectSum varies with these two flags.
            If SpecialCommissionApplicable = True Then
                strSelectSum = strSelectSum & ",Sum(SpecialCommission) As SpCommission"
            End If
            If blnShowOvertimeColumn = True Then
                strSelectSum = strSelectSum & ",Sum(Overtime) As Overtime "
            End If
            ' Earning columns run from 6 up to the gross salary column and are aliased A plus the
            ' column index, so column 7 becomes A7. Header text in row 1 is bracketed as a column
            ' name, so it must match a column of the summed table.
            For Col = 6 To intGrossSalaryColumn - 1
                ' strSelectSum already holds the fixed sums at this point, so each earning column
                ' is appended with a leading comma.
                If strSelectSum = "" Then
                    strSelectSum = "Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, Col).Text & "]) AS A" & Col.ToString
                Else
                    strSelectSum = strSelectSum & ",Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, Col).Text & "]) As A" & Col.ToString
                End If
            Next
            ' Deduction columns run from just after gross salary up to the PF column and are
            ' aliased D plus the column index.
            For Col = intGrossSalaryColumn + 1 To intPFColumn - 1
                ' The same append rule applies to deductions. When intPFColumn equals
                ' intGrossSalaryColumn + 1 the loop runs zero times and no D aliases are added.
                If strSelectSum = "" Then
                    strSelectSum = "Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, Col).Text & "]) As D" & Col.ToString
                Else
                    strSelectSum = strSelectSum & ",Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, Col).Text & "]) As D" & Col.ToString
                End If
            Next
        End If
        ' The mail-or-print choice is captured before GeneratePayslip runs, and the branch at the
        ' end uses this copy.
        Dim blnSendemail As Boolean = IIf(blnEmailPayslip = True, True, False)
        ' GeneratePayslip runs while blnSpreadReport is True and strSelectSum holds the
        ' year-to-date list. The report tables read below are queried only after it returns.
        GeneratePayslip()
        ' If GeneratePayslip raises an error, control passes to Err1 before this reset runs.
        blnSpreadReport = False

        Dim objCmd As New SqlClient.SqlCommand
        Dim dsAttrReader As SqlClient.SqlDataReader
        ' EmpAttr is the source for the header placeholders, the block loop and the detail lines,
        ' which all filter its first table by EmployeeID.
        Dim EmpAttr As New DataSet


        EmpAttr.Clear()
        ' Deductor type 0 runs a query without the @EmpID filter and returns every employee in the
        ' report tables, joined with TDS and pay scale data. The @EmpID parameter added below is
        ' simply not referenced by that text.
        If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
            ' Read from the inside out. S joins the report salary and basic tables by EmployeeID,
            ' and N adds TDS figures with TaxDeducted. Y left-joins N onto S. X is right-joined to
            ' Y, and the WHERE on X keeps the salary detail whose MonthNo is the latest up to the
            ' selected month, in the latest AY not after @FY. W is then left-joined to pay scales
            ' by name. Because that WHERE tests X's columns, rows without a salary detail match
            ' drop out.
            StrSql = "Select W.*,Z.* From   (select X.EmployeeID As PBID ,X.PayScaleRange,X.MonthName,Y.* " & _
                    "From [Deductor Salray Detail] X RIGHT JOIN  (Select S.*,N.*" & _
                    " From (SELECT  B.EmployeeId ,B.Designation,B.Location,B.EmployeeName,B.WorkingDays,B.PresentDays," & _
                    " B.Leaves,B.PaymentDate,B.PaymentMode,B.PFNo," & _
                    " B.GrossEarning,B.ExempUs10,B.DedUs16iii,B.Dedus80,B.DedUChVIA,B.HSgLoanInt,B.Tax,B.TaxRecovered,B.Taxpayable," & _
                    "A.IncomeHead,  A.Income,A.DeductionHead,A.Deduction, B.TDS,B.Surcharge,B.EC,B.LoanInstallment,B.Advance,B.strLogoPath,B.EmpID,B.TDSType,B.EmpBankAccNo," & _
                    "B.EmployeeClass,B.NoOfShift,B.ShiftApplicable,A.YtoDFig, A.YtoDDeduction,B.ExtraWorkingDays,B.NoOfWeekDays," & _
                    "B.PayslipInstruction,B.NoOfPaidDays,B.PaidHolidays,B.LayOff,B.CalendarDays,B.Department,B.ESICNo,B.UAN, B.SalaryReceivedDays,B.LeaveName,B.LeaveAvailable," & _
                    "B.LeaveUtilised,B.LeaveBalance,B.BankBranchName" & _
                    " FROM [TaxPro EnterPrize].[dbo].[Report Monthly Salary Details]A,[Report Monthly Basic Details] B" & _
                    " Where   A.EmployeeID=B.EmployeeID" & _
                    " ) S LEFT JOIN   " & _
                    "(Select P.EmployeeID As TaxID ,"

            ' TDSTOPAY uses the year-to-date TDS when it is above 0 and otherwise the estimate, so
            ' 0 and 1500 give 1500. Two nulls give 0.
            StrSql = StrSql & " TDSTOPAY =case when isnull(P.YtoDTDSValue,0)>0  then P.YtoDTDSValue else isnull(P.EstimatedTDSValue,0) End ,P.YtoDTDSValue,M.* From "
            ' TaxDeducted sums TDS for MonthID up to the selected list index, so the list order
            ' must follow the MonthID numbering.
            StrSql = StrSql & " [Employee TDS Computation Details] P " & _
                    "Inner JOIN (Select Sum(TDS) As TaxDeducted,EmployeeID As DeductionID From [Monthly Salary Details]  Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                    " And FY=@FY And MonthID <= " & cboMonth.SelectedIndex.ToString & " Group By EmployeeID ) M On P.EmployeeID=M.DeductionID " & _
                    "Where P. DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And P.FY=@FY ) N On S.EmployeeID = N.TaxId ) Y  On X.EmployeeID = Y.EMployeeID Where X.MonthNo=(Select Max(MonthNO) From [Deductor Salray Detail] Where" & _
                    " DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                    " And EmployeeID=X.EmployeeID And X.AY In  (Select Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                    " And EmployeeID=X.EmployeeID And AY<=@FY) And MonthNo <= " & cboMonth.SelectedIndex.ToString & " ) And X.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " ) W " & _
                     "LEFT JOIN (Select V.PayScaleName,V.Payscale From [Pay Scales List] V  where V.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")  Z On  Z.PayScaleName=W.PayScaleRange"


        Else
            ' Other deductor types read only the selected employee's report rows, which carry no
            ' Payscale column. The Class placeholder handles both shapes.
            StrSql = "SELECT  B.* ,A.* FROM [TaxPro EnterPrize].[dbo].[Report Monthly Salary Details]A,[Report Monthly Basic Details] B" & _
                                " Where A.EmployeeID=B.EmployeeID And A.EmployeeID =  @EmpID" & _
                                " And B.EmployeeID =@EmpID"

        End If


        ' Both query shapes go through this one adapter. The @FY parameter is referenced only by
        ' the deductor type 0 text, and @EmpID only by the other.
        CheckDatabaseConnection()
        Dim DaTDS As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        DaTDS.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        ' Column 0 of the active payment summary row holds the EmployeeID used by every
        ' per-employee query here.
        DaTDS.SelectCommand.Parameters.AddWithValue("@EmpID", sprpaymentSummary_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, 0).Text)
        ' Fill without a table name creates a table called Table, which is why EmpAttr is read as
        ' Tables(0) throughout.
        DaTDS.Fill(EmpAttr)

        ' The distinct earning and deduction heads are counted to size the detail area.
        StrSql = "Select Count(Distinct X.IncomeHead) as Earning, Count(Distinct X.DeductionHead)as Deductions From" & _
                    " (SELECT  A.IncomeHead ,A.DeductionHead" & _
                                " FROM [TaxPro EnterPrize].[dbo].[Report Monthly Salary Details]A,[Report Monthly Basic Details] B" & _
                                " Where   A.EmployeeID=B.EmployeeID  And A.EmployeeID =@EmpID" & _
                                " And B.EmployeeID =@EmpID" & ") As X"


        CheckDatabaseConnection()
        ' objCmd is replaced here by a command on cnTpForms carrying the count query.
        objCmd = New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' A CommandTimeout of 0 lets the command run without a time limit.
        objCmd.CommandTimeout = 0
        objCmd.Parameters.AddWithValue("@EmpID", sprpaymentSummary_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, 0).Text)

        ' Both counts stay 0 when no row is read. In that case the insert loop adds nothing and
        ' the detail loop runs zero times, so r1 keeps its start value and the totals land on row
        ' 18 itself.
        Dim Earning As Short
        Dim Deduction As Short

        ' COUNT(DISTINCT ...) ignores nulls, so rows without a deduction head add nothing to
        ' Deductions. An aggregate with no GROUP BY returns one row even when nothing matches,
        ' with both counts 0.
        dsAttrReader = objCmd.ExecuteReader
        If dsAttrReader.HasRows = True Then
            If dsAttrReader.Read Then
                ' A null count is read as 0.
                Earning = IIf(IsDBNull(dsAttrReader("Earning")) = True, 0, dsAttrReader("Earning"))
                Deduction = IIf(IsDBNull(dsAttrReader("Deductions")) = True, 0, dsAttrReader("Deductions"))
            End If
        End If
        ' The reader is closed before the next command uses cnTpForms. ADO.NET allows one open
        ' reader per connection unless multiple active result sets are enabled.
        dsAttrReader.Close()

        ' The flag is set before frmPaySlip is shown and is not cleared in this method.
        blnGeneratePayslipForAll = True

        ' Showing the form creates it and its controls, and hiding it at once lets the sheets be
        ' built unseen.
        frmPaySlip.Show()
        ' Hiding the form keeps the build off screen. The print branch at the end prints and then
        ' closes it, while the mail branch leaves it hidden and open.
        frmPaySlip.Visible = False
        ' A row count of 0 empties sprPayslip's current sheet before its sheets are replaced
        ' below.
        frmPaySlip.sprPayslip_Sheet1.RowCount = 0
        Dim sprtempPaySlip As FpSpread
        Dim sprSerializePS As SpreadSerializer
        Dim StreamPaySlip As Stream

        ' sprtempPaySlip is an off-screen spread that serves as the load target for the XML
        ' layout. Its active sheet is then handed to the payslip form.
        sprtempPaySlip = New FpSpread
        sprSerializePS = New SpreadSerializer
        ' The layout comes from Payslip.xml in the start-up folder. FileMode.Open throws when the
        ' file is absent, which ends the method through Err1.
        StreamPaySlip = File.Open(Application.StartupPath.ToString & "\Payslip.xml", FileMode.Open)
        ' OpenXml is a shared method called through the type name. It reads the layout from the
        ' open stream into sprtempPaySlip.
        SpreadSerializer.OpenXml(sprtempPaySlip, StreamPaySlip)
        frmPaySlip.sprPayslip.Sheets.Clear()
        ' After this, sprPayslip holds exactly one sheet, the loaded template, which is why
        ' Sheets(0) below refers to it.
        frmPaySlip.sprPayslip.Sheets.Add(sprtempPaySlip.ActiveSheet)

        ' Without this option, sprPayslipOther keeps whatever sheet it already had, and every
        ' later write still goes to its ActiveSheet.
        If blnCustomizePayslipVeltetra = True Then
            frmPaySlip.sprPayslip.Visible = False
            frmPaySlip.sprPayslipOther.Visible = True
            ' Later writes address columns 0 to 6, matching this seven-column template. Any other
            ' width leaves sprPayslipOther's current sheet in place.
            If frmPaySlip.sprPayslip.Sheets(0).ColumnCount = 7 Then
                frmPaySlip.sprPayslipOther.Sheets.Clear()
                frmPaySlip.sprPayslipOther.Sheets.Add(sprtempPaySlip.ActiveSheet)
            End If
        End If
        ' AddRows at 18 and CopyRange from 19 need row 19 to exist, which a sheet of 20 or more
        ' rows guarantees. A shorter sheet gets no extra detail rows, and the detail loop then
        ' writes past the single template detail row.
        If frmPaySlip.sprPayslipOther.ActiveSheet.RowCount >= 20 Then
            ' The larger of the two head counts sets the number of detail rows, less the one row
            ' the template already has. A count of 0 or 1 inserts nothing.
            For intRows = 1 To Val(IIf(Earning > Deduction, Earning, Deduction)) - 1

                ' Each pass inserts a blank row at 18, which pushes the existing detail row down
                ' to 19, then copies that row's seven cells back into 18. With 9 earnings against
                ' 6 deductions, 8 inserts give detail rows 18 to 26.
                frmPaySlip.sprPayslipOther.ActiveSheet.AddRows(18, 1)
                ' The final False copies formatting along with the data, so each inserted row
                ' keeps the detail row's borders, fonts and cell types.
                frmPaySlip.sprPayslipOther.ActiveSheet.CopyRange(19, 0, 18, 0, 1, 7, False)

            Next
        End If
        ' The stream is closed here, once the template is loaded and the rows inserted. The rest
        ' of the method works on the sheet alone.
        StreamPaySlip.Close()

        Dim intEmpCnt As Short
        ' This must equal the insert position used above. The detail loop starts here and ends one
        ' row above the totals row.
        intEmpCnt = 18
        ' Row 4 column 0 gets the period range appended to its template text.
        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(4, 0).Text = frmPaySlip.sprPayslipOther.ActiveSheet.Cells(4, 0).Text & Space(1) & "from" & Space(1) & lblPeriodFrom.Text & Space(1) & "to" & Space(1) & lblPeriodTo.Text
        ' When the month list starts at MAR the index threshold moves up by one. Indices past the
        ' threshold take the last four characters of the financial-year text and the others the
        ' first four.
        If UCase(cboMonth.Items.Item(0)) = "MAR" Then
            ' If the list runs MAR, APR and onward, JAN sits at index 10. It is the first index
            ' past the threshold of 9 and takes the right-hand year.
            If cboMonth.SelectedIndex > 9 Then
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(16, 0).Text = frmPaySlip.sprPayslipOther.ActiveSheet.Cells(16, 0).Text & Space(1) & "For" & Space(1) & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
            Else
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(16, 0).Text = frmPaySlip.sprPayslipOther.ActiveSheet.Cells(16, 0).Text & Space(1) & "For" & Space(1) & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
            End If
        Else
            ' If the list runs APR, MAY and onward, JAN sits at index 9 and takes the last four
            ' characters, while DEC at index 8 takes the first four.
            If cboMonth.SelectedIndex > 8 Then
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(16, 0).Text = frmPaySlip.sprPayslipOther.ActiveSheet.Cells(16, 0).Text & Space(1) & "For" & Space(1) & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
            Else
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(16, 0).Text = frmPaySlip.sprPayslipOther.ActiveSheet.Cells(16, 0).Text & Space(1) & "For" & Space(1) & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
            End If
        End If
        ' The print date goes in the second-to-last row as it stands before the optional sections
        ' add rows.
        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(frmPaySlip.sprPayslipOther.ActiveSheet.RowCount - 2, 1).Text = Format(Date.Now, "dd/MM/yyyy")


        ' rowcnt indexes the employee's EmpAttr rows during the detail loop and restarts at 0 for
        ' each block.
        Dim rowcnt As Short
        Dim intLabelRow As Integer
        Dim dblLeaveBalance As Double
        Dim LeaveBalanceRow As Integer
        Dim LeaveBalanceCol As Integer
        Dim LeavesRow As Integer
        Dim LeavesCol As Integer
        Dim LossWithoutPayRow As Integer
        Dim LossWithoutPayCol As Integer
        Dim NoofPaidDaysRow As Integer
        Dim NoofPaidDaysCol As Integer
        Dim Leaves As Double
        Dim strResult As String
        ' r1 is the sheet row cursor from the detail lines onward. Each optional section advances
        ' it and inserts its rows at the new position.
        Dim r1 As Integer
        ' u holds the EmployeeID of the current block. It starts at 0, and after the loop it still
        ' holds the last employee handled, which the mail branch reads to find the receiver
        ' address.
        Dim u As Integer

        ' -1 marks a placeholder not found in the template.
        dblLeaveBalance = 0
        LeaveBalanceRow = -1
        LeaveBalanceCol = -1
        LeavesRow = -1
        LeavesCol = -1
        LossWithoutPayRow = -1
        LossWithoutPayCol = -1
        NoofPaidDaysRow = -1
        NoofPaidDaysCol = -1
        ' These values are set here, before the employee loop, and are not reset when a new block
        ' starts.
        Leaves = 0
        ' A new block starts whenever EmployeeID differs from the previous row's. u starts at 0,
        ' so rows whose EmployeeID is 0 never open a block. Every block writes into the same sheet
        ' cells.
        For r = 0 To EmpAttr.Tables(0).Rows.Count - 1
            ' The comparison converts the row's EmployeeID to a number. Blocks start at each
            ' change of value, so rows of one employee that are not adjacent in EmpAttr would open
            ' the block again.
            If u <> EmpAttr.Tables(0).Rows(r)("EmployeeID") Then
                u = EmpAttr.Tables(0).Rows(r)("EmployeeID")
                ' Template cells in rows 5 to 15 of columns 1 and 5 hold placeholder labels,
                ' compared in upper case. Each recognised label is replaced by the employee's
                ' value, while LeaveBalance and LossWithoutPay only have their position recorded
                ' for filling later.
                For intLabelRow = 5 To 15
                    ' Labels are looked for in columns 1 and 5 only. Text in other columns of rows
                    ' 5 to 15 stays as the template has it.
                    Dim StrColumvalue As String
                    StrColumvalue = UCase(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text)
                    ' A label matches at most one Case. Text that matches none, or that was
                    ' already replaced by a value in an earlier block, is left alone.
                    Select Case StrColumvalue
                        ' Nothing is written yet, because the balance is summed only after the
                        ' leave section further down.
                        Case UCase("LeaveBalance")
                            LeaveBalanceRow = intLabelRow
                            LeaveBalanceCol = 1

                        Case UCase("UAN")
                            ' Lookups use the employee's first EmpAttr row. The header values
                            ' repeat on every row of the report join.
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("UAN").ToString

                        ' The Employee ID placeholder shows the EmpID column. u holds EmployeeID,
                        ' which groups the blocks and keys every lookup.
                        Case UCase("Employee ID")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("EmpID").ToString

                        Case UCase("Employee Name")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("EmployeeName").ToString

                        Case UCase("Employee Designation")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("Designation").ToString

                        ' Working Location and the plain LOCATION label both read the Location
                        ' column.
                        Case UCase("Working Location")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("Location").ToString

                        Case UCase("Class")
                            ' With deductor type 0 Class shows the pay scale joined by name, and
                            ' otherwise EmployeeClass.
                            If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = IIf(IsDBNull(EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("Payscale")) = True, "", EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("Payscale"))
                            Else
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("EmployeeClass").ToString
                            End If

                        Case UCase("PF A/c No.")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("PFNo").ToString

                        Case UCase("Bank A/c No.")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("EmpBankAccNo").ToString

                        Case UCase("Payment Date")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("PaymentDate").ToString

                        Case UCase("Payment Mode")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("PaymentMode").ToString

                        Case UCase("Working Days")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("WorkingDays").ToString

                        Case UCase("Weekly Offs")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("NoOfWeekDays").ToString

                        Case UCase("Present Days")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("PresentDays").ToString

                        Case UCase("Add. Sal for the Days")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("ExtraWorkingDays").ToString

                        Case UCase("Leaves")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("Leaves").ToString
                            ' Leaves is kept as a number so LW days can be taken off it later.
                            Leaves = Val(EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("Leaves").ToString)
                            LeavesRow = intLabelRow
                            LeavesCol = 1

                        Case UCase("LossWithoutPay")
                            LossWithoutPayRow = intLabelRow
                            LossWithoutPayCol = 1
                        Case UCase("No.of Shifts")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("NoOfShift").ToString
                        Case UCase("Employee Department")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("Department").ToString
                        Case UCase("ESIC Reg. No.")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = IIf(IsDBNull(EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("ESICNo")) = True, "", EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("ESICNo"))
                        Case UCase("No. of Calendar Days")
                            ' The cases from here that assign without ToString are CalendarDays,
                            ' PaidHolidays, NoOfPaidDays, LayOff, Location and SalaryReceivedDays.
                            ' They raise an error on a null value, because DBNull has no
                            ' conversion to text, and the method then ends through Err1.
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("CalendarDays")
                        Case UCase("Paid Holidays")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("PaidHolidays")
                        Case UCase("No. of Paid Days")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("NoOfPaidDays")
                            NoofPaidDaysRow = intLabelRow
                            NoofPaidDaysCol = 1
                        Case UCase("LayOff")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("LayOff")
                        Case "LOCATION"
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("Location")
                        Case UCase("Salary Received for the days")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("SalaryReceivedDays")
                        Case UCase("Father Name")
                            ' These placeholders read dsEmployee by MasterID, so it must already
                            ' hold the employee, or the (0) index raises an error.
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & u.ToString)(0)("FatherName")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & u.ToString)(0)("FatherName"))
                        Case UCase("Joining Date")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & u.ToString)(0)("JoinDate")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & u.ToString)(0)("JoinDate"))
                        Case UCase("Employee PAN")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & u.ToString)(0)("PAN")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & u.ToString)(0)("PAN"))
                        Case UCase("Gross Pay")
                            ' dsPayScale is a shared field. The query runs only while it has no
                            ' table, and after that the loaded rows are reused for every employee
                            ' and later calls.
                            If dsPayScale.Tables.Count = 0 Then
                                adPayScale = Nothing
                                dsPayScale.Clear()


                                ' For the first month with this option set, rows are taken from
                                ' the latest AY up to the year before onward. That year is the
                                ' first four characters of the financial-year text minus one. It
                                ' lets the previous year's last pay scale be found.
                                If blnConsiderLeavesDeductionAsPerLastMonthPayScale = True And cboMonth.SelectedIndex = 0 Then
                                    ' This query inlines the year as a quoted literal. @AY is
                                    ' still added below but this text does not reference it. Both
                                    ' query texts sort newest first, though the lookups below
                                    ' apply their own sort.
                                    StrSql = "Select A.* From " & _
                                       "[Deductor Salray Detail] A   Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                                     " And A.DeductorId=" & intDeductorId.ToString & " And A.AY >=(Select MAX(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                                     " And  DeductorID=" & intDeductorId.ToString & " And AY<='" & CInt(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1 & "' And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                                Else
                                    ' Otherwise only each employee's latest AY that is not after
                                    ' @AY is loaded.
                                    StrSql = "Select A.* From " & _
                                       "[Deductor Salray Detail] A   Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                                     " And A.DeductorId=" & intDeductorId.ToString & " And A.AY =(Select Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                                     " And  DeductorID=" & intDeductorId.ToString & " And AY<=@AY And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                                End If

                                CheckDatabaseConnection()
                                adPayScale = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                                adPayScale.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                                ' Fill adds the PayScale table, so Tables.Count becomes 1. The
                                ' same guard in the column-5 case and before the detail lines then
                                ' skips the reload.
                                adPayScale.Fill(dsPayScale, "PayScale")
                            End If

                            ' An employee with no loaded pay-scale row leaves the Gross Pay cell
                            ' showing the template's placeholder text.
                            If dsPayScale.Tables(0).Select("EmployeeID=" & u.ToString).Length > 0 Then

                                ' The current AY's rows up to the selected month, newest month
                                ' first, are preferred. Failing that, earlier AYs are used, newest
                                ' first. The employee must have a row matching one of the two
                                ' filters for the (0) index to succeed.
                                If dsPayScale.Tables(0).Select("EmployeeID=" & u.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString).Length > 0 Then
                                    ' AY is compared as quoted text. With current-AY rows at
                                    ' MonthNo 0, 1 and 3 and selected index 2, the filter keeps 0
                                    ' and 1, MonthNo DESC puts 1 first, and month 1's GrossSalary
                                    ' is shown.
                                    strFilterBasicDetails = "EmployeeID=" & u.ToString & " And AY ='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString
                                    strSortBasicDetails = "MonthNo DESC"
                                Else
                                    ' The fallback spans every earlier AY loaded. With rows for
                                    ' two earlier years, the latest month of the newer year comes
                                    ' first.
                                    strFilterBasicDetails = "EmployeeID=" & u.ToString & " And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'"
                                    strSortBasicDetails = "AY DESC,MonthNo DESC"
                                End If
                                ' A null GrossSalary shows 0.
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilterBasicDetails, strSortBasicDetails)(0)("GrossSalary")) = True, 0, dsPayScale.Tables(0).Select(strFilterBasicDetails, strSortBasicDetails)(0)("GrossSalary"))
                            End If
                        Case UCase("Total Overtime Hrs")
                            ' The four overtime columns of the attendance register are summed in
                            ' minutes and then shown as hours, each null counting as 0. ds must
                            ' hold an attendance row for the employee, or the (0) index raises an
                            ' error.
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 1).Text = frmImportAttendance.ConvertMinitsToHour(frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("OvertimrHrs")) = True, 0, ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("OvertimrHrs"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("HolidayOTHr")) = True, 0, ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("HolidayOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("WeekdayOffOTHr")) = True, 0, ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("WeekdayOffOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("WeekDayCumHolidayOTHr")) = True, 0, ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("WeekDayCumHolidayOTHr"))))
                    End Select

                    ' This mirrors the column-1 block for the right-hand half of the header. A
                    ' placeholder added to one block must also be added to the other.
                    Select Case UCase(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text)
                        Case UCase("LeaveBalance")
                            ' Positions are recorded in scan order, column 1 before column 5 on
                            ' each row. When a label such as LeaveBalance, Leaves or
                            ' LossWithoutPay appears more than once, the last one found is the one
                            ' filled later.
                            LeaveBalanceRow = intLabelRow
                            LeaveBalanceCol = 5

                        Case UCase("UAN")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("UAN").ToString

                        Case UCase("Employee ID")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("EmpID").ToString

                        Case UCase("Employee Name")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("EmployeeName").ToString

                        Case UCase("Employee Designation")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("Designation").ToString

                        Case UCase("Working Location")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("Location").ToString

                        Case UCase("Class")
                            If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = IIf(IsDBNull(EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("Payscale")) = True, "", EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("Payscale"))
                            Else
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("EmployeeClass").ToString
                            End If

                        Case UCase("PF A/c No.")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("PFNo").ToString

                        Case UCase("Bank A/c No.")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("EmpBankAccNo").ToString

                        Case UCase("Payment Date")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("PaymentDate").ToString

                        Case UCase("Payment Mode")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("PaymentMode").ToString

                        Case UCase("Working Days")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("WorkingDays").ToString

                        Case UCase("Weekly Offs")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("NoOfWeekDays").ToString

                        Case UCase("Present Days")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("PresentDays").ToString

                        Case UCase("Add. Sal for the Days")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("ExtraWorkingDays").ToString

                        Case UCase("Leaves")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("Leaves").ToString
                            Leaves = Val(EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("Leaves").ToString)
                            LeavesRow = intLabelRow
                            LeavesCol = 5

                        Case UCase("LossWithoutPay")
                            LossWithoutPayRow = intLabelRow
                            LossWithoutPayCol = 5
                        Case UCase("No.of Shifts")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("NoOfShift").ToString
                        Case UCase("Employee Department")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("Department").ToString
                        Case UCase("ESIC Reg. No.")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = IIf(IsDBNull(EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("ESICNo")) = True, "", EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("ESICNo"))
                        Case UCase("No. of Calendar Days")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("CalendarDays")
                        Case UCase("Paid Holidays")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("PaidHolidays")
                        Case UCase("No. of Paid Days")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("NoOfPaidDays")
                            NoofPaidDaysRow = intLabelRow
                            NoofPaidDaysCol = 5
                        Case UCase("LayOff")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("LayOff")
                        Case "LOCATION"
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("Location")
                        Case UCase("Salary Received for the days")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = EmpAttr.Tables(0).Select("EmployeeID=" & u.ToString)(0)("SalaryReceivedDays")
                        Case UCase("Father Name")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & u.ToString)(0)("FatherName")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & u.ToString)(0)("FatherName"))
                        Case UCase("Joining Date")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & u.ToString)(0)("JoinDate")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & u.ToString)(0)("JoinDate"))
                        Case UCase("Employee PAN")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & u.ToString)(0)("PAN")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & u.ToString)(0)("PAN"))
                        ' When the column-1 Gross Pay case has already run, dsPayScale has its
                        ' table and this case only reads it.
                        Case UCase("Gross Pay")
                            If dsPayScale.Tables.Count = 0 Then
                                adPayScale = Nothing
                                dsPayScale.Clear()


                                If blnConsiderLeavesDeductionAsPerLastMonthPayScale = True And cboMonth.SelectedIndex = 0 Then
                                    StrSql = "Select A.* From " & _
                                       "[Deductor Salray Detail] A   Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                                     " And A.DeductorId=" & intDeductorId.ToString & " And A.AY >=(Select MAX(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                                     " And  DeductorID=" & intDeductorId.ToString & " And AY<='" & CInt(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1 & "' And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                                Else
                                    StrSql = "Select A.* From " & _
                                       "[Deductor Salray Detail] A   Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                                     " And A.DeductorId=" & intDeductorId.ToString & " And A.AY =(Select Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                                     " And  DeductorID=" & intDeductorId.ToString & " And AY<=@AY And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                                End If

                                CheckDatabaseConnection()
                                adPayScale = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                                adPayScale.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                                adPayScale.Fill(dsPayScale, "PayScale")
                            End If

                            If dsPayScale.Tables(0).Select("EmployeeID=" & u.ToString).Length > 0 Then

                                If dsPayScale.Tables(0).Select("EmployeeID=" & u.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString).Length > 0 Then
                                    strFilterBasicDetails = "EmployeeID=" & u.ToString & " And AY ='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString
                                    strSortBasicDetails = "MonthNo DESC"
                                Else
                                    strFilterBasicDetails = "EmployeeID=" & u.ToString & " And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'"
                                    strSortBasicDetails = "AY DESC,MonthNo DESC"
                                End If
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = IIf(IsDBNull(dsPayScale.Tables(0).Select(strFilterBasicDetails, strSortBasicDetails)(0)("GrossSalary")) = True, 0, dsPayScale.Tables(0).Select(strFilterBasicDetails, strSortBasicDetails)(0)("GrossSalary"))
                            End If
                        Case UCase("Total Overtime Hrs")
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intLabelRow, 5).Text = frmImportAttendance.ConvertMinitsToHour(frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("OvertimrHrs")) = True, 0, ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("OvertimrHrs"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("HolidayOTHr")) = True, 0, ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("HolidayOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("WeekdayOffOTHr")) = True, 0, ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("WeekdayOffOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("WeekDayCumHolidayOTHr")) = True, 0, ds.Tables(0).Select("EmployeeId =" & u.ToString)(0)("WeekDayCumHolidayOTHr"))))
                    End Select

                Next
                ' Row 5 column 6 always receives PaymentMode, whatever its template text.
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(5, 6).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(0)("PaymentMode").ToString

                rowcnt = 0
                Dim GrossAmount As Double
                GrossAmount = 0

                strResult = ""

                Dim EmpRows As Integer
                Dim intLeavesRow As Integer
                Dim intGrossPaySum As Double, intGrossPayDed As Double, intLeavesSum As Double
                Dim intTmpCount As Integer
                Dim adLeaveAssessGroupDetails As SqlClient.SqlDataAdapter
                Dim DsEmployeeSalaryDetails As DataSet


                ' The earning and deduction sums restart for each block, so the totals rows
                ' reflect only the current employee.
                intGrossPaySum = 0
                intGrossPayDed = 0
                intLeavesSum = 0
                intTmpCount = 0


                '' PayScale Starts
                If dsPayScale.Tables.Count = 0 Then
                    ' This is the same load as in the Gross Pay cases. It runs here only while
                    ' dsPayScale still has no table, for example when the template has no Gross
                    ' Pay placeholder and nothing loaded it before.
                    adPayScale = Nothing
                    dsPayScale.Clear()


                    If blnConsiderLeavesDeductionAsPerLastMonthPayScale = True And cboMonth.SelectedIndex = 0 Then
                        StrSql = "Select A.* From " & _
                           "[Deductor Salray Detail] A   Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                         " And A.DeductorId=" & intDeductorId.ToString & " And A.AY >=(Select MAX(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                         " And  DeductorID=" & intDeductorId.ToString & " And AY<='" & CInt(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1 & "' And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                    Else
                        StrSql = "Select A.* From " & _
                           "[Deductor Salray Detail] A   Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                         " And A.DeductorId=" & intDeductorId.ToString & " And A.AY =(Select Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & _
                         " And  DeductorID=" & intDeductorId.ToString & " And AY<=@AY And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                    End If

                    CheckDatabaseConnection()
                    adPayScale = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                    adPayScale.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                    adPayScale.Fill(dsPayScale, "PayScale")
                End If

                '' PayScale Ends
                If dsPayScale.Tables(0).Select("EmployeeID=" & u.ToString).Length > 0 Then

                    ' The same preference as in Gross Pay decides which pay-scale row supplies the
                    ' column-2 rates for all of this employee's income heads.
                    If dsPayScale.Tables(0).Select("EmployeeID=" & u.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString).Length > 0 Then
                        strFilterBasicDetails = "EmployeeID=" & u.ToString & " And AY ='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString
                        strSortBasicDetails = "MonthNo DESC"
                    Else
                        strFilterBasicDetails = "EmployeeID=" & u.ToString & " And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'"
                        strSortBasicDetails = "AY DESC,MonthNo DESC"
                    End If
                Else
                    ' With no pay-scale rows for the employee this filter matches nothing, so the
                    ' rate cells below get 0. The sort string left from earlier is passed but has
                    ' no rows to order.
                    strFilterBasicDetails = "EmployeeID=" & u.ToString
                End If
                ' Each EmpAttr row carries one income head and one deduction head side by side, so
                ' one sheet row shows both. rowcnt walks the employee's EmpAttr rows and stops
                ' writing once they run out, even if more sheet rows were reserved.
                For r1 = intEmpCnt To intEmpCnt + Val(IIf(Earning > Deduction, Earning, Deduction)) - 1

                    If rowcnt < EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString).Length Then
                        ' Zero amounts leave their cells blank unless
                        ' blnAlwaysShowAllandDedEveniftheyareZero is set. rowcnt still advances
                        ' either way.
                        If Val(EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(rowcnt)("Income").ToString) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True Then
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(rowcnt)("IncomeHead").ToString
                            Dim IncomeHeadColumnValue As String
                            ' The head's text is kept because it doubles as the column name looked
                            ' up in the pay-scale row below.
                            IncomeHeadColumnValue = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(rowcnt)("IncomeHead").ToString

                            ' Filter and sort are the ones chosen before the loop, so element 0 of
                            ' the result is the preferred pay-scale row for this employee.
                            If dsPayScale.Tables(0).Select(strFilterBasicDetails, strSortBasicDetails).Length > 0 Then
                                ' The income head's text is used as a column name of [Deductor
                                ' Salray Detail]. Every income head must therefore exist as a
                                ' column there, or the lookup raises an error and the method ends
                                ' through Err1.
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Value = Val(dsPayScale.Tables(0).Select(strFilterBasicDetails, strSortBasicDetails)(0)(IncomeHeadColumnValue).ToString)
                            Else
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Value = 0
                            End If



                            ' Column 2 holds the pay-scale rate and column 3 the amount actually
                            ' paid. GrossAmount and intGrossPaySum total them separately, from the
                            ' already rounded cell values.
                            GrossAmount = GrossAmount + Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Value)


                            ' Val reads the leading number from the text and gives 0 for empty or
                            ' non-numeric text. Math.Round to 2 digits rounds halves to even at
                            ' the last digit.
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Value = Round(Val(EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(rowcnt)("Income").ToString), 2)
                            ' The sum reads back the rounded cell value, so the totals match what
                            ' the sheet shows line by line.
                            intGrossPaySum = intGrossPaySum + Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Value)
                        End If

                        If Val(EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(rowcnt)("Deduction").ToString) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True Then
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Text = EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(rowcnt)("DeductionHead").ToString
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 6).Value = Round(Val(EmpAttr.Tables(0).Select("EmployeeID =" & u.ToString)(rowcnt)("Deduction").ToString), 2)
                            ' Deduction names go to column 4 and amounts to column 6. Columns 1
                            ' and 5 are not written in the detail lines.
                            intGrossPayDed = intGrossPayDed + Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 6).Value)
                        End If


                        ' rowcnt advances once per sheet row whether or not anything was shown,
                        ' keeping sheet rows and EmpAttr rows in step.
                        rowcnt += 1


                    End If
                Next
                ' r1 has left the loop one past the last detail row. That row takes the totals,
                ' the next takes the rounding adjustment and the one after takes the net payable.
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Value = Round(GrossAmount, 2)
                ' With 9 earnings and 6 deductions the detail rows are 18 to 26. r1 is 27 here,
                ' the adjustment goes to 28 and the net pay to 29, matching the template rows that
                ' followed its single detail row before the inserts pushed them down.
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Value = Round(intGrossPaySum, 2)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 6).Value = Round(intGrossPayDed, 2)
                r1 = r1 + 1
                ' This is the rounding adjustment, the net rounded to whole units minus the net at
                ' two decimals. With earnings 25432.60 and deductions 1800.25 the net 23632.35
                ' rounds to 23632, giving -0.35. Halves round to even, so a net of 100.50 becomes
                ' 100. A negative net is floored at 0, which makes the adjustment equal to minus
                ' the net.
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 6).Value = Round(Val(IIf(intGrossPaySum - intGrossPayDed < 0, 0, intGrossPaySum - intGrossPayDed)), 0) - Round(intGrossPaySum - intGrossPayDed, 2)
                r1 = r1 + 1
                ' This is the net payable in whole units, never below zero.
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 6).Value = Round(Val(IIf(intGrossPaySum - intGrossPayDed < 0, 0, intGrossPaySum - intGrossPayDed)), 0)

                ' The paid leave section is appended below the net pay row.
                If frmPaySlip.chkShowPaidLeaveDetails.Checked = True Then
                    r1 = r1 + 1
                    ' Rows.Add inserts at r1 and pushes the later template rows down, so the
                    ' section sits between the net pay row and the template's closing rows.
                    frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(r1, 1)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount

                    ' This heading chooses its year by month name, JAN to MAR using the right-hand
                    ' year, while the captions above choose by list index.
                    If UCase(cboMonth.Text) = "JAN" Or UCase(cboMonth.Text) = "FEB" Or UCase(cboMonth.Text) = "MAR" Then
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Text = frmPaySlip.txtPaidLeavesHeading.Text & " " & cboMonth.Text & " - " & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4).ToString
                    Else
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Text = frmPaySlip.txtPaidLeavesHeading.Text & " " & cboMonth.Text & " - " & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4).ToString
                    End If

                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))


                    r1 = r1 + 1
                    frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(r1, 1)
                    ' The caption row carries the fixed text Leaves over columns 0 to 1, two
                    ' configurable labels in columns 2 and 3, and a third label spanning from
                    ' column 4.
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Text = "Leaves"
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).ColumnSpan = 2
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))


                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Text = frmPaySlip.txtPaidLeavesLabel1.Text
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Text = frmPaySlip.txtPaidLeavesLabel2.Text
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Text = frmPaySlip.txtPaidLeavesLabel3.Text
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center


                    ' in2 formats the available, taken and balance cells with two decimals. One
                    ' instance is shared by every leave row.
                    Dim in2 As New FarPoint.Win.Spread.CellType.NumberCellType
                    in2.DecimalPlaces = 2

                    in2.MaximumValue = 9999999999.0
                    Dim z As Integer
                    ' Each column from intPaidLeavesbalanceColumn to intPaidLeaveColumn - 1 is one
                    ' leave type, with its code in header row 1. Its opening figure sits one
                    ' block-width to the left. For example, with columns 20 to 23 and
                    ' intPaidLeaveColumn 24, column 21 pairs with column 17. The attendance sheet
                    ' is read at the payment summary's active row, so both sheets must list
                    ' employees in the same row order.
                    For z = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                        If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, z).Text = "LW" Then
                            ' An LW column produces no leave row. Its days come off the Leaves
                            ' cell and off No. of Paid Days: Leaves 3 and LW 1 show 2, and paid
                            ' days 26 become 25. The template therefore needs both the Leaves and
                            ' No. of Paid Days placeholders, because their row and column are used
                            ' here without a -1 check.
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(LeavesRow, LeavesCol).Value = Round(Leaves - Val(sprAttaindenceReg_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, z).Text), 2)

                            ' The test uses > 0 rather than >= 0, which still accepts every
                            ' recorded position, because the row is at least 5 and the column is 1
                            ' or 5.
                            If LossWithoutPayCol > 0 And LossWithoutPayRow > 0 Then
                                ' Math.Round with no digits rounds halves to even, so 2.5 shows 2
                                ' and 3.5 shows 4.
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(LossWithoutPayRow, LossWithoutPayCol).Value = Round(Val(sprAttaindenceReg_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, z).Text))
                            End If

                            ' Val reads the cell's current value, so the LW days come off whatever
                            ' No. of Paid Days was written for this block.
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(NoofPaidDaysRow, NoofPaidDaysCol).Value = Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(NoofPaidDaysRow, NoofPaidDaysCol).Value) - Val(sprAttaindenceReg_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, z).Text)
                        Else

                            ' Other leave codes each get their own row, inserted below the
                            ' previous one, with the code from header row 1 as the caption.
                            r1 = r1 + 1
                            frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(r1, 1)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Text = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, z).Text
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).ColumnSpan = 2
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

                            Select Case sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, z).Text
                                ' AL and OD show 0 available. CO shows its opening figure.
                                Case "AL", "OD"
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Text = 0
                                Case Else
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Text = Val(sprAttaindenceReg_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, z - (intPaidLeaveColumn - intPaidLeavesbalanceColumn)).Text)
                            End Select

                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).CellType = in2

                            ' Column 3 holds the days taken, read from the attendance register at
                            ' the payment summary's active row.
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Text = Val(sprAttaindenceReg_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, z).Text)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).CellType = in2

                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                            Select Case sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, z).Text
                                ' AL, CO and OD show a balance of 0, and the rest show available
                                ' minus taken.
                                Case "AL", "CO", "OD"
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Text = 0
                                Case Else
                                    ' The balance is computed from the two cells just written, so
                                    ' opening 6 with 2 taken shows 4.
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Text = Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Text) - Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Text)
                            End Select

                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).CellType = in2

                        End If
                    Next

                    ' This closes the bottom border of the last leave row's balance cell.
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)
                Else

                    ' With paid-leave details hidden, the balances are summed over all leave types
                    ' as opening minus taken. Opening 5 and 3 with 2 and 1 taken gives 5. With
                    ' details shown nothing is added here, so a LeaveBalance placeholder receives
                    ' 0.
                    For z = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                        dblLeaveBalance = dblLeaveBalance + (Val(sprAttaindenceReg_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, z - (intPaidLeaveColumn - intPaidLeavesbalanceColumn)).Text) - Val(sprAttaindenceReg_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, z).Text))

                    Next
                End If

                ' This is written only when the template has a LeaveBalance placeholder in rows 5
                ' to 15.
                If LeaveBalanceCol >= 0 And LeaveBalanceRow >= 0 Then
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(LeaveBalanceRow, LeaveBalanceCol).Text = Round(dblLeaveBalance, 2)
                End If


                ' A fresh table for each block keeps one employee's advances from carrying into
                ' the next.
                Dim dtAdvanceSummary As New DataTable

                ' Only advances dated on or before the period end are listed. Both dates are
                ' parsed with the current culture.
                LoadAdvanceSummaryForPayslip(dtAdvanceSummary, u.ToString)
                ' With no advance rows, neither the heading nor the caption row is added.
                If dtAdvanceSummary.Rows.Count > 0 Then
                    r1 = r1 + 1
                    frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(r1, 1)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Text = "Details of Advance Pending Balance"
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    r1 = r1 + 1
                    frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(r1, 1)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).CellType = sprBasicInfo
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Text = "Advance Date"
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).CellType = sprBasicInfo
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).Text = "Advance Amount"
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).CellType = sprBasicInfo
                    ' Columns 2 to 3 and 5 to 6 are merged so the five advance columns fill the
                    ' seven-column sheet.
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).ColumnSpan = 2
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Text = "Advance Deducted"
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center


                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).CellType = sprBasicInfo
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Text = "Advance Repaid"
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).CellType = sprBasicInfo
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).ColumnSpan = 2
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).Text = "Advance Balance"
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                    ' GetPreferredHeight measures the wrapped captions, so the row grows to fit
                    ' the tallest one.
                    frmPaySlip.sprPayslipOther.ActiveSheet.Rows(r1).Height = frmPaySlip.sprPayslipOther.ActiveSheet.Rows(r1).GetPreferredHeight

                    ' in5 shows the four advance amounts with two decimals.
                    Dim in5 As New FarPoint.Win.Spread.CellType.NumberCellType
                    in5.DecimalPlaces = 2
                    in5.MaximumValue = 9999999999.0

                    ' Rows dated after the period end are skipped after the heading and captions
                    ' are already in place, so the section can show captions with no lines beneath
                    ' them.
                    For ctr = 0 To dtAdvanceSummary.Rows.Count - 1
                        Dim drCtr As DataRow
                        drCtr = dtAdvanceSummary.Rows(ctr)

                        ' A value that cannot be parsed as a date raises an error here, ending the
                        ' method through Err1.
                        If CDate(drCtr("AdvanceDate").ToString) <= CDate(lblPeriodTo.Text) Then
                            r1 = r1 + 1
                            frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(r1, 1)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Text = drCtr("AdvanceDate").ToString
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).CellType = in5
                            ' AdvanceTaken fills the Advance Amount column, AdvanceDeducted the
                            ' merged Advance Deducted cell, AdvanceRapaid the Advance Repaid
                            ' column and Balance the last merged cell.
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).Text = drCtr("AdvanceTaken").ToString
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right

                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).CellType = in5
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).ColumnSpan = 2
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Text = drCtr("AdvanceDeducted").ToString
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right

                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).CellType = in5
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Text = drCtr("AdvanceRapaid").ToString
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right

                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).CellType = in5
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).ColumnSpan = 2
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).Text = drCtr("Balance").ToString
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                        End If
                    Next ctr
                End If
                ' The loan section follows the checkbox on frmPaySlip. Both loan tables are loaded
                ' afresh for each block, using u.
                If frmPaySlip.chkShowLoanDetails.Checked = True Then
                    Dim rngBalance As Double
                    Dim StrLoan As String
                    Dim ctr As Integer
                    Dim strFY As String
                    Dim adLoanList As New SqlClient.SqlDataAdapter
                    Dim dsLoanList As New DataSet
                    Dim dtLoanList As DataTable

                    Dim adLoanInstallmentList As New SqlClient.SqlDataAdapter
                    Dim dsLoanInstallmentList As DataSet
                    dsLoanInstallmentList = New DataSet
                    Dim dtLoanInstallmentList As New DataTable

                    dsLoanInstallmentList.Clear()
                    ' This is the employee's full installment schedule, searched below by loan
                    ' date and due month.
                    StrSql = "Select * From [Employee Loan Intstallment details] Where EmployeeID = " & u.ToString & " And DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString
                    CheckDatabaseConnection()
                    adLoanInstallmentList = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                    adLoanInstallmentList.Fill(dsLoanInstallmentList, "LoanInstallment")
                    ' dtLoanInstallmentList refers to the filled table, so the Select and Compute
                    ' calls below run against it in memory.
                    dtLoanInstallmentList = dsLoanInstallmentList.Tables("LoanInstallment")

                    ' strFY keeps the whole text, because the installment key below takes its year
                    ' from fixed character positions.
                    strFY = frmOrganisationIndex.cboFinancialYear.Text
                    ' The subquery sums LoanInstallment by employee, deductor and FY. Because the
                    ' WHERE tests B's columns, a loan is listed only when its employee has Monthly
                    ' Salary Details rows for @FY.
                    StrSql = " Select A.*,B.* from [Employee Loan Basic Details] A " & _
                                " Left Join (Select Sum(LoanInstallment) as LoanInstall,EmployeeID," & _
                                    "DeductorAssesseeNo,FY from [Monthly Salary Details] Group by EmployeeID,DeductorAssesseeNo,FY)" & _
                                                         " B On A.EmployeeId = B.EmployeeID AND A.DeductorAssesseeNo = B.DeductorAssesseeNo" & _
                                                " where(B.EmployeeID = " & u.ToString & " And B.DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & ") And " & _
                                                        " B.FY = @FY"

                    CheckDatabaseConnection()
                    Dim ad As New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                    ' The loan queries read the financial year from frmOrganisationIndex, not from
                    ' this form's cboFinancialYear.
                    ad.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                    dsLoanList.Clear()
                    ' Loan is the only table in dsLoanList, which is why it is read as Tables(0)
                    ' below.
                    ad.Fill(dsLoanList, "Loan")

                    ' Loans dated after the period end, or with no parsable date, are dropped. The
                    ' counter steps back after each Remove so the row that slides into this index
                    ' is still checked. The upper bound was fixed when the loop started, so the
                    ' guard below stops reads past the shrunken row count.
                    For dcnt = 0 To dsLoanList.Tables(0).Rows.Count - 1
                        If dcnt < dsLoanList.Tables(0).Rows.Count Then
                            Dim drCtr As DataRow
                            drCtr = dsLoanList.Tables(0).Rows(dcnt)

                            ' IsDate is tested first so that CDate does not raise on a value that
                            ' cannot be parsed. Such rows are removed instead.
                            If IsDate(drCtr("LoanDate").ToString) = True Then
                                If CDate(drCtr("LoanDate").ToString) > CDate(lblPeriodTo.Text) Then
                                    dsLoanList.Tables(0).Rows.Remove(drCtr)
                                    ' With rows A, B and C and B dated late, B is removed at index
                                    ' 1, the counter drops to 0, and Next moves it back to 1,
                                    ' where C is now checked.
                                    dcnt = dcnt - 1
                                End If

                            Else
                                dsLoanList.Tables(0).Rows.Remove(drCtr)
                                dcnt = dcnt - 1
                            End If
                        End If

                    Next


                    ' The heading and captions are added only when at least one loan survived the
                    ' date filter.
                    If dsLoanList.Tables(0).Rows.Count > 0 Then
                        r1 = r1 + 1
                        frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(r1, 1)

                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                        ' The heading and the six captions on the next row come from text boxes on
                        ' frmPaySlip, so their wording is set there.
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Text = frmPaySlip.txtLoanHead.Text
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

                        r1 = r1 + 1
                        frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(r1, 1)

                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).CellType = sprBasicInfo
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Text = frmPaySlip.txtLoanAcctNo.Text
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).CellType = sprBasicInfo
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).Text = frmPaySlip.txtLoanDescrp.Text
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).CellType = sprBasicInfo
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Text = frmPaySlip.txtLoanDate.Text
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center


                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).CellType = sprBasicInfo
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Text = frmPaySlip.txtLoanAmt.Text
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).CellType = sprBasicInfo
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Text = frmPaySlip.txtLoanPaid.Text
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).CellType = sprBasicInfo
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).Text = frmPaySlip.txtLoanBal.Text
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).ColumnSpan = 2
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                        ' As with the advance captions, the row height follows the wrapped caption
                        ' text.
                        frmPaySlip.sprPayslipOther.ActiveSheet.Rows(r1).Height = frmPaySlip.sprPayslipOther.ActiveSheet.Rows(r1).GetPreferredHeight

                        ' in3 formats the amount, repaid and balance cells with two decimals.
                        Dim in3 As New FarPoint.Win.Spread.CellType.NumberCellType
                        in3.DecimalPlaces = 2
                        in3.MaximumValue = 9999999999.0


                        For ctr = 0 To dsLoanList.Tables(0).Rows.Count - 1
                            ' rngBalance restarts at 0 for each loan, so it holds just that loan's
                            ' amount when the balance is computed.
                            rngBalance = 0
                            Dim drCtr As DataRow
                            drCtr = dsLoanList.Tables(0).Rows(ctr)
                            ' The date check is repeated per row, so a null LoanDate becomes an
                            ' empty string and is skipped.
                            If IsDate(IIf(IsDBNull(drCtr("LoanDate")) = True, "", drCtr("LoanDate"))) = True Then

                                If CDate(IIf(IsDBNull(drCtr("LoanDate")) = True, "", drCtr("LoanDate"))) <= CDate(lblPeriodTo.Text) Then

                                    r1 = r1 + 1
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(r1, 1)
                                    ' Null account numbers, names and dates show as empty text,
                                    ' and a null amount shows 0.
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Text = IIf(IsDBNull(drCtr("LoanAccountNo")) = True, "", drCtr("LoanAccountNo"))
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).Text = IIf(IsDBNull(drCtr("LoanName")) = True, "", drCtr("LoanName"))
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).Font = New Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Text = IIf(IsDBNull(drCtr("LoanDate")) = True, "", drCtr("LoanDate"))
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Text = IIf(IsDBNull(drCtr("LoanAmount")) = True, 0, drCtr("LoanAmount"))
                                    rngBalance = rngBalance + Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Text)
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).CellType = in3

                                    Dim IntrowNo As Integer
                                    Dim drowResult() As DataRow

                                    ' Substring(0, 3) needs at least three characters in the month
                                    ' text. The same three letters, upper-cased, start the
                                    ' installment key.
                                    If cboMonth.Text.Substring(0, 3).ToUpper = "JAN" Or cboMonth.Text.Substring(0, 3).ToUpper = "FEB" Or cboMonth.Text.Substring(0, 3).ToUpper = "MAR" Then
                                        ' The installment key is the month's first three letters
                                        ' in upper case, a dash, then a year. JAN to MAR take
                                        ' characters 5 to 8 of the organisation's financial-year
                                        ' text and the other months characters 0 to 3, so that
                                        ' text must be at least nine characters with the second
                                        ' year starting at position 5.
                                        drowResult = dtLoanInstallmentList.Select("LDate='" & frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Text & "' And InstallmentDues='" & cboMonth.Text.ToUpper.Substring(0, 3) & "-" & strFY.Substring(5, 4) & "'")
                                    Else
                                        drowResult = dtLoanInstallmentList.Select("LDate='" & frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Text & "' And InstallmentDues='" & cboMonth.Text.ToUpper.Substring(0, 3) & "-" & strFY.Substring(0, 4) & "'")
                                    End If

                                    If drowResult.Length > 0 Then
                                        ' The RowID of the first matching installment marks how
                                        ' far into this loan's schedule the current month lies.
                                        IntrowNo = drowResult(0)("RowID")
                                    Else
                                        IntrowNo = -1
                                    End If

                                    ' Summing over RowIDs up to that point makes the figure
                                    ' cumulative only if RowIDs rise with due date within a loan.
                                    ' With installments of 4000 at RowIDs 1 to 3 and the current
                                    ' month at 3, the repaid amount is 12000.
                                    If IntrowNo >= 0 Then
                                        ' The principal repaid is the sum of PrincipleSum for this
                                        ' loan date up to the installment due this month. LDate is
                                        ' matched against the date text just written into the
                                        ' cell, so both must format the date the same way.
                                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Text = dtLoanInstallmentList.Compute("Sum(PrincipleSum)", "LDate='" & frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 2).Text & "' And RowID <=" & IntrowNo.ToString)
                                    Else
                                        ' If no installment falls due this month, nothing is
                                        ' counted as repaid and the balance below equals the full
                                        ' loan amount.
                                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Text = 0
                                    End If

                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).CellType = in3


                                    ' Columns 5 and 6 merge for the balance, matching the caption
                                    ' row above.
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).ColumnSpan = 2
                                    ' The balance is the loan amount minus the principal repaid,
                                    ' so 50000 with 12000 repaid leaves 38000.
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).Text = rngBalance - Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 4).Text)

                                    Dim lngCtr As Long
                                    lngCtr = Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).Text)


                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, True, True)
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 5).CellType = in3

                                End If
                            End If
                        Next
                    End If
                End If
                ' Two signature rows are inserted three rows above the sheet's end, so the final
                ' template rows stay last.
                If frmPaySlip.chkShowSignature.Checked = True Then

                    ' RowCount is read after the earlier sections have added their rows, so the
                    ' insert point moves with them.
                    r1 = frmPaySlip.sprPayslipOther.ActiveSheet.RowCount - 3
                    ' The signature image is taken from picSignature's BackgroundImage.
                    If frmPaySlip.picSignature.BackgroundImage IsNot Nothing Then

                        Dim imgCellType As New FarPoint.Win.Spread.CellType.ImageCellType
                        Dim tempImgSignature As Image = frmPaySlip.picSignature.BackgroundImage

                        ' The image row spans three columns and takes its height from the image.
                        frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(r1, 2)
                        ' The image cell covers columns 0 to 2. The second inserted row holds the
                        ' two signature captions.
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).ColumnSpan = 3
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).CellType = imgCellType
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Value = tempImgSignature
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).VerticalAlignment = CellVerticalAlignment.Center

                        frmPaySlip.sprPayslipOther.ActiveSheet.Rows(r1).Height = frmPaySlip.sprPayslipOther.ActiveSheet.Rows(r1).GetPreferredHeight
                        r1 = r1 + 1
                        ' The row-level bold font applies to both captions on this row.
                        frmPaySlip.sprPayslipOther.ActiveSheet.Rows(r1).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).ColumnSpan = 3
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Text = " Authorized Signatory"
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).VerticalAlignment = CellVerticalAlignment.Center
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)

                        ' Column 3 of the image row is also spanned to the end, so the right side
                        ' of that row forms one blank block above Employee's Signature.
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1 - 1, 3).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Text = "Employee's Signature "
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).VerticalAlignment = CellVerticalAlignment.Center
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)

                    Else

                        ' Without an image, a blank spanning row of height 35 takes the image
                        ' row's place.
                        frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(r1, 2)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, False)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Rows(r1).Height = 35
                        r1 = r1 + 1
                        frmPaySlip.sprPayslipOther.ActiveSheet.Rows(r1).Font = New Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).ColumnSpan = 3
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)

                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Text = " Authorized Signatory"
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).VerticalAlignment = CellVerticalAlignment.Center
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 0).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)

                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Text = "Employee's Signature "
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).VerticalAlignment = CellVerticalAlignment.Center
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(r1, 3).Border = New FarPoint.Win.LineBorder(Color.Black, 1, False, False, False, True)

                    End If
                End If
            End If
        Next



        Dim blnSendPayslpByMail As Boolean
        blnSendPayslpByMail = blnSendemail
        If blnSendPayslpByMail = True Then
            Dim strSenderEmail As String, strCCAddr As String, strBody As String
            ' ini is a Byte, so a SendMailOption above 255 overflows in CByte and ends the method
            ' through Err1.
            Dim ini As Byte


            ' Without a MailSetting row the option stays 0 and mail goes by SMTP with an empty
            ' body.
            StrSql = "Select * From MailSetting Where DeductorID =" & intDeductorId.ToString
            CheckDatabaseConnection()
            ' The command is created inline and its reader closed after one Read, so the first
            ' MailSetting row for the deductor is the one used.
            Dim sqlRdrMailSetting As SqlClient.SqlDataReader = New SqlClient.SqlCommand(StrSql, cnTpForms).ExecuteReader
            If sqlRdrMailSetting.Read Then
                strSenderEmail = sqlRdrMailSetting.Item("SenderEmail").ToString
                strCCAddr = sqlRdrMailSetting.Item("CCEmail").ToString
                strBody = sqlRdrMailSetting.Item("MailMsg").ToString
                ' A null or empty SendMailOption becomes an empty string and then 0 through Val.
                ini = CByte(Val(sqlRdrMailSetting.Item("SendMailOption").ToString))
            End If
            sqlRdrMailSetting.Close()
            ' u still holds the EmployeeID of the last block processed above.
            strReceiverAddr = IIf(IsDBNull((dsEmployee.Tables(0).Select("MasterID=" & u.ToString)(0)("EMail"))) = True, "", dsEmployee.Tables(0).Select("MasterId=" & u.ToString)(0)("EMail"))


            ' Any old file is removed before the sheet is saved as HTML. TempFolder must already
            ' exist.
            If My.Computer.FileSystem.FileExists(Application.StartupPath & "\TempFolder\TempPayslip.html") Then
                My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\TempFolder\TempPayslip.html")
            End If
            ' The saved file is what both mail routes send, so it includes the optional sections
            ' added above.
            frmPaySlip.sprPayslipOther.ActiveSheet.SaveHtmlRange(-1, -1, frmPaySlip.sprPayslipOther.ActiveSheet.RowCount, frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount, False, False, Application.StartupPath & "\TempFolder\TempPayslip.html")

            ' With no address for the employee nothing is sent and the row colour is left
            ' unchanged.
            If Trim(strReceiverAddr) <> "" Then
                ' A SendMailOption of 2 takes the SendEmailFromOutlook route. Any other value, 0
                ' included, goes through EmailUsingSMTP.
                If ini = 2 Then
                    Dim strSubject As String
                    ' The same index threshold rule as the month caption applies, with
                    ' intMonthRange = 1 using 8 and any other value 9.
                    If intMonthRange = 1 Then
                        If cboMonth.SelectedIndex > 8 Then
                            strSubject = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            strSubject = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    Else
                        If cboMonth.SelectedIndex > 9 Then
                            strSubject = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            strSubject = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If

                    End If

                    Dim blnMailSend As Boolean


                    ' The Outlook route sends the HTML file as given, from the MailSetting sender.
                    ' Windows paths ignore case, so Temppayslip.html and TempPayslip.html name the
                    ' same file.
                    If SendEmailFromOutlook(strSubject, strBody, strReceiverAddr, strCCAddr, Application.StartupPath & "\TempFolder\Temppayslip.html", "", strSenderEmail, True) = True Then
                        ' intPayslipEmailStatus is indexed by the payment summary's row number, so
                        ' the status follows the row rather than the employee.
                        intPayslipEmailStatus(sprpaymentSummary_Sheet1.ActiveRowIndex) = 1
                    End If
                Else

                    Dim Message As New System.Net.Mail.MailMessage()
                    Dim SmtpMail As New System.Net.Mail.SmtpClient

                    Dim strSubject As String
                    ' MailAddress raises an error on an empty or malformed sender address, which
                    ' ends the method through Err1 before anything is sent.
                    Message.From = New System.Net.Mail.MailAddress(strSenderAddr)
                    ' Add accepts a comma-separated list, so several addresses in the EMail field
                    ' become several recipients.
                    Message.To.Add(strReceiverAddr)

                    ' Both routes build the subject by the same rule, so a change to its wording
                    ' must be made in both places.
                    If intMonthRange = 1 Then
                        If cboMonth.SelectedIndex > 8 Then
                            strSubject = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            strSubject = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    Else
                        If cboMonth.SelectedIndex > 9 Then
                            strSubject = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                        Else
                            strSubject = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If

                    End If

                    Dim FilePath As String

                    Dim buf1 As String


                    FilePath = Application.StartupPath & "\TempFolder\Temppayslip.html"

                    ' The SMTP body is the full HTML text of the saved payslip. It is sent with
                    ' the shared SMTP settings and sender.
                    buf1 = System.IO.File.ReadAllText(FilePath)

                    ' EmailUsingSMTP receives the HTML text as its body and an empty string as its
                    ' third argument. The port, connection type, host, user, password, sender and
                    ' CC come from shared settings rather than from MailSetting.
                    If EmailUsingSMTP(SmtpPort, ConnectionType, "", strSenderAddr, strReceiverAddr, strSubject, buf1, strHost, strUser, strMailPW, True, strSMTPCC) = True Then
                        intPayslipEmailStatus(sprpaymentSummary_Sheet1.ActiveRowIndex) = 1

                    End If

                End If
                ' Success turns the row green and sets SalarySlipEmailStatus for this employee, FY
                ' and the month text as shown in the list.
                If intPayslipEmailStatus(sprpaymentSummary_Sheet1.ActiveRowIndex) = 1 Then
                    ' PaleGreen marks the sent row on the payment summary sheet, and the update
                    ' below records the same fact in Monthly Salary Details.
                    sprpaymentSummary_Sheet1.Rows(sprpaymentSummary_Sheet1.ActiveRowIndex).BackColor = Color.PaleGreen
                    StrSql = "Update [Monthly Salary Details] Set SalarySlipEmailStatus=1 Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=@EmpID" & _
                       " And  FY=@FY And SalMonth=@SalMonth"
                    CheckDatabaseConnection()
                    ' sqlCmdTPForms is a shared command. Skip1 sets it to Nothing afterwards.
                    sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    sqlCmdTPForms.CommandTimeout = 0
                    sqlCmdTPForms.Parameters.AddWithValue("@EmpID", sprpaymentSummary_Sheet1.Cells(sprpaymentSummary_Sheet1.ActiveRowIndex, 0).Text.ToString)
                    sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                    ' SalMonth is matched against the month text exactly as shown in cboMonth, not
                    ' the upper-cased form used for the attendance query.
                    sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
                    sqlCmdTPForms.ExecuteNonQuery()

                Else
                    sprpaymentSummary_Sheet1.Rows(sprpaymentSummary_Sheet1.ActiveRowIndex).BackColor = Color.White
                End If
            End If
            ' This message appears in every case of the mail branch. The green row is what marks a
            ' sent payslip.
            MsgBox("Payslip e-Mailed succeffully mark with green color.", MsgBoxStyle.Information)
        Else
            ' The print route prints the built sheet and then closes the payslip form.
            frmPaySlip.PrintPayslip()
            ' Closing frmPaySlip after printing discards the built sheet.
            frmPaySlip.Close()

        End If
' Both the normal path and Err1 end here, which restores the cursor.
Skip1:
        ' Skip1 is reached both after the normal end and after Err1. It clears the shared StrSql
        ' and sqlCmdTPForms before restoring the cursor.
        StrSql = Nothing

        sqlCmdTPForms = Nothing
        sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
' Any runtime error is logged under this method's name, and execution resumes at the cleanup.
Err1:
        LogError(Err.Description, "GenerateCustomizePayslipSelectedVeltetra", True)
        ' Resume Skip1 clears the error and continues at the cleanup label, so the cursor is
        ' restored after a failure too.
        Resume Skip1
    End Sub

End Class
