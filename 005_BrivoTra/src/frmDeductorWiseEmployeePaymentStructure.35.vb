' Builds one payslip for each employee row in the payment summary grid for the chosen month, then
' prints them all or e-mails each one. It loads attendance and report rows from the database and
' opens the Payslip.xml layout into frmPaySlip's sheet. It grows that layout to fit the longest
' earnings or deductions list and the optional leave, loan and signature blocks, then copies the
' block once per employee. A second pass fills each copy: label cells in columns 1 and 4 become
' values, heads and amounts are listed and totalled, and leave and loan tables are drawn.
' GeneratePayslip is called before the report tables are read. Any error is logged and control
' goes to ExitPoint.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.IO
Imports System.Data.SqlClient

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs under On Error GoTo, so an unhandled error is logged under this method's name and the
    ''' run resumes at ExitPoint, which restores the cursor. The method returns early with no output
    ''' in four cases: an expired demo license, a read-only user without admin level, focus on the
    ''' attendance grid, or an empty payment summary grid. Employees are matched across the payment
    ''' summary grid, the attendance grid, dsBasicDetails and dsEmployee by the id in summary column
    ''' 0 and by the row index, so the summary grid and the attendance grid must list employees in
    ''' the same order.
    ''' </summary>
    Private Sub GenerateCustomizePayslipAll()
        On Error GoTo Err_Renamed
        ' Only a message is shown here. The cursor has not been changed yet, so a plain Exit Sub
        ' leaves nothing to restore.
        If LicenseType = License_Type.DEMO_EXPIRED Then
            MsgBox("Demo Expired. To activate TaxPro EnetrPrize contact Contoso Softworks Pvt. Ltd." & vbCrLf & "Ph: (000) 5550100(100 lines)", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The comparison binds tighter than And, so this reads as blnReadOnly And (blnAdminLevel =
        ' False). A read-only user with admin level still gets payslips.
        If blnReadOnly And blnAdminLevel = False Then Exit Sub
        Dim intRow, intSlipRow, inttaxpayableRow, intRefRowNO As Integer
        ' From here on, each early exit sets the cursor back itself, because Exit Sub skips the
        ' reset at ExitPoint.
        Me.Cursor = Cursors.WaitCursor
        ' CheckDatabaseConnection is called before each command that runs on cnTpForms, throughout
        ' this method.
        CheckDatabaseConnection()
        Dim sqlCmd As SqlCommand
        Dim sdaAttaindence As New SqlDataAdapter
        Dim dsAttfindence As New DataSet
        ' If the attendance register grid holds focus, the method ends without building anything.
        ' The cursor is put back first.
        If Me.ActiveControl.Name = "sprAttaindenceReg" Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' With no filled rows there is nothing to print. Later the slip count is NonEmptyRowCount
        ' minus one, so a grid with one filled row also yields no slips.
        If sprpaymentSummary_Sheet1.NonEmptyRowCount = 0 Then Me.Cursor = Cursors.Default : Exit Sub
        ' Both flags are set before GeneratePayslip runs. blnSpreadReport is set back to False
        ' right after that call, but blnGeneratePayslipForAll stays True for the rest of the run.
        blnSpreadReport = True
        blnGeneratePayslipForAll = True

        'Load Attendance details of Employee
        StrSql = "Select * From [Employee Attaindence Register] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & " And AY=@AY And Upper(MonthName)=@MonthName"
        CheckDatabaseConnection()
        sdaAttaindence = New SqlDataAdapter(StrSql, cnTpForms)
        ' @AY is the first four characters of the financial-year combo text. The same prefix is
        ' used as AY or FY in every later query and row filter.
        sdaAttaindence.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        sdaAttaindence.SelectCommand.Parameters.AddWithValue("@MonthName", UCase(cboMonth.Text))
        dsAttfindence.Clear()
        sdaAttaindence.Fill(dsAttfindence, "AttendanceDetails")

        ' Builds a SUM column list in strSelectSum from the payment summary headers. Columns 6 up
        ' to the gross-salary column get aliases A plus the index; columns after it up to the PF
        ' column get D plus the index. Example: with gross at 9 and PF at 12, it adds
        ' Sum([header6]) As A6 through A8, then D10 and D11. Header names come from header row 1
        ' and are bracketed, so names with spaces are valid SQL.
        If blnPrintYtoDDetailsInPayslip Then
            strSelectSum = "Select Sum(PF) As PF,Sum(ESIC) AS ESIC,Sum(PT) As PT , Sum(TDS) As TDS,Sum(Advance) As Advance,Sum(LoanInstallment) As LoanInstallemnt,Sum(AdditionalFixDeduction) As AdditionalFixDeduction,Sum(LeaveEncashment) As LeaveEncashment"
            ' The special-commission and overtime sums are appended only when their flags are on.
            ' The list therefore varies with the deductor's settings.
            If SpecialCommissionApplicable Then
                strSelectSum = strSelectSum & ",Sum(SpecialCommission) As SpCommission"
            End If
            If blnShowOvertimeColumn Then
                strSelectSum = strSelectSum & ",Sum(Overtime) As Overtime "
            End If
            ' The fixed sums above are written first, so strSelectSum is never empty inside these
            ' loops and only the Else branches add to it.
            For intRow = 6 To (intGrossSalaryColumn - 1)
                If strSelectSum = "" Then
                    strSelectSum = "Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intRow).Text & "]) AS A" & intRow.ToString
                Else
                    strSelectSum = strSelectSum & ",Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intRow).Text & "]) As A" & intRow.ToString
                End If
            Next
            For intRow = (intGrossSalaryColumn + 1) To (intPFColumn - 1)
                If strSelectSum = "" Then
                    strSelectSum = "Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intRow).Text & "]) As D" & intRow.ToString
                Else
                    strSelectSum = strSelectSum & ",Sum([" & sprpaymentSummary_Sheet1.ColumnHeader.Cells(1, intRow).Text & "]) As D" & intRow.ToString
                End If
            Next
        End If
        ' The e-mail choice is read once here. It then decides, for the whole run, whether each
        ' slip is mailed and whether the run ends by printing or by a message.
        Dim BlnEmailSend As Boolean = IIf(blnEmailPayslip = True, True, False)
        ' GeneratePayslip runs while blnSpreadReport is True. The report tables queried next are
        ' read only after it returns.
        GeneratePayslip()
        blnSpreadReport = False
        '*********************************Printing of Paysliip*************************************
        sqlCmd = New SqlCommand
        Dim dsBasicDetails As New DataSet

        ' rowIndex starts at -1 and is raised at the top of each slip, so the first slip uses
        ' summary row 0.
        Dim rowIndex As Integer = -1
        dsBasicDetails.Clear()
        ' Deductor type 0 uses a layered query. It pairs each report salary row with its basic row
        ' and left-joins the TDS computation. TDSTOPAY is the year-to-date TDS when positive,
        ' otherwise the estimate or 0; for example, year-to-date 0 and estimate 1200 give 1200.
        ' TaxDeducted is the TDS sum for months up to the selected index. The result is then tied
        ' to salary-detail rows from the latest month no later than the selected one, in the
        ' latest AY not after @FY. A pay-scale join by name supplies Payscale for the "Class"
        ' label.
        If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
            StrSql = "Select W.*,Z.* From   " & _
                        "(select X.EmployeeID As PBID ,X.PayScaleRange,X.MonthName,Y.* From [Deductor Salray Detail] X RIGHT JOIN  " & _
                        "(Select S.*,N.* From" & _
                        " (SELECT  B.EmployeeId ,B.Designation,B.Location,B.EmployeeName,B.WorkingDays,B.PresentDays," & _
                        " B.Leaves,B.PaymentDate,B.PaymentMode,B.PFNo, B.GrossEarning,B.ExempUs10,B.DedUs16iii,B.Dedus80,B.DedUChVIA,B.HSgLoanInt,B.Tax,B.TaxRecovered,B.Taxpayable," & _
                        "A.IncomeHead,  A.Income,A.DeductionHead,A.Deduction, B.TDS,B.Surcharge,B.EC,B.LoanInstallment,B.Advance,B.strLogoPath,B.EmpID,B.TDSType,B.EmpBankAccNo,B.EmployeeClass,B.NoOfShift,B.ShiftApplicable,A.YtoDFig," & _
                        " A.YtoDDeduction,B.ExtraWorkingDays,B.NoOfWeekDays,B.PayslipInstruction,B.NoOfPaidDays,B.PaidHolidays,B.LayOff,B.CalendarDays,B.Department,B.ESICNo,B.UAN," & _
                        " B.SalaryReceivedDays,B.LeaveName,B.LeaveAvailable,B.LeaveUtilised,B.LeaveBalance,B.BankBranchName" & _
                        " FROM [TaxPro EnterPrize].[dbo].[Report Monthly Salary Details]A,[Report Monthly Basic Details] B" & _
                        " Where   A.EmployeeID=B.EmployeeID ) S" & _
                        " LEFT JOIN  " & _
                        " (Select P.EmployeeID As TaxID , TDSTOPAY =case when isnull(P.YtoDTDSValue,0)>0  then P.YtoDTDSValue else isnull(P.EstimatedTDSValue,0) End ,P.YtoDTDSValue,M.* From " & _
                        " [Employee TDS Computation Details] P" & _
                        " Inner JOIN" & _
                        " (Select Sum([TDS]) As TaxDeducted,EmployeeID As DeductionID From [Monthly Salary Details] " & _
                        " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY" & _
                        " And MonthID <= " & cboMonth.SelectedIndex.ToString & " Group By EmployeeID ) M" & _
                        " On P.EmployeeID=M.DeductionID" & _
                        " Where P. DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And P.FY=@FY ) N" & _
                        " On S.EmployeeID = N.TaxId ) Y " & _
                        " On X.EmployeeID = Y.EMployeeID Where X.MonthNo=(Select Max(MonthNO) From" & _
                        " [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And EmployeeID=X.EmployeeID And X.AY In " & _
                        " (Select Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & "  And AY<=@FY)" & _
                        " And MonthNo <= " & cboMonth.SelectedIndex.ToString & ") And X.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " ) W" & _
                        " LEFT JOIN (Select V.PayScaleName,V.Payscale" & _
                        " From [Pay Scales List] V  where V.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & ")  Z" & _
                        " On  Z.PayScaleName=W.PayScaleRange"
        Else
            ' Other deductor types read every report salary row with its basic row. The right
            ' outer join keeps employees that have basic details but no salary rows; their salary
            ' columns come back null.
            StrSql = "SELECT  B.* ,A.* FROM [TaxPro EnterPrize].[dbo].[Report Monthly Salary Details]A" & _
                        " Right Outer Join [Report Monthly Basic Details] B" & _
                        " On A.EmployeeID=B.EmployeeID Order by A.EmployeeID, B.EmployeeID"
        End If
        CheckDatabaseConnection()

        Dim sdaReportMonthlyDetail As New SqlDataAdapter(StrSql, cnTpForms)
        ' @FY is the same four-character prefix as before. Only the type-0 query refers to @FY;
        ' the other query shape has no parameter.
        sdaReportMonthlyDetail.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
        sdaReportMonthlyDetail.Fill(dsBasicDetails)

        '******************** To Apply Pagination **********************************
        StrSql = "Select Count(Distinct X.IncomeHead) as Earning, Count(Distinct X.DeductionHead)as Deductions From " & _
        "(SELECT  A.IncomeHead ,A.DeductionHead FROM [TaxPro EnterPrize].[dbo].[Report Monthly Salary Details]A,[Report Monthly Basic Details] B" & _
        " Where   A.EmployeeID=B.EmployeeID  ) As X"
        StrSql = StrSql & vbCrLf & "SELECT  Count(A.DeductionHead ) as LoanCount FROM [TaxPro EnterPrize].[dbo].[Report Monthly Salary Details]A, [Report Monthly Basic Details] B" & _
        " Where A.EmployeeID=B.EmployeeID AND DeductionHead ='Loan Installment'"
        CheckDatabaseConnection()
        Dim intTotalIncomeCount, intTotalDedCount, inttotalLoanCount As Integer
        sqlCmd = New SqlCommand(StrSql, cnTpForms)
        ' In ADO.NET a CommandTimeout of 0 means the command waits with no time limit.
        sqlCmd.CommandTimeout = 0
        Dim sdrReportMonthlyDetail As SqlDataReader
        sdrReportMonthlyDetail = sqlCmd.ExecuteReader
        ' HasRows reflects the first result set. NextResult moves to the loan count. Null counts
        ' become 0, and if the first set had no row all three counts stay at 0.
        If sdrReportMonthlyDetail.HasRows Then
            If sdrReportMonthlyDetail.Read Then
                intTotalIncomeCount = IIf(IsDBNull(sdrReportMonthlyDetail("Earning")) = True, 0, sdrReportMonthlyDetail("Earning"))
                intTotalDedCount = IIf(IsDBNull(sdrReportMonthlyDetail("Deductions")) = True, 0, sdrReportMonthlyDetail("Deductions"))
            End If
            sdrReportMonthlyDetail.NextResult()
            If sdrReportMonthlyDetail.Read Then
                inttotalLoanCount = IIf(IsDBNull(sdrReportMonthlyDetail("LoanCount")) = True, 0, sdrReportMonthlyDetail("LoanCount"))
            End If
        End If

        sdrReportMonthlyDetail.Close()
        sqlCmd = Nothing
        ' The flag is set again after GeneratePayslip, so frmPaySlip sees True while it is shown
        ' below.
        blnGeneratePayslipForAll = True
        ' frmPaySlip is loaded and then hidden. Its controls act as settings (font size, row
        ' height, the show-leave, show-loan and show-signature boxes, labels, signature image),
        ' and its sheet is filled off-screen.
        frmPaySlip.Show()
        frmPaySlip.Visible = False
        ' Clearing the rows first means nothing from an earlier run remains before the layout
        ' sheet replaces it.
        frmPaySlip.sprPayslip_Sheet1.RowCount = 0

        Dim NormalFont, BoldFont As Font
        ' Val turns the font-size text into a number. Text that is not numeric gives 0.
        BoldFont = New System.Drawing.Font("Arial", Val(frmPaySlip.txtFontSize.Text), FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        NormalFont = New System.Drawing.Font("Arial", Val(frmPaySlip.txtFontSize.Text), FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Dim spdOpen As New FpSpread
        Dim ssSave As New FarPoint.Win.Spread.Model.SpreadSerializer
        ' The layout is read from Payslip.xml in the application's startup folder. FileMode.Open
        ' fails when the file is missing, and that failure goes to the error handler.
        Dim ssstream As Stream = File.Open(System.Windows.Forms.Application.StartupPath.ToString & "\Payslip.xml", FileMode.Open)
        ' The XML is loaded into a scratch FpSpread. Its active sheet then becomes the only sheet
        ' of frmPaySlip's grid, because the existing sheets are cleared first.
        FarPoint.Win.Spread.Model.SpreadSerializer.OpenXml(spdOpen, ssstream)
        frmPaySlip.sprPayslip.Sheets.Clear()
        frmPaySlip.sprPayslip.Sheets.Add(spdOpen.ActiveSheet)
        ' The layout must have at least 20 rows. Then rows are added so the heads area holds
        ' max(income, deduction) lines starting at row 18. Each pass inserts a row at 18 and
        ' copies six columns of the row below into it. Example: a max of 7 gives 6 inserts, so
        ' rows 18 to 24 are head lines and the layout's totals row moves to 25. Later code finds
        ' the totals at slip start + 18 + max.
        If frmPaySlip.sprPayslip.ActiveSheet.RowCount >= 20 Then
            For intRow = 1 To Val(IIf(intTotalIncomeCount > intTotalDedCount, intTotalIncomeCount, intTotalDedCount)) - 1
                frmPaySlip.sprPayslip.ActiveSheet.AddRows(18, 1)
                frmPaySlip.sprPayslip.ActiveSheet.CopyRange(19, 0, 18, 0, 1, 6, False)
            Next
            ' Every head line, rows 18 to 18 + max - 1, gets the height typed in frmPaySlip's
            ' row-height box.
            For intRow = 18 To 18 + Val(IIf(intTotalIncomeCount > intTotalDedCount, intTotalIncomeCount, intTotalDedCount)) - 1
                frmPaySlip.sprPayslip.ActiveSheet.Rows(intRow).Height = Val(frmPaySlip.txtRowHeight.Text)
            Next
        End If
        ' The stream is closed only once the sheet has been taken over and resized.
        ssstream.Close()

        ' The leave block is placed after the net-pay row. With L = intPaidLeaveColumn -
        ' intPaidLeavesbalanceColumn leave types, L + 2 rows are inserted: a heading, a caption
        ' row and one row per type. Example: a max of 7 and L = 3 give intRow = 26 and insert rows
        ' 27 to 31. The fill step later writes the heading at 18 + 7 + 2 = 27.
        If frmPaySlip.chkShowPaidLeaveDetails.Checked Then
            intRow = 17 + IIf(intTotalIncomeCount > intTotalDedCount, intTotalIncomeCount, intTotalDedCount) + 2
            frmPaySlip.sprPayslip.ActiveSheet.Rows.Add(intRow + 1, (intPaidLeaveColumn - intPaidLeavesbalanceColumn) + 2)
            For intRefRowNO = intRow + 1 To intRow + (intPaidLeaveColumn - intPaidLeavesbalanceColumn) + 2
                frmPaySlip.sprPayslip.ActiveSheet.Rows(intRefRowNO).Height = Val(frmPaySlip.txtRowHeight.Text) + 3
            Next
        End If
        ' The loan block is placed after the leave room, with inttotalLoanCount + 3 rows. That
        ' count covers all employees, so every copy of the slip reserves the same loan room.
        If frmPaySlip.chkShowLoanDetails.Checked Then
            intRow = intRow + (intPaidLeaveColumn - intPaidLeavesbalanceColumn) + 2
            frmPaySlip.sprPayslip.ActiveSheet.Rows.Add(intRow + 1, inttotalLoanCount + 3)
        End If

        ' Two signature rows are inserted three rows above the current end of the layout. If the
        ' signature picture has an image, the first row shows it in an image cell spanning three
        ' columns, sized by its preferred height. Otherwise that row is an empty full-width line.
        If frmPaySlip.chkShowSignature.Checked Then
            intRow = frmPaySlip.sprPayslip.ActiveSheet.RowCount - 3
            If frmPaySlip.picSignature.BackgroundImage IsNot Nothing Then
                Dim staticimg As New ImageCellType
                Dim i As Image
                i = frmPaySlip.picSignature.BackgroundImage
                frmPaySlip.sprPayslip.ActiveSheet.Rows.Add(intRow, 2)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).ColumnSpan = 3
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).CellType = staticimg
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Value = i
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).VerticalAlignment = CellVerticalAlignment.Center

                frmPaySlip.sprPayslip.ActiveSheet.Rows(intRow).Height = frmPaySlip.sprPayslip.ActiveSheet.Rows(intRow).GetPreferredHeight

                intRow = intRow + 1
                ' The second signature row holds the two captions. "Authorized Signatory" sits in
                ' column 0 across three columns; "Employee's Signature" sits in column 3,
                ' right-aligned. Each has a LineBorder whose only set side flag is the last one,
                ' which draws a line under the caption.
                frmPaySlip.sprPayslip.ActiveSheet.Rows(intRow).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).ColumnSpan = 3
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Text = " Authorized Signatory"
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).VerticalAlignment = CellVerticalAlignment.Center
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, False, True)

                ' Column 3 of both signature rows is given a span as wide as the sheet, so the
                ' caption and the space above it reach the right edge.
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow - 1, 3).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Text = "Employee's Signature "
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).HorizontalAlignment = CellHorizontalAlignment.Right
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).VerticalAlignment = CellVerticalAlignment.Center
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, False, True)
            Else
                ' In the path with no picture, the first row stays empty and spans the whole
                ' width. The caption row gets a fixed height of 30 instead of a preferred height.
                frmPaySlip.sprPayslip.ActiveSheet.Rows.Add(intRow, 2)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, False, False)
                frmPaySlip.sprPayslip.ActiveSheet.Rows(intRow).Height = frmPaySlip.sprPayslip.ActiveSheet.Rows(intRow).GetPreferredHeight
                intRow = intRow + 1
                frmPaySlip.sprPayslip.ActiveSheet.Rows(intRow).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslip.ActiveSheet.Rows(intRow).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).ColumnSpan = 3
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Text = " Authorized Signatory"
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Left
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).VerticalAlignment = CellVerticalAlignment.Center
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Text = "Employee's Signature "
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).HorizontalAlignment = CellHorizontalAlignment.Right
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).VerticalAlignment = CellVerticalAlignment.Center
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                frmPaySlip.sprPayslip.ActiveSheet.Rows(intRow).Height = 30
            End If

        End If

        ' Copies the finished layout once per employee. Its height inttotalrows includes every
        ' inserted block. The sheet is resized to (NonEmptyRowCount - 1) copies. Example: a 40-row
        ' layout and 25 filled summary rows give 24 slips and 960 rows, with copies starting at
        ' 40, 80, up to 920. Row heights and visibility are set explicitly on each copy.
        Dim inttotalrows, inttotaldetailsRow, intcounter As Integer
        inttotalrows = frmPaySlip.sprPayslip.ActiveSheet.RowCount
        inttotaldetailsRow = sprpaymentSummary_Sheet1.NonEmptyRowCount - 1
        frmPaySlip.sprPayslip.ActiveSheet.RowCount = inttotaldetailsRow * inttotalrows
        For intSlipRow = inttotalrows To frmPaySlip.sprPayslip.ActiveSheet.RowCount - 1 Step inttotalrows
            frmPaySlip.sprPayslip.ActiveSheet.CopyRange(0, 0, intSlipRow, 0, CInt(inttotalrows), 6, False)
            For intcounter = 0 To inttotalrows - 1
                frmPaySlip.sprPayslip.ActiveSheet.Rows(intSlipRow + intcounter).Height = frmPaySlip.sprPayslip.ActiveSheet.Rows(intcounter).Height
                frmPaySlip.sprPayslip.ActiveSheet.Rows(intSlipRow + intcounter).Visible = frmPaySlip.sprPayslip.ActiveSheet.Rows(intcounter).Visible
            Next
        Next
        Dim intemployeeId As Integer
        Dim intGrossPay, intDeductionPay As Double
        ' Walks the copies. intSlipRow is the first row of the current copy, and inttaxpayableRow
        ' = intSlipRow + 18 is its first head line. All later offsets are relative to these two.
        For intSlipRow = 0 To frmPaySlip.sprPayslip.ActiveSheet.RowCount - 1 Step inttotalrows
            inttaxpayableRow = intSlipRow + 18
            ' Row 4 of each copy keeps its layout text and gains " from <period from> to <period
            ' to>" from the two period labels.
            frmPaySlip.sprPayslip.ActiveSheet.Cells(intSlipRow + 4, 0).Text = frmPaySlip.sprPayslip.ActiveSheet.Cells(intSlipRow + 4, 0).Text & Space(1) & "from" & Space(1) & lblPeriodFrom.Text & Space(1) & "to" & Space(1) & lblPeriodTo.Text

            ' Row 16 gains "For MONTH-YEAR". The year is the last four characters of the FY text
            ' for late months and the first four otherwise. When the month list starts with MAR,
            ' index 10 and above count as late; otherwise index 9 and above do. Example: with the
            ' list starting at any other month, the tenth item (index 9) takes the last four
            ' characters.
            Select Case UCase(cboMonth.Items(0))
                Case "MAR"
                    If cboMonth.SelectedIndex > 9 Then
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intSlipRow + 16, 0).Text = frmPaySlip.sprPayslip.ActiveSheet.Cells(intSlipRow + 16, 0).Text & Space(1) & "For" & Space(1) & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    Else
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intSlipRow + 16, 0).Text = frmPaySlip.sprPayslip.ActiveSheet.Cells(intSlipRow + 16, 0).Text & Space(1) & "For" & Space(1) & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    End If
                Case Else
                    If cboMonth.SelectedIndex > 8 Then
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intSlipRow + 16, 0).Text = frmPaySlip.sprPayslip.ActiveSheet.Cells(intSlipRow + 16, 0).Text & Space(1) & "For" & Space(1) & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                    Else
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intSlipRow + 16, 0).Text = frmPaySlip.sprPayslip.ActiveSheet.Cells(intSlipRow + 16, 0).Text & Space(1) & "For" & Space(1) & UCase(cboMonth.Text) & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    End If
            End Select

            ' Two rows above the end of each copy, column 1 gets today's date as dd/MM/yyyy.
            frmPaySlip.sprPayslip.ActiveSheet.Cells(intSlipRow + inttotalrows - 2, 1).Text = Format(Date.Now, "dd/MM/yyyy")
            rowIndex += 1
            ' A page break is set on a copy's first row every intPayslipPageBreak slips; 0 turns
            ' this off. Example: with 3, breaks fall before slips 3, 6 and 9 (counting from 0), so
            ' three slips print per page.
            If intPayslipPageBreak <> 0 Then
                If ((rowIndex Mod intPayslipPageBreak) = 0 And rowIndex <> 0) Then
                    frmPaySlip.sprPayslip.ActiveSheet.Rows(intSlipRow).PageBreak = True
                End If
            End If
            ' The loop stops once rowIndex reaches the number of employee rows, so the summary row
            ' past the last employee is never read as an employee. The period, month and date text
            ' above are written before this check.
            If rowIndex >= sprpaymentSummary_Sheet1.NonEmptyRowCount - 1 Then
                Exit For
            End If

            ' The employee id comes from column 0 of the summary row. It keys every
            ' dsBasicDetails, dsPayScale and attendance filter below, and the dsEmployee MasterID
            ' filter. Val gives 0 for text that is not numeric.
            intemployeeId = Val(sprpaymentSummary_Sheet1.Cells(rowIndex, 0).Value)
            Dim intleavebalanceRow, intleavebalanceCol As Integer
            intleavebalanceRow = -1
            intleavebalanceCol = -1
            'Printing Structure Header
            For intRefRowNo = intSlipRow + 5 To intSlipRow + 15
                Select Case UCase(frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text)
                    ' LeaveBalance is only noted here. Its cell gets the leave total once the
                    ' leave figures have been summed below. If the name appears more than once,
                    ' the last position checked wins.
                    Case UCase("LeaveBalance")
                        intleavebalanceRow = intRefRowNo
                        intleavebalanceCol = 1
                    Case ("UAN")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("UAN").ToString
                    Case UCase("Employee ID")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("EmpID").ToString
                    Case UCase("Employee Name")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("EmployeeName").ToString
                    Case UCase("Employee Designation")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("Designation").ToString
                    Case UCase("Working Location")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("Location").ToString
                    ' For deductor type 0 the class shown is the pay-scale value from the joined
                    ' pay-scale list, with null shown as "". Other types show EmployeeClass.
                    Case UCase("Class")
                        If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
                            frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = IIf(IsDBNull(dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("Payscale")) = True, "", dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString & "")(0).Item("Payscale"))
                        Else
                            frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("EmployeeClass").ToString
                        End If
                    Case UCase("PF A/c No.")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("PFNo").ToString
                    Case UCase("Bank A/c No.")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("EmpBankAccNo").ToString
                    Case UCase("Payment Date")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("PaymentDate").ToString
                    Case UCase("Payment Mode")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("PaymentMode").ToString
                    Case UCase("Working Days")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("WorkingDays").ToString
                    Case UCase("Weekly Offs")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("NoOfWeekDays").ToString
                    Case UCase("Present Days")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("PresentDays").ToString
                    Case UCase("Add. Sal for the Days")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("ExtraWorkingDays").ToString
                    Case UCase("Leaves")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("Leaves").ToString
                    Case UCase("No.of Shifts")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("NoOfShift").ToString
                    Case UCase("Employee Department")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("Department").ToString
                    Case UCase("ESIC Reg. No.")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = IIf(IsDBNull(dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("ESICNo")) = True, "", dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("ESICNo"))
                    Case UCase("No. of Calendar Days")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("CalendarDays")
                    Case UCase("Paid Holidays")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("PaidHolidays")
                    Case UCase("No. of Paid Days")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("NoOfPaidDays")
                    Case UCase("LayOff")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("LayOff")
                    Case "LOCATION"
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("Location")
                    Case UCase("Salary Received for the days")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("SalaryReceivedDays")
                    ' Father name, joining date and PAN come from the form's dsEmployee set,
                    ' matched on MasterID instead of EmployeeID. Null is shown as "".
                    Case UCase("Father Name")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & intemployeeId.ToString)(0).Item("FatherName")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & intemployeeId.ToString)(0).Item("FatherName"))
                    Case UCase("Joining Date")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & intemployeeId.ToString)(0).Item("JoinDate")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & intemployeeId.ToString)(0).Item("JoinDate"))
                    Case UCase("Employee PAN")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & intemployeeId.ToString)(0).Item("PAN")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & intemployeeId.ToString)(0).Item("PAN"))


                    ' dsPayScale is filled only while it has no table, so a single load serves
                    ' every employee and both columns. With the previous-month option and month
                    ' index 0, the query takes rows from the latest AY up to the start year minus
                    ' one onward. Otherwise it takes each employee's rows in the latest AY not
                    ' after @AY. An employee with no rows keeps the field name in the cell.
                    Case UCase("Gross Pay")
                        If dsPayScale.Tables.Count = 0 Then
                            adPayScale = Nothing
                            dsPayScale.Clear()
                            If blnConsiderLeavesDeductionAsPerLastMonthPayScale And cboMonth.SelectedIndex = 0 Then
                                StrSql = "Select A.* From " & _
                            "[Deductor Salray Detail] A   Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & " And A.AY >=(Select MAX(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & _
                            intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And AY<='" & (Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) - 1).ToString & "' And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                            Else
                                StrSql = "Select A.* From " & _
                            "[Deductor Salray Detail] A   Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & " And A.AY =(Select Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & _
                            intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And AY<=@AY And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                            End If

                            CheckDatabaseConnection()
                            adPayScale = New SqlDataAdapter(StrSql, cnTpForms)
                            adPayScale.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                            adPayScale.Fill(dsPayScale, "PayScale")
                        End If
                        If dsPayScale.Tables(0).Select("EmployeeID=" & intemployeeId.ToString & "").Length > 0 Then
                            ' Prefers the current AY row with the highest MonthNo not past the
                            ' selected index. Example: rows at MonthNo 0 and 4 with index 3 give
                            ' MonthNo 0. Without such a row, it takes the latest earlier-AY row,
                            ' ordered by AY and then MonthNo, descending. A null GrossSalary is
                            ' shown as 0.
                            If dsPayScale.Tables(0).Select("EmployeeID=" & intemployeeId.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString & "").Length > 0 Then

                                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = IIf(IsDBNull(dsPayScale.Tables(0).Select("EmployeeID=" & intemployeeId.ToString & " And AY ='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString & "", "MonthNo DESC")(0).Item("GrossSalary")) = True, 0, dsPayScale.Tables(0).Select("EmployeeID=" & intemployeeId.ToString & " And AY ='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString & "", "MonthNo DESC")(0).Item("GrossSalary"))
                            Else
                                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = IIf(IsDBNull(dsPayScale.Tables(0).Select("EmployeeID=" & intemployeeId.ToString & " And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary")) = True, 0, dsPayScale.Tables(0).Select("EmployeeID=" & intemployeeId.ToString & " And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary"))
                            End If

                        End If


                    ' Overtime is the sum of four attendance columns: ordinary, holiday,
                    ' weekly-off, and weekday-cum-holiday. Each is converted to minutes by
                    ' frmImportAttendance, added together, and converted back for display. Null
                    ' columns count as 0.
                    Case UCase("Total Overtime Hrs")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = frmImportAttendance.ConvertMinitsToHour(frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("OvertimrHrs")) = True, 0, dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("OvertimrHrs"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("HolidayOTHr")) = True, 0, dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("HolidayOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("WeekdayOffOTHr")) = True, 0, dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("WeekdayOffOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("WeekDayCumHolidayOTHr")) = True, 0, dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("WeekDayCumHolidayOTHr"))))

                    Case Else
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 1).Text = ""
                End Select

                ' Column 4 uses the same label table as column 1. A new field name has to be added
                ' to both Select Case blocks, or it will be filled in one column and blanked in
                ' the other.
                Select Case UCase(frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text)
                    Case UCase("LeaveBalance")
                        intleavebalanceRow = intRefRowNo
                        intleavebalanceCol = 4
                    Case ("UAN")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("UAN").ToString
                    Case UCase("Employee ID")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("EmpID").ToString
                    Case UCase("Employee Name")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("EmployeeName").ToString
                    Case UCase("Employee Designation")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("Designation").ToString
                    Case UCase("Working Location")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("Location").ToString
                    Case UCase("Class")
                        If frmOrganisationIndex.cbodeductorType.SelectedIndex = 0 Then
                            frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = IIf(IsDBNull(dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("Payscale")) = True, "", dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString & "")(0).Item("Payscale"))
                        Else
                            frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("EmployeeClass").ToString
                        End If
                    Case UCase("PF A/c No.")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("PFNo").ToString
                    Case UCase("Bank A/c No.")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("EmpBankAccNo").ToString
                    Case UCase("Payment Date")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("PaymentDate").ToString
                    Case UCase("Payment Mode")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("PaymentMode").ToString
                    Case UCase("Working Days")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("WorkingDays").ToString
                    Case UCase("Weekly Offs")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("NoOfWeekDays").ToString
                    Case UCase("Present Days")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("PresentDays").ToString
                    Case UCase("Add. Sal for the Days")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("ExtraWorkingDays").ToString
                    Case UCase("Leaves")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("Leaves").ToString
                    Case UCase("No.of Shifts")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("NoOfShift").ToString
                    Case UCase("Employee Department")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("Department").ToString
                    Case UCase("ESIC Reg. No.")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = IIf(IsDBNull(dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("ESICNo")) = True, "", dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("ESICNo"))
                    Case UCase("No. of Calendar Days")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("CalendarDays")
                    Case UCase("Paid Holidays")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("PaidHolidays")
                    Case UCase("No. of Paid Days")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("NoOfPaidDays")
                    Case UCase("LayOff")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("LayOff")
                    Case ("LOCATION")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("Location")
                    Case UCase("Salary Received for the days")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = dsBasicDetails.Tables(0).Select("EmployeeID=" & intemployeeId.ToString)(0).Item("SalaryReceivedDays")
                    Case UCase("Father Name")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & intemployeeId.ToString)(0).Item("FatherName")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & intemployeeId.ToString)(0).Item("FatherName"))
                    Case UCase("Joining Date")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & intemployeeId.ToString)(0).Item("JoinDate")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & intemployeeId.ToString)(0).Item("JoinDate"))
                    Case UCase("Employee PAN")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & intemployeeId.ToString)(0).Item("PAN")) = True, "", dsEmployee.Tables(0).Select("MasterID=" & intemployeeId.ToString)(0).Item("PAN"))


                    ' This is the same gross-pay lookup as in column 1. dsPayScale is already
                    ' filled, so this branch reuses it without a new query.
                    Case UCase("Gross Pay")
                        If dsPayScale.Tables.Count = 0 Then
                            adPayScale = Nothing
                            dsPayScale.Clear()
                            If blnConsiderLeavesDeductionAsPerLastMonthPayScale And cboMonth.SelectedIndex = 0 Then
                                StrSql = "Select A.* From " & _
                            "[Deductor Salray Detail] A   Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & " And A.AY >=(Select MAX(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & _
                            intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And AY<='" & (Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) - 1).ToString & "' And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                            Else
                                StrSql = "Select A.* From " & _
                            "[Deductor Salray Detail] A   Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & " And A.AY =(Select Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & _
                            intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And AY<=@AY And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                            End If

                            CheckDatabaseConnection()
                            adPayScale = New SqlDataAdapter(StrSql, cnTpForms)
                            adPayScale.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                            adPayScale.Fill(dsPayScale, "PayScale")
                        End If
                        If dsPayScale.Tables(0).Select("EmployeeID=" & intemployeeId.ToString & "").Length > 0 Then
                            If dsPayScale.Tables(0).Select("EmployeeID=" & intemployeeId.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString & "").Length > 0 Then

                                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = IIf(IsDBNull(dsPayScale.Tables(0).Select("EmployeeID=" & intemployeeId.ToString & " And AY ='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString & "", "MonthNo DESC")(0).Item("GrossSalary")) = True, 0, dsPayScale.Tables(0).Select("EmployeeID=" & intemployeeId.ToString & " And AY ='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString & "", "MonthNo DESC")(0).Item("GrossSalary"))
                            Else
                                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = IIf(IsDBNull(dsPayScale.Tables(0).Select("EmployeeID=" & intemployeeId.ToString & " And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary")) = True, 0, dsPayScale.Tables(0).Select("EmployeeID=" & intemployeeId.ToString & " And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'", "AY DESC,MonthNo DESC")(0).Item("GrossSalary"))
                            End If

                        End If

                    Case UCase("Total Overtime Hrs")
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = frmImportAttendance.ConvertMinitsToHour(frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("OvertimrHrs")) = True, 0, dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("OvertimrHrs"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("HolidayOTHr")) = True, 0, dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("HolidayOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("WeekdayOffOTHr")) = True, 0, dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("WeekdayOffOTHr"))) + frmImportAttendance.ConvertHoursToMinits(IIf(IsDBNull(dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("WeekDayCumHolidayOTHr")) = True, 0, dsAttfindence.Tables(0).Select("EmployeeId =" & intemployeeId.ToString & "")(0).Item("WeekDayCumHolidayOTHr"))))
                    Case Else
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRefRowNo, 4).Text = ""
                End Select
            Next
            ' Row 5, column 5 always receives the payment mode, whatever field names the layout
            ' has.
            frmPaySlip.sprPayslip.ActiveSheet.Cells(intSlipRow + 5, 5).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(0).Item("PaymentMode").ToString
            ' The counter and both totals are reset for each slip. Without this, the heads and
            ' sums of the previous employee would carry over.
            intcounter = 0
            intGrossPay = 0
            intDeductionPay = 0

            ' The employee's dsBasicDetails rows are read in query order, one row per head line.
            ' Each row holds an income head and a deduction head side by side: income goes to
            ' columns 0 and 2, deduction to columns 3 and 5. A zero amount is skipped unless the
            ' always-show option is on, but the row still uses up its line. Example: (A, 10000, P,
            ' 1200) and (B, 4000, Q, 0) give A and B, P only, gross 14000 and deductions 1200.
            ' Lines past the employee's rows stay blank.
            For intRow = inttaxpayableRow To inttaxpayableRow + Val(IIf(intTotalIncomeCount > intTotalDedCount, intTotalIncomeCount, intTotalDedCount)) - 1
                ' An error on these lines skips the failing statement. After the loop errors go to
                ' Err_Renamed again.
                On Error Resume Next
                If intcounter < dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString).Length Then
                    If Val(dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(intcounter).Item("Income").ToString) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero Then
                        'Retreive the Income details of Employee
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(intcounter).Item("IncomeHead").ToString
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Value = Math.Round(Val(dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(intcounter).Item("Income").ToString), 2)
                        intGrossPay = intGrossPay + Val(frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Value)
                    End If
                    If Val(dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(intcounter).Item("Deduction").ToString) > 0 Or blnAlwaysShowAllandDedEveniftheyareZero Then
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Text = dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(intcounter).Item("DeductionHead").ToString
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).Value = Math.Round(Val(dsBasicDetails.Tables(0).Select("EmployeeID =" & intemployeeId.ToString)(intcounter).Item("Deduction").ToString), 2)
                        intDeductionPay = intDeductionPay + Val(frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).Value)
                    End If

                    intcounter = intcounter + 1
                End If
            Next
            On Error GoTo Err_Renamed
            'Grand Total of Income & Dedution
            frmPaySlip.sprPayslip.ActiveSheet.Cells(inttaxpayableRow + IIf(intTotalIncomeCount > intTotalDedCount, intTotalIncomeCount, intTotalDedCount), 2).Value = Math.Round(intGrossPay, 2)
            frmPaySlip.sprPayslip.ActiveSheet.Cells(inttaxpayableRow + IIf(intTotalIncomeCount > intTotalDedCount, intTotalIncomeCount, intTotalDedCount), 5).Value = Math.Round(intDeductionPay, 2)
            frmPaySlip.sprPayslip.ActiveSheet.Cells(inttaxpayableRow + IIf(intTotalIncomeCount > intTotalDedCount, intTotalIncomeCount, intTotalDedCount) + 1, 5).Value = Math.Round(Val(IIf((intGrossPay - intDeductionPay) < 0, 0, intGrossPay - intDeductionPay)), 2)
            'Add the total no of rows of Leave & add 4 Rows for space

            Dim intRowAdd As Integer
            Dim dblTotalLeaves As Double
            intRowAdd = inttaxpayableRow + IIf(intTotalIncomeCount > intTotalDedCount, intTotalIncomeCount, intTotalDedCount) + 1
            dblTotalLeaves = 0
            'Check Leave is display or not
            If frmPaySlip.chkShowPaidLeaveDetails.Checked Then
                ' The leave heading starts right under the net-pay row, at the same offset the
                ' inserted leave rows used. JAN, FEB and MAR take the year from the last four
                ' characters of the FY text; the other months take the first four.
                intRow = inttaxpayableRow + IIf(intTotalIncomeCount > intTotalDedCount, intTotalIncomeCount, intTotalDedCount) + 2
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount
                If UCase(cboMonth.Text) = "JAN" Or UCase(cboMonth.Text) = "FEB" Or UCase(cboMonth.Text) = "MAR" Then
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Text = frmPaySlip.txtPaidLeavesHeading.Text & " " & cboMonth.Text & " - " & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4).ToString
                Else
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Text = frmPaySlip.txtPaidLeavesHeading.Text & " " & cboMonth.Text & " - " & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4).ToString
                End If
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

                intRow = intRow + 1
                ' The caption row puts "Leaves" across columns 0 and 1, then the three captions
                ' from frmPaySlip in columns 2, 3 and 4. Column 4 spans to the right edge.
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Text = "Leaves"
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).ColumnSpan = 2
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Text = frmPaySlip.txtPaidLeavesLabel1.Text
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Text = frmPaySlip.txtPaidLeavesLabel2.Text
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Text = frmPaySlip.txtPaidLeavesLabel3.Text
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).HorizontalAlignment = CellHorizontalAlignment.Center

                ' Leave figures use a number cell with two decimals, capped at 9999999999. The
                ' same cell type object is shared by every leave cell of this slip.
                Dim numCellType As New NumberCellType
                numCellType.DecimalPlaces = 2
                numCellType.MaximumValue = 9999999999
                ' There is one row per leave column. With L types, column 2 reads the attendance
                ' grid L columns to the left of column 3's source. Column 4 is column 2 minus
                ' column 3. Example: L = 3 and a balance column of 20 read 17/20, 18/21 and 19/22;
                ' values 10 and 4 give 6. Each difference is added to dblTotalLeaves. The
                ' attendance row used is rowIndex, the same index as the summary row.
                For intCol As Integer = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                    intRow = intRow + 1
                    'Leaves
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Text = sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, intCol).Text
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).ColumnSpan = 2
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Text = Val(sprAttaindenceReg_Sheet1.Cells(rowIndex, intCol - (intPaidLeaveColumn - intPaidLeavesbalanceColumn)).Text)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).CellType = numCellType

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Text = Val(sprAttaindenceReg_Sheet1.Cells(rowIndex, intCol).Text)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).CellType = numCellType

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Text = Val(frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Text) - Val(frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Text)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, False, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).CellType = numCellType
                    dblTotalLeaves = dblTotalLeaves + Val(frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Value)
                Next
                ' The last leave row's value cell gets its closing border again once the loop has
                ' ended.
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, False, True)
            Else
                ' With the leave block hidden, the same differences are still summed, so a
                ' LeaveBalance field still gets the total.
                For intCol As Integer = intPaidLeavesbalanceColumn To intPaidLeaveColumn - 1
                    dblTotalLeaves = dblTotalLeaves + (Val(sprAttaindenceReg_Sheet1.Cells(rowIndex, intCol - (intPaidLeaveColumn - intPaidLeavesbalanceColumn)).Text) - Val(sprAttaindenceReg_Sheet1.Cells(rowIndex, intCol).Text))
                Next
            End If

            ' The total is written only when rows 5 to 15 held a LeaveBalance field in column 1 or
            ' 4.
            If intleavebalanceCol >= 0 And intleavebalanceRow >= 0 Then
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intleavebalanceRow, intleavebalanceCol).Text = dblTotalLeaves
            End If

            ' The loan block runs two queries for each employee. The first reads the employee's
            ' installment schedule. The second reads loan details joined with yearly
            ' LoanInstallment sums, keeping only rows for this employee, deductor and FY. That FY
            ' is taken from frmOrganisationIndex's year combo, not this form's, and the same text
            ' is kept in lon for the due-month match.
            If frmPaySlip.chkShowLoanDetails.Checked Then
                Dim ISBLoan As New SqlDataAdapter
                Dim sdsLoan As New DataSet
                Dim ISBEmployeeLoan As New DataTable
                Dim objLoan As DataRow
                Dim dlbAmount As Long
                Dim TotalPcpAmt As Long = 0
                Dim counter As Integer = 1
                Dim AdvAmt As Double = 0

                Dim ITD As New SqlDataAdapter

                Dim ds As New DataSet
                Dim Employeeloan1 As New DataTable
                StrSql = "Select * From [Employee Loan Intstallment details] Where EmployeeID = " & intemployeeId.ToString & " And DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString
                CheckDatabaseConnection()
                ITD = New SqlDataAdapter(StrSql, cnTpForms)
                ds.Clear()
                ITD.Fill(ds, "LoanInstallment")
                Employeeloan1 = ds.Tables("LoanInstallment")
                Dim lon As String = frmOrganisationIndex.cboFinancialYear.Text

                StrSql = " Select A.*,B.* from [Employee Loan Basic Details] A " & _
                         " Left Join (Select Sum(LoanInstallment) as LoanInstall,EmployeeID,DeductorAssesseeNo,FY from [Monthly Salary Details] Group by EmployeeID,DeductorAssesseeNo,FY) B On A.EmployeeId = B.EmployeeID AND A.DeductorAssesseeNo = B.DeductorAssesseeNo" & _
                         " where(B.EmployeeID = " & intemployeeId.ToString & " And B.DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & ") And " & _
                         " B.FY = @FY"

                CheckDatabaseConnection()
                ISBLoan = New SqlDataAdapter(StrSql, cnTpForms)
                ISBLoan.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                sdsLoan.Clear()
                ISBLoan.Fill(sdsLoan, "Loan")
                ' With the leave block hidden, the loan rows were still inserted past the room the
                ' leave rows would take, so the writing moves past it too.
                If Not frmPaySlip.chkShowPaidLeaveDetails.Checked Then intRow = intRow + (intPaidLeaveColumn - intPaidLeavesbalanceColumn) + 2
                ' The heading row goes directly after the position worked out above. The labels
                ' row follows, with six captions taken from frmPaySlip's loan text boxes.
                intRow = intRow + 1


                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).ColumnSpan = frmPaySlip.sprPayslip.ActiveSheet.ColumnCount
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Text = frmPaySlip.txtLoanHead.Text
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))

                intRow = intRow + 1
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Text = frmPaySlip.txtLoanAcctNo.Text
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center


                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 1).Text = frmPaySlip.txtLoanDescrp.Text
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 1).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 1).HorizontalAlignment = CellHorizontalAlignment.Center


                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Text = frmPaySlip.txtLoanDate.Text
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).HorizontalAlignment = CellHorizontalAlignment.Center


                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Text = frmPaySlip.txtLoanAmt.Text
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).HorizontalAlignment = CellHorizontalAlignment.Center

                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Text = frmPaySlip.txtLoanPaid.Text
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).HorizontalAlignment = CellHorizontalAlignment.Center

                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).Text = frmPaySlip.txtLoanBal.Text
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).HorizontalAlignment = CellHorizontalAlignment.Center

                Dim numCellType As New NumberCellType
                numCellType.DecimalPlaces = 2
                numCellType.MaximumValue = 9999999999
                ' One row is written per loan record: account number, name, date and amount. Null
                ' text fields are shown as "" and a null amount as 0. The amount is kept in AdvAmt
                ' for the balance column.
                For i As Integer = 0 To sdsLoan.Tables(0).Rows.Count - 1
                    objLoan = sdsLoan.Tables(0).Rows(i)
                    intRow = intRow + 1
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Text = IIf(IsDBNull(objLoan.Item("LoanAccountNo")) = True, "", objLoan.Item("LoanAccountNo"))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 1).Text = IIf(IsDBNull(objLoan.Item("LoanName")) = True, "", objLoan.Item("LoanName"))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 1).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 1).HorizontalAlignment = CellHorizontalAlignment.Center

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Text = IIf(IsDBNull(objLoan.Item("LoanDate")) = True, "", objLoan.Item("LoanDate"))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).HorizontalAlignment = CellHorizontalAlignment.Center

                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Text = IIf(IsDBNull(objLoan.Item("LoanAmount")) = True, 0, objLoan.Item("LoanAmount"))
                    AdvAmt = Val(frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Text)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).CellType = numCellType

                    Dim intMaxValue As Integer
                    ' Finds the installment due in the selected month. Its InstallmentDues must
                    ' read "MON-YEAR", where the year is lon's characters 6 to 9 for JAN to MAR
                    ' and lon's first four otherwise. Example: FEB with lon "SSSS-EEEE" looks for
                    ' "FEB-EEEE". Its RowID becomes intMaxValue, or 0 when nothing matches. Loans
                    ' are matched to installments only through LDate equalling the date cell's
                    ' text.
                    If UCase(cboMonth.Text.Substring(0, 3)) = "JAN" Or UCase(cboMonth.Text.Substring(0, 3)) = "FEB" Or UCase(cboMonth.Text.Substring(0, 3)) = "MAR" Then
                        If Employeeloan1.Select("LDate='" & frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Text & "' And InstallmentDues='" & UCase(cboMonth.Text.Substring(0, 3)) & "-" & lon.Substring(5, 4) & "'").Length > 0 Then intMaxValue = Employeeloan1.Select("LDate='" & frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Text & "' And InstallmentDues='" & UCase(cboMonth.Text.Substring(0, 3)) & "-" & lon.Substring(5, 4) & "'")(0).Item("RowID") Else intMaxValue = 0
                    ElseIf Employeeloan1.Select("LDate='" & frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Text & "' And InstallmentDues='" & UCase(cboMonth.Text.Substring(0, 3)) & "-" & lon.Substring(0, 4) & "'").Length > 0 Then
                        intMaxValue = Employeeloan1.Select("LDate='" & frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Text & "' And InstallmentDues='" & UCase(cboMonth.Text.Substring(0, 3)) & "-" & lon.Substring(0, 4) & "'")(0).Item("RowID")
                    Else
                        intMaxValue = 0
                    End If

                    ' Paid is the sum of PrincipleSum over that loan date's installments with
                    ' RowID up to intMaxValue. Example: a match at RowID 7 sums RowIDs 1 to 7.
                    ' When nothing qualifies, Compute returns a null, whose text is "", and Val
                    ' turns that into 0.
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Text = Val(Employeeloan1.Compute("Sum(PrincipleSum)", "LDate='" & frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Text & "' And RowID <=" & intMaxValue.ToString).ToString)
                    dlbAmount = Val(frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Text)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).CellType = numCellType

                    ' Column 5 is this loan's amount minus its paid amount. Example: a loan of
                    ' 20000 with 5000 paid gives 15000.
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).Text = AdvAmt - Val(frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Text)
                    Dim dblLAmount As Long = Val(frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).Text)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).CellType = numCellType
                    ' The first row's paid amount is kept, and each next row with the same paid
                    ' amount widens a vertical merge; a row with another amount starts anew.
                    ' Example: at row r with counter 2, column 4 spans rows r-1 to r, and column 5
                    ' too while those rows show the same balance.
                    If TotalPcpAmt = 0 Then
                        TotalPcpAmt = dlbAmount
                    ElseIf (dlbAmount = TotalPcpAmt) Then
                        counter = counter + 1

                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow - (counter - 1), 4).RowSpan = counter
                        If frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow - (counter - 1), 5).RowSpan = counter - 1 And frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow - (counter - 1), 5).Text = frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).Text Then frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow - (counter - 1), 5).RowSpan = counter
                    Else
                        TotalPcpAmt = dlbAmount
                        counter = 1
                    End If

                Next


                ' One empty bordered row closes the table. When there are loans it follows the
                ' last one. When there are none, the Do loop draws exactly one such row, because
                ' intval becomes 1 on the first pass.
                If sdsLoan.Tables(0).Rows.Count >= 1 Then
                    intRow = intRow + 1
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 1).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).CellType = numCellType
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).CellType = numCellType
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                    frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).CellType = numCellType
                ElseIf sdsLoan.Tables(0).Rows.Count = 0 Then

                    Dim intval As Integer = 0
                    Do
                        intRow = intRow + 1
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 0).HorizontalAlignment = CellHorizontalAlignment.Center
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 1).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 1).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 1).HorizontalAlignment = CellHorizontalAlignment.Center
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 2).HorizontalAlignment = CellHorizontalAlignment.Center
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 3).CellType = numCellType
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 4).CellType = numCellType
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).Border = New LineBorder(Color.Black, 1, False, False, True, True)
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).Font = New System.Drawing.Font("Arial", 8.25!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                        frmPaySlip.sprPayslip.ActiveSheet.Cells(intRow, 5).CellType = numCellType
                        intval = intval + 1
                    Loop While intval <= 0


                End If


            End If

            If BlnEmailSend Then
                ' The mailed range ends at the last row this slip wrote, or two rows later when
                ' signatures are shown. The HTML rows counted are intRowAdd - intSlipRow + 2.
                ' Example: a slip starting at 40, a last row of 75 and signatures give 77, so 39
                ' rows, from 40 to 78.
                intRowAdd = intRow
                If frmPaySlip.chkShowSignature.Checked Then
                    intRowAdd = intRow + 2
                End If
                ' The address comes from dsEmployee's EMail by MasterID. A blank or null address
                ' skips both sending and the row colouring.
                strReceiverAddr = IIf(IsDBNull(dsEmployee.Tables(0).Select("MasterID=" & intemployeeId.ToString & "")(0).Item("EMail")) = True, "", dsEmployee.Tables(0).Select("MasterId=" & intemployeeId.ToString & "")(0).Item("EMail"))
                If Trim(strReceiverAddr) <> "" Then
                    ' Each slip has its own file in TempFolder, named by its first row number. Any
                    ' old file of that name is deleted before the range is saved as HTML.
                    If My.Computer.FileSystem.FileExists(Application.StartupPath & "\TempFolder\TempPayslip" & intSlipRow.ToString & ".html") Then
                        My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\TempFolder\TempPayslip" & intSlipRow.ToString & ".html")
                    End If

                    frmPaySlip.sprPayslip.ActiveSheet.SaveHtmlRange(intSlipRow, -1, intRowAdd - intSlipRow + 2, frmPaySlip.sprPayslip.ActiveSheet.ColumnCount - 1, False, False, Application.StartupPath & "\TempFolder\TempPayslip" & intSlipRow.ToString & ".html")
                    Dim strFrom, strCC, strMessage As String
                    Dim sqlCmd1 As SqlCommand
                    Dim sqlReader1 As SqlDataReader
                    Dim intEmailSetting As Byte
                    ' Sender, CC, message and send option are read from MailSetting for this
                    ' deductor. If there is no row, they keep their defaults and the option stays
                    ' 0.
                    StrSql = "Select * From MailSetting Where DeductorID =" & intDeductorId.ToString
                    CheckDatabaseConnection()
                    sqlCmd1 = New SqlCommand(StrSql, cnTpForms)
                    sqlReader1 = sqlCmd1.ExecuteReader
                    If sqlReader1.Read Then
                        strFrom = sqlReader1.Item("SenderEmail").ToString
                        strCC = sqlReader1.Item("CCEmail").ToString
                        strMessage = sqlReader1.Item("MailMsg").ToString
                        intEmailSetting = Val(sqlReader1.Item("SendMailOption").ToString)
                    End If
                    sqlReader1.Close()
                    sqlCmd1 = Nothing
                    ' Option 2 sends through SendEmailFromOutlook with the HTML file path. Any
                    ' other option reads the HTML text as the body for EmailUsingSMTP. That path
                    ' uses the module's SMTP settings, sender and CC, not the MailSetting values.
                    ' Either call sets the employee's status to 1 when it returns True.
                    If intEmailSetting = 2 Then
                        Dim str As String
                        ' The subject year follows the row-16 rule. When intMonthRange is 1, index
                        ' 9 and above take the last four characters of the FY text; otherwise
                        ' index 10 and above do.
                        If intMonthRange = 1 Then
                            If cboMonth.SelectedIndex > 8 Then
                                str = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                            Else
                                str = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            End If
                        Else
                            If cboMonth.SelectedIndex > 9 Then
                                str = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                            Else
                                str = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            End If
                        End If

                        If SendEmailFromOutlook(str, strMessage, strReceiverAddr, strCC, Application.StartupPath & "\TempFolder\Temppayslip" & intSlipRow.ToString & ".html", "", strFrom, True) Then intPayslipEmailStatus(rowIndex) = 1
                    Else
                        Dim str, strBody As String
                        If intMonthRange = 1 Then
                            If cboMonth.SelectedIndex > 8 Then
                                str = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                            Else
                                str = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            End If
                        Else
                            If cboMonth.SelectedIndex > 9 Then
                                str = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)
                            Else
                                str = "Payslip For " & cboMonth.Text & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            End If
                        End If
                        strBody = System.IO.File.ReadAllText(Application.StartupPath & "\TempFolder\Temppayslip" & intSlipRow.ToString & ".html")
                        If EmailUsingSMTP(SmtpPort, ConnectionType, "", strSenderAddr, strReceiverAddr, str, strBody, strHost, strUser, strMailPW, True, strSMTPCC) Then intPayslipEmailStatus(rowIndex) = 1
                    End If
                    ' A success turns the summary row pale green and sets SalarySlipEmailStatus =
                    ' 1 for that employee, FY prefix and month text. A failure turns the row
                    ' white.
                    If intPayslipEmailStatus(rowIndex) = 1 Then
                        sprpaymentSummary_Sheet1.Rows(rowIndex).BackColor = Color.PaleGreen
                        'Insert data to Data Base about the Status of Email Sending
                        StrSql = "Update [Monthly Salary Details] Set SalarySlipEmailStatus=1 Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And" & " EmployeeID=@EmployeeID And  FY=@FY And SalMonth=@SalMonth"
                        CheckDatabaseConnection()
                        sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                        sqlCmdTPForms.Parameters.AddWithValue("@EmployeeID", sprpaymentSummary_Sheet1.Cells(rowIndex, 0).Text.ToString)
                        sqlCmdTPForms.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                        sqlCmdTPForms.Parameters.AddWithValue("@SalMonth", cboMonth.Text)
                        sqlCmdTPForms.CommandTimeout = 0
                        sqlCmdTPForms.ExecuteNonQuery()
                    Else
                        sprpaymentSummary_Sheet1.Rows(rowIndex).BackColor = Color.White
                    End If
                End If
            End If
        Next
        ' When not e-mailing, the whole sheet is printed through frmPaySlip.PrintPayslip. Either
        ' way frmPaySlip is closed, and the generated sheet is dropped with it.
        If BlnEmailSend = False Then
            frmPaySlip.PrintPayslip()
            frmPaySlip.Close()
        Else
            MsgBox("All the Payslips get e-mailed succeffully mark with green color.", MsgBoxStyle.Information)
            frmPaySlip.Close()
        End If
' Normal completion also falls through to this point, so the cleanup here runs on both paths.
ExitPoint:
        StrSql = Nothing
        sqlCmdTPForms = Nothing
        sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
Err_Renamed:
        ' The error text is logged with this method's name. Resume ExitPoint clears the error and
        ' runs the same cleanup as a normal finish.
        LogError(Err.Description, "GenerateCustomizePayslipAll", True)
        Resume ExitPoint
    End Sub

End Class
