' Fills the PF attendance register grid for one month: one row per employee, with pay figures,
' shift timings and a day-by-day attendance status. LoadEmpDetails first builds a SQL expression
' that adds up the PF-applicable salary heads found in the latest salary structure. It then
' reloads the pay scale into dsPayScale only when the year or month changed, and reads that
' month's salary rows with that expression evaluated as PFAllowance. For each employee it runs
' further queries for shift, attendance and overtime and writes the results into fixed spread
' columns. It shares the form-level fields StrSql, sqlCmdTPForms, sqlReaderTPForms, dsPayScale and
' strPFApplicableAllowance with the rest of the form, over the one connection cnTpForms.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports Microsoft.Office.Interop
Partial Public Class frmPFAttendRegister
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Cache key for dsPayScale: the financial-year text and month text joined by "|", set only
    ''' after a successful fill, so that switching month or year forces a reload.
    ''' </summary>
    Private strPayScaleLoadedFor As String = Nothing
    Private Sub LoadEmpDetails()
        Try
            Dim dataAdapter1 As New SqlDataAdapter
            Dim dataTable1 As New DataTable
            Dim dataRow1 As DataRow = Nothing
            Dim strSqlAttendance As String = String.Empty
            Dim dataAdapter2 As New SqlDataAdapter
            Dim dataTable2 As New DataTable
            Dim dataAdapter3 As New SqlDataAdapter
            Dim dataTable3 As New DataTable
            Dim dataAdapter4 As New SqlDataAdapter
            Dim dataRow4 As DataRow
            Dim dataTable4 As New DataTable
            Dim dataAdapter5 As New SqlDataAdapter
            Dim dataTable5 As New DataTable
            Dim dataAdapter6 As New SqlDataAdapter
            Dim dataRow6 As DataRow
            Dim dataSet1 As New DataSet
            Dim strSqlEmpInfo As String = String.Empty
            Dim strSqlOT As String = String.Empty
            Dim strSqlShiftTime As String = String.Empty

            ' These totals hold hours, not days; they are reset for each employee before the
            ' attendance sums are taken.
            Dim decTotalPresent As Double = 0
            Dim decTotalWeekHDOff As Double = 0
            Dim decTotalHD As Double = 0
            Dim decTotalHolidayWorked As Double = 0
            Dim decTotalPaidLeave As Double = 0

            lblStatus.Visible = False
            ' MsgStatus stays False unless at least one salary row comes back, and it picks the
            ' closing message.
            MsgStatus = False
            ' While blnFormLoad is set the method returns before the grid is touched, so the grid
            ' keeps its current contents.
            If blnFormLoad = True Then Exit Sub
            ' The grid is cleared and cut to zero rows, then given 100 empty rows; more rows are
            ' added one at a time in the employee loop.
            sprPFAttendRegister_Sheet1.ClearRange(0, 0, sprPFAttendRegister_Sheet1.RowCount, sprPFAttendRegister_Sheet1.ColumnCount, True)
            sprPFAttendRegister_Sheet1.RemoveRows(0, sprPFAttendRegister_Sheet1.RowCount)
            sprPFAttendRegister_Sheet1.RowCount = 100

            Dim strMaxFY As String
            Try

                strPFApplicableAllowance = ""
                ' Finds the latest financial year in the salary structure for this assessee; when
                ' no row exists, Max returns NULL and "2010" is used instead.
                StrSql = "Select Max(FinancialYear)as MaxFY from [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                If sqlReaderTPForms.Read Then
                    strMaxFY = IIf(IsDBNull(sqlReaderTPForms.Item("MaxFY")), "2010", sqlReaderTPForms.Item("MaxFY")).ToString
                Else
                    strMaxFY = "2010"
                End If
                sqlReaderTPForms.Close()
                sqlCmdTPForms = Nothing

                ' Each distinct SalaryDetails value is a salary column name whose head is marked
                ' PF applicable in that year, and the names are used below as bracketed column
                ' names.
                StrSql = "Select Distinct SalaryDetails From [Deductor Salary Structure] Where AssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorId=" & intDeductorId.ToString & " And FinancialYear=@FinancialYear And PFApplicable = 1 And SalaryDetails Is Not Null And SalaryDetails <> ''"
                sqlCmdTPForms = New SqlCommand(StrSql, cnTpForms)
                sqlCmdTPForms.Parameters.AddWithValue("@FinancialYear", strMaxFY)
                sqlReaderTPForms = sqlCmdTPForms.ExecuteReader
                If sqlReaderTPForms.HasRows Then
                    Do While sqlReaderTPForms.Read
                        ' Builds a sum expression: the values X and Y give "IsNull([X],'') +
                        ' IsNull([Y],'')", which becomes the PFAllowance column of the salary
                        ' query.
                        If strPFApplicableAllowance = "" Then
                            strPFApplicableAllowance = "IsNull([" + sqlReaderTPForms.Item(0) + "]" + ",'')"
                        Else
                            strPFApplicableAllowance = strPFApplicableAllowance + " + IsNull([" + sqlReaderTPForms.Item(0) + "]" + ",'')"
                        End If
                    Loop
                End If
                ' Special commission is added to the PF base only when both flags are set.
                If SpecialCommissionApplicable = True And blnComputePTOnAddEarning = True Then
                    strPFApplicableAllowance = strPFApplicableAllowance + " + IsNull([SpecialCommission]" + ",'')"
                End If

                ' Overtime joins the PF base when blnConsiderOTInPFPTESIC is set, and that flag
                ' works on its own.
                If blnConsiderOTInPFPTESIC = True Then
                    strPFApplicableAllowance = strPFApplicableAllowance + " + IsNull([Overtime]" + ",'')"
                End If
            Catch ex As Exception
                sqlReaderTPForms.Close()
            Finally
                ' Closing the reader here frees cnTpForms for the adapter queries that follow,
                ' whether or not the block above failed.
                sqlReaderTPForms.Close()
            End Try

            ' The pay scale is fetched while dsPayScale holds no table, or when the year or month
            ' differs from the one it was last fetched for.
            If dsPayScale.Tables.Count = 0 Or strPayScaleLoadedFor <> cboFinancialYear.Text & "|" & cboMonth.Text Then
                StrSql = Nothing
                ' The first month of the year with this flag takes every pay-scale row from each
                ' employee's latest year up to the previous year, and later years too. For a year
                ' text starting with Y the subquery uses Y-1, written into the SQL rather than
                ' passed as @AY.
                If blnConsiderLeavesDeductionAsPerLastMonthPayScale = True And cboMonth.SelectedIndex = 0 Then
                    StrSql = "Select A.* From " & _
                            "[Deductor Salray Detail] A   Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & " And A.AY >=" & _
                            "(Select MAX(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And AY<='" & _
                             CInt(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1 & "' And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                Else
                    ' Otherwise, for each employee, only the rows of the latest pay-scale year at
                    ' or before the selected starting year are kept. The descending AY and MonthNo
                    ' order places each employee's newest month ahead of older ones.
                    StrSql = "Select A.* From " & _
                            "[Deductor Salray Detail] A   Where A.DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And A.DeductorId=" & intDeductorId.ToString & " And A.AY =" & _
                            "(Select Max(AY) From [Deductor Salray Detail] Where DeductorAssesseeNo=" & intDeductorAssesseeNo.ToString & " And  DeductorID=" & intDeductorId.ToString & " And AY<=" & _
                             "@AY And EmployeeID=A.EmployeeID) Order By AY DESC, MonthNo DESC,EmployeeID"
                End If
                adPayScale = New SqlDataAdapter(StrSql, cnTpForms)
                ' @AY is added in both branches; the first branch's SQL simply does not use it.
                adPayScale.SelectCommand.Parameters.AddWithValue("@AY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                ' Clear drops the old rows before Fill, so a reload holds no rows left over from
                ' another month.
                dsPayScale.Clear()
                adPayScale.Fill(dsPayScale, "PayScale")
                strPayScaleLoadedFor = cboFinancialYear.Text & "|" & cboMonth.Text
            End If

            StrSql = ""
            ' Loads the PF/VPF settings of every employee of the assessee once; the loop below
            ' looks up each employee's row in memory by EmployeeID.
            StrSql = "select * from [Employee PFVPF Details] where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "'"
            Dim dataAdapterPFMonth As New SqlDataAdapter(StrSql, cnTpForms)
            dataSet1.Clear()
            dataAdapterPFMonth.Fill(dataSet1, "PFDetails")
            StrSql = ""

            sprPFAttendRegister_Sheet1.RowCount = 100
            ' The header cells get the group name, employer name, month and the starting year of
            ' the financial year (its first four characters).
            sprPFAttendRegister_Sheet1.ColumnHeader.Cells(2, 4).Text = frmOrganisationIndex.lblGroupName.Text
            sprPFAttendRegister_Sheet1.ColumnHeader.Cells(2, 32).Text = strEmployerName
            sprPFAttendRegister_Sheet1.ColumnHeader.Cells(1, 57).Text = cboMonth.Text
            sprPFAttendRegister_Sheet1.ColumnHeader.Cells(2, 57).Text = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
            ' The inner query computes PFAllowance from the expression built above, or 0 when no
            ' PF head was found. Only employees who joined on or before the To date are kept,
            ' compared as dd/mm/yyyy (style 103).
            StrSql = "select A.EmployeeId,A.EmpID,(IsNull(A.FirstName,'') + ' '+ IsNull(A.MiddleName,'') + ' ' + A.LastName) as FullName,A.Sex,A.JoinDate,A.Designation,A.EmployementType,A.LeavingDate,B.* " & _
                                  "from [EmployeeInfo] as A Right Join (Select *," & If(strPFApplicableAllowance = "", "0", strPFApplicableAllowance) & " as PFAllowance From [Monthly Salary Details] Where DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "' AND FY=@FY And Upper(SalMonth)=@SalMonth)" & _
                                  " as B on A.EmployeeId = B.EmployeeID where A.DeductorId ='" & intDeductorId.ToString & "' And Convert(Datetime,A.JoinDate,103) <= Convert(datetime,@DateTo,103) "

            ' Index 0 of each filter combo leaves that filter off; any other selection adds an
            ' equality test on the matching EmployeeInfo column.
            If cboBranch.SelectedIndex > 0 Then
                StrSql = StrSql & vbCrLf & " AND A.[Branch] = @Branch"
            End If
            If cboClass.SelectedIndex > 0 Then
                StrSql = StrSql & vbCrLf & " AND A.[Group] = @Group"
            End If
            If cboDepartment.SelectedIndex > 0 Then
                StrSql = StrSql & vbCrLf & " AND A.[Department] = @Department"
            End If
            If cboWorkingAT.SelectedIndex > 0 Then
                StrSql = StrSql & vbCrLf & " AND A.[WorkingAt] = @WorkingAt"
            End If
            ' Sorting by WorkingAt and then EmployeeID groups the register by work location.
            StrSql = StrSql & vbCrLf & "order by A.[WorkingAt], A.EmployeeID"
            Dim dataAdapterEmpInfo As New SqlDataAdapter(StrSql, cnTpForms)
            dataAdapterEmpInfo.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
            dataAdapterEmpInfo.SelectCommand.Parameters.AddWithValue("@SalMonth", UCase(cboMonth.Text))
            dataAdapterEmpInfo.SelectCommand.Parameters.AddWithValue("@DateTo", mskDateTo.Text)
            ' All four filter parameters are always supplied; the ones whose condition was not
            ' added are just left unused by the query.
            dataAdapterEmpInfo.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
            dataAdapterEmpInfo.SelectCommand.Parameters.AddWithValue("@Group", cboClass.Text)
            dataAdapterEmpInfo.SelectCommand.Parameters.AddWithValue("@Department", cboDepartment.Text)
            dataAdapterEmpInfo.SelectCommand.Parameters.AddWithValue("@WorkingAt", cboWorkingAT.Text)
            dataTable1.Clear()
            dataAdapterEmpInfo.Fill(dataTable1)

            ' rowCount is the next grid row to write. It moves apart from cntRow because employees
            ' that fail the join-date test below take no grid row.
            Dim rowCount As Integer = 0
            For cntRow As Integer = 0 To (dataTable1.Rows.Count - 1)
                lblStatus.Visible = True
                ' Set on every returned row, even one skipped by the join-date check, so the
                ' success message shows whenever the query returned anything.
                MsgStatus = True
                dataRow1 = dataTable1.Rows(cntRow)
                ' Past the first 100 rows the grid grows by one row for each further employee.
                If rowCount > (sprPFAttendRegister_Sheet1.RowCount - 1) Then
                    sprPFAttendRegister_Sheet1.RowCount = sprPFAttendRegister_Sheet1.RowCount + 1
                End If

                Dim strJoiningDate As String = CStr(IIf(IsDBNull(dataRow1.Item("JoinDate")) = True, "", dataRow1.Item("JoinDate")))
                Dim strLeavingDate As String = CStr(IIf(IsDBNull(dataRow1.Item("LeavingDate")) = True, "", dataRow1.Item("LeavingDate")))

                ' A NULL join date becomes "", and Convert.ToDateTime("") throws, which ends the
                ' whole load in the outer Catch.
                If DateValue(Convert.ToDateTime(strJoiningDate)) <= DateValue(mskDateTo.Text) Then
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text = CStr(IIf(IsDBNull(dataRow1.Item("EmployeeId")) = True, 0, dataRow1.Item("EmployeeId")))
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 2).Text = CStr(IIf(IsDBNull(dataRow1.Item("FullName")) = True, "", dataRow1.Item("FullName")))
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 3).Text = CStr(IIf(IsDBNull(dataRow1.Item("Sex")) = True, "", dataRow1.Item("Sex")))
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 5).Text = ""
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 6).Text = CStr(IIf(IsDBNull(dataRow1.Item("Designation")) = True, "", dataRow1.Item("Designation")))

                    ' Column 50 holds the PF deduction with two decimals. The blank columns 42,
                    ' 49, 51 and 52 add nothing to the totals, since Val("") is 0.
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 50).Text = String.Format("{0:f2}", CDec(IIf(IsDBNull(dataRow1.Item("PF")) = True, 0, dataRow1.Item("PF"))))
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 42).Text = ""
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 51).Text = ""
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 52).Text = ""


                    ' Column 44 is the PF-applicable earnings, rounded to a whole number and shown
                    ' with two decimals; it is the base of the gross total in column 46.
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 44).Text = String.Format("{0:f2}", CDec(Math.Round(IIf(IsDBNull(dataRow1.Item("PFAllowance")) = True, 0, dataRow1.Item("PFAllowance")))))
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 47).Text = CStr(IIf(IsDBNull(dataRow1.Item("PT")) = True, 0, dataRow1.Item("PT")))
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 48).Text = String.Format("{0:f2}", CDec(Math.Round(IIf(IsDBNull(dataRow1.Item("Advance")) = True, 0, dataRow1.Item("Advance")))))
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 49).Text = ""
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 57).Text = CStr(IIf(IsDBNull(dataRow1.Item("PaymentDate")) = True, "", dataRow1.Item("PaymentDate")))

                    Try
                        Dim PFAmountConsidered As Integer = 0
                        ' Column 40 is chosen from the employee's PFAmountConsidered. At 6500 it
                        ' shows "6500". Below that, for example 5000, it shows the employee's
                        ' "Basic Pay*" from the pay scale. Above that, for example 8000, it shows
                        ' 8000. With no PF/VPF row it also falls back to "Basic Pay*".
                        If dataSet1.Tables(0).Select("EmployeeID = '" & dataRow1.Item("EmployeeId").ToString & "'").Length > 0 Then
                            PFAmountConsidered = IIf(IsDBNull(dataSet1.Tables(0).Select("EmployeeID = '" & dataRow1.Item("EmployeeId").ToString & "'")(0)("PFAmountConsidered")) = True, 0, dataSet1.Tables(0).Select("EmployeeID = '" & dataRow1.Item("EmployeeId").ToString & "'")(0)("PFAmountConsidered"))
                            If PFAmountConsidered = 6500 Then
                                sprPFAttendRegister_Sheet1.Cells(rowCount, 40).Text = "6500"
                            ElseIf PFAmountConsidered < 6500 Then
                                ' Select(...)(0) takes the first pay-scale row for the employee.
                                ' When there is none, the index throws and the empty Catch leaves
                                ' column 40 unset.
                                sprPFAttendRegister_Sheet1.Cells(rowCount, 40).Text = CStr(IIf(IsDBNull(dsPayScale.Tables(0).Select("EmployeeId = '" & dataRow1.Item("EmployeeId").ToString & "'")(0)("Basic Pay*")) = True, 0, dsPayScale.Tables(0).Select("EmployeeId = '" & dataRow1.Item("EmployeeId").ToString & "'")(0)("Basic Pay*")))
                            Else
                                sprPFAttendRegister_Sheet1.Cells(rowCount, 40).Text = CStr(PFAmountConsidered)
                            End If
                        Else
                            sprPFAttendRegister_Sheet1.Cells(rowCount, 40).Text = CStr(IIf(IsDBNull(dsPayScale.Tables(0).Select("EmployeeId = '" & dataRow1.Item("EmployeeId").ToString & "'")(0)("Basic Pay*")) = True, 0, dsPayScale.Tables(0).Select("EmployeeId = '" & dataRow1.Item("EmployeeId").ToString & "'")(0)("Basic Pay*")))
                        End If
                    Catch ex As Exception
                    End Try
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 41).Text = ""
                    ' Only the first shift row of the employee is used, with its shift times
                    ' joined from ShiftMaster.
                    strSqlShiftTime = "select A.EmployeeID, A.RotationID,B.InTime,B.OutTime,B.HalfDayIn,B.HalfDayOut,B.LunchTimeFrom,B.LunchTimeTo from EmployeeShiftDetails as A Left Join ShiftMaster as B on A.ShiftCode = B.ShiftCode where A.DeductorAssesseeNo = '" & intDeductorAssesseeNo.ToString & "' AND A.EmployeeID = @EmployeeID"
                    Dim dataAdapterShiftTime As New SqlDataAdapter(strSqlShiftTime, cnTpForms)
                    dataAdapterShiftTime.SelectCommand.Parameters.AddWithValue("@EmployeeID", sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text)
                    dataTable4.Clear()
                    dataAdapterShiftTime.Fill(dataTable4)
                    Try

                        If dataTable4.Rows.Count > 0 Then
                            dataRow4 = dataTable4.Rows(0)
                            Dim dateInTime As New Date
                            Dim dateOutTime As New Date
                            Dim dateLunchTimeFrom As New Date
                            Dim dateLunchTimeTO As New Date
                            ' A NULL time becomes "", which compares equal to Nothing, so the Date
                            ' stays at its default and is shown as 12:00 AM.
                            If IIf(IsDBNull(dataRow4.Item("InTime")) = True, "", dataRow4.Item("InTime")) <> Nothing Then
                                dateInTime = CDate(IIf(IsDBNull(dataRow4.Item("InTime")) = True, " ", dataRow4.Item("InTime")))
                            End If
                            If IIf(IsDBNull(dataRow4.Item("OutTime")) = True, "", dataRow4.Item("OutTime")) <> Nothing Then
                                dateOutTime = CDate(IIf(IsDBNull(dataRow4.Item("OutTime")) = True, " ", dataRow4.Item("OutTime")))
                            End If
                            If IIf(IsDBNull(dataRow4.Item("LunchTimeFrom")) = True, "", dataRow4.Item("LunchTimeFrom")) <> Nothing Then
                                dateLunchTimeFrom = CDate(IIf(IsDBNull(dataRow4.Item("LunchTimeFrom")) = True, " ", dataRow4.Item("LunchTimeFrom")))
                            End If
                            If IIf(IsDBNull(dataRow4.Item("LunchTimeTo")) = True, "", dataRow4.Item("LunchTimeTo")) <> Nothing Then
                                dateLunchTimeTO = CDate(IIf(IsDBNull(dataRow4.Item("LunchTimeTo")) = True, " ", dataRow4.Item("LunchTimeTo")))
                            End If
                            ' Column 4 shows the shift span and column 7 the lunch break, both in
                            ' "hh:mm tt" form. Conversion errors are swallowed, leaving these
                            ' cells as they were.
                            sprPFAttendRegister_Sheet1.Cells(rowCount, 4).Text = Format(dateInTime, "hh:mm tt") & " to " & Format(dateOutTime, "hh:mm tt")
                            sprPFAttendRegister_Sheet1.Cells(rowCount, 7).Text = Format(dateLunchTimeFrom, "hh:mm tt") & " to " & Format(dateLunchTimeTO, "hh:mm tt")
                        End If
                    Catch ex As Exception
                    End Try


                    ' AttendanceDate comes back as dd/mm/yyyy text (style 103) so it can be
                    ' matched as a string against the day grid below. Column order matters, since
                    ' the sums read Item(2) as TotalWorkinhHr and Item(3) as ExtraWorkingHr.
                    strSqlAttendance = "select convert(nvarchar,AttendanceDate,103) as AttendanceDate,AttendanceStatus,TotalWorkinhHr,ExtraWorkingHr,EmployeeID,ApproveReqCode from [Daily Attendance Register] where EmployeeID = @EmployeeID AND Convert(datetime,AttendanceDate,103) >= convert(datetime,@DateFrom,103) AND Convert(datetime,AttendanceDate,103) <= convert(datetime,@DateTo,103)"
                    Dim dataAdapterdata As New SqlDataAdapter(strSqlAttendance, cnTpForms)
                    dataAdapterdata.SelectCommand.Parameters.AddWithValue("@EmployeeID", sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text)
                    dataAdapterdata.SelectCommand.Parameters.AddWithValue("@DateFrom", mskDateFrom.Text)
                    dataAdapterdata.SelectCommand.Parameters.AddWithValue("@DateTo", mskDateTo.Text)
                    dataTable2.Clear()
                    dataAdapterdata.Fill(dataTable2)

                    decTotalPresent = 0
                    decTotalWeekHDOff = 0
                    decTotalHD = 0
                    decTotalHolidayWorked = 0
                    decTotalPaidLeave = 0
                    ' Present-type statuses (P, AP, PA, 1, 0.5) add up ExtraWorkingHr, Item(3).
                    ' For example, two such days with 2 and 1.5 extra hours give 3.5.
                    If dataTable2.Select("(AttendanceStatus = 'P' or AttendanceStatus = 'AP' or AttendanceStatus = 'PA' or AttendanceStatus = '1' or AttendanceStatus = '0.5'  ) AND EmployeeID = '" & sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text & "'").Length > 0 Then
                        decTotalPresent = 0
                        For cntTotalPresent As Integer = 0 To (dataTable2.Select("(AttendanceStatus = 'P' or AttendanceStatus = 'AP' or AttendanceStatus = 'PA' or  AttendanceStatus = '1' or AttendanceStatus = '0.5' ) AND EmployeeID = '" & sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text & "'").Length - 1)
                            decTotalPresent = decTotalPresent + dataTable2.Select("(AttendanceStatus = 'P' or AttendanceStatus = 'AP' or AttendanceStatus = 'PA' or AttendanceStatus = '1' or AttendanceStatus = '0.5' ) AND EmployeeID = '" & sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text & "'")(cntTotalPresent).Item(3)
                        Next
                    End If
                    ' Week-off (WO), HD and WH days add up TotalWorkinhHr, Item(2), into their own
                    ' totals, which are priced at separate overtime rates below.
                    If dataTable2.Select("AttendanceStatus = 'WO' AND EmployeeID = '" & sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text & "'").Length > 0 Then
                        decTotalWeekHDOff = 0
                        For cntTotalWeekOff As Integer = 0 To (dataTable2.Select("AttendanceStatus = 'WO' AND EmployeeID = '" & sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text & "'").Length - 1)
                            decTotalWeekHDOff = decTotalWeekHDOff + dataTable2.Select("AttendanceStatus = 'WO' AND EmployeeID = '" & sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text & "'")(cntTotalWeekOff).Item(2)
                        Next
                    End If
                    If dataTable2.Select("AttendanceStatus = 'HD' AND EmployeeID = '" & sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text & "'").Length > 0 Then
                        decTotalHD = 0
                        For cntTotalHD As Integer = 0 To (dataTable2.Select("AttendanceStatus = 'HD' AND EmployeeID = '" & sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text & "'").Length - 1)
                            decTotalHD = decTotalHD + dataTable2.Select("AttendanceStatus = 'HD' AND EmployeeID = '" & sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text & "'")(cntTotalHD).Item(2)
                        Next
                    End If
                    If dataTable2.Select("AttendanceStatus = 'WH' AND EmployeeID = '" & sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text & "'").Length > 0 Then
                        decTotalHolidayWorked = 0
                        For cntTotalHolidayWorked As Integer = 0 To (dataTable2.Select("AttendanceStatus = 'WH' AND EmployeeID = '" & sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text & "'").Length - 1)
                            decTotalHolidayWorked = decTotalHolidayWorked + dataTable2.Select("AttendanceStatus = 'WH' AND EmployeeID = '" & sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text & "'")(cntTotalHolidayWorked).Item(2)
                        Next
                    End If
                    ' Counts the rows approved as paid leave; each row counts as 1 whatever its
                    ' hours.
                    If dataTable2.Select("ApproveReqCode = 'PL' AND EmployeeID = '" & sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text & "'").Length > 0 Then
                        decTotalPaidLeave = 0
                        For cntTotalPaidLeave As Integer = 0 To (dataTable2.Select("ApproveReqCode = 'PL' AND EmployeeID = '" & sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text & "'").Length - 1)
                            decTotalPaidLeave = decTotalPaidLeave + 1
                        Next
                    End If


                    ' Column 39 takes ActualWorkingDays straight from the monthly salary row.
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 39).Text = CStr(IIf(IsDBNull(dataRow1.Item("ActualWorkingDays")) = True, 0, dataRow1.Item("ActualWorkingDays")))

                    ' FY <= @FY can match rows from several years; only the first row returned is
                    ' used for the rates.
                    strSqlOT = "select * from [Employee Overtime Details] Where EmployeeID = @EmployeeID AND DeductorAssesseeNo = " & intDeductorAssesseeNo.ToString & " AND OvertimeMonth = @OvertimeMonth AND FY <=@FY"
                    Dim dataAdapterdata2 As New SqlDataAdapter(strSqlOT, cnTpForms)
                    dataAdapterdata2.SelectCommand.Parameters.AddWithValue("@EmployeeID", sprPFAttendRegister_Sheet1.Cells(rowCount, 0).Text)
                    dataAdapterdata2.SelectCommand.Parameters.AddWithValue("@OvertimeMonth", cboMonth.Text)
                    dataAdapterdata2.SelectCommand.Parameters.AddWithValue("@FY", Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4))
                    dataTable3.Clear()
                    dataAdapterdata2.Fill(dataTable3)
                    If dataTable3.Rows.Count > 0 Then
                        dataRow6 = dataTable3.Rows(0)
                        ' Overtime amount, rounded: present hours × RateperHr + HD hours ×
                        ' HolidayRate + WO hours × WeekdayOffRate + WH hours ×
                        ' HolidayWeekDayOnSameDayRate. For example, 3.5 × 100 + 4 × 150 gives 950.
                        ' A NULL rate counts as 0.
                        sprPFAttendRegister_Sheet1.Cells(rowCount, 45).Text = Math.Round(decTotalPresent * IIf(IsDBNull(dataRow6.Item("RateperHr")) = True, 0, dataRow6.Item("RateperHr")) + decTotalHD * IIf(IsDBNull(dataRow6.Item("HolidayRate")) = True, 0, dataRow6.Item("HolidayRate")) + decTotalWeekHDOff * IIf(IsDBNull(dataRow6.Item("WeekdayOffRate")) = True, 0, dataRow6.Item("WeekdayOffRate")) + decTotalHolidayWorked * IIf(IsDBNull(dataRow6.Item("HolidayWeekDayOnSameDayRate")) = True, 0, dataRow6.Item("HolidayWeekDayOnSameDayRate")))
                    Else
                        sprPFAttendRegister_Sheet1.Cells(rowCount, 45).Text = "0"
                    End If

                    ' Column 46 is the gross: PF earnings plus overtime, so 12000 + 950 gives
                    ' "12950.00". It is stored as text through Value and read back with Val below.
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 46).Value = String.Format("{0:f2}", CDec(Math.Round(Val(sprPFAttendRegister_Sheet1.Cells(rowCount, 44).Text) + Val(sprPFAttendRegister_Sheet1.Cells(rowCount, 45).Text))))

                    ' Column 53 is the total deduction over columns 47 to 52, that is PT, advance,
                    ' PF and the blank ones. For example, 200 + 500 + 1440 gives "2140.00".
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 53).Value = String.Format("{0:f2}", CDec(Math.Round(Val(sprPFAttendRegister_Sheet1.Cells(rowCount, 47).Text) + Val(sprPFAttendRegister_Sheet1.Cells(rowCount, 48).Text) + Val(sprPFAttendRegister_Sheet1.Cells(rowCount, 49).Text) + Val(sprPFAttendRegister_Sheet1.Cells(rowCount, 50).Text) + Val(sprPFAttendRegister_Sheet1.Cells(rowCount, 51).Text) + Val(sprPFAttendRegister_Sheet1.Cells(rowCount, 52).Text))))

                    ' Column 54 is the net, gross less deductions: 12950 − 2140 gives "10810.00".
                    sprPFAttendRegister_Sheet1.Cells(rowCount, 54).Value = String.Format("{0:f2}", CDec(Math.Round(Val(sprPFAttendRegister_Sheet1.Cells(rowCount, 46).Text) - Val(sprPFAttendRegister_Sheet1.Cells(rowCount, 53).Text))))


                    ' The day grid is filled only when the employee has at least one attendance
                    ' row in the range; with none, the day cells stay blank.
                    For analysisDate As Integer = 0 To (dataTable2.Rows.Count - 1) Step 1
                        If dataTable2.Rows.Count > 0 Then
                            Dim dateFrom As Date = CDate(mskDateFrom.Text)
                            Dim dateTO As Date = CDate(mskDateTo.Text)
                            ' DateDiff gives the day span without the last day, and the loop runs
                            ' from 0 to it inclusive, so the 1st to the 28th gives 27 and fills
                            ' columns 8 to 35.
                            Dim totlDayAttendRegister As Integer = DateDiff(DateInterval.Day, dateFrom, dateTO)
                            Dim dateAttendRegister As Date = Nothing
                            ' A span over 31 shows a message and leaves the method at once, so the
                            ' remaining employees and the closing message are skipped.
                            If totlDayAttendRegister > 31 Then
                                MsgBox("Please check the date")
                                Exit Sub
                            End If
                            For i As Integer = 0 To totlDayAttendRegister
                                dateAttendRegister = CDate(dateFrom.AddDays(i).ToString)
                                ' Columns 36 to 38 are hidden first and then shown again only when
                                ' a day maps onto them. A 28-day range therefore keeps them
                                ' hidden, while a 31-day range (span 30) shows columns 8 to 38.
                                sprPFAttendRegister_Sheet1.Columns(36).Visible = False
                                sprPFAttendRegister_Sheet1.Columns(37).Visible = False
                                sprPFAttendRegister_Sheet1.Columns(38).Visible = False
                                ' Each day column's header shows the two-digit day of the month.
                                sprPFAttendRegister_Sheet1.Columns(8 + i).Label = Format(dateAttendRegister, "dd")
                                sprPFAttendRegister_Sheet1.Columns(8 + i).Visible = True
                                ' The date is formatted as dd/MM/yyyy so it matches the style-103
                                ' text returned by the attendance query.
                                If dataTable2.Select("AttendanceDate = '" & Format(dateAttendRegister, "dd/MM/yyyy") & "'").Length > 0 Then
                                    sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text = CStr(IIf(IsDBNull(dataTable2.Select("AttendanceDate = '" & Format(dateAttendRegister, "dd/MM/yyyy") & "'")(0)("AttendanceStatus").ToString) = True, "", dataTable2.Select("AttendanceDate = '" & Format(dateAttendRegister, "dd/MM/yyyy") & "'")(0)("AttendanceStatus").ToString))
                                    ' Numeric statuses are mapped to letters, 1 or 0.5 to P and 0
                                    ' to A, before the colour is picked, so numeric and letter
                                    ' codes get the same colour.
                                    If sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text = "1" Or sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text = "0.5" Then
                                        sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text = "P"
                                    ElseIf sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text = "0" Then
                                        sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text = "A"
                                    End If
                                    ' Each known status code gets its own background colour; any
                                    ' other code keeps its text and the default colour.
                                    If sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text.Trim = "P" Then
                                        sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).BackColor = Color.WhiteSmoke
                                    ElseIf sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text.Trim = "PA" Then
                                        sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).BackColor = Color.FromArgb(255, 192, 128)
                                    ElseIf sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text.Trim = "WO" Then
                                        sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).BackColor = Color.FromArgb(249, 101, 94)
                                    ElseIf sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text.Trim = "PL" Then
                                        sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).BackColor = Color.FromArgb(248, 186, 243)
                                    ElseIf sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text.Trim = "WH" Then
                                        sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).BackColor = Color.FromArgb(164, 164, 213)
                                    ElseIf sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text.Trim = "A" Then
                                        sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).BackColor = Color.Gainsboro
                                    ElseIf sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text.Trim = "AP" Then
                                        sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).BackColor = Color.FromArgb(128, 255, 255)
                                    ElseIf sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text.Trim = "HO" Then
                                        sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).BackColor = Color.FromArgb(193, 237, 186)
                                    ElseIf sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text.Trim = "UL" Then
                                        sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).BackColor = Color.FromArgb(192, 192, 255)
                                    End If

                                Else
                                    ' A day with no attendance row is marked A, but only if the
                                    ' cell is still empty.
                                    If sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text = "" Then
                                        sprPFAttendRegister_Sheet1.Cells(rowCount, 8 + i).Text = "A"
                                    End If
                                End If
                            Next
                        End If
                    Next
                    ' The grid row moves on only for employees that passed the join-date check.
                    rowCount += 1
                End If
            Next
            lblStatus.Text = "Filled from Computation"
            ' The message depends only on whether the salary query returned rows, not on how many
            ' grid rows were filled.
            If MsgStatus = True Then
                MsgBox("Data Computed Succesfully")
            Else
                MsgBox("No Data found for selected Criteria")
            End If

        Catch ex As Exception
            ' On any error the flag is reset and the full exception text is logged under this form
            ' and method name; the grid keeps whatever was written before the failure.
            MsgStatus = False
            Errors.LogError(ex.ToString(), "frmPFAttendRegister - LoadEmpDetails", True)
        End Try
        Exit Sub
    End Sub

End Class
