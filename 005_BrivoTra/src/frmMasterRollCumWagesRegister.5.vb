' Builds one of two monthly registers for the chosen financial year and month, each on its own
' FarPoint Spread sheet: an attendance grid and a salary sheet. LoadMasterRollDetails first builds
' two SQL sum expressions from the salary structure table and loads the pay-scale rows. It then
' queries each current employee's monthly salary row, using the form's branch, group, department
' and work-place filters. A single loop walks those rows and writes to whichever sheets are
' checked, keeping running totals in local Doubles. The two sheets share one row cursor and one
' count of inserted rows, every seventh sheet row triggers two extra rows, and the salary sheet
' ends with a grand-total row.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread

Partial Public Class frmMasterRollCumWagesRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the register sheets from the database in one pass and returns nothing. It reads the
    ''' form's combo boxes, masked date boxes and check boxes, plus shared fields such as
    ''' intDeductorAssesseeNo, intDeductorId, cnTpForms and the reader and command fields.
    ''' ExecuteReader does not open a connection by itself, so cnTpForms must already be open. Row 0
    ''' of each sheet is kept for a spanned first cell, so the first employee lands on row 1.
    ''' </summary>
    Private Sub LoadMasterRollDetails()
        ' If either a financial year or a month is not selected, nothing happens, and the sheets
        ' keep whatever they showed before.
        If cboFinancialYear.SelectedIndex <> -1 AndAlso cboMonth.SelectedIndex <> -1 Then
            Dim adpData As New SqlDataAdapter
            Dim dsData As New DataSet
            Dim dtTemp As New DataTable
            Dim dtRowData As DataRow
            Dim adpTemp As New SqlDataAdapter
            Dim dtRosterDate As New DataTable
            Dim drRosterDate As DataRow
            Dim strRosterSql As String = Nothing
            Dim adpSalary As New SqlDataAdapter
            Dim dsPayScale As New DataSet
            Dim dtSalaryTotal As New DataTable
            Dim strPF As String = Nothing
            Dim strTotal As String = Nothing
            Dim WeekDayOff1 As String = Nothing
            Dim ctrRows As Integer = 0
            ' Each of these Doubles is a running sum across employees. The salary sheet writes
            ' them into every carried-forward pair and into the final Total row, so each cell's
            ' value is added to its total right after the cell is filled.
            Dim WorkingDaysTotal As Double = 0
            Dim IncomeTaxTotal As Double = 0
            Dim IncomeTaxTotal1 As Double = 0
            Dim ProfessionalTaxTotal As Double = 0
            Dim BasicTotal As Double = 0
            Dim BasicPayTotal As Double = 0
            Dim EmployeePFTotal As Double = 0
            Dim EmployerFPFTotal As Double = 0
            Dim PFAdmChgTotal As Double = 0
            Dim EDLITotal As Double = 0
            Dim PensionTotal As Double = 0
            Dim ESICTotal As Double = 0
            Dim SpecialAllowancePayableTotal As Double = 0
            Dim VDATotal As Double = 0
            Dim HRATotal As Double = 0
            Dim ConveyanceAllowPayableTotal As Double = 0
            Dim MedicalAllowPayableTotal As Double = 0
            Dim LTAPayableAllowTotal As Double = 0
            Dim AnyOtherPayableAllowTotal As Double = 0
            Dim ArrearsPayableTotal As Double = 0
            Dim PersonalPayAllowanceTotal As Double = 0
            Dim TotalAllowancePayableTotal As Double = 0
            Dim BasicTotalAllowanceTotal As Double = 0
            Dim BonusTotal As Double = 0
            Dim OvertimeTotal As Double = 0
            Dim GrossTotal As Double = 0
            Dim AdvanceTotal As Double = 0
            Dim PFTotal As Double = 0
            Dim ESICTotal1 As Double = 0
            Dim PTTotal As Double = 0
            Dim PFESICPTTotal As Double = 0
            Dim NetPayableTotal As Double = 0
            Dim PayDateTotal As Double = 0
            Dim TotalPFAllowance As Double = 0
            Dim TotalAllowance As Double = 0
            ' ExcelCtr is the sheet row being written, and RowCount counts the extra rows inserted
            ' after every seventh sheet row. Both sheets share these two values, so when both
            ' boxes are checked, rows inserted on one sheet also move the other sheet's employees
            ' down.
            Dim ExcelCtr As Integer = 0
            Dim RowCount As Integer = 0

            ' Each run starts both sheets from two empty rows. The loop then adds rows five at a
            ' time as it needs them.
            sprMasterCumWagReg_Sheet1.RemoveRows(0, sprMasterCumWagReg_Sheet1.RowCount)
            sprMasterCumWagReg_Sheet1.RowCount = 2
            fpSalarySheet_Sheet1.RemoveRows(0, fpSalarySheet_Sheet1.RowCount)
            fpSalarySheet_Sheet1.RowCount = 2

            ' Clears whatever is left in the two kept rows, including the spanned cell that a
            ' previous run put in row 0.
            sprMasterCumWagReg_Sheet1.ClearRange(0, 0, sprMasterCumWagReg_Sheet1.RowCount, sprMasterCumWagReg_Sheet1.ColumnCount, True)
            fpSalarySheet_Sheet1.ClearRange(0, 0, fpSalarySheet_Sheet1.RowCount, fpSalarySheet_Sheet1.ColumnCount, True)

            Try
                strPF = ""
                ' The newest FinancialYear in the salary structure for this assessee decides which
                ' structure rows are read. A NULL maximum, or no row at all, falls back to the
                ' literal default year.
                StrSql = "Select Max(FinancialYear)as MaxFY from [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                Dim FY As String
                If sqlReaderTPForms.Read Then
                    FY = IIf(IsDBNull(sqlReaderTPForms.Item("MaxFY")), "2010", sqlReaderTPForms.Item("MaxFY")).ToString
                Else
                    FY = "2010"
                End If
                ' The reader is a shared field on one connection. It must be closed before the
                ' next ExecuteReader, because a SqlConnection without multiple active result sets
                ' allows only one open reader at a time.
                sqlReaderTPForms.Close()
                sqlCmdTPForms = Nothing
                ' Each distinct SalaryDetails value flagged PFApplicable names a column of
                ' [Monthly Salary Details]. The loop below joins these names into one SQL
                ' expression, which the main query returns as PFAllowance.
                StrSql = "Select Distinct SalaryDetails From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorId=" & intDeductorId.ToString & " And FinancialYear=@FY And PFApplicable = 1 And SalaryDetails Is Not Null And SalaryDetails <> ''"
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@FY", FY)
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                If sqlReaderTPForms.HasRows Then
                    Do While sqlReaderTPForms.Read
                        ' Example: the values HRA and Medical Allowance give IsNull([HRA],'') +
                        ' IsNull([Medical Allowance],''). Each name is wrapped in square brackets
                        ' so that names containing spaces still work as column references.
                        If strPF = "" Then
                            strPF = "IsNull([" + sqlReaderTPForms.Item(0) + "]" + ",'')"
                        Else
                            strPF = strPF + " + IsNull([" + sqlReaderTPForms.Item(0) + "]" + ",'')"
                        End If
                    Loop
                End If
                ' SpecialCommission is added to the PF sum only when both
                ' SpecialCommissionApplicable and blnComputePTOnAddEarning are set. Overtime is
                ' added when blnConsiderOTInPFPTESIC is set.
                If SpecialCommissionApplicable And blnComputePTOnAddEarning = True Then
                    strPF = strPF + " + IsNull([" + "SpecialCommission" + "],'')"
                End If
                If blnConsiderOTInPFPTESIC Then
                    strPF = strPF + " + IsNull([" + "Overtime" + "],'')"
                End If
            Catch exp As Exception
                sqlReaderTPForms.Close()
            Finally
                sqlReaderTPForms.Close()
            End Try
            ' Reads the same structure a second time, now without the PFApplicable filter, so
            ' strTotal adds every listed salary column and is returned as TotalAllowance.
            Try
                Dim FY As String = Nothing
                StrSql = "Select Max(FinancialYear)as MaxFY from [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                If sqlReaderTPForms.Read Then
                    FY = IIf(IsDBNull(sqlReaderTPForms.Item("MaxFY")), "2010", sqlReaderTPForms.Item("MaxFY")).ToString
                Else
                    FY = "2010"
                End If
                sqlReaderTPForms.Close()
                sqlCmdTPForms = Nothing
                StrSql = ""
                StrSql = "Select Distinct SalaryDetails From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorId=" & intDeductorId.ToString & " And FinancialYear=@FY And SalaryDetails Is Not Null And SalaryDetails <> ''"
                sqlCmdTPForms = New SqlClient.SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@FY", FY)
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                If sqlReaderTPForms.HasRows Then
                    Do While sqlReaderTPForms.Read
                        ' strTotal starts as Nothing, and in Visual Basic Nothing = "" is True.
                        ' The first column therefore starts the expression without a leading plus.
                        If strTotal = "" Then
                            strTotal = "IsNull([" + sqlReaderTPForms.Item(0) + "]" + ",'')"
                        Else
                            strTotal = strTotal + " + IsNull([" + sqlReaderTPForms.Item(0) + "]" + ",'')"
                        End If
                    Loop
                End If
            Catch exp As Exception
                sqlReaderTPForms.Close()
            Finally
                sqlReaderTPForms.Close()
            End Try
            ' dsPayScale is created empty at the top of this method, so this block runs on every
            ' call. It fills the PayScale table, which the salary sheet later searches by employee
            ' ID.
            If dsPayScale.Tables.Count = 0 Then
                StrSql = Nothing
                ' If blnConsiderLeavesDeductionAsPerLastMonthPayScale is set and the first entry
                ' of cboMonth is chosen, the first query is used. Otherwise the second is used. If
                ' cboFinancialYear starts with a four-digit year Y, the first query's subquery
                ' looks at AY up to Y-1, and the second's at AY up to Y.
                If blnConsiderLeavesDeductionAsPerLastMonthPayScale And cboMonth.SelectedIndex = 0 Then
                    ' The year comes from the first four characters of cboFinancialYear and must
                    ' convert to Integer, or CType throws. Keeping AY >= the employee's latest
                    ' earlier AY keeps that year and any later years for the employee. Rows come
                    ' back newest AY and month first.
                    StrSql = "Select A.* From " & _
                        "[Deductor Salray Detail] A   " & _
                    "Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & " And A.AY >=(Select MAX(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And AY<='" & CType(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4), Integer) - 1 & "' And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"

                Else
                    ' For each employee, the correlated subquery picks that employee's newest AY
                    ' not later than the selected year. Only rows of that AY are kept, with all
                    ' their months, newest month first.
                    StrSql = "Select A.* From " & _
                        "[Deductor Salray Detail] A   " & _
                    "Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & " And A.AY =(Select Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And AY<=@AY And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"

                End If

                ' adPayScale is a shared adapter field. @AY is bound in both branches, but only
                ' the second query text refers to it.
                adPayScale = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
                adPayScale.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                ' Fill creates the PayScale table with whatever columns the query returns. The
                ' employee lookups below depend on the row order set by the ORDER BY.
                adPayScale.Fill(dsPayScale, "PayScale")
            End If

            ' B is each employee's [Monthly Salary Details] row for the chosen FY and upper-cased
            ' month, with PFAllowance and TotalAllowance added from strPF and strTotal (the
            ' constant 0 when empty). The outer WHERE keeps this deductor's employees who joined
            ' on or before the To date, compared as day/month/year through style 103, and whose
            ' LeavingDate is NULL, empty or the blank date mask. LastName has no IsNull, so under
            ' default settings a NULL last name makes FullName NULL.
            StrSql = "select A.EmployeeId,A.EmpID,(IsNull(A.FirstName,'') + ' '+ IsNull(A.MiddleName,'') + ' ' + A.LastName) as FullName,A.Sex,A.JoinDate,A.Designation,A.EmployementType,B.* from [EmployeeInfo] as A Right Join (Select *," & If(strPF = "", "0", strPF) & " as PFAllowance," & If(strTotal = "", "0", strTotal) & " as TotalAllowance From [Monthly Salary Details] Where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "' AND FY=@FY And Upper(SalMonth)=@SalMonth) as B " & _
                "on A.EmployeeId = B.EmployeeID where A.DeductorId ='" & intDeductorId.ToString & "' And Convert(Datetime,A.JoinDate,103) <= Convert(datetime,@DateTo,103) And ( A.LeavingDate IS NULL Or A.LeavingDate = '' Or A.LeavingDate = '  /  /    ')"
            ' Index 0 of each filter combo means no filter. Any later choice adds an equality test
            ' on the matching EmployeeInfo column.
            If cboBranch.SelectedIndex > 0 Then
                StrSql += vbNewLine & " AND A.[Branch] = @Branch"
            End If
            If cboClass.SelectedIndex > 0 Then
                StrSql += vbNewLine & " AND A.[Group] = @Group"
            End If
            If cboDepartment.SelectedIndex > 0 Then
                StrSql += vbNewLine & " AND A.[Department] = @Department"
            End If
            If cboWorkingAT.SelectedIndex > 0 Then
                StrSql += vbNewLine & " AND A.[WorkingAt] = @WorkingAt"
            End If
            ' The ORDER BY must stay after the optional filters. It groups the register by work
            ' place, then by employee ID.
            StrSql += vbNewLine & "order by A.[WorkingAt], A.EmployeeID"
            adpData = New SqlClient.SqlDataAdapter(StrSql, cnTpForms)
            adpData.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            adpData.SelectCommand.Parameters.AddWithValue("@SalMonth", UCase(cboMonth.Text))
            ' mskDateTo is sent as text and converted on the server with style 103, so it must
            ' read as day/month/year.
            adpData.SelectCommand.Parameters.AddWithValue("@DateTo", mskDateTo.Text)
            ' All four filter parameters are bound every time. A parameter whose condition was not
            ' appended is declared but not referenced by the text.
            adpData.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
            adpData.SelectCommand.Parameters.AddWithValue("@Group", cboClass.Text)
            adpData.SelectCommand.Parameters.AddWithValue("@Department", cboDepartment.Text)
            adpData.SelectCommand.Parameters.AddWithValue("@WorkingAt", cboWorkingAT.Text)
            dsData.Clear()
            adpData.Fill(dsData, "MasterDetails")
            ' dtTemp and dsData.Tables(0) are the same MasterDetails table, and rows are handled
            ' in query order.
            dtTemp = dsData.Tables(0)
            For ctrRows = 0 To dsData.Tables(0).Rows.Count - 1
                dtRowData = dtTemp.Rows(ctrRows)
                ' Whenever the loop reaches the last row, five more rows are added, so there is
                ' always at least one unused row past the current index.
                If ctrRows >= sprMasterCumWagReg_Sheet1.RowCount - 1 Then
                    sprMasterCumWagReg_Sheet1.RowCount += 5
                End If
                ' The salary sheet is resized to the register sheet's row count plus five, so its
                ' size follows that count rather than its own.
                If ctrRows >= fpSalarySheet_Sheet1.RowCount - 1 Then
                    fpSalarySheet_Sheet1.RowCount = sprMasterCumWagReg_Sheet1.RowCount + 5
                End If
                If chkAttendSheet.Checked Then

                    ' Row 0 is sized, and its column-1 cell spanned across the full width, only
                    ' for the first employee. Employee data is never written to row 0.
                    If ctrRows = 0 Then
                        sprMasterCumWagReg_Sheet1.Rows(ctrRows).Height = sprMasterCumWagReg_Sheet1.Rows(ctrRows).GetPreferredHeight
                        sprMasterCumWagReg_Sheet1.Cells(ctrRows, 1).ColumnSpan = sprMasterCumWagReg_Sheet1.ColumnCount
                    End If
                    ' Example: ctrRows 5 with RowCount 0 gives row 6. Once two rows have been
                    ' inserted, ctrRows 6 lands on row 9.
                    ExcelCtr = ctrRows + RowCount + 1
                    If ExcelCtr > sprMasterCumWagReg_Sheet1.RowCount - 1 Then
                        sprMasterCumWagReg_Sheet1.RowCount += 5
                    End If
                    ' Columns 37 to 39 are hidden here. The day loop below then sets header column
                    ' visibility for each day it fills.
                    sprMasterCumWagReg_Sheet1.Columns(37).Visible = False
                    sprMasterCumWagReg_Sheet1.Columns(38).Visible = False
                    sprMasterCumWagReg_Sheet1.Columns(39).Visible = False
                    ' Header cell (0,3) shows strOrgName. Cell (1,3) shows the month text followed
                    ' by the first four characters of the financial year.
                    sprMasterCumWagReg_Sheet1.ColumnHeader.Cells(0, 3).Text = strOrgName
                    sprMasterCumWagReg_Sheet1.ColumnHeader.Cells(1, 3).Text = (cboMonth.Text) + " " + Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                    ' Showing the register hides the salary sheet. When both boxes are checked,
                    ' the salary block runs later in the same pass and ends up in front.
                    sprMasterCumWagReg.Visible = True
                    fpSalarySheet.Visible = False
                    sprMasterCumWagReg.BringToFront()
                    ' DBNull fields show as empty text. Column 0 holds the employee ID, which the
                    ' shift query below reads back as its parameter.
                    sprMasterCumWagReg_Sheet1.Cells(ExcelCtr, 0).Text = IIf(IsDBNull(dtRowData.Item("EmployeeId")), "", dtRowData.Item("EmployeeId"))
                    sprMasterCumWagReg_Sheet1.Cells(ExcelCtr, 1).Text = IIf(IsDBNull(dtRowData.Item("FullName")), "", dtRowData.Item("FullName"))
                    sprMasterCumWagReg_Sheet1.Cells(ExcelCtr, 2).Text = IIf(IsDBNull(dtRowData.Item("Sex")), "", dtRowData.Item("Sex"))
                    sprMasterCumWagReg_Sheet1.Cells(ExcelCtr, 3).Text = IIf(IsDBNull(dtRowData.Item("Designation")), "", dtRowData.Item("Designation"))
                    sprMasterCumWagReg_Sheet1.Cells(ExcelCtr, 4).Text = IIf(IsDBNull(dtRowData.Item("JoinDate")), "", dtRowData.Item("JoinDate"))
                    ' Returns the employee's shift rows, each with its ShiftMaster details for the
                    ' same assessee. Only WeekDayOff1 from the first row is used.
                    strRosterSql = "select A.EmployeeID, A.RotationID,B.InTime,B.OutTime,B.HalfDayIn,B.HalfDayOut,B.LunchTimeFrom,B.LunchTimeTo,B.WeekDayOff1 from EmployeeShiftDetails as A Left Join ShiftMaster as B on A.ShiftCode = B.ShiftCode And B.DeductorAssesseeNo = A.DeductorAssesseeNo where A.DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "' AND A.EmployeeID = @EmployeeID"
                    adpTemp = New SqlClient.SqlDataAdapter(strRosterSql, cnTpForms)
                    adpTemp.SelectCommand.Parameters.AddWithValue("@EmployeeID", sprMasterCumWagReg_Sheet1.Cells(ExcelCtr, 0).Text)
                    ' dtRosterDate is reused for every employee, so it is cleared before each
                    ' Fill; otherwise the previous employee's rows would stay at the top.
                    dtRosterDate.Clear()
                    adpTemp.Fill(dtRosterDate)
                    If dtRosterDate.Rows.Count > 0 Then
                        drRosterDate = dtRosterDate.Rows(0)
                        ' A NULL off day counts as Sunday. An employee with no shift row gets
                        ' Nothing, which is then passed to ConvertDayToInt.
                        WeekDayOff1 = IIf(IsDBNull(drRosterDate.Item("WeekDayOff1")), "Sunday", drRosterDate.Item("WeekDayOff1"))
                    Else
                        WeekDayOff1 = Nothing
                    End If

                    ' Columns 5 to 8 show the fixed text As Per Shift instead of actual times.
                    sprMasterCumWagReg_Sheet1.Cells(ExcelCtr, 5).Text = "As Per Shift"
                    sprMasterCumWagReg_Sheet1.Cells(ExcelCtr, 6).Text = "As Per Shift"
                    sprMasterCumWagReg_Sheet1.Cells(ExcelCtr, 7).Text = "As Per Shift"
                    sprMasterCumWagReg_Sheet1.Cells(ExcelCtr, 8).Text = "As Per Shift"
                    ' The masked texts are converted to Date using the current culture. Text that
                    ' is not a valid date throws here, outside any Try.
                    Dim DateFrom As Date = mskDateFrom.Text
                    Dim DateTo As Date = mskDateTo.Text
                    ' The day count includes both ends. From and To dates 30 days apart give
                    ' intDtCnt from 0 to 30, which fills 31 columns, from 9 to 39.
                    For intDtCnt As Integer = 0 To DateDiff(DateInterval.Day, DateFrom, DateTo, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                        Dim dt1 As Date = CDate(mskDateFrom.Text).AddDays(intDtCnt)
                        ' A day is painted black when its DayOfWeek equals the number
                        ' ConvertDayToInt returns for the off day. Every day still gets the text
                        ' 4/4.
                        If dt1.DayOfWeek = ConvertDayToInt(WeekDayOff1) Then
                            sprMasterCumWagReg_Sheet1.Cells(ExcelCtr, 9 + intDtCnt).BackColor = Color.Black
                        End If
                        sprMasterCumWagReg_Sheet1.ColumnHeader.Columns(9 + intDtCnt).Visible = True
                        sprMasterCumWagReg_Sheet1.Cells(ExcelCtr, 9 + intDtCnt).Text = "4/4"
                    Next
                End If
                If chkAttendSheet.Checked Then
                    ' When the row just written is one less than a multiple of 7 (6, 13, 20 and so
                    ' on), two rows are inserted after it. Example: row 6 adds rows 7 and 8,
                    ' RowCount rises by 2, and the next employee goes to row 9.
                    If (ExcelCtr + 1) Mod 7 = 0 Then
                        For intCtr = 1 To 2

                            ' The sheet is grown before ExcelCtr moves on, so the row about to be
                            ' formatted already exists.
                            If ExcelCtr >= sprMasterCumWagReg_Sheet1.RowCount - 1 Then
                                sprMasterCumWagReg_Sheet1.RowCount += 5
                            End If
                            ExcelCtr = ExcelCtr + 1
                            ' In the register, each inserted row gets a bold, left-aligned cell
                            ' spanning all columns, but no text.
                            sprMasterCumWagReg_Sheet1.Rows(ExcelCtr).Height = sprMasterCumWagReg_Sheet1.Rows(ExcelCtr).GetPreferredHeight
                            sprMasterCumWagReg_Sheet1.Cells(ExcelCtr, 1).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, New System.Byte)
                            sprMasterCumWagReg_Sheet1.Cells(ExcelCtr, 1).HorizontalAlignment = CellHorizontalAlignment.Left
                            sprMasterCumWagReg_Sheet1.Cells(ExcelCtr, 1).ColumnSpan = sprMasterCumWagReg_Sheet1.ColumnCount
                            RowCount = RowCount + 1
                        Next
                    End If

                End If

                ' Writes one salary row per employee and adds each figure to its running total.
                ' Pay-scale figures come from dsPayScale by employee ID; monthly figures come from
                ' the joined salary row.
                If chkSalarySheet.Checked Then

                    If ctrRows = 0 Then
                        fpSalarySheet_Sheet1.Rows(ctrRows).Height = fpSalarySheet_Sheet1.Rows(ctrRows).GetPreferredHeight
                        fpSalarySheet_Sheet1.Cells(ctrRows, 1).ColumnSpan = fpSalarySheet_Sheet1.ColumnCount
                    End If
                    ' The row is recomputed from ctrRows and RowCount. Here the sheet grows by
                    ' five only when ExcelCtr reaches RowCount, which leaves no spare row.
                    ExcelCtr = ctrRows + RowCount + 1
                    If ExcelCtr >= fpSalarySheet_Sheet1.RowCount Then
                        fpSalarySheet_Sheet1.RowCount += 5
                    End If
                    ' Header cell (0,5) takes the text of frmOrganisationIndex.txtFatherName. Cell
                    ' (1,5) joins strAddr1 to strAddr4 with single spaces, so blank parts leave
                    ' extra spaces.
                    fpSalarySheet_Sheet1.ColumnHeader.Cells(0, 5).Text = frmOrganisationIndex.txtFatherName.Text
                    fpSalarySheet_Sheet1.ColumnHeader.Cells(1, 5).Text = strAddr1 + " " + strAddr2 + " " + strAddr3 + " " + strAddr4
                    ' Sets the sheet's own Visible, hides the register control and brings the
                    ' salary control to the front.
                    fpSalarySheet_Sheet1.Visible = True
                    sprMasterCumWagReg.Visible = False
                    fpSalarySheet.BringToFront()
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 0).Text = IIf(IsDBNull(dtRowData.Item("EmployeeId")), "", dtRowData.Item("EmployeeId"))
                    ' ActualWorkingDays defaults to 0. Val reads the cell text back, so the total
                    ' is built from the displayed value.
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 1).Text = IIf(IsDBNull(dtRowData.Item("ActualWorkingDays")), "0", dtRowData.Item("ActualWorkingDays"))
                    WorkingDaysTotal = Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 1).Text) + WorkingDaysTotal
                    ' Columns 2 and 3 both take Basic Pay* from the first pay-scale row matching
                    ' this ID, or 0 when it is NULL. Only column 3 feeds BasicTotal. If no
                    ' pay-scale row matches, indexing the empty Select result throws.
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 2).Text = IIf(IsDBNull(dsPayScale.Tables(0).Select("EmployeeId = '" & fpSalarySheet_Sheet1.Cells(ExcelCtr, 0).Text & "'")(0)("Basic Pay*")), 0, dsPayScale.Tables(0).Select("EmployeeId = '" & fpSalarySheet_Sheet1.Cells(ExcelCtr, 0).Text & "'")(0)("Basic Pay*"))
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 3).Text = IIf(IsDBNull(dsPayScale.Tables(0).Select("EmployeeId = '" & fpSalarySheet_Sheet1.Cells(ExcelCtr, 0).Text & "'")(0)("Basic Pay*")), 0, dsPayScale.Tables(0).Select("EmployeeId = '" & fpSalarySheet_Sheet1.Cells(ExcelCtr, 0).Text & "'")(0)("Basic Pay*"))
                    BasicTotal = Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 3).Text) + BasicTotal
                    ' Column 4 holds SavedValue's result for the pay-scale row and Allowance
                    ' Payable. Column 5 is column 3 plus column 4.
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 4).Text = SavedValue(dsPayScale.Tables(0).Select("EmployeeId = '" & fpSalarySheet_Sheet1.Cells(ExcelCtr, 0).Text & "'")(0), "Allowance Payable")
                    SpecialAllowancePayableTotal = Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 4).Text) + SpecialAllowancePayableTotal
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 5).Text = Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 3).Text) + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 4).Text)
                    BasicTotalAllowanceTotal = BasicTotalAllowanceTotal + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 5).Text)
                    ' Column 8 uses Basic Pay* from this month's salary row, not from the pay
                    ' scale, so it can differ from column 3.
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 8).Text = IIf(IsDBNull(dtRowData.Item("Basic Pay*")), "0", dtRowData.Item("Basic Pay*"))
                    BasicPayTotal = BasicPayTotal + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 8).Text)
                    ' Columns 10 to 14 take SavedValue for HRA, Conveyance, Medical, Education and
                    ' Personal Allowance from the monthly row. Education Allowance is added into
                    ' LTAPayableAllowTotal.
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 10).Text = SavedValue(dtRowData, "HRA")
                    HRATotal = HRATotal + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 10).Text)
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 11).Text = SavedValue(dtRowData, "Conveyance Allowance")
                    ConveyanceAllowPayableTotal = ConveyanceAllowPayableTotal + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 11).Text)
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 12).Text = SavedValue(dtRowData, "Medical Allowance")
                    MedicalAllowPayableTotal = MedicalAllowPayableTotal + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 12).Text)
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 13).Text = SavedValue(dtRowData, "Education Allowance")
                    LTAPayableAllowTotal = LTAPayableAllowTotal + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 13).Text)
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 14).Text = SavedValue(dtRowData, "Personal Allowance")
                    PersonalPayAllowanceTotal = PersonalPayAllowanceTotal + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 14).Text)
                    ' Columns 15 and 9 hold the same sum of columns 10 to 14. Column 15 feeds
                    ' TotalAllowancePayableTotal and column 9 feeds TotalPFAllowance.
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 15).Text = Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 10).Text) + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 11).Text) + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 12).Text) + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 13).Text) + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 14).Text)
                    TotalAllowancePayableTotal = TotalAllowancePayableTotal + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 15).Text)
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 9).Text = Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 10).Text) + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 11).Text) + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 12).Text) + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 13).Text) + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 14).Text)
                    TotalPFAllowance = TotalPFAllowance + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 9).Text)
                    ' Worked example: column 8 at 10000 and allowances at 2000 give column 16 of
                    ' 12000. With overtime of 500, the gross in column 18 is 12500.
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 16).Text = Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 8).Text) + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 9).Text)
                    TotalAllowance = TotalAllowance + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 16).Text)
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 17).Text = IIf(IsDBNull(dtRowData.Item("Overtime")), "0", dtRowData.Item("Overtime"))
                    OvertimeTotal = OvertimeTotal + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 17).Text)
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 18).Text = Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 16).Text) + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 17).Text)
                    GrossTotal = GrossTotal + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 18).Text)
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 19).Text = IIf(IsDBNull(dtRowData.Item("Advance")), "0", dtRowData.Item("Advance"))
                    AdvanceTotal = AdvanceTotal + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 19).Text)
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 20).Text = IIf(IsDBNull(dtRowData.Item("PF")), "0", dtRowData.Item("PF"))
                    PFTotal = PFTotal + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 20).Text)
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 21).Text = IIf(IsDBNull(dtRowData.Item("ESIC")), "0", dtRowData.Item("ESIC"))
                    ESICTotal1 = ESICTotal1 + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 21).Text)
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 22).Text = IIf(IsDBNull(dtRowData.Item("PT")), "0", dtRowData.Item("PT"))
                    PTTotal = PTTotal + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 22).Text)
                    ' Column 24 adds advance, PF, ESIC and PT; for 1000, 1200, 0 and 200 that is
                    ' 2400. Net column 25 is then 12500 minus 2400, which is 10100.
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 24).Text = Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 19).Text) + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 20).Text) + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 21).Text) + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 22).Text)
                    PFESICPTTotal = PFESICPTTotal + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 24).Text)
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 25).Text = Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 18).Text) - Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 24).Text)
                    NetPayableTotal = NetPayableTotal + Val(fpSalarySheet_Sheet1.Cells(ExcelCtr, 25).Text)
                    ' Columns 26, 27 and 29 get a single space, so they print as blank cells.
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 26).Text = " "
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 27).Text = " "
                    ' A NULL or empty PaymentDate (a month saved with none typed) shows today's
                    ' date, written as two-digit day, month and year.
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 28).Text = CDate(IIf(dtRowData.Item("PaymentDate").ToString = "", System.DateTime.Now, dtRowData.Item("PaymentDate"))).ToString("dd/MM/yy")
                    fpSalarySheet_Sheet1.Cells(ExcelCtr, 29).Text = " "


                End If
                ' Uses the same seventh-row rule as the register, but here the two inserted rows
                ' are labelled Total C/F and Total B/F. Both show the running totals as they stand
                ' after this employee.
                If chkSalarySheet.Checked Then
                    If (ExcelCtr + 1) Mod 7 = 0 Then
                        For intCtr = 1 To 2

                            If ExcelCtr >= fpSalarySheet_Sheet1.RowCount - 1 Then
                                fpSalarySheet_Sheet1.RowCount += 5
                            End If
                            ExcelCtr = ExcelCtr + 1
                            ' The LineBorder flags draw only the top and bottom edges, which sets
                            ' the carried-forward rows apart from employee rows.
                            fpSalarySheet_Sheet1.Rows(ExcelCtr).Border = New FarPoint.Win.LineBorder(System.Drawing.Color.Black, 1, False, True, False, True)
                            fpSalarySheet_Sheet1.Rows(ExcelCtr).Height = fpSalarySheet_Sheet1.Rows(ExcelCtr).GetPreferredHeight
                            If intCtr = 1 Then
                                fpSalarySheet_Sheet1.Cells(ExcelCtr, 1).Text = "Total C/F"
                            ElseIf intCtr = 2 Then
                                fpSalarySheet_Sheet1.Cells(ExcelCtr, 1).Text = "Total B/F"
                            End If
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 1).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 1).ColumnSpan = 2
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 1).HorizontalAlignment = CellHorizontalAlignment.Left
                            ' Each total is written as a Double, so its text follows default
                            ' number formatting, in a regular right-aligned font. The column
                            ' numbers match the employee rows above.
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 3).Text = BasicTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 3).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 3).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 4).Text = SpecialAllowancePayableTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 4).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 4).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 5).Text = BasicTotalAllowanceTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 5).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 5).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 6).Text = BonusTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 6).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 6).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 7).Text = ArrearsPayableTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 7).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 7).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 8).Text = BasicPayTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 8).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 8).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 9).Text = TotalPFAllowance
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 9).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 9).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 10).Text = HRATotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 10).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 10).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 11).Text = ConveyanceAllowPayableTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 11).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 11).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 12).Text = MedicalAllowPayableTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 12).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 12).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 13).Text = LTAPayableAllowTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 13).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 13).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 14).Text = PersonalPayAllowanceTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 14).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 14).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 15).Text = TotalAllowancePayableTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 15).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 15).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 16).Text = TotalAllowance
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 16).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 16).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 17).Text = OvertimeTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 17).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 17).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 18).Text = GrossTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 18).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 18).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 19).Text = AdvanceTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 19).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 19).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 20).Text = PFTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 20).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 20).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 21).Text = ESICTotal1
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 21).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 21).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 22).Text = PTTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 22).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 22).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 23).Text = ProfessionalTaxTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 23).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 23).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 24).Text = PFESICPTTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 24).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 24).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 25).Text = NetPayableTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 25).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 25).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 26).Text = PayDateTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 26).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 26).HorizontalAlignment = CellHorizontalAlignment.Right
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 27).Text = IncomeTaxTotal
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 27).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                            fpSalarySheet_Sheet1.Cells(ExcelCtr, 27).HorizontalAlignment = CellHorizontalAlignment.Right
                            ' RowCount goes up once for each inserted row, so the next employee
                            ' row starts after both.
                            RowCount = RowCount + 1
                        Next
                    End If
                End If
            Next
            ' The grand-total row goes just after the last written row: ExcelCtr from the last
            ' employee or the last inserted pair, plus one. With no employees ExcelCtr is still 0,
            ' so Total goes on row 1 with every total at zero.
            If chkSalarySheet.Checked Then
                ExcelCtr = ExcelCtr + 1
                ' Only one row is added here, because only the total row is still needed.
                If ExcelCtr >= fpSalarySheet_Sheet1.RowCount - 1 Then
                    fpSalarySheet_Sheet1.RowCount += 1
                End If
                fpSalarySheet_Sheet1.Rows(ExcelCtr).Border = New FarPoint.Win.LineBorder(System.Drawing.Color.Black, 1, False, True, False, True)
                fpSalarySheet_Sheet1.Rows(ExcelCtr).Height = fpSalarySheet_Sheet1.Rows(ExcelCtr).GetPreferredHeight
                ' Uses the same layout as the C/F rows but is labelled Total. Its values are the
                ' final sums over all employees written in the loop.
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 1).Text = "Total"
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 1).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Bold, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 1).ColumnSpan = 2
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 1).HorizontalAlignment = CellHorizontalAlignment.Left
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 3).Text = BasicTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 3).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 3).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 4).Text = SpecialAllowancePayableTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 4).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 4).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 5).Text = BasicTotalAllowanceTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 5).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 5).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 6).Text = BonusTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 6).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 6).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 7).Text = ArrearsPayableTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 7).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 7).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 8).Text = BasicPayTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 8).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 8).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 9).Text = TotalPFAllowance
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 9).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 9).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 10).Text = HRATotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 10).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 10).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 11).Text = ConveyanceAllowPayableTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 11).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 11).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 12).Text = MedicalAllowPayableTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 12).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 12).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 13).Text = LTAPayableAllowTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 13).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 13).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 14).Text = PersonalPayAllowanceTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 14).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 14).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 15).Text = TotalAllowancePayableTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 15).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 15).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 16).Text = TotalAllowance
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 16).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 16).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 17).Text = OvertimeTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 17).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 17).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 18).Text = GrossTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 18).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 18).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 19).Text = AdvanceTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 19).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 19).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 20).Text = PFTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 20).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 20).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 21).Text = ESICTotal1
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 21).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 21).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 22).Text = PTTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 22).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 22).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 23).Text = ProfessionalTaxTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 23).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 23).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 24).Text = PFESICPTTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 24).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 24).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 25).Text = NetPayableTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 25).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 25).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 26).Text = PayDateTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 26).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 26).HorizontalAlignment = CellHorizontalAlignment.Right
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 27).Text = IncomeTaxTotal
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 27).Font = New Font("Microsoft Sans Serif", 8, FontStyle.Regular, GraphicsUnit.Point, New System.Byte)
                fpSalarySheet_Sheet1.Cells(ExcelCtr, 27).HorizontalAlignment = CellHorizontalAlignment.Right
            End If
        End If

    End Sub
End Class
