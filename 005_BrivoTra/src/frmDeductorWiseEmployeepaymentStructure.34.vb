' Builds one printable sheet of payslips from the Payslip.xml spread template, with one
' fixed-height block for each employee row of the payment summary, or mails each block as HTML
' when e-mail mode is on. Data comes from SQL queries (month attendance, per-head salary lines,
' head counts, pay-scale history, advances and loans) and from two on-screen spreads, and lands in
' cells of frmPaySlip.sprPayslipOther. The template is grown first (extra earning lines, leave,
' advance, loan and signature rows), then copied once per payslip, and only then filled block by
' block, because the fill step looks up template key text in each copy. Form-level state ties the
' steps together: the year and month combo boxes, dsEmployee and dsPayScale for per-employee
' lookups, StrSql reused for every query, and intPayslipEmailStatus for mailed rows. Runtime
' errors outside the earnings loop are logged at L1, and control resumes at Lretry, which closes
' the template stream and restores the cursor.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Windows.Forms
Imports System.IO

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

#Region " Spread Settings "

    ''' <summary>
    ''' Expects the payment summary to hold one row per employee, with the employee key in column 0.
    ''' Its last non-empty row gets no payslip, because the block count is NonEmptyRowCount minus
    ''' one. If the summary has exactly one non-empty row, the output sheet ends with zero rows, so
    ''' print mode prints an empty sheet and e-mail mode sends nothing.
    ''' </summary>
    Private Sub GenerateCustomizePayslipAllVeltetra()
        ' Errors from here on jump to L1, which logs the message and resumes at Lretry. A failure
        ' part way therefore leaves earlier blocks filled but nothing printed, while in e-mail
        ' mode the payslips of earlier blocks have already been sent.
        On Error GoTo L1
        ' One wrapped, multi-line text cell type is shared by the caption cells of the advance and
        ' loan tables. Long captions then break across lines, and GetPreferredHeight can size
        ' those caption rows to fit.
        Dim labelCell As New TextCellType()
        labelCell.WordWrap = True
        labelCell.Multiline = True
        ' Checked before the wait cursor is set, so these first exits need not restore it.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Expired. To activate TaxPro EnetrPrize contact Contoso Software Pvt. Ltd." & vbCrLf & "Ph: (0000) 5550100(100 lines)", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A read-only session produces nothing unless the user also has admin level.
        If blnReadOnly = True And blnAdminLevel = False Then
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        ' CheckDatabaseConnection is called before each query on cnTpForms in this method.
        CheckDatabaseConnection()
        Dim strExpression As String
        Dim strSort As String
        Dim intRow As Integer
        Dim intCol As Integer
        Dim blnTransactionSummary As Boolean

        Dim sqlAdapter As New SqlClient.SqlDataAdapter
        Dim DsAttendance As New DataSet

        ' When focus is on the attendance register spread, the method returns at once. Every exit
        ' after the wait cursor is set resets it to Default first.
        If ActiveControl.Name = "sprAttaindenceReg" Then Me.Cursor = Cursors.Default : Exit Sub

        ' An empty payment summary means there is no employee to print.
        If sprpaymentSummary_Sheet1.NonEmptyRowCount = 0 Then Me.Cursor = Cursors.Default : Exit Sub
        ' Both flags are set before GeneratePayslip runs. blnSpreadReport is cleared right after
        ' that call, while blnGeneratePayslipForAll stays set.
        blnSpreadReport = True
        blnGeneratePayslipForAll = True
        ' Fetches attendance rows for the selected month. AY is the first four characters of the
        ' financial-year text, which is the first year for text shaped 'YYYY-YYYY', and the month
        ' name is compared in upper case on both sides. DsAttendance feeds only the Total Overtime
        ' Hrs key further down.
        StrSql = "Select * From [Employee Attaindence Register] " _
               & "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
               & " And DeductorId=" & intDeductorId.ToString _
              & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) _
              & "' And Upper(MonthName)='" & UCase(cboMonth.Text) & "'"
        CheckDatabaseConnection()
        sqlAdapter = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        DsAttendance.Clear()
        sqlAdapter.Fill(DsAttendance, "AttendanceDetails")
        ' With year-to-date figures on, builds a list of SUM expressions in strSelectSum. It
        ' starts with fixed totals such as PF, ESIC, PT and TDS, adds optional commission and
        ' overtime sums, then one sum per salary column of the payment summary, using header row 1
        ' text as the database column name.
        If blnPrintYtoDDetailsInPayslip Then
            strSelectSum = "Select Sum(PF) As PF,Sum(ESIC) AS ESIC,Sum(PT) As PT , Sum(TDS) As TDS,Sum(Advance) As Advance,Sum(LoanInstallment) As LoanInstallemnt,Sum(AdditionalFixDeduction) As AdditionalFixDeduction,Sum(LeaveEncashment) As LeaveEncashment"
            If SpecialCommissionApplicable = True Then
                strSelectSum = strSelectSum & ",Sum(SpecialCommission) As SpCommission"
            End If
            If blnShowOvertimeColumn Then
                strSelectSum = strSelectSum & ",Sum(Overtime) As Overtime "
            End If

            ' Earning columns run from 6 up to just before the gross-salary column, each aliased A
            ' plus its column number. With the gross column at 10, this adds sums aliased A6 to
            ' A9.
            For intCol = 6 To intGrossSalaryColumn - 1
                If strSelectSum = "" Then
                    strSelectSum = "Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intCol).Text & "]) AS A" & intCol.ToString
                Else
                    strSelectSum = strSelectSum & ",Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intCol).Text & "]) As A" & intCol.ToString
                End If
            Next

            ' Deduction columns lie strictly between the gross and PF columns, each aliased D plus
            ' its column number. Gross at 10 and PF at 13 give D11 and D12.
            For intCol = intGrossSalaryColumn + 1 To intPFColumn - 1
                If strSelectSum = "" Then
                    strSelectSum = "Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intCol).Text & "]) As D" & intCol.ToString
                Else
                    strSelectSum = strSelectSum & ",Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intCol).Text & "]) As D" & intCol.ToString
                End If
            Next
        End If

        ' E-mail mode decides two things later: whether each finished block is exported and
        ' mailed, and whether the run ends by printing or with a message box.
        blnTransactionSummary = IIf(blnEmailPayslip = True, True, False)

        ' Runs after the report flags are set and before the [Report Monthly ...] tables are
        ' queried below.
        GeneratePayslip()
        blnSpreadReport = False
        Dim cmdPaySlip As New SqlClient.SqlCommand
        Dim dr As SqlClient.SqlDataReader
        Dim dsPaySlip As New DataSet
        Dim intLoanCount As Integer
        Dim intIncomeCount As Short
        Dim intDeductionCount As Short
        Dim rowIncome As Short
        Dim rowloan As Integer
        Dim intEmployeeCount As Integer
        Dim intEmployeeId As Integer
        Dim intPayslipRow As Integer
        ' Starts at -1 because it is incremented at the top of each block. The first payslip
        ' therefore uses index 0 for the payment summary row, the attendance register row and
        ' intPayslipEmailStatus.
        intEmployeeCount = -1
        dsPaySlip.Clear()
        ' Deductor type 0 builds a nested join. It takes the latest [Deductor Salray Detail] row
        ' per employee up to the selected month and year, the per-head report lines, the TDS
        ' computation with TDS deducted so far, and the pay-scale name matched on PayScaleRange.
        ' TDSTOPAY takes the year-to-date TDS when above 0, else the estimated TDS, else 0. AY
        ' values are compared as text.
        If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
            StrSql = "Select W.*,Z.* From   " _
                      & "(select X.EmployeeID As PBID ,X.PayScaleRange,X.MonthName,Y.* From [Deductor Salray Detail] X RIGHT JOIN  " _
                      & "(Select S.*,N.* From (SELECT  B.EmployeeId ,B.Designation,B.Location,B.EmployeeName," _
                      & "B.WorkingDays,B.PresentDays, B.Leaves,B.PaymentDate,B.PaymentMode,B.PFNo, B.GrossEarning,B.ExempUs10," _
                      & "B.DedUs16iii,B.Dedus80,B.DedUChVIA,B.HSgLoanInt,B.Tax,B.TaxRecovered,B.Taxpayable,A.IncomeHead, " _
                      & " A.Income,A.DeductionHead,A.Deduction, B.TDS,B.Surcharge,B.EC,B.LoanInstallment,B.Advance,B.strLogoPath," _
                      & "B.EmpID,B.TDSType,B.EmpBankAccNo,B.EmployeeClass,B.NoOfShift,B.ShiftApplicable,A.YtoDFig, A.YtoDDeduction," _
                      & "B.ExtraWorkingDays,B.NoOfWeekDays,B.PayslipInstruction,B.NoOfPaidDays,B.PaidHolidays,B.LayOff,B.CalendarDays,B.Department,B.ESICNo,B.UAN, " _
                      & "B.SalaryReceivedDays,B.LeaveName,B.LeaveAvailable,B.LeaveUtilised,B.LeaveBalance,B.BankBranchName " _
                      & "FROM [TaxPro EnterPrize].[dbo].[Report Monthly Salary Details]A,[Report Monthly Basic Details] B Where  " _
                      & " A.EmployeeID=B.EmployeeID ) S LEFT JOIN  " _
                      & " (Select P.EmployeeID As TaxID , TDSTOPAY =case when isnull(P.YtoDTDSValue,0)>0  then P.YtoDTDSValue else isnull(P.EstimatedTDSValue,0) End ,P.YtoDTDSValue,M.* From " _
                      & " [Employee TDS Computation Details] P Inner JOIN " _
                      & "(Select Sum([TDS]) As TaxDeducted,EmployeeID As DeductionID From [Monthly Salary Details] " _
                      & " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                      & " And FY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthID <= " & cboMonth.SelectedIndex.ToString _
                      & " Group By EmployeeID ) M On P.EmployeeID=M.DeductionID" _
                      & " Where P. DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                      & " And P.FY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' ) N On S.EmployeeID = N.TaxId ) Y " _
                      & " On X.EmployeeID = Y.EMployeeID Where X.MonthNo=(Select Max(MonthNO) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                      & " And EmployeeID=X.EmployeeID And X.AY In  (Select Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" _
                      & intDeductorAssesseeNo.ToString & "  And AY<='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) _
                      & "') And MonthNo <= " & cboMonth.SelectedIndex.ToString _
                      & ") And X.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                      & " ) W LEFT JOIN " _
                      & "(Select V.PayScaleName,V.Payscale From [Pay Scales List] V  where V.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                      & ")  Z On  Z.PayScaleName=W.PayScaleRange"
        Else
            ' Other deductor types read the two report tables directly. The right outer join keeps
            ' employees with basic details but no per-head lines (their head columns are null),
            ' and rows are ordered by employee.
            StrSql = "SELECT  B.* ,A.* " _
            & "FROM [TaxPro EnterPrize].[dbo].[Report Monthly Salary Details]A Right Outer Join [Report Monthly Basic Details] B On A.EmployeeID=B.EmployeeID Order by A.EmployeeID, B.EmployeeID"
        End If

        CheckDatabaseConnection()
        sqlAdapter = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
        sqlAdapter.Fill(dsPaySlip)

        ' One batch returns two result sets. The first holds the number of distinct income heads
        ' and distinct deduction heads over all report lines. The second holds how many lines
        ' carry the 'Loan Installment' deduction head. The larger of the first two counts sets how
        ' many earning/deduction lines every block gets, and any employee lines beyond that number
        ' are not shown.
        StrSql = "Select Count(Distinct X.IncomeHead) as Earning, Count(Distinct X.DeductionHead)as Deductions From (SELECT  A.IncomeHead ,A.DeductionHead " _
        & "FROM [TaxPro EnterPrize].[dbo].[Report Monthly Salary Details]A,[Report Monthly Basic Details] B Where  " _
        & " A.EmployeeID=B.EmployeeID  ) As X"
        StrSql = StrSql & vbCrLf & "SELECT  Count(A.DeductionHead ) as LoanCount " _
        & "FROM [TaxPro EnterPrize].[dbo].[Report Monthly Salary Details]A, [Report Monthly Basic Details] B Where A.EmployeeID=B.EmployeeID AND DeductionHead ='Loan Installment'"

        CheckDatabaseConnection()
        cmdPaySlip = New SqlClient.SqlCommand(StrSql, cnTpForms)
        ' A CommandTimeout of 0 lets the batch run with no time limit.
        cmdPaySlip.CommandTimeout = 0
        dr = cmdPaySlip.ExecuteReader()
        ' With no rows, or null counts, both head counts stay 0 and no earning lines are added to
        ' the template. The counts are Short, so a count above 32,767 would overflow.
        If dr.HasRows = True Then
            If dr.Read Then
                intIncomeCount = IIf(IsDBNull(dr("Earning")) = True, 0, dr("Earning"))
                intDeductionCount = IIf(IsDBNull(dr("Deductions")) = True, 0, dr("Deductions"))
            End If
            ' Moves to the second result set, the loan-installment count.
            dr.NextResult()
            If dr.Read Then
                intLoanCount = IIf(IsDBNull(dr("LoanCount")) = True, 0, dr("LoanCount"))
            End If
        End If
        ' Four plus one gives the five rows of the advance section: heading, caption and three
        ' lines. They are inserted below the leave rows.
        rowloan = 4
        dr.Close()
        cmdPaySlip = Nothing
        blnGeneratePayslipForAll = True

        ' The payslip form is shown and hidden at once. Its controls, such as the font size and
        ' row height boxes and the show-details check boxes, can then be read and its spreads
        ' filled without the form appearing.
        frmPaySlip.Show()
        frmPaySlip.Visible = False
        frmPaySlip.sprPayslipOther_Sheet1.RowCount = 0
        ' Font sizes come from the payslip form's font-size box through Val. A blank or
        ' non-numeric entry gives 0, which the Font constructor rejects with an exception that
        ' goes to L1.
        Dim boldFont As New Font("Arial", Val(frmPaySlip.txtFontSize.Text), FontStyle.Bold, GraphicsUnit.Point, 0)
        Dim regularFont As New Font("Arial", Val(frmPaySlip.txtFontSize.Text), FontStyle.Regular, GraphicsUnit.Point, 0)
        Dim fp As New FarPoint.Win.Spread.FpSpread
        Dim sprSerializer As New FarPoint.Win.Spread.Model.SpreadSerializer()
        Dim objStream As System.IO.Stream

        ' The template is read from the application's startup folder. FileMode.Open throws if the
        ' file is missing; objStream is still Nothing then, so the cleanup at Lretry skips closing
        ' it.
        objStream = File.Open(Application.StartupPath.ToString & "\Payslip.xml", FileMode.Open)
        ' Deserialises the whole template spread into a scratch FpSpread; only its active sheet is
        ' moved onto the payslip form.
        sprSerializer.OpenXml(fp, objStream)

        frmPaySlip.sprPayslip.Sheets.Clear()
        frmPaySlip.sprPayslip.Sheets.Add(fp.ActiveSheet)

        ' The customised layout uses sprPayslipOther, which is made visible in place of
        ' sprPayslip. It receives the template sheet only when that sheet has exactly 7 columns.
        ' Everything below writes to sprPayslipOther's active sheet.
        If blnCustomizePayslipVeltetra Then
            frmPaySlip.sprPayslip.Visible = False
            frmPaySlip.sprPayslipOther.Visible = True
            If frmPaySlip.sprPayslip.Sheets(0).ColumnCount = 7 Then

                frmPaySlip.sprPayslipOther.Sheets.Clear()
                frmPaySlip.sprPayslipOther.Sheets.Add(fp.ActiveSheet)

            End If
        End If

        ' Only a template of at least 20 rows is grown; it is laid out with its single
        ' earning/deduction line at row 18, totals at row 19, then the rounding and net rows. Each
        ' pass inserts a row at 18 and copies into it the line that was pushed down to 19, until
        ' there are as many lines as the larger head count. With 5 earning and 3 deduction heads,
        ' 4 rows are inserted, lines fill rows 18 to 22, and the totals move to row 23.
        If frmPaySlip.sprPayslipOther.ActiveSheet.RowCount >= 20 Then
            For intRow = 1 To Val(IIf(intIncomeCount > intDeductionCount, intIncomeCount, intDeductionCount)) - 1
                frmPaySlip.sprPayslipOther.ActiveSheet.AddRows(18, 1)
                frmPaySlip.sprPayslipOther.ActiveSheet.CopyRange(19, 0, 18, 0, 1, 7, False)
            Next
            ' Line rows take their height from the payslip form's row-height box; Val of a blank
            ' box gives 0.
            For intRow = 18 To 18 + Val(IIf(intIncomeCount > intDeductionCount, intIncomeCount, intDeductionCount)) - 1
                frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Height = Val(frmPaySlip.txtRowHeight.Text)
            Next
        End If
        ' The template stream is no longer needed once its sheet has been taken over and grown.
        objStream.Close()

        ' Finds the net-pay row. Lines run from row 18 to 17 plus the head count, followed by
        ' totals, rounding and net, so with 5 heads the net row is row 25. The leave rows are
        ' inserted directly below it.
        intRow = 17 + IIf(intIncomeCount > intDeductionCount, intIncomeCount, intDeductionCount) + 3
        If frmPaySlip.chkShowPaidLeaveDetails.Checked = True Then
            ' Adds one row per leave column between the balance and paid-leave indexes, plus one.
            ' With indexes 30 and 34 that is 5 rows, each made 3 taller than the line rows.
            frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(intRow + 1, intPaidLeaveColumn - intPaidLeavesbalanceColumn + 1)
            For intCol = intRow + 1 To intRow + (intPaidLeaveColumn - intPaidLeavesbalanceColumn) + 1
                frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intCol).Height = Val(frmPaySlip.txtRowHeight.Text) + 3
            Next
        End If
        ' intRow steps past the leave rows even when the leave check box is off and no rows were
        ' inserted.
        intRow = intRow + (intPaidLeaveColumn - intPaidLeavesbalanceColumn) + 1

        ' Inserts the five rows of the advance section below the leave rows.
        frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(intRow + 1, rowloan + 1)
        If frmPaySlip.chkShowLoanDetails.Checked = True Then
            ' Skips the five advance rows and inserts five more for the loan table: heading,
            ' caption and three loan lines.
            intRow = intRow + 5

            frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(intRow + 1, 5)

        End If
        If frmPaySlip.chkShowSignature.Checked Then
            ' Signature rows go three rows above the end of the template. The last three template
            ' rows, including the one that later receives the print date, stay below them.
            intRow = frmPaySlip.sprPayslipOther.ActiveSheet.RowCount - 3
            If frmPaySlip.picSignature.BackgroundImage IsNot Nothing Then
                ' With a signature picture, the first inserted row shows the image across columns
                ' 0 to 2 and is sized to fit it. The second row carries the two captions, each
                ' with a bottom border only.
                Dim cellType As ImageCellType = New ImageCellType()
                Dim img As Image = frmPaySlip.picSignature.BackgroundImage

                ' Inserting two rows at this position pushes the last three template rows down, so
                ' the template grows by two.
                frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(intRow, 2)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).ColumnSpan = 3
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).CellType = cellType
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Value = img
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).VerticalAlignment = CellVerticalAlignment.Center
                frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Height = frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).GetPreferredHeight()

                intRow = intRow + 1
                ' The bold font is applied to the whole caption row before the individual captions
                ' are written.
                frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).ColumnSpan = 3
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = " Authorized Signatory"
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).VerticalAlignment = CellVerticalAlignment.Center
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, False, True)


                ' Both the picture row's right part and the caption row's right part span from
                ' column 3 to the end of the row, so the employee caption aligns right at the far
                ' edge.
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow - 1, 3).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Text = "Employee's Signature "
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).HorizontalAlignment = CellHorizontalAlignment.Right
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).VerticalAlignment = CellVerticalAlignment.Center
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, False, True)
            Else

                ' Without a picture, the first inserted row is an empty spacer across the full
                ' width with no border edges. The caption row below it is fixed at height 30.
                frmPaySlip.sprPayslipOther.ActiveSheet.Rows.Add(intRow, 2)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, False, False)
                frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Height = frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).GetPreferredHeight()

                intRow = intRow + 1
                frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).ColumnSpan = 3
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = " Authorized Signatory"
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).VerticalAlignment = CellVerticalAlignment.Center
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, False, True)

                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Text = "Employee's Signature "
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).HorizontalAlignment = CellHorizontalAlignment.Right
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).VerticalAlignment = CellVerticalAlignment.Center
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Height = 30
            End If
        End If

        ' The finished template height becomes the block size for every payslip. For example, a
        ' 45-row template and 11 non-empty summary rows give 10 blocks and 450 rows. The value is
        ' held in a Short, so the template must stay below 32,768 rows.
        Dim intTempRowCount As Short = frmPaySlip.sprPayslipOther.ActiveSheet.RowCount
        Dim intPayslipCount As Integer = (sprpaymentSummary_Sheet1.NonEmptyRowCount - 1)
        frmPaySlip.sprPayslipOther.ActiveSheet.RowCount = intPayslipCount * intTempRowCount

        ' Copies block 0 into each later block before any data is written, so every copy still
        ' holds the template keys that the fill step searches for. Row heights and visibility are
        ' carried over row by row, and only the first 7 columns are copied.
        For intPayslipRow = intTempRowCount To frmPaySlip.sprPayslipOther.ActiveSheet.RowCount - 1 Step intTempRowCount
            frmPaySlip.sprPayslipOther.ActiveSheet.CopyRange(0, 0, intPayslipRow, 0, intTempRowCount, 7, False)
            For intIndex = 0 To intTempRowCount - 1
                frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intPayslipRow + intIndex).Height = frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intIndex).Height
                frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intPayslipRow + intIndex).Visible = frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intIndex).Visible
            Next
        Next

        ' Fills one block per pass. intPayslipRow is the block's first row, every position below
        ' is an offset from it, and earning lines start 18 rows in.
        For intPayslipRow = 0 To frmPaySlip.sprPayslipOther.ActiveSheet.RowCount - 1 Step intTempRowCount
            rowIncome = intPayslipRow + 18
            ' Row 4 of the block gets the pay period appended to the template's title text.
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intPayslipRow + 4, 0).Text = frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intPayslipRow + 4, 0).Text & Space(1) & "from" & Space(1) & lblPeriodFrom.Text & Space(1) & "to" & Space(1) & lblPeriodTo.Text

            ' Chooses which year of the financial-year text follows the month name on row 16. When
            ' the month list starts with MAR, indexes 10 and 11 (JAN and FEB in a twelve-month
            ' list from MAR) take the last four characters. For any other list, indexes above 8
            ' do, so a list starting with APR puts JAN at index 9.
            If UCase(cboMonth.Items(0)) = "MAR" Then

                If cboMonth.SelectedIndex > 9 Then
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intPayslipRow + 16, 0).Text = frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intPayslipRow + 16, 0).Text & Space(1) & "For" & Space(1) & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                Else
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intPayslipRow + 16, 0).Text = frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intPayslipRow + 16, 0).Text & Space(1) & "For" & Space(1) & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                End If
            Else
                If cboMonth.SelectedIndex > 8 Then
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intPayslipRow + 16, 0).Text = frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intPayslipRow + 16, 0).Text & Space(1) & "For" & Space(1) & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                Else
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intPayslipRow + 16, 0).Text = frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intPayslipRow + 16, 0).Text & Space(1) & "For" & Space(1) & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                End If

            End If
            ' Today's date, formatted dd/MM/yyyy, goes into column 1 of the block's second-to-last
            ' row.
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intPayslipRow + intTempRowCount - 2, 1).Text = Format(Date.Now(), "dd/MM/yyyy")

            intEmployeeCount = intEmployeeCount + 1
            'page break
            If intPayslipPageBreak <> 0 Then
                ' Every intPayslipPageBreak-th block starts a new printed page. With 2, blocks 2,
                ' 4, 6 and so on break, giving two payslips per page. A value of 0 turns breaks
                ' off, and block 0 never breaks.
                If intEmployeeCount Mod intPayslipPageBreak = 0 And intEmployeeCount <> 0 Then
                    frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intPayslipRow).PageBreak = True
                End If
            End If

            ' Guards against reading past the last payslip row of the summary; it is reached only
            ' if the sheet holds more blocks than payslips.
            If intEmployeeCount >= sprpaymentSummary_Sheet1.NonEmptyRowCount - 1 Then
                Exit For
            End If

            ' Column 0 of the summary row holds the key used for every table lookup below. Val
            ' turns non-numeric text into 0, which matches no employee, and the first lookup that
            ' indexes the empty result raises an error handled at L1.
            intEmployeeId = Val(sprpaymentSummary_Sheet1.Cells(intEmployeeCount, 0).Value)

            ' Positions of keys found in the scan below, with -1 meaning not found. sngLeaveCount
            ' keeps the Leaves figure so an LW leave column can later reduce it.
            Dim intRowLeaveBalance As Integer = -1
            Dim intColLeaveBalance As Integer = -1
            Dim intRowLeaves As Integer = -1
            Dim intColLeaves As Integer = -1
            Dim intRowWithoutPay As Integer = -1
            Dim intColWithoutPay As Integer = -1
            Dim intRowPaidDay As Integer = -1
            Dim intColPaidDay As Integer = -1
            Dim sngLeaveCount As Double = 0

            ' Rows 5 to 15 of the block are the employee-details area. Columns 1 and 5 each hold a
            ' template key, which is replaced with the employee's value, and unlisted keys are
            ' blanked. Lookups into dsPaySlip, dsEmployee and DsAttendance take the first row of a
            ' Select without a length check, so an employee missing from one of them ends the run
            ' at L1.
            For intIndex = intPayslipRow + 5 To intPayslipRow + 15
                Select Case UCase(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text)
                    ' Only the position is recorded here; the cell gets the summed leave balance
                    ' after the leave section is built.
                    Case UCase("LeaveBalance")
                        intRowLeaveBalance = intIndex
                        intColLeaveBalance = 1
                    ' Compared with a literal already in upper case, which is equivalent to the
                    ' UCase forms used in the other cases.
                    Case "UAN"
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("UAN").ToString
                    Case UCase("Employee ID")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("EmpID").ToString
                    Case UCase("Employee Name")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("EmployeeName").ToString
                    Case UCase("Employee Designation")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("Designation").ToString
                    Case UCase("Working Location")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("Location").ToString
                    ' Deductor type 0 shows the pay-scale name joined in by the larger query, with
                    ' null shown as empty; other types show the employee class.
                    Case UCase("Class")
                        If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = IIf(IsDBNull(dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("Payscale")) = True, "", dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString & "")(0)("Payscale"))
                        Else
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("EmployeeClass").ToString

                        End If
                    Case UCase("PF A/c No.")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("PFNo").ToString
                    Case UCase("Bank A/c No.")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("EmpBankAccNo").ToString
                    Case UCase("Payment Date")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("PaymentDate").ToString
                    Case UCase("Payment Mode")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("PaymentMode").ToString
                    Case UCase("Working Days")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("WorkingDays").ToString
                    Case UCase("Weekly Offs")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("NoOfWeekDays").ToString
                    Case UCase("Present Days")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("PresentDays").ToString
                    Case UCase("Add. Sal for the Days")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("ExtraWorkingDays").ToString
                    ' Besides showing the leaves taken, keeps the count and cell position so an LW
                    ' leave column can later reduce them.
                    Case UCase("Leaves")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("Leaves").ToString

                        sngLeaveCount = Val(dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("Leaves").ToString)

                        intRowLeaves = intIndex
                        intColLeaves = 1

                    ' Position only; the cell is filled from the LW attendance column when the
                    ' leave table is shown.
                    Case UCase("LossWithoutPay")
                        intRowWithoutPay = intIndex
                        intColWithoutPay = 1

                    Case UCase("No.of Shifts")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("NoOfShift").ToString
                    Case UCase("Employee Department")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("Department").ToString
                    Case UCase("ESIC Reg. No.")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = IIf(IsDBNull(dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("ESICNo")) = True, "", dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("ESICNo"))

                    Case UCase("No. of Calendar Days")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("CalendarDays")

                    Case UCase("Paid Holidays")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("PaidHolidays")

                    ' The position is kept so the LW column can be subtracted from paid days
                    ' later.
                    Case UCase("No. of Paid Days")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("NoOfPaidDays")

                        intRowPaidDay = intIndex
                        intColPaidDay = 1

                    Case UCase("LayOff")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("LayOff")
                    Case "LOCATION"
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("Location")

                    Case UCase("Salary Received for the days")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("SalaryReceivedDays")

                    ' Father name, joining date and PAN come from the form-level dsEmployee, keyed
                    ' by MasterID rather than EmployeeID; null shows as empty.
                    Case UCase("Father Name")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & intEmployeeId.ToString)(0)("FatherName")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & intEmployeeId.ToString)(0)("FatherName"))

                    Case UCase("Joining Date")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & intEmployeeId.ToString)(0)("JoinDate")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & intEmployeeId.ToString)(0)("JoinDate"))
                    Case UCase("Employee PAN")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & intEmployeeId.ToString)(0)("PAN")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & intEmployeeId.ToString)(0)("PAN"))
                    ' Gross pay comes from the pay-scale history. It is loaded into the form-level
                    ' dsPayScale only when that dataset has no table yet, and is then reused for
                    ' every block; this method never reloads it.
                    Case UCase("Gross Pay")
                        If dsPayScale.Tables.Count = 0 Then
                            adPayScale = Nothing
                            dsPayScale.Clear()
                            ' With the last-month option on and the first month selected, the
                            ' query starts from the employee's latest year no later than the year
                            ' before the selected one, so the prior year's final pay scale can
                            ' apply. Otherwise it takes the latest year no later than the selected
                            ' one. Both queries order newest first.
                            If blnConsiderLeavesDeductionAsPerLastMonthPayScale = True And cboMonth.SelectedIndex = 0 Then
                                StrSql = "Select A.* From " _
               & "[Deductor Salray Detail] A " _
               & "  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
               & " And A.DeductorId=" & intDeductorId.ToString _
               & " And A.AY >=(Select MAX(AY) From [Deductor Salray Detail]" _
               & " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
               & " And  DeductorID=" & intDeductorId.ToString _
               & " And AY<='" & CInt(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1 & "'" _
               & " And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"

                            Else
                                StrSql = "Select A.* From " _
               & "[Deductor Salray Detail] A " _
               & "  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
               & " And A.DeductorId=" & intDeductorId.ToString _
               & " And A.AY =(Select Max(AY) From [Deductor Salray Detail]" _
               & " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
               & " And  DeductorID=" & intDeductorId.ToString _
               & " And AY<='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'" _
               & " And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                            End If

                            CheckDatabaseConnection()
                            adPayScale = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                            adPayScale.Fill(dsPayScale, "PayScale")
                        End If
                        ' Chooses the pay-scale row. A row in the selected year at or before the
                        ' selected month wins, newest month first; otherwise the newest row from
                        ' an earlier year is used. With no row for the employee, the cell keeps
                        ' its template key text. If neither filter matches, for example when only
                        ' later months exist, indexing the empty result goes to L1.
                        If dsPayScale.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString & "").Length > 0 Then
                            If dsPayScale.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString & "").Length > 0 Then
                                strExpression = "EmployeeID=" & intEmployeeId.ToString & " And AY ='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString & ""
                                strSort = "MonthNo DESC"
                            Else
                                strExpression = "EmployeeID=" & intEmployeeId.ToString & " And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'"
                                strSort = "AY DESC,MonthNo DESC"
                            End If
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = IIf(IsDBNull(dsPayScale.Tables(0).Select(strExpression, strSort)(0)("GrossSalary")) = True, 0, dsPayScale.Tables(0).Select(strExpression, strSort)(0)("GrossSalary"))
                        End If
                    Case UCase("Total Overtime Hrs")
                        ' Adds the OvertimrHrs, HolidayOTHr, WeekdayOffOTHr and
                        ' WeekDayCumHolidayOTHr values of the employee's attendance row, counting
                        ' null as 0. Each is converted to minutes with the frmImportAttendance
                        ' helpers and the total converted back to hours.
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = frmImportAttendance.ConvertMinitsToHour(frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("OvertimrHrs")) = True, 0, DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("OvertimrHrs"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("HolidayOTHr")) = True, 0, DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("HolidayOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("WeekdayOffOTHr")) = True, 0, DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("WeekdayOffOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("WeekDayCumHolidayOTHr")) = True, 0, DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("WeekDayCumHolidayOTHr"))))
                    Case Else
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 1).Text = ""
                End Select

                ' Applies the same key handling to the right-hand details column 5. When a leave
                ' key appears more than once, the position scanned last wins, so column 5 beats
                ' column 1 on the same row.
                Select Case UCase(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text)
                    Case UCase("LeaveBalance")
                        intRowLeaveBalance = intIndex
                        intColLeaveBalance = 5
                    Case UCase("UAN")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("UAN").ToString
                    Case UCase("Employee ID")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("EmpID").ToString
                    Case UCase("Employee Name")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("EmployeeName").ToString
                    Case UCase("Employee Designation")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("Designation").ToString
                    Case UCase("Working Location")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("Location").ToString
                    Case UCase("Class")
                        If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = IIf(IsDBNull(dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("Payscale")) = True, "", dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString & "")(0)("Payscale"))
                        Else
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("EmployeeClass").ToString

                        End If
                    Case UCase("PF A/c No.")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("PFNo").ToString
                    Case UCase("Bank A/c No.")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("EmpBankAccNo").ToString
                    Case UCase("Payment Date")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("PaymentDate").ToString
                    Case UCase("Payment Mode")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("PaymentMode").ToString
                    Case UCase("Working Days")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("WorkingDays").ToString
                    Case UCase("Weekly Offs")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("NoOfWeekDays").ToString
                    Case UCase("Present Days")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("PresentDays").ToString
                    Case UCase("Add. Sal for the Days")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("ExtraWorkingDays").ToString
                    Case UCase("Leaves")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("Leaves").ToString

                        sngLeaveCount = Val(dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("Leaves").ToString)

                        intRowLeaves = intIndex
                        intColLeaves = 5
                    Case UCase("LossWithoutPay")
                        intRowWithoutPay = intIndex
                        intColWithoutPay = 5
                    Case UCase("No.of Shifts")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("NoOfShift").ToString
                    Case UCase("Employee Department")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("Department").ToString

                    Case UCase("ESIC Reg. No.")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = IIf(IsDBNull(dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("ESICNo")) = True, "", dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("ESICNo"))

                    Case UCase("No. of Calendar Days")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("CalendarDays")
                    Case UCase("Paid Holidays")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("PaidHolidays")

                    Case UCase("No. of Paid Days")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("NoOfPaidDays")

                        intRowPaidDay = intIndex
                        intColPaidDay = 5

                    Case UCase("LayOff")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("LayOff")
                    Case "LOCATION"
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("Location")
                    Case UCase("Salary Received for the days")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = dsPaySlip.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString)(0)("SalaryReceivedDays")
                    Case UCase("Father Name")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & intEmployeeId.ToString)(0)("FatherName")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & intEmployeeId.ToString)(0)("FatherName"))

                    Case UCase("Joining Date")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & intEmployeeId.ToString)(0)("JoinDate")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & intEmployeeId.ToString)(0)("JoinDate"))
                    Case UCase("Employee PAN")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & intEmployeeId.ToString)(0)("PAN")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & intEmployeeId.ToString)(0)("PAN"))
                    Case UCase("Gross Pay")
                        If dsPayScale.Tables.Count = 0 Then
                            adPayScale = Nothing
                            dsPayScale.Clear()

                            If blnConsiderLeavesDeductionAsPerLastMonthPayScale = True And cboMonth.SelectedIndex = 0 Then
                                StrSql = "Select A.* From " _
               & "[Deductor Salray Detail] A " _
               & "  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
               & " And A.DeductorId=" & intDeductorId.ToString _
               & " And A.AY >=(Select MAX(AY) From [Deductor Salray Detail]" _
               & " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
               & " And  DeductorID=" & intDeductorId.ToString _
               & " And AY<='" & CInt(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1 & "'" _
               & " And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"

                            Else
                                StrSql = "Select A.* From " _
            & "[Deductor Salray Detail] A " _
            & "  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
            & " And A.DeductorId=" & intDeductorId.ToString _
            & " And A.AY =(Select Max(AY) From [Deductor Salray Detail]" _
            & " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
            & " And  DeductorID=" & intDeductorId.ToString _
            & " And AY<='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'" _
            & " And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                            End If

                            CheckDatabaseConnection()
                            adPayScale = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                            adPayScale.Fill(dsPayScale, "PayScale")
                        End If
                        If dsPayScale.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString & "").Length > 0 Then
                            If dsPayScale.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString & "").Length > 0 Then
                                strExpression = "EmployeeID=" & intEmployeeId.ToString & " And AY ='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString & ""
                                strSort = "MonthNo DESC"
                            Else
                                strExpression = "EmployeeID=" & intEmployeeId.ToString & " And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'"
                                strSort = "AY DESC,MonthNo DESC"
                            End If
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = IIf(IsDBNull(dsPayScale.Tables(0).Select(strExpression, strSort)(0)("GrossSalary")) = True, 0, dsPayScale.Tables(0).Select(strExpression, strSort)(0)("GrossSalary"))
                        End If
                    Case UCase("Total Overtime Hrs")
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = frmImportAttendance.ConvertMinitsToHour(frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("OvertimrHrs")) = True, 0, DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("OvertimrHrs"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("HolidayOTHr")) = True, 0, DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("HolidayOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("WeekdayOffOTHr")) = True, 0, DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("WeekdayOffOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("WeekDayCumHolidayOTHr")) = True, 0, DsAttendance.Tables(0).Select("EmployeeId =" & intEmployeeId.ToString & "")(0)("WeekDayCumHolidayOTHr"))))
                    Case Else
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 5).Text = ""
                End Select
            Next

            ' Payment mode is always written at row 5, column 6 of the block, whatever the
            ' template holds there.
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intPayslipRow + 5, 6).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(0)("PaymentMode").ToString
            Dim count As Short = 0
            Dim sngTotalIncome As Double = 0
            Dim sngTotalDeduction As Double = 0
            Dim sngLastColIncomeSum As Double = 0
            ' Loads the pay-scale history here too, in case no Gross Pay key triggered the load
            ' above.
            If dsPayScale.Tables.Count = 0 Then
                adPayScale = Nothing
                dsPayScale.Clear()

                If blnConsiderLeavesDeductionAsPerLastMonthPayScale = True And cboMonth.SelectedIndex = 0 Then
                    StrSql = "Select A.* From " _
   & "[Deductor Salray Detail] A " _
   & "  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
   & " And A.DeductorId=" & intDeductorId.ToString _
   & " And A.AY >=(Select MAX(AY) From [Deductor Salray Detail]" _
   & " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
   & " And  DeductorID=" & intDeductorId.ToString _
   & " And AY<='" & CInt(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1 & "'" _
   & " And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"

                Else
                    StrSql = "Select A.* From " _
   & "[Deductor Salray Detail] A " _
   & "  Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
   & " And A.DeductorId=" & intDeductorId.ToString _
   & " And A.AY =(Select Max(AY) From [Deductor Salray Detail]" _
   & " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
   & " And  DeductorID=" & intDeductorId.ToString _
   & " And AY<='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'" _
   & " And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                End If
                CheckDatabaseConnection()
                adPayScale = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                adPayScale.Fill(dsPayScale, "PayScale")
            End If
            ' Uses the same row choice as Gross Pay, this time for each earning head. If the
            ' employee has no pay-scale rows, the filter is just the employee key, which matches
            ' nothing, so scale amounts show 0.
            If dsPayScale.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString & "").Length > 0 Then
                If dsPayScale.Tables(0).Select("EmployeeID=" & intEmployeeId.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString & "").Length > 0 Then
                    strExpression = "EmployeeID=" & intEmployeeId.ToString & " And AY ='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString & ""
                    strSort = "MonthNo DESC"
                Else
                    strExpression = "EmployeeID=" & intEmployeeId.ToString & " And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'"
                    strSort = "AY DESC,MonthNo DESC"
                End If
            Else
                strExpression = "EmployeeID=" & intEmployeeId.ToString
                strSort = ""
            End If
            ' One pass per line row. count walks the employee's report lines, each supplying an
            ' earning on the left and a deduction on the right. Once those lines run out, the
            ' remaining rows keep what was copied from the template.
            For intIndex As Integer = rowIncome To rowIncome + Val(IIf(intIncomeCount > intDeductionCount, intIncomeCount, intDeductionCount)) - 1
                ' An error on these lines resumes at the next statement, and after the loop
                ' errors go to L1 again. For example, a head name that is not a column of the
                ' pay-scale table makes the column-2 assignment be skipped, and that cell keeps
                ' whatever it held.
                On Error Resume Next
                If count < dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString).Length Then

                    ' An earning shows when its amount is above 0 or the always-show option is
                    ' set. Column 2 gets the employee's pay-scale amount from the dsPayScale
                    ' column named like the head, and column 3 the amount paid, rounded to 2
                    ' places. Each is added to its own running total.
                    If Val(dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(count)("Income").ToString) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True Then
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 0).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(count)("IncomeHead").ToString
                        Dim EarningHead As String = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(count)("IncomeHead").ToString
                        If dsPayScale.Tables(0).Select(strExpression, strSort).Length > 0 Then
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 2).Value = Val(dsPayScale.Tables(0).Select(strExpression, strSort)(0)(EarningHead).ToString)
                        Else
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 2).Value = 0
                        End If
                        sngLastColIncomeSum = sngLastColIncomeSum + Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 2).Value)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 3).Value = Math.Round(Val(dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(count)("Income").ToString), 2)
                        sngTotalIncome = sngTotalIncome + Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 3).Value)
                    End If

                    ' A deduction follows the same rule and fills columns 4 and 6; its rounded
                    ' amount is added to the deduction total.
                    If Val(dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(count)("Deduction").ToString) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero = True Then
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 4).Text = dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(count)("DeductionHead").ToString
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 6).Value = Math.Round(Val(dsPaySlip.Tables(0).Select("EmployeeID =" & intEmployeeId.ToString)(count)("Deduction").ToString), 2)
                        sngTotalDeduction = sngTotalDeduction + Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intIndex, 6).Value)
                    End If
                    ' count moves on one report line per row, so a line skipped for being zero
                    ' still uses up its row.
                    count = count + 1
                End If
            Next
            On Error GoTo L1
            ' The totals row sits just below the last line: scale total in column 2, paid total in
            ' column 3, deduction total in column 6.
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(rowIncome + IIf(intIncomeCount > intDeductionCount, intIncomeCount, intDeductionCount), 2).Value = Math.Round(sngLastColIncomeSum, 2)
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(rowIncome + IIf(intIncomeCount > intDeductionCount, intIncomeCount, intDeductionCount), 3).Value = Math.Round(sngTotalIncome, 2)
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(rowIncome + IIf(intIncomeCount > intDeductionCount, intIncomeCount, intDeductionCount), 6).Value = Math.Round(sngTotalDeduction, 2)
            ' Rounding row: the net rounded to a whole number minus the net rounded to 2 places,
            ' with the whole-number net floored at 0. Earnings of 10,250.40 and deductions of
            ' 1,100.75 give a net of 9,149.65, rounding 0.35 and a net row of 9,150. If deductions
            ' exceed earnings by 200.50, rounding shows 200.50 and net shows 0. Math.Round sends
            ' halves to even, so 9,150.50 becomes 9,150.
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(rowIncome + IIf(intIncomeCount > intDeductionCount, intIncomeCount, intDeductionCount) + 1, 6).Value = Math.Round(Val(IIf(sngTotalIncome - sngTotalDeduction < 0, 0, sngTotalIncome - sngTotalDeduction)), 0) - Math.Round(sngTotalIncome - sngTotalDeduction, 2)
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(rowIncome + IIf(intIncomeCount > intDeductionCount, intIncomeCount, intDeductionCount) + 2, 6).Value = Math.Round(Val(IIf(sngTotalIncome - sngTotalDeduction < 0, 0, sngTotalIncome - sngTotalDeduction)), 0)
            Dim intRowNetValue As Integer = rowIncome + IIf(intIncomeCount > intDeductionCount, intIncomeCount, intDeductionCount) + 1
            Dim sngLW As Double = 0
            ' The first row after the net row, where the leave section starts.
            intRow = rowIncome + IIf(intIncomeCount > intDeductionCount, intIncomeCount, intDeductionCount) + 3

            ' Adds the leave table only when the payslip form's check box asks for it; its heading
            ' spans the full width.
            If frmPaySlip.chkShowPaidLeaveDetails.Checked = True Then
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                ' For JAN, FEB and MAR the heading takes the last four characters of the
                ' financial-year text; other months take the first four.
                If UCase(cboMonth.Text) = "JAN" Or UCase(cboMonth.Text) = "FEB" Or UCase(cboMonth.Text) = "MAR" Then
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = frmPaySlip.txtPaidLeavesHeading.Text & " " & cboMonth.Text & " - " & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4).ToString
                Else
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = frmPaySlip.txtPaidLeavesHeading.Text & " " & cboMonth.Text & " - " & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4).ToString
                End If
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

                intRow = intRow + 1
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = "Leaves"
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).ColumnSpan = 2
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

                ' The column captions come from the payslip form's three paid-leave label text
                ' boxes.
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text = frmPaySlip.txtPaidLeavesLabel1.Text
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Text = frmPaySlip.txtPaidLeavesLabel2.Text
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).HorizontalAlignment = CellHorizontalAlignment.Center

                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Text = frmPaySlip.txtPaidLeavesLabel3.Text
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).HorizontalAlignment = CellHorizontalAlignment.Center


                ' A two-decimal number cell type shared by every leave figure cell in this block.
                Dim numberCell0 As New NumberCellType()
                numberCell0.DecimalPlaces = 2
                numberCell0.MaximumValue = 9999999999
                ' Walks the attendance register's leave columns from the balance index up to just
                ' before the paid-leave index. It reads the register row with the same index as
                ' the summary row, so both sheets must list employees in the same order.
                For intCol = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                    ' The LW column gets no row of its own. Its value is taken off the Leaves
                    ' cell, shown rounded in the LossWithoutPay cell if one was found, and
                    ' subtracted from paid days. With Leaves 3, LW 1 and paid days 26, the block
                    ' shows 2, 1 and 25.
                    If sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Text = "LW" Then
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRowLeaves, intColLeaves).Value = Math.Round(sngLeaveCount - Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeCount, intCol).Text), 2)
                        If intRowWithoutPay > 0 And intColWithoutPay > 0 Then
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRowWithoutPay, intColWithoutPay).Value = Math.Round(Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeCount, intCol).Text))
                        End If
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRowPaidDay, intColPaidDay).Value = Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRowPaidDay, intColPaidDay).Value) - Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeCount, intCol).Text)
                    Else
                        ' Every other leave column gets a row. Column 2 holds the opening figure,
                        ' read from the column lying the paid-minus-balance distance to the left;
                        ' column 3 holds this column's figure; column 4 holds their difference.
                        ' With indexes 30 and 34, a column at 31 takes its opening from column 27,
                        ' so an opening of 5 and a use of 2 show 3.
                        intRow = intRow + 1
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Text
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).ColumnSpan = 2
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

                        Select Case sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Text
                            ' AL and OD always show an opening of 0, and AL, CO and OD a closing
                            ' of 0, whatever the register holds.
                            Case "AL", "OD"
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text = 0
                            Case Else
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text = Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeCount, intCol - (intPaidLeaveColumn - intPaidLeavesbalanceColumn)).Text)

                        End Select
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).CellType = numberCell0

                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Text = Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeCount, intCol).Text)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).CellType = numberCell0

                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                        Select Case sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Text
                            Case "AL", "CO", "OD"
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Text = 0
                            Case Else
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Text = Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text) - Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Text)
                        End Select
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).CellType = numberCell0
                        ' Closing figures are summed for the LeaveBalance key.
                        sngLW = sngLW + Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Value)
                    End If
                Next
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, False, True)
            Else
                ' Without the leave table, the balance is still summed as opening minus used over
                ' every leave column, with no special case for LW, AL, CO or OD.
                For intCol = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                    sngLW = sngLW + Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeCount, intCol - (intPaidLeaveColumn - intPaidLeavesbalanceColumn)).Text) - Val(sprAttaindenceReg_Sheet1.Cells(intEmployeeCount, intCol).Text)
                Next
            End If
            ' If the template has a LeaveBalance key, that cell gets the summed closing leaves.
            If intColLeaveBalance >= 0 And intRowLeaveBalance >= 0 Then
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRowLeaveBalance, intColLeaveBalance).Text = sngLW
            End If


            ' tblloanAdvSummery, once LoadAdvanceSummaryForPayslip has run with this employee's
            ' key, supplies the advance lines.
            Dim tblloanAdvSummery As New DataTable
            LoadAdvanceSummaryForPayslip(tblloanAdvSummery, intEmployeeId.ToString)

            intRow = intRow + 1
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = "Details of Advance Pending Balance"
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            ' Rows are hidden rather than removed, so the block keeps its fixed row count and the
            ' offsets used for every block stay valid.
            If tblloanAdvSummery.Rows.Count = 0 Then frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Visible = False


            intRow = intRow + 1
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).CellType = labelCell
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = "Advance Date"
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center

            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).CellType = labelCell
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Text = "Advance Amount"
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).HorizontalAlignment = CellHorizontalAlignment.Center

            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).CellType = labelCell
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).ColumnSpan = 2
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text = "Advance Deducted"
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).HorizontalAlignment = CellHorizontalAlignment.Center

            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).CellType = labelCell
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Text = "Advance Repaid"
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).HorizontalAlignment = CellHorizontalAlignment.Center

            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).CellType = labelCell
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).ColumnSpan = 2
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Text = "Advance Balance"
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).HorizontalAlignment = CellHorizontalAlignment.Center

            ' Sizes the caption row to its wrapped captions before it may be hidden for an empty
            ' table.
            frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Height = frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).GetPreferredHeight()
            If tblloanAdvSummery.Rows.Count = 0 Then frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Visible = False

            Dim numberCell1 As New NumberCellType()
            numberCell1.DecimalPlaces = 2
            numberCell1.MaximumValue = 9999999999
            Dim intLoanIndex As Integer = 1
            ' Writes exactly three advance lines per payslip, so a fourth advance is not shown. A
            ' line dated after the period end, or with no advance behind it, is blanked and
            ' hidden. An advance date that CDate cannot parse raises an error handled at L1.
            For intLoanCounter = 1 To 3
                intRow = intRow + 1
                If tblloanAdvSummery.Rows.Count >= intLoanIndex Then
                    Dim dr2 As DataRow = tblloanAdvSummery.Rows(intLoanIndex - 1)

                    If CDate(dr2("AdvanceDate").ToString) <= CDate(lblPeriodTo.Text) Then
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = dr2("AdvanceDate").ToString
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center

                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).CellType = numberCell1
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Text = dr2("AdvanceTaken").ToString
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).HorizontalAlignment = CellHorizontalAlignment.Right

                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).CellType = numberCell1
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).ColumnSpan = 2
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text = dr2("AdvanceDeducted").ToString
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).HorizontalAlignment = CellHorizontalAlignment.Right

                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).CellType = numberCell1
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Text = dr2("AdvanceRapaid").ToString
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).HorizontalAlignment = CellHorizontalAlignment.Right

                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).CellType = numberCell1
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).ColumnSpan = 2
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Text = dr2("Balance").ToString
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).HorizontalAlignment = CellHorizontalAlignment.Right
                    Else
                        ' A hidden blank line still gets its borders and spans, so it matches the
                        ' layout of shown lines.
                        frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Visible = False
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = ""
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Text = ""
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).ColumnSpan = 2
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text = ""
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Text = ""
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).ColumnSpan = 2
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Text = ""
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    End If
                Else
                    frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Visible = False
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = ""
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Text = ""
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).ColumnSpan = 2
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text = ""
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Text = ""
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).ColumnSpan = 2
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Text = ""
                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                End If
                intLoanIndex = intLoanIndex + 1
            Next
            ' Adds the loan table only when the payslip form asks for it. It combines the
            ' employee's installment schedule with each loan joined to yearly LoanInstallment
            ' totals.
            If frmPaySlip.chkShowLoanDetails.Checked = True Then
                '' Print Loan Detail here 1
                Dim sqlLoan As New SqlDataAdapter
                Dim dsLoan As New DataSet
                Dim tblLoanPrinsipalSum As New DataTable
                Dim dr1 As DataRow
                Dim loanAmt As Double = 0.0
                Dim sqlLoanInstallment As New SqlDataAdapter
                Dim dsLoanInstallment As New DataSet
                Dim dtLoanInstallment As New DataTable
                StrSql = "Select * From [Employee Loan Intstallment details] Where EmployeeID = " & intEmployeeId.ToString & " And DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString
                CheckDatabaseConnection()
                sqlLoanInstallment = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                dsLoanInstallment.Clear()
                sqlLoanInstallment.Fill(dsLoanInstallment, "LoanInstallment")
                dtLoanInstallment = dsLoanInstallment.Tables("LoanInstallment")
                ' The year here comes from the organisation index form's combo box, not from this
                ' form's.
                Dim strTempFinancialYear As String = frmOrganisationIndex.cboFinancialYear.Text

                ' The WHERE filter on the joined B columns drops loans with no salary row in that
                ' year, so only matched loans come back.
                StrSql = " Select A.*,B.* from [Employee Loan Basic Details] A " _
                    & " Left Join (Select Sum(LoanInstallment) as LoanInstall,EmployeeID,DeductorAssesseeNo,FY" _
                    & " from [Monthly Salary Details] Group by EmployeeID,DeductorAssesseeNo,FY) B On A.EmployeeId = B.EmployeeID AND A.DeductorAssesseeNo = B.DeductorAssesseeNo" _
                    & " where(B.EmployeeID = " & intEmployeeId.ToString & " And B.DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & ") And " _
                    & " B.FY = '" & Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'"
                CheckDatabaseConnection()
                sqlLoan = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                dsLoan.Clear()
                sqlLoan.Fill(dsLoan, "Loan")

                ' Removes loans dated after the period end or without a valid date. The index
                ' steps back after each removal, so the row that slides into place gets checked.
                ' The upper bound stays at the original count, and the inner check skips indexes
                ' past the shortened table. With three loans where the first is too new: index 0
                ' removes it, index 0 then checks the old second loan, and index 2 is skipped.
                For LoanIndex = 0 To dsLoan.Tables(0).Rows.Count - 1
                    If LoanIndex < dsLoan.Tables(0).Rows.Count Then
                        dr1 = dsLoan.Tables(0).Rows(LoanIndex)
                        If IsDate(dr1("LoanDate").ToString) Then
                            If CDate(dr1("LoanDate").ToString) > CDate(lblPeriodTo.Text) Then
                                dsLoan.Tables(0).Rows.Remove(dr1)
                                LoanIndex = LoanIndex - 1
                            End If
                        Else
                            dsLoan.Tables(0).Rows.Remove(dr1)
                            LoanIndex = LoanIndex - 1
                        End If
                    End If
                Next LoanIndex
                intRow = intRow + 1
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).ColumnSpan = frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = frmPaySlip.txtLoanHead.Text
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                ' The heading is hidden when no loan remains, and the caption row is hidden the
                ' same way below.
                If dsLoan.Tables(0).Rows.Count = 0 Then frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Visible = False

                intRow = intRow + 1
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).CellType = labelCell
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = frmPaySlip.txtLoanAcctNo.Text
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center

                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).CellType = labelCell
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Text = frmPaySlip.txtLoanDescrp.Text
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).HorizontalAlignment = CellHorizontalAlignment.Center

                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).CellType = labelCell
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text = frmPaySlip.txtLoanDate.Text
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).CellType = labelCell
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Text = frmPaySlip.txtLoanAmt.Text
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).HorizontalAlignment = CellHorizontalAlignment.Center

                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).CellType = labelCell
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Text = frmPaySlip.txtLoanPaid.Text
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).HorizontalAlignment = CellHorizontalAlignment.Center

                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).CellType = labelCell
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Text = frmPaySlip.txtLoanBal.Text
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).ColumnSpan = 2
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).HorizontalAlignment = CellHorizontalAlignment.Center
                frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Height = frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).GetPreferredHeight()
                If dsLoan.Tables(0).Rows.Count = 0 Then frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Visible = False

                Dim numberCell2 As New NumberCellType()
                numberCell2.DecimalPlaces = 2
                numberCell2.MaximumValue = 9999999999
                Dim intIndex As Integer = 1
                ' Writes three loan lines, filled from the remaining loans in order. Each shows
                ' account, name, date, amount, principal repaid and balance, and lines dated after
                ' the period end are hidden.
                For loanCounter = 1 To 3
                    loanAmt = 0.0
                    intRow = intRow + 1
                    If dsLoan.Tables(0).Rows.Count >= intIndex Then
                        dr1 = dsLoan.Tables(0).Rows(intIndex - 1)
                        If IsDate(IIf(IsDBNull(dr1("LoanDate")) = True, "", dr1("LoanDate"))) = True Then
                            If CDate(IIf(IsDBNull(dr1("LoanDate")) = True, "", dr1("LoanDate"))) <= CDate(lblPeriodTo.Text) Then
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = IIf(IsDBNull(dr1("LoanAccountNo")) = True, "", dr1("LoanAccountNo"))
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center

                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Text = IIf(IsDBNull(dr1("LoanName")) = True, "", dr1("LoanName"))
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).HorizontalAlignment = CellHorizontalAlignment.Center

                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text = IIf(IsDBNull(dr1("LoanDate")) = True, "", dr1("LoanDate"))
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Text = IIf(IsDBNull(dr1("LoanAmount")) = True, 0, dr1("LoanAmount"))
                                loanAmt = loanAmt + Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Text)
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).CellType = numberCell2

                                Dim rowIndex As Integer

                                ' Finds this month's installment in the schedule. The due key is
                                ' the month's first three letters, a dash and a year: characters 6
                                ' to 9 of the organisation's financial-year text for JAN to MAR,
                                ' the first four characters otherwise, so that text must be shaped
                                ' 'YYYY-YYYY'. The loan is matched on LDate equal to the date text
                                ' shown in column 2.
                                If cboMonth.Text.Substring(0, 3).ToUpper() = "JAN" Or cboMonth.Text.Substring(0, 3).ToUpper() = "FEB" Or cboMonth.Text.Substring(0, 3).ToUpper() = "MAR" Then
                                    If dtLoanInstallment.Select("LDate='" & frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text & "' And InstallmentDues='" & cboMonth.Text.ToUpper.Substring(0, 3) & "-" & strTempFinancialYear.Substring(5, 4) & "'").Length > 0 Then
                                        rowIndex = dtLoanInstallment.Select("LDate='" & frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text & "' And InstallmentDues='" & cboMonth.Text.ToUpper.Substring(0, 3) & "-" & strTempFinancialYear.Substring(5, 4) & "'")(0)("RowID")
                                    Else
                                        rowIndex = -1
                                    End If
                                Else
                                    If dtLoanInstallment.Select("LDate='" & frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text & "' And InstallmentDues='" & cboMonth.Text.ToUpper.Substring(0, 3) & "-" & strTempFinancialYear.Substring(0, 4) & "'").Length > 0 Then
                                        rowIndex = dtLoanInstallment.Select("LDate='" & frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text & "' And InstallmentDues='" & cboMonth.Text.ToUpper.Substring(0, 3) & "-" & strTempFinancialYear.Substring(0, 4) & "'")(0)("RowID")
                                    Else
                                        rowIndex = -1
                                    End If
                                End If

                                ' Principal repaid is the sum of PrincipleSum over that loan's
                                ' schedule rows up to the matched RowID, or 0 with no match. The
                                ' balance is amount minus repaid: a 50,000 loan with three 5,000
                                ' rows up to this month shows 15,000 repaid and 35,000 balance.
                                If rowIndex >= 0 Then
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Text = dtLoanInstallment.Compute("Sum(PrincipleSum)", "LDate='" & frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text & "' And RowID <=" & rowIndex.ToString)
                                Else
                                    frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Text = 0
                                End If
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).CellType = numberCell2

                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Text = loanAmt - Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Text)
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).ColumnSpan = 2
                                Dim loanBalanceAmt As Long = Math.Round(Val(frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Text))
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).CellType = numberCell2

                            Else
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = ""
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Text = ""
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text = ""
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Text = ""
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Text = ""
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Text = ""
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).ColumnSpan = 2
                                frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                                frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Visible = False
                            End If
                        Else
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = ""
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Text = ""
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text = ""
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Text = ""
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Text = ""
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Text = ""
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).ColumnSpan = 2
                            frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                            frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Visible = False
                        End If
                    Else
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Text = ""
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Text = ""
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Text = ""
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Text = ""
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 3).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Text = ""
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 4).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Text = ""
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).ColumnSpan = 2
                        frmPaySlip.sprPayslipOther.ActiveSheet.Cells(intRow, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslipOther.ActiveSheet.Rows(intRow).Visible = False
                    End If
                    intIndex = intIndex + 1
                Next loanCounter
            End If

            ' In e-mail mode each block is exported and sent as soon as it is filled. The exported
            ' range runs from the block's first row to two rows past the last filled row, with two
            ' more rows when signatures are shown.
            If blnTransactionSummary = True Then
                intRowNetValue = intRow
                If frmPaySlip.chkShowSignature.Checked = True Then intRowNetValue = intRow + 2


                strReceiverAddr = ""
                ' Only employees with a non-blank EMail in dsEmployee get a mail; for the rest,
                ' the summary row colour and mail status are left unchanged.
                strReceiverAddr = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & intEmployeeId.ToString & "")(0)("EMail")) = True, "", dsEmployee.Tables(0).Select("MasterId=" & intEmployeeId.ToString & "")(0)("EMail")) 'Reading Deductor ID
                If Trim(strReceiverAddr) <> "" Then
                    ' Each block uses its own temporary HTML file named after its first row, for
                    ' example TempPayslip90.html for the block at row 90. Any old file with that
                    ' name is deleted first.
                    If My.Computer.FileSystem.FileExists(Application.StartupPath & "\TempFolder\TempPayslip" & intPayslipRow.ToString & ".html") Then
                        My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\TempFolder\TempPayslip" & intPayslipRow.ToString & ".html")
                    End If
                    frmPaySlip.sprPayslipOther.ActiveSheet.SaveHtmlRange(intPayslipRow, -1, intRowNetValue - intPayslipRow + 2, frmPaySlip.sprPayslipOther.ActiveSheet.ColumnCount - 1, False, False, Application.StartupPath & "\TempFolder\TempPayslip" & intPayslipRow.ToString & ".html")

                    'Code For Sending Mail
                    Dim cmdDeductorMail As SqlCommand
                    Dim drDeductorMail As SqlDataReader
                    ' Mail settings come from MailSetting for the deductor. With no row, the
                    ' option stays 0 and the direct SMTP path is used.
                    StrSql = "Select * From MailSetting Where DeductorID =" & intDeductorId.ToString
                    Dim strSendMail As String
                    Dim strCCMailAddress As String
                    Dim strMailMsg As String
                    Dim intSendMailOption As Byte
                    CheckDatabaseConnection()

                    cmdDeductorMail = New SqlClient.SqlCommand(StrSql, cnTpForms)
                    drDeductorMail = cmdDeductorMail.ExecuteReader

                    If drDeductorMail.Read Then
                        strSendMail = drDeductorMail("SenderEmail").ToString
                        strCCMailAddress = drDeductorMail("CCEmail").ToString
                        strMailMsg = drDeductorMail("MailMsg").ToString
                        intSendMailOption = Val(drDeductorMail("SendMailOption").ToString)

                    End If
                    drDeductorMail.Close()
                    cmdDeductorMail = Nothing
                    ' Option 2 passes the HTML file path to SendEmailFromOutlook. Any other value
                    ' sends the HTML text as the message body through EmailUsingSMTP with the
                    ' form-level SMTP settings. A True return marks the employee as mailed.
                    If intSendMailOption = 2 Then
                        ' Using Outlook
                        Dim strsubjectMail As String
                        ' The subject year follows the same split as the title, but is decided by
                        ' intMonthRange. With 1, month indexes above 8 take the last four
                        ' characters of the year text; otherwise indexes above 9 do.
                        If intMonthRange = 1 Then
                            If cboMonth.SelectedIndex > 8 Then
                                strsubjectMail = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                            Else
                                strsubjectMail = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            End If
                        Else
                            If cboMonth.SelectedIndex > 9 Then
                                strsubjectMail = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                            Else
                                strsubjectMail = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            End If
                        End If
                        If SendEmailFromOutlook(strsubjectMail, strMailMsg, strReceiverAddr, strCCMailAddress, Application.StartupPath & "\TempFolder\Temppayslip" & intPayslipRow.ToString & ".html", "", strSendMail, True) = True Then
                            intPayslipEmailStatus(intEmployeeCount) = 1
                        End If
                    Else
                        'Using Direct SMTP
                        Dim strsubjectMail As String
                        If intMonthRange = 1 Then
                            If cboMonth.SelectedIndex > 8 Then

                                strsubjectMail = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                            Else
                                strsubjectMail = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)

                            End If
                        Else
                            If cboMonth.SelectedIndex > 9 Then
                                strsubjectMail = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                            Else
                                strsubjectMail = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)

                            End If
                        End If
                        ' The exported HTML is read back whole and becomes the message body.
                        Dim strMailBodyWithHtml As String = File.ReadAllText(Application.StartupPath & "\TempFolder\Temppayslip" & intPayslipRow.ToString & ".html")

                        If EmailUsingSMTP(SmtpPort, ConnectionType, "", strSenderAddr, strReceiverAddr, strsubjectMail, strMailBodyWithHtml, strHost, strUser,
                                           strMailPW, True, strSMTPCC) = True Then
                            intPayslipEmailStatus(intEmployeeCount) = 1
                        End If
                    End If
                    ' A mailed employee turns green in the summary and gets SalarySlipEmailStatus
                    ' set to 1 for that month. Employee, year and month are passed as parameters.
                    ' This method only ever sets intPayslipEmailStatus entries to 1.
                    If intPayslipEmailStatus(intEmployeeCount) = 1 Then
                        sprpaymentSummary_Sheet1.Rows(intEmployeeCount).BackColor = Color.PaleGreen
                        'and update status in Demo Database
                        StrSql = "Update [Monthly Salary Details] Set SalarySlipEmailStatus=1 " _
                                & "Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString _
                                & " And EmployeeID=@EmployeeID" _
                                & " And  FY=@FY" _
                                & " And SalMonth=@SalMonth"
                        CheckDatabaseConnection()
                        sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(intEmployeeCount, 0).Text.ToString)
                        sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                        sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
                        sqlCmdTPForms.CommandTimeout = 0
                        sqlCmdTPForms.ExecuteNonQuery()
                    Else
                        sprpaymentSummary_Sheet1.Rows(intEmployeeCount).BackColor = Color.White
                    End If
                End If
            End If

        Next intPayslipRow
        ' Print mode prints the whole sheet of blocks at once. In e-mail mode, the green rows show
        ' which mails went out. Either way the payslip form is closed.
        If blnTransactionSummary = False Then
            frmPaySlip.PrintPayslip()
            frmPaySlip.Close()
        Else
            MsgBox("All the Payslips get e-mailed succeffully mark with green color.", MsgBoxStyle.Information)
            frmPaySlip.Close()
        End If

' Reached both after a normal run and from L1. It closes the template stream (a second time on a
' normal run), clears the shared command, closes the shared reader and restores the cursor.
Lretry:
        If objStream IsNot Nothing Then objStream.Close()
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        ' Logs the error text with the method name; Resume then clears the error and continues at
        ' the cleanup.
        Errors.LogError(Err.Description, ("GenerateCustomizePayslipAllVeltetra"), True)
        Resume Lretry
    End Sub

#End Region

End Class
