' Builds the wages register (Form X or Form IV) on the sprReport sheet for the selected month and
' financial year. RegisterPaymentOfWages first lays out a multi-row column header. The header rows
' come from the newest applicable year's allowance and deduction names in dsAllowance, plus fixed
' deductions. Those names, with the paid-leave types from dsLeaves, are turned into SQL column
' lists. After dsReportStructure settings decide which columns show, it runs arrears queries and
' one large joined query for attendance, salary, PF, ESIC and pay-scale data. It then writes one
' block of rows per employee, where each header row maps to one row of the block and the block's
' last row holds the totals.
Imports System
Imports System.Collections
Imports BrivoTra.TPFormMain
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.forms
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports Microsoft.Office.Interop
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing.Printing
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmMISReportNew
    Inherits System.Windows.Forms.Form

#Region "Register of Payment of Wages Form X"
    Private Sub RegisterPaymentOfWages()
        ' Any runtime error, such as reading a column the query did not return, jumps to FormErr,
        ' which logs it and resumes at Footer so the cursor is restored.
        On Error GoTo FormErr

        Me.Cursor = Cursors.WaitCursor

        Dim strSearch As String
        Dim strPrevFY As String
        Dim strArrFilter As String
        Dim strSort As String
        Dim strLeaveSrc As String
        Dim strSearch1 As String
        Dim strColumnList As String
        Dim strColumnList1 As String
        Dim strColumnList2 As String
        Dim intRows As Integer
        Dim intRow As Integer
        Dim intColCount As Integer
        Dim da1 As SqlDataAdapter
        Dim da2 As SqlDataAdapter
        Dim ds As DataSet
        Dim ds1 As DataSet
        Dim dt As DataTable
        Dim arrTotLeaves As ArrayList
        Dim intCol As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim intColumns As Integer
        Dim intTotLeaves As Integer
        Dim dblColWidth As Double
        Dim dblTotColWidth As Double
        Dim dblColCD As Double
        Dim dblTotDed As Double
        Dim dblTotLeaves As Double
        Dim intTotalColumns As Integer
        Dim intColFY As Integer
        Dim strColumnName As String

        ' ChildTag only picks the caption; the layout built below is the same for both forms.
        Select Case ChildTag
            Case FormNoXToolStripMenuItem1.Tag
                Call ReportHeaderPanelSetting("Register of Payment of Wages (Form X)")

            Case FormNoIVToolStripMenuItem1.Tag
                Call ReportHeaderPanelSetting("Register of Payment of Wages (Form IV)")

        End Select
        ' The sheet is display-only and shows no row numbers, since each employee spans several
        ' rows.
        sprReport_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
        sprReport_Sheet1.RowHeader.Visible = False
        ' Setting ColumnCount to 0 before 8 drops columns left by a previously shown report.
        ' Column 0 holds employee details, 1 rate of pay, 2 working days, 3 payable, 4 arrears, 5
        ' deductions, 6 net amount paid and 7 the signature.
        sprReport_Sheet1.ColumnCount = 0
        sprReport_Sheet1.ColumnCount = 8
        intCol = 0
        ' Five header rows hold the five employee-detail captions of column 0; more rows are added
        ' later when allowances or deductions need them.
        sprReport_Sheet1.ColumnHeader.RowCount = 5
        sprReport_Sheet1.ColumnHeader.Visible = True
        sprReport_Sheet1.RowHeader.Visible = False
        ''Captionheader of 2 and arithmatic functions breakup header are not as same.can not mentain Tag. 
        sprReport_Sheet1.ColumnHeader.Cells(0, 0).Text = "NAME OF THE EMPLOYEE"
        sprReport_Sheet1.ColumnHeader.Cells(1, 0).Text = "FATHER'S / HUSBUND'S NAME"
        sprReport_Sheet1.ColumnHeader.Cells(2, 0).Text = "EMPLOYEE'S DESIGNATION"
        sprReport_Sheet1.ColumnHeader.Cells(3, 0).Text = "PF NO."
        sprReport_Sheet1.ColumnHeader.Cells(4, 0).Text = "ESI NO."
        sprReport_Sheet1.ColumnHeader.Cells(0, 0, 4, 0).HorizontalAlignment = CellHorizontalAlignment.Center
        sprReport_Sheet1.ColumnHeader.Cells(0, 1).Text = "RATE OF PAY"
        sprReport_Sheet1.ColumnHeader.Cells(0, 1).HorizontalAlignment = CellHorizontalAlignment.Center
        sprReport_Sheet1.ColumnHeader.Cells(0, 3).Text = "PAYABLE"
        sprReport_Sheet1.ColumnHeader.Cells(0, 3).HorizontalAlignment = CellHorizontalAlignment.Center
        sprReport_Sheet1.ColumnHeader.Cells(0, 4).Text = "ARREARS"
        sprReport_Sheet1.ColumnHeader.Cells(0, 4).HorizontalAlignment = CellHorizontalAlignment.Center
        ' "-1" marks strPrevFY as not yet set. arrTotLeaves and strColumnList collect the
        ' paid-leave types that become extra lines in column 2 and extra columns in the attendance
        ' subquery.
        strPrevFY = "-1"
        strColumnList = ""
        arrTotLeaves = New ArrayList
        intTotLeaves = 0
        strLeaveSrc = ""
        ' dsLeaves and dsAllowance are read right after these two calls.
        Call LoadLeaves()
        Call LoadAllowancesAndDeductions()
        If blnUseEmployeeWiseLeaveStructure = False Then
            ''Modify Procedure to get leaves as per leave structure with same footer
            If dsLeaves.Tables(0).Rows.Count > 0 AndAlso dsLeaves.Tables(0).Select("FY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FY DESC").Length > 0 Then
                ' strLeaveSrc starts at "-1" so the first PaidLeave always differs from it.
                ' Afterwards it holds the previous row's PaidLeave, so only a name repeated
                ' directly after itself is skipped; e.g. CL, CL, EL adds CL and EL. Rows of older
                ' years never match strPrevFY and add nothing.
                strLeaveSrc = "-1"
                strPrevFY = dsLeaves.Tables(0).Select("FY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FY DESC")(0)("FY")
                For k = 0 To dsLeaves.Tables(0).Select("FY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FY DESC").Length - 1
                    If strPrevFY = dsLeaves.Tables(0).Select("FY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FY DESC")(k)("FY") Then
                        If strLeaveSrc <> dsLeaves.Tables(0).Select("FY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FY DESC")(k)("PaidLeave") Then
                            arrTotLeaves.Add(dsLeaves.Tables(0).Select("FY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FY DESC")(k)("PaidLeave"))
                            If strColumnList = "" Then strColumnList = "[" + dsLeaves.Tables(0).Select("FY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FY DESC")(k)("PaidLeave") + "]" Else strColumnList = strColumnList + ",[" + dsLeaves.Tables(0).Select("FY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FY DESC")(k)("PaidLeave") + "]"
                        End If
                        strLeaveSrc = dsLeaves.Tables(0).Select("FY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FY DESC")(k)("PaidLeave")
                    End If
                Next
            End If
        Else
            ' With an employee-wise structure, every distinct PaidLeave across all years becomes a
            ' query column. arrTotLeaves stays empty, so no leave lines are printed and the block
            ' size does not grow for leaves.
            If dsLeaves.Tables(0).Rows.Count <> 0 Then
                Dim dtLeaves As New DataTable
                dtLeaves = dsLeaves.Tables(0).DefaultView.ToTable(True, "PaidLeave")
                For k = 0 To dtLeaves.Rows.Count - 1
                    ' Each leave name is wrapped in brackets so names with spaces work as SQL
                    ' column names.
                    If strColumnList = "" Then strColumnList = "[" + IIf(IsDBNull(dtLeaves.Rows(k)(0)), "", dtLeaves.Rows(k)(0)) + "]" Else strColumnList = strColumnList + ",[" + IIf(IsDBNull(dtLeaves.Rows(k)(0)), "", dtLeaves.Rows(k)(0)) + "]"
                Next
            End If
        End If
        'Pay Asper schedule 
        '' Rule:253
        ''Cell 5 is 2 Row header
        ''Captionheader like nested headers within same row 
        strPrevFY = "-1"
        intRow = 1
        ' Allowance names of the newest year up to the selected one go into header rows 1 onward
        ' of columns 1, 3 and 4. The loop exits at the first row of an older year because rows are
        ' sorted newest first.
        If dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC").Length > 0 Then
            intColFY = 1
            intRow = 1
            If strPrevFY = "-1" Then strPrevFY = dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(0)("FinancialYear")
            For k = 0 To dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC").Length - 1
                If strPrevFY <> dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(k)("FinancialYear") Then Exit For
                If IIf(IsDBNull(dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(k)("SalaryDetails")), "", dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(k)("SalaryDetails")) <> "" Then
                    ' Adds a header row when the allowance list outgrows the current header
                    ' height.
                    If intColFY >= sprReport_Sheet1.ColumnHeader.RowCount Then
                        sprReport_Sheet1.ColumnHeader.RowCount = sprReport_Sheet1.ColumnHeader.RowCount + 1
                    End If
                    sprReport_Sheet1.ColumnHeader.Cells(intColFY, 1).Text = dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(k)("SalaryDetails")
                    sprReport_Sheet1.ColumnHeader.Cells(intColFY, 3).Text = dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(k)("SalaryDetails")
                    sprReport_Sheet1.ColumnHeader.Cells(intColFY, 4).Text = dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(k)("SalaryDetails")
                    sprReport_Sheet1.ColumnHeader.Cells(intColFY, 1, intColFY, 3).HorizontalAlignment = CellHorizontalAlignment.Center
                    sprReport_Sheet1.ColumnHeader.Cells(intColFY, 4).HorizontalAlignment = CellHorizontalAlignment.Center

                    ' Each allowance name is used twice. In strColumnList1 it is a Monthly Salary
                    ' Details column. In strColumnList2 it is a Deductor Salray Detail column
                    ' aliased with a trailing 1, so rate of pay and payable amount for the same
                    ' name sit in one result row; e.g. Basic gives [Basic] and V.[Basic] As
                    ' [Basic1].
                    If strColumnList1 = "" Then strColumnList1 = "[" + sprReport_Sheet1.ColumnHeader.Cells(intColFY, 1).Text + "]" Else strColumnList1 = strColumnList1 + ",[" + sprReport_Sheet1.ColumnHeader.Cells(intColFY, 1).Text + "]"
                    If strColumnList2 = "" Then strColumnList2 = "V.[" + sprReport_Sheet1.ColumnHeader.Cells(intColFY, 1).Text + "] As [" + sprReport_Sheet1.ColumnHeader.Cells(intColFY, 1).Text + "1]" Else strColumnList2 = strColumnList2 + ", V.[" + sprReport_Sheet1.ColumnHeader.Cells(intColFY, 1).Text + "] As [" + sprReport_Sheet1.ColumnHeader.Cells(intColFY, 1).Text + "1]"
                    intColFY = intColFY + 1
                End If


            Next
        End If
        ' Deduction names of the same year, still held in strPrevFY from the allowance loop, go
        ' into column 5 from header row 1 down. They are counted by intRow, separately from the
        ' allowance rows.
        If dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC").Length > 0 Then
            For k = 0 To dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC").Length - 1
                If strPrevFY <> dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(k)("FinancialYear") Then Exit For
                If IIf(IsDBNull(dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(k)("DeductionDetails")), "", dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(k)("DeductionDetails")) <> "" Then
                    If intRow >= sprReport_Sheet1.ColumnHeader.RowCount Then
                        sprReport_Sheet1.ColumnHeader.RowCount = sprReport_Sheet1.ColumnHeader.RowCount + 1
                    End If
                    sprReport_Sheet1.ColumnHeader.Cells(intRow, 5).Text = dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(k)("DeductionDetails")
                    ' The Tag names the result column to read for this row. For configured
                    ' deductions it equals the caption, while the fixed deductions below use tags
                    ' that differ from their captions, e.g. EPF reads PF.
                    sprReport_Sheet1.ColumnHeader.Cells(intRow, 5).Tag = sprReport_Sheet1.ColumnHeader.Cells(intRow, 5).Text
                    If strColumnList1 = "" Then strColumnList1 = "[" + dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(k)("DeductionDetails") + "]" Else strColumnList1 = strColumnList1 + ",[" + dsAllowance.Tables(0).Select("FinancialYear<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "FinancialYear DESC")(k)("DeductionDetails") + "]"
                    intRow = intRow + 1
                End If

            Next
        End If
        '' Rule:253

        intColumns = intColFY
        sprReport_Sheet1.ColumnHeader.Cells(0, 2).Text = "WRK DAYS"
        sprReport_Sheet1.ColumnHeader.Cells(0, 2).HorizontalAlignment = CellHorizontalAlignment.Center
        sprReport_Sheet1.ColumnHeader.Cells(0, 2).VerticalAlignment = CellVerticalAlignment.Center
        sprReport_Sheet1.ColumnHeader.Cells(0, 5).Text = "DEDUCTIONS"
        If intRow >= sprReport_Sheet1.ColumnHeader.RowCount Then
            sprReport_Sheet1.ColumnHeader.RowCount = sprReport_Sheet1.ColumnHeader.RowCount + 1
        End If
        ' Fixed deductions follow the configured ones, each adding a header row if needed. Their
        ' tags name columns selected from Monthly Salary Details.
        sprReport_Sheet1.ColumnHeader.Cells(intRow, 5).Text = "EPF"
        sprReport_Sheet1.ColumnHeader.Cells(intRow, 5).Tag = "PF"
        intRow = intRow + 1
        If intRow >= sprReport_Sheet1.ColumnHeader.RowCount Then
            sprReport_Sheet1.ColumnHeader.RowCount = sprReport_Sheet1.ColumnHeader.RowCount + 1
        End If
        sprReport_Sheet1.ColumnHeader.Cells(intRow, 5).Text = "ESI"
        sprReport_Sheet1.ColumnHeader.Cells(intRow, 5).Tag = "ESIC"
        intRow = intRow + 1
        If intRow >= sprReport_Sheet1.ColumnHeader.RowCount Then
            sprReport_Sheet1.ColumnHeader.RowCount = sprReport_Sheet1.ColumnHeader.RowCount + 1
        End If
        sprReport_Sheet1.ColumnHeader.Cells(intRow, 5).Text = "TDS"
        sprReport_Sheet1.ColumnHeader.Cells(intRow, 5).Tag = "TDS"
        intRow = intRow + 1
        If intRow >= sprReport_Sheet1.ColumnHeader.RowCount Then
            sprReport_Sheet1.ColumnHeader.RowCount = sprReport_Sheet1.ColumnHeader.RowCount + 1
        End If
        sprReport_Sheet1.ColumnHeader.Cells(intRow, 5).Text = "PT"
        sprReport_Sheet1.ColumnHeader.Cells(intRow, 5).Tag = "PT"

        intRow = intRow + 1
        If intRow >= sprReport_Sheet1.ColumnHeader.RowCount Then
            sprReport_Sheet1.ColumnHeader.RowCount = sprReport_Sheet1.ColumnHeader.RowCount + 1
        End If
        sprReport_Sheet1.ColumnHeader.Cells(intRow, 5).Text = "ADVANCE"
        sprReport_Sheet1.ColumnHeader.Cells(intRow, 5).Tag = "Advance"

        intRow = intRow + 1
        If intRow >= sprReport_Sheet1.ColumnHeader.RowCount Then
            sprReport_Sheet1.ColumnHeader.RowCount = sprReport_Sheet1.ColumnHeader.RowCount + 1
        End If
        sprReport_Sheet1.ColumnHeader.Cells(intRow, 5).Text = "Loan Installment"
        sprReport_Sheet1.ColumnHeader.Cells(intRow, 5).Tag = "LoanInstallment"

        sprReport_Sheet1.ColumnHeader.Cells(0, 5, intRow, 5).HorizontalAlignment = CellHorizontalAlignment.Center
        ' intRow now points one past the last deduction row; e.g. two configured deductions (rows
        ' 1-2) plus six fixed ones (rows 3-8) leave intRow at 9.
        intRow = intRow + 1
        sprReport_Sheet1.ColumnHeader.Cells(0, 6).Text = "NET AMOUNT PAID"
        sprReport_Sheet1.ColumnHeader.Cells(0, 6, 0, 7).HorizontalAlignment = CellHorizontalAlignment.Center
        sprReport_Sheet1.ColumnHeader.Cells(0, 6, 0, 7).VerticalAlignment = CellVerticalAlignment.Center
        ' Header height is the taller of the two stacks; e.g. three allowances (intColFY 4) and
        ' two deductions (intRow 9) give 9 header rows.
        If intColFY > intRow Then
            intColFY = intColFY
        Else
            intColFY = intRow
        End If

        sprReport_Sheet1.ColumnHeader.RowCount = intColFY
        ' ESI NO. in row 4 is stretched to the bottom of the header; with 9 rows it spans rows
        ' 4-8.
        sprReport_Sheet1.ColumnHeader.Cells(4, 0).RowSpan = sprReport_Sheet1.ColumnHeader.RowCount - 4
        sprReport_Sheet1.ColumnHeader.Cells(4, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        ' intColumns still holds the row after the last allowance, saved before the fixed
        ' deductions were added. The last allowance caption in columns 1, 3 and 4 therefore spans
        ' down to the last header row; with 3 allowances and 9 rows, row 3 spans 6 rows.
        sprReport_Sheet1.ColumnHeader.Cells(intColumns - 1, 1).RowSpan = sprReport_Sheet1.ColumnHeader.RowCount - (intColumns - 1)
        sprReport_Sheet1.ColumnHeader.Cells(intColumns - 1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        sprReport_Sheet1.ColumnHeader.Cells(intColumns - 1, 3).RowSpan = sprReport_Sheet1.ColumnHeader.RowCount - (intColumns - 1)
        sprReport_Sheet1.ColumnHeader.Cells(intColumns - 1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        sprReport_Sheet1.ColumnHeader.Cells(intColumns - 1, 4).RowSpan = sprReport_Sheet1.ColumnHeader.RowCount - (intColumns - 1)
        sprReport_Sheet1.ColumnHeader.Cells(intColumns - 1, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        ' The last deduction caption spans any remaining rows too; it spans one row when column 5
        ' set the header height.
        sprReport_Sheet1.ColumnHeader.Cells(intRow - 1, 5).RowSpan = sprReport_Sheet1.ColumnHeader.RowCount - (intRow - 1)
        sprReport_Sheet1.ColumnHeader.Cells(intRow - 1, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center

        ' The working-days, net-amount and signature headers span the whole header when it is
        ' taller than five rows, otherwise five rows.
        If intColFY > 5 Then
            sprReport_Sheet1.ColumnHeader.Cells(0, 6).RowSpan = intColFY
            sprReport_Sheet1.ColumnHeader.Cells(0, 7).RowSpan = intColFY
            sprReport_Sheet1.ColumnHeader.Cells(0, 2).RowSpan = intColFY

        Else
            sprReport_Sheet1.ColumnHeader.Cells(0, 6).RowSpan = 5
            sprReport_Sheet1.ColumnHeader.Cells(0, 7).RowSpan = 5
            sprReport_Sheet1.ColumnHeader.Cells(0, 2).RowSpan = 5

        End If

        sprReport_Sheet1.ColumnHeader.Cells(0, 7).Text = "SIGNATURE / THUMB IMPRESSION OF EMPLOYEE"
        ' Columns first size to their contents, then saved report settings can override.
        sprReport_Sheet1.Columns(0, 7).Width = sprReport_Sheet1.Columns(0, 7).GetPreferredWidth
        '' Adjust Column Width acc. to Maximum Width of the employee info
        sprReport_Sheet1.Columns(1, 7).HorizontalAlignment = CellHorizontalAlignment.General
        ' Saved settings for this parent/child report pair control columns 1 to 7, matched by
        ' their row-0 caption such as RATE OF PAY. A match with a true ColumnVisibleValue shows
        ' the column at ColumnWidth (0 when null), and any other match hides it. Unmatched columns
        ' and column 0 keep their width.
        If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & "").Length > 0 Then
            For intCol = 1 To sprReport_Sheet1.ColumnCount - 1
                strColumnName = sprReport_Sheet1.ColumnHeader.Cells(0, intCol).Text
                If dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnName & "'").Length > 0 Then
                    If IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnName & "'")(0)("ColumnVisibleValue")), False, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnName & "'")(0)("ColumnVisibleValue")) = True Then
                        sprReport_Sheet1.Columns(intCol).Visible = True
                        sprReport_Sheet1.Columns(intCol).Width = IIf(IsDBNull(dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnName & "'")(0)("ColumnWidth")) = True, 0, dsReportStructure.Tables(0).Select("ReportParentID=" & ParentTag & " And ReportID=" & ChildTag & " And ColumnName='" & strColumnName & "'")(0)("ColumnWidth"))
                    Else
                        sprReport_Sheet1.Columns(intCol).Visible = False
                    End If
                End If
            Next
        End If
        ' The sheet is emptied first. Without pay columns or leave columns the query below cannot
        ' be built, so only the header is shown.
        sprReport_Sheet1.RowCount = 0
        If Trim(strColumnList1) = "" Or Trim(strColumnList) = "" Then GoTo Footer
        ' Data is loaded only when a month is chosen.
        If cboMonth.SelectedIndex <> -1 Then

            da1 = New SqlDataAdapter
            da2 = New SqlDataAdapter
            ds = New DataSet
            ds1 = New DataSet
            ' First arrears query: rows whose arrear belongs to the selected month and year go
            ' into the Arrears table of ds, with the month compared upper-case.
            StrSql = "Select * From [Employee Arrears Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Upper(ArrearMonth)=@Month And ArrearFY=@FY"
            CheckDatabaseConnection()
            da1 = New SqlDataAdapter(StrSql, cnTpForms)
            da1.SelectCommand.Parameters.AddWithValue("@Month", UCase(cboMonth.Text))
            da1.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
            da1.Fill(ds, "Arrears")
            ' Nested query, innermost out. Monthly Salary Details for the month and year is
            ' left-joined to the attendance register, which is inner-joined to EmployeeInfo. PF,
            ' ESIC and pay-scale (V) tables are then right-joined in. V adds the aliased
            ' rate-of-pay columns plus AY and MonthNo, so an employee can appear in several rows,
            ' one per pay-scale record.
            StrSql = "Select V.AY,V.MonthName,V.MonthNo,V.EmployeeId As PayScaleID," & IIf(Trim(strColumnList2) = "", "", strColumnList2 & ",") & " X.* From [Deductor Salray Detail] V RIGHT JOIN " _
                   & "(Select E.ESICID ,E.EmployeeID As ESICEmpID,T.* From [Employee ESIC Details] E RIGHT JOIN " _
                   & "(Select Distinct M.PFAccountNo ,M.EmployeeID As PFID,R.* From [Employee PFVPF Details] M RIGHT JOIN" _
                   & "(Select A.EmployeeID,A.FirstName,A.MiddleName,A.LastName,A.Designation,A.FatherName,A.SrNo,S.* From [EmployeeInfo] A INNER JOIN " _
                   & "(Select EmployeeId As AttenID,DeductorAssesseeNo As AttDeductorAssesseeNo,WorhinkDays,Unpaidleaves,TotalLeaves,PaidHolidays,LayOff," & strColumnList & ",P.* From  [Employee Attaindence Register] LEFT JOIN" _
                   & " (Select EmployeeID As PayID,PF,NetSalary,ESIC,PT,TDS,SalaryPayable,Advance,LoanInstallment, " & strColumnList1 _
                   & " From  [Monthly Salary Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And FY=@FY  And Upper(SalMonth)=@Month) P On EmployeeId=P.PayID Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And DeductorId=" & intDeductorId.ToString & "  And  AY=@FY And Upper(MonthName)=@Month) S" _
                   & " On EmployeeID=S.AttenID  Where DeductorId=" & intDeductorId.ToString & " "

            ' The RUSDA option narrows employees by ERUA: Show_R keeps 1 or null, Show_U keeps 0,
            ' and any other value adds no condition.
            Select Case frmOrganisationIndex.varRUSDA
                Case frmOrganisationIndex.RUSDA.Show_R
                    StrSql = StrSql + " And (ERUA=1 Or ERUA Is Null)"
                Case frmOrganisationIndex.RUSDA.Show_U
                    StrSql = StrSql + " And ERUA=0"
            End Select
            ' Closes the joins, keeps records up to the selected year and orders them by employee,
            ' then AY newest first, then MonthNo.
            StrSql = StrSql + ") R On R.EmployeeID=M.EmployeeID And M.DeductorAssesseeNo=R.AttDeductorAssesseeNo) T On E.EmployeeID=T.EmployeeID And E.DeductorAssesseeNo=T.AttDeductorAssesseeNo ) X On V.EmployeeId=X.EmployeeId" _
                   & " Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And AY<=@FY Order By V.EmployeeId,V.AY DESC,V.MonthNo "
            CheckDatabaseConnection()
            da2 = New SqlDataAdapter(StrSql, cnTpForms)
            da2.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
            da2.SelectCommand.Parameters.AddWithValue("@Month", UCase(cboMonth.Text))
            da2.Fill(ds1, "PayDetails")

            dt = New DataTable
            ' One entry per employee drives the loop; the employee's details are then read with
            ' Select on ds1, taking the first matching row.
            dt = ds1.Tables(0).DefaultView.ToTable(True, "EmployeeID")
            ' Each employee gets a block of intColumns rows: one per header row plus one per leave
            ' type. With 9 header rows and 2 leave types a block is 11 rows; values fill block
            ' rows 0-7 from header rows 1-8, and row 10 holds the totals.
            intColumns = sprReport_Sheet1.ColumnHeader.RowCount
            If arrTotLeaves.Count > 0 Then intColumns = intColumns + arrTotLeaves.Count
            If dt.Rows.Count > 0 Then
                intRows = 0
                For intRow = 0 To dt.Rows.Count - 1
                    ' intRows is the block start here. When it reaches the sheet's last row, one
                    ' more block of rows is added, as on the first employee where 0 >= -1.
                    If intRows >= sprReport_Sheet1.RowCount - 1 Then sprReport_Sheet1.RowCount = sprReport_Sheet1.RowCount + intColumns
                    With sprReport_Sheet1
                        .Rows(intRows, intRows + intColumns - 2).Border = New LineBorder(Color.Gray, 0, False, False, True, False)
                    End With
                    ' The serial number goes in a row-header cell spanning the whole block.
                    sprReport_Sheet1.RowHeader.Cells(intRows, 0).RowSpan = intColumns
                    sprReport_Sheet1.RowHeader.Cells(intRows, 0).Text = (intRow + 1).ToString
                    sprReport_Sheet1.RowHeader.Cells(intRows, 0).VerticalAlignment = CellVerticalAlignment.Center
                    strSearch = "EmployeeID=" & dt.Rows(intRow)("EmployeeID").ToString & ""
                    ' The name is built from first, middle and last names, trimming after each
                    ' step so a missing part leaves no double space; e.g. "A", null, "B" gives "A
                    ' B".
                    sprReport_Sheet1.Cells(intRows, 0).Text = IIf(IsDBNull(ds1.Tables(0).Select(strSearch)(0)("FirstName")), "", ds1.Tables(0).Select(strSearch)(0)("FirstName"))
                    sprReport_Sheet1.Cells(intRows, 0).Text = sprReport_Sheet1.Cells(intRows, 0).Text + Space(1) + IIf(IsDBNull(ds1.Tables(0).Select(strSearch)(0)("MiddleName")), "", ds1.Tables(0).Select(strSearch)(0)("MiddleName"))
                    sprReport_Sheet1.Cells(intRows, 0).Text = Trim(sprReport_Sheet1.Cells(intRows, 0).Text) + Space(1) + IIf(IsDBNull(ds1.Tables(0).Select(strSearch)(0)("LastName")), "", ds1.Tables(0).Select(strSearch)(0)("LastName"))
                    sprReport_Sheet1.Cells(intRows, 0).Text = Trim(sprReport_Sheet1.Cells(intRows, 0).Text)
                    intRows = intRows + 1
                    ' Father's name, designation, PF number and ESI number fill the next four rows
                    ' of column 0, matching the header captions in rows 1-4.
                    sprReport_Sheet1.Cells(intRows, 0).Text = IIf(IsDBNull(ds1.Tables(0).Select(strSearch)(0)("FatherName")), "", ds1.Tables(0).Select(strSearch)(0)("FatherName"))
                    intRows = intRows + 1
                    sprReport_Sheet1.Cells(intRows, 0).Text = IIf(IsDBNull(ds1.Tables(0).Select(strSearch)(0)("Designation")), "", ds1.Tables(0).Select(strSearch)(0)("Designation"))
                    intRows = intRows + 1
                    sprReport_Sheet1.Cells(intRows, 0).Text = IIf(IsDBNull(ds1.Tables(0).Select(strSearch)(0)("PFAccountNo")), "", ds1.Tables(0).Select(strSearch)(0)("PFAccountNo"))
                    intRows = intRows + 1
                    sprReport_Sheet1.Cells(intRows, 0).Text = IIf(IsDBNull(ds1.Tables(0).Select(strSearch)(0)("ESICID")), "", ds1.Tables(0).Select(strSearch)(0)("ESICID"))
                    ' Back to the block start for column 2: working days, paid holidays, then one
                    ' line per leave type read from the same-named column.
                    intRows = intRow * intColumns
                    sprReport_Sheet1.Cells(intRows, 2).Text = "WD :" & IIf(IsDBNull(ds1.Tables(0).Select(strSearch)(0)("WorhinkDays")), 0, ds1.Tables(0).Select(strSearch)(0)("WorhinkDays")).ToString
                    ' dblTotLeaves adds only working days and paid holidays; it becomes the column
                    ' 2 total.
                    dblTotLeaves = IIf(IsDBNull(ds1.Tables(0).Select(strSearch)(0)("WorhinkDays")), 0, ds1.Tables(0).Select(strSearch)(0)("WorhinkDays"))
                    intRows = intRows + 1
                    sprReport_Sheet1.Cells(intRows, 2).Text = "HD :" & IIf(IsDBNull(ds1.Tables(0).Select(strSearch)(0)("PaidHolidays")), 0, ds1.Tables(0).Select(strSearch)(0)("PaidHolidays")).ToString
                    dblTotLeaves = dblTotLeaves + IIf(IsDBNull(ds1.Tables(0).Select(strSearch)(0)("PaidHolidays")), 0, ds1.Tables(0).Select(strSearch)(0)("PaidHolidays"))
                    intRows = intRows + 1
                    For i = 0 To arrTotLeaves.Count - 1
                        sprReport_Sheet1.Cells(intRows, 2).Text = arrTotLeaves.Item(i) + " :" + IIf(IsDBNull(ds1.Tables(0).Select(strSearch)(0)(arrTotLeaves.Item(i))), 0, ds1.Tables(0).Select(strSearch)(0)(arrTotLeaves.Item(i))).ToString
                        intRows = intRows + 1
                    Next
                    ' Picks the pay-scale record for rate of pay. If the employee's newest record
                    ' up to the selected year is in that year and one exists with MonthNo up to
                    ' cboMonth.SelectedIndex, the latest such month is used; otherwise the latest
                    ' record up to that year is used. E.g. records at MonthNo 3 and 8 with index 5
                    ' use MonthNo 3; with only MonthNo 8 the fallback sorts it first.
                    If ds1.Tables(0).Select(strSearch & " And AY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "AY DESC").Length > 0 Then
                        If ds1.Tables(0).Select(strSearch & " And AY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "'", "AY DESC")(0)("AY") = Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) Then
                            If ds1.Tables(0).Select(strSearch & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString, "MonthNo DESC").Length > 0 Then
                                strArrFilter = strSearch & " And AY='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' And MonthNo<=" & cboMonth.SelectedIndex.ToString
                                strSort = "MonthNo DESC"
                            Else
                                strArrFilter = strSearch & " And AY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' "
                                strSort = "AY DESC,MonthNo DESC"
                            End If
                        Else
                            strArrFilter = strSearch & " And AY<='" & Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4) & "' "
                            strSort = "AY DESC,MonthNo DESC"
                        End If
                    End If
                    ' On the first employee only, arrears paid in the selected month are loaded
                    ' into the same Arrears table, so the sums below cover both queries.
                    If intRow = 0 Then
                    StrSql = "Select * From [Employee Arrears Details] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And Upper(ArrearPaidMonth)=@Month And ArrearPaidFY=@FY"
                    CheckDatabaseConnection()
                    da1 = New SqlDataAdapter(StrSql, cnTpForms)
                    da1.SelectCommand.Parameters.AddWithValue("@Month", UCase(cboMonth.Text))
                    da1.SelectCommand.Parameters.AddWithValue("@FY", Strings.Left(frmOrganisationIndex.cboFinancialYear.Text, 4))
                    da1.Fill(ds, "Arrears")
                    End If
                    ' Back to the block start: header row k writes to block row k-1 in columns 1,
                    ' 3, 4 and 5, and the totals accumulate.
                    intRows = intRow * intColumns
                    dblColCD = 0
                    dblTotColWidth = 0
                    dblColWidth = 0
                    dblTotDed = 0
                    For k = 1 To sprReport_Sheet1.ColumnHeader.RowCount - 1
                        If Trim(sprReport_Sheet1.ColumnHeader.Cells(k, 3).Text) <> "" Then
                            ' Payable reads the Monthly Salary Details column named by the
                            ' allowance caption (0 when null) and sums into dblTotColWidth.
                            sprReport_Sheet1.Cells(intRows, 3).Text = IIf(IsDBNull(ds1.Tables(0).Select(strSearch)(0)(sprReport_Sheet1.ColumnHeader.Cells(k, 3).Text)), 0, ds1.Tables(0).Select(strSearch)(0)(sprReport_Sheet1.ColumnHeader.Cells(k, 4).Text))
                            dblTotColWidth = dblTotColWidth + Val(sprReport_Sheet1.Cells(intRows, 3).Value)
                            ' Arrears for the allowance is the sum of that column over the
                            ' employee's Arrears rows. It is written only when that column exists
                            ' and the employee has rows.
                            If ds.Tables(0).Columns.Contains(sprReport_Sheet1.ColumnHeader.Cells(k, 4).Text) Then
                                If ds.Tables(0).Select("EmployeeID=" & dt.Rows(intRow)("EmployeeID").ToString & "").Length > 0 Then
                                    sprReport_Sheet1.Cells(intRows, 4).Text = IIf(IsDBNull(ds.Tables(0).Compute("SUM([" + sprReport_Sheet1.ColumnHeader.Cells(k, 4).Text + "])", "EmployeeID=" & dt.Rows(intRow)("EmployeeID").ToString & "")), 0, ds.Tables(0).Compute("SUM([" + sprReport_Sheet1.ColumnHeader.Cells(k, 4).Text + "])", "EmployeeID=" & dt.Rows(intRow)("EmployeeID").ToString & ""))
                                End If
                            End If
                            dblColWidth = dblColWidth + Val(sprReport_Sheet1.Cells(intRows, 4).Value)
                            If strArrFilter <> "" And strSort <> "" Then
                                ' Rate of pay reads the aliased name-plus-1 column of the chosen
                                ' pay-scale record and sums into dblColCD.
                                sprReport_Sheet1.Cells(intRows, 1).Text = IIf(IsDBNull(ds1.Tables(0).Select(strArrFilter, strSort)(0)(sprReport_Sheet1.ColumnHeader.Cells(k, 4).Text + "1")), 0, ds1.Tables(0).Select(strArrFilter, strSort)(0)(sprReport_Sheet1.ColumnHeader.Cells(k, 4).Text + "1"))
                            End If
                            dblColCD = dblColCD + Val(sprReport_Sheet1.Cells(intRows, 1).Value)
                        End If
                        ''For Deduction Sum
                        If Trim(sprReport_Sheet1.ColumnHeader.Cells(k, 5).Text) <> "" Then
                            ' Deductions read the column named by the header Tag, so EPF reads PF.
                            sprReport_Sheet1.Cells(intRows, 5).Text = IIf(IsDBNull(ds1.Tables(0).Select(strSearch)(0)(sprReport_Sheet1.ColumnHeader.Cells(k, 5).Tag)), 0, ds1.Tables(0).Select(strSearch)(0)(sprReport_Sheet1.ColumnHeader.Cells(k, 5).Tag))
                        End If
                        dblTotDed = dblTotDed + Val(sprReport_Sheet1.Cells(intRows, 5).Value)
                        intRows = intRows + 1
                    Next
                    ' The block's last row holds the totals: rate, working days plus holidays,
                    ' payable, deductions, and SalaryPayable as net amount paid. It is styled bold
                    ' on a light background.
                    sprReport_Sheet1.Cells((intRow * intColumns) + intColumns - 1, 1).Text = dblColCD
                    sprReport_Sheet1.Cells((intRow * intColumns) + intColumns - 1, 3).Text = dblTotColWidth
                    sprReport_Sheet1.Cells((intRow * intColumns) + intColumns - 1, 5).Text = dblTotDed
                    sprReport_Sheet1.Cells((intRow * intColumns) + intColumns - 1, 2).Text = dblTotLeaves.ToString
                    sprReport_Sheet1.Cells((intRow * intColumns) + intColumns - 1, 6).Text = IIf(IsDBNull(ds1.Tables(0).Select(strSearch)(0)("SalaryPayable")), 0, ds1.Tables(0).Select(strSearch)(0)("SalaryPayable"))
                    sprReport_Sheet1.Rows((intRow * intColumns) + intColumns - 1).Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
                    sprReport_Sheet1.Rows((intRow * intColumns) + intColumns - 1).BackColor = Color.WhiteSmoke
                    sprReport_Sheet1.Rows((intRow * intColumns) + intColumns - 1).ForeColor = Color.MidnightBlue
                    ' The next block starts right after this one.
                    intRows = (intRow * intColumns) + intColumns
                Next
            End If
            ' Trims the sheet to the rows actually written; with no employees intRows is still 0.
            sprReport_Sheet1.RowCount = intRows
            sprReport_Sheet1.Columns(0).Width = sprReport_Sheet1.Columns(0).GetPreferredWidth
        End If
Footer:
        ' The normal exit and the error path both close the shared reader if one is set and
        ' restore the cursor.
        If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        Exit Sub
FormErr:
        If sqlReaderTPForms IsNot Nothing Then sqlReaderTPForms.Close()
        Me.Cursor = Cursors.Default
        ' Logs the error text with this method's name; Resume Footer then clears the error state
        ' and runs the same cleanup.
        Errors.LogError(Err.Description, "frmMISReportNew - RegisterPaymentOfWages", True)
        Resume Footer
    End Sub

#End Region
End Class
