' Computes how much of one paid-leave type an employee still has, for the month and financial year
' chosen on the form. Entitlement comes from dsLeaveSchema, read either as an employee-wise
' structure row or as a category-wise row depending on blnUseEmployeeWiseLeaveStructure.
' Carried-forward years, opening balances from dsLeavesOpeningBalance and optional monthly EL/CL
' accrual are added to it. Usage, including encashed days, is summed from dsLeaveUtilised for the
' months before the selected one. The month lists used as IN (...) filters live in form-level
' strings that are built only while empty, so they carry over between calls until something else
' clears them. Besides returning the balance, the method stores the entitlement in the Tag of the
' given grid cell and, when encashment columns exist, writes the balance into the matching
' encashment column.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmDeductorWiseEmployeepaymentStructure
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the balance for leave code strLeave (for example "EL" or "CL") of employee intEID,
    ''' which is also the value written into the encashment column. strClass and blnCarryForward
    ''' matter only on the category-wise path, where strClass selects the category rows and
    ''' blnCarryForward decides whether older years are accumulated. iRow and iCol locate the
    ''' register cell whose Tag receives the entitlement before usage is subtracted.
    ''' </summary>
    Private Function FindBalanceLeaves(ByVal intEID As Long, ByVal strClass As String, ByVal blnCarryForward As Boolean, ByVal strLeave As String, ByVal iRow As Integer, ByVal iCol As Integer) As Double
        ' Any runtime error, such as indexing into an empty Select result, moves on to the next
        ' statement. The variable being assigned then keeps its previous value, so a failed lookup
        ' usually leaves 0 or an earlier figure in place.
        On Error Resume Next
        CheckDatabaseConnection()
        Dim dblBalanceLeaveEL As Double
        Dim dblTotalEL As Double
        Dim dblMonthlyLeaves As Double
        Dim dblTotalLeaveUtilisedEL As Double
        Dim dblTotalELLastYear As Double
        Dim AY As String
        Dim LastAY As String
        Dim strLastLeaveAY As String
        Dim intDifferenceBetweenLeaveAY As Integer
        ' Accrual earned this year from months with enough present days, added to the balance near
        ' the end of each path when blnElClAutoCalculation is on.
        Dim dblLeaveAutoIncremented As Double = 0
        If Trim(strClass) = "" Then
            FindBalanceLeaves = 0
        End If
        dblBalanceLeaveEL = (dblTotalLeaveUtilisedEL = dblMonthlyLeaves) = 0
        ' Starting result, so every early Exit Function returns 0.
        FindBalanceLeaves = 0
        Dim drSelectedRows() As DataRow
        ' Builds the list of months before the selected one, as quoted names for a DataTable IN
        ' filter. The list is built only while strLeavesMonthName is empty, so a list built in an
        ' earlier call is reused for every employee.
        If Trim(strLeavesMonthName) = "" Then
            ' In calendar-year leave management the leave year runs January to December while
            ' cboMonth follows the financial year. The months of the same calendar year that fall
            ' in the previous financial year are therefore tracked in strLastFyMOnth and
            ' strLastFY.
            If blnUseCalendarYearForLeaveManagement = True Then
                ' Month list that starts at MAR: indexes 0 to 9 are MAR through DEC, and index 10
                ' onward are JAN and FEB of the next calendar year.
                If cboMonth.Items(0) = "MAR" Then
                    ' For MAR to DEC the leave year began in JAN of this calendar year. JAN and
                    ' FEB were booked under the previous financial year, so they are recorded as
                    ' the previous-year months.
                    If cboMonth.SelectedIndex <= 9 Then
                        strLastFyMOnth = "'JAN','FEB'"
                        ' Previous financial year label built from the first four characters. For
                        ' example, "2015-2016" gives "2014-2015".
                        strLastFY = (Val(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1).ToString & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        ' Collects the months from the first item up to the one before the
                        ' selected month. For example, a selected index of 3 on a MAR-first list
                        ' gives "'MAR','APR','MAY'".
                        For i As Integer = 0 To cboMonth.SelectedIndex - 1
                            If strLeavesMonthName = "" Then
                                strLeavesMonthName = "'" + cboMonth.Items(i) + "'"
                            Else
                                strLeavesMonthName = strLeavesMonthName + ",'" + cboMonth.Items(i) + "'"
                            End If
                        Next i
                        ' In adjust-next-year mode these strings mark where earlier negative
                        ' (over-drawn) entries are searched: MAR to DEC of one year plus JAN and
                        ' FEB of the year before it.
                        If blnAdjustPaidLeaveInNextYear = True Then
                            strAdjustedLeaveMonth = "'MAR','APR','MAY','JUN','JUL','AUG','SEP','OCT','NOV','DEC'"
                            strAdjustedLeaveFY = (Val(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1).ToString & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            strLastAdjustedLeaveMonth = "'JAN','FEB'"
                            ' One year earlier than strAdjustedLeaveFY, derived the same way. For
                            ' example, "2014-2015" gives "2013-2014".
                            strLastAdjustedLeaveFY = (Val(Microsoft.VisualBasic.Left(strAdjustedLeaveFY, 4)) - 1).ToString & "-" & Microsoft.VisualBasic.Left(strAdjustedLeaveFY, 4)
                        End If
                    Else
                        ' JAN or FEB of the next calendar year. The new leave year started in JAN,
                        ' so only JAN precedes FEB and nothing precedes JAN.
                        If cboMonth.Text = "FEB" Then
                            strLeavesMonthName = "'JAN'"
                        Else
                            ' A quoted three-space name keeps the IN (...) filter syntactically
                            ' valid when no months precede the selection, while matching none of
                            ' the three-letter month names.
                            strLeavesMonthName = "'" + Space(3) + "'"
                        End If
                        strLastFyMOnth = ""
                        strLastFY = ""
                        If blnAdjustPaidLeaveInNextYear = True Then
                            strAdjustedLeaveMonth = "'MAR','APR','MAY','JUN','JUL','AUG','SEP','OCT','NOV','DEC'"
                            strAdjustedLeaveFY = cboFinancialYear.Text
                            strLastAdjustedLeaveMonth = "'JAN','FEB'"
                            strLastAdjustedLeaveFY = (Val(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1).ToString & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    End If
                Else
                    ' Month list that starts at APR: indexes 0 to 8 are APR through DEC, and 9 to
                    ' 11 are JAN, FEB and MAR.
                    If cboMonth.SelectedIndex <= 8 Then
                        ' For APR to DEC, JAN to MAR of the same calendar year belong to the
                        ' previous financial year and are summed separately as last-year months.
                        strLastFyMOnth = "'JAN','FEB','MAR'"
                        strLastFY = (Val(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1).ToString & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        For i As Integer = 0 To cboMonth.SelectedIndex - 1
                            If strLeavesMonthName = "" Then
                                strLeavesMonthName = "'" + cboMonth.Items(i) + "'"
                            Else
                                strLeavesMonthName = strLeavesMonthName + ",'" + cboMonth.Items(i) + "'"
                            End If
                        Next i
                        ' Selecting APR leaves the loop empty, so the placeholder is used instead.
                        If strLeavesMonthName = "" Then
                            strLeavesMonthName = "'" & Space(3) & "'"
                        End If
                        If blnAdjustPaidLeaveInNextYear = True Then
                            strAdjustedLeaveMonth = "'APR','MAY','JUN','JUL','AUG','SEP','OCT','NOV','DEC'"
                            strAdjustedLeaveFY = Val(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) - 1).ToString & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                            strLastAdjustedLeaveMonth = "'JAN','FEB','MAR'"
                            strLastAdjustedLeaveFY = (Val(Microsoft.VisualBasic.Left(strAdjustedLeaveFY, 4)) - 1).ToString & "-" & Microsoft.VisualBasic.Left(strAdjustedLeaveFY, 4)
                        End If
                    Else
                        ' JAN to MAR open a new calendar leave year, so only the months from index
                        ' 9 (JAN) onward count. For example, selecting MAR (index 11) gives
                        ' "'JAN','FEB'", while JAN gives the placeholder.
                        If cboMonth.Text = "JAN" Then
                            strLeavesMonthName = "'" & Space(3) & "'"
                        Else
                            ' The loop starts at 9 so that APR to DEC of the old leave year are
                            ' left out.
                            For i As Integer = 9 To cboMonth.SelectedIndex - 1
                                If strLeavesMonthName = "" Then
                                    strLeavesMonthName = "'" + cboMonth.Items(i) + "'"
                                Else
                                    strLeavesMonthName = strLeavesMonthName + ",'" + cboMonth.Items(i) + "'"
                                End If
                            Next i
                        End If
                        strLastFyMOnth = ""
                        strLastFY = ""
                        If blnAdjustPaidLeaveInNextYear = True Then
                            strAdjustedLeaveMonth = "'APR','MAY','JUN','JUL','AUG','SEP','OCT','NOV','DEC'"
                            strAdjustedLeaveFY = cboFinancialYear.Text
                            strLastAdjustedLeaveMonth = "'JAN','FEB','MAR'"
                            strLastAdjustedLeaveFY = (Val(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1).ToString & "-" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)
                        End If
                    End If
                End If
            Else
                ' Financial-year leave management: the leave year matches the month list, so no
                ' previous-year months apply.
                strLastFyMOnth = ""
                strLastFY = ""
                ' The first month has nothing before it, so only the placeholder is used.
                If cboMonth.SelectedIndex = 0 Then  'Go to previous month index
                    strLeavesMonthName = "'" & Space(3) & "'"
                Else
                    For i As Integer = 0 To cboMonth.SelectedIndex - 1 'Go to previous month index
                        If strLeavesMonthName = "" Then
                            strLeavesMonthName = "'" + cboMonth.Items(i) + "'"
                        Else
                            strLeavesMonthName = strLeavesMonthName + ",'" + cboMonth.Items(i) + "'"
                        End If
                    Next i
                End If
            End If
        End If
        ' Employee-wise path. Entitlement is read from the newest structure row of this employee
        ' and leave type that is effective on or before the leave year. The path always ends with
        ' Exit Function.
        If blnUseEmployeeWiseLeaveStructure = True Then
            Dim lngSrNo As Long
            lngSrNo = -1
            ' Maps the leave code to its PaidLeaveID through the first row whose PaidLeave
            ' matches. A code with no row leaves lngSrNo at -1.
            If dsLeaveSchema.Tables(0).Select("PaidLeave='" & strLeave & "'").Length > 0 Then
                lngSrNo = dsLeaveSchema.Tables(0).Select("PaidLeave='" & strLeave & "'")(0).Item("PaidLeaveID")
            End If
            ' Unknown leave codes, and IDs of 0 or below, give a balance of 0.
            If lngSrNo <= 0 Then
                FindBalanceLeaves = 0
                Exit Function
            End If
            ' Leaves with 0 when the employee has no structure row effective on or before the
            ' selected financial year. Structure years are compared as strings, which orders
            ' "YYYY-YYYY" labels by year.
            If dsLeaveSchema.Tables(0).Select("EmployeeID=" & intEID.ToString & " And PaidLeaveID=" & lngSrNo.ToString & " And StructureEffectiveFY<='" & cboFinancialYear.Text & "'", "StructureEffectiveFY DESC").Length <= 0 Then Exit Function
            Dim strEncashLeave As String
            ' Name of the register column holding encashed days for this leave, for example
            ' "EncashEL". Encashed days are counted as used.
            strEncashLeave = "Encash" & strLeave 'leaveenchase column in attendancereg
            '--------------- CASE II: LEAVE ENTITLEMENTS AS PER STRUCTURE EFFECTIVE OF THE FINANCIAL YEAR.------------------------
            If blnUseCalendarYearForLeaveManagement = True And (cboMonth.Text = "JAN" Or cboMonth.Text = "FEB" Or cboMonth.Text = "MAR") And cboMonth.SelectedIndex > 0 Then
                ' In calendar mode a selected JAN to MAR belongs to the leave year that starts in
                ' the second year of the label. For example, "2015-2016" gives "2016-2017". The
                ' first item of the list is excluded by the SelectedIndex > 0 condition.
                strLastLeaveAY = Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) & "-" & (Convert.ToInt64(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)) + 1).ToString
            Else
                strLastLeaveAY = cboFinancialYear.Text
            End If
            ' Balance stored on the newest applicable structure row, the first row after the
            ' descending sort. A null value is read as 0.
            dblBalanceLeaveEL = IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("EmployeeID=" & intEID.ToString & " And PaidLeaveID=" & lngSrNo.ToString & " And StructureEffectiveFY<='" & strLastLeaveAY & "'", "StructureEffectiveFY DESC")(0).Item("BalanceLeaves")), 0, dsLeaveSchema.Tables(0).Select("EmployeeID=" & intEID.ToString & " And PaidLeaveID=" & lngSrNo.ToString & " And StructureEffectiveFY<='" & strLastLeaveAY & "'", "StructureEffectiveFY DESC")(0).Item("BalanceLeaves"))
            ' Yearly allowance from the same structure row. It is used to credit carried-forward
            ' years and, without carry-forward, as the whole entitlement.
            dblTotalEL = IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("EmployeeID=" & intEID.ToString & " And PaidLeaveID=" & lngSrNo.ToString & " And StructureEffectiveFY<='" & strLastLeaveAY & "'", "StructureEffectiveFY DESC")(0).Item("AnnuallyAllowedLeaves")), 0, dsLeaveSchema.Tables(0).Select("EmployeeID=" & intEID.ToString & " And PaidLeaveID=" & lngSrNo.ToString & " And StructureEffectiveFY<='" & strLastLeaveAY & "'", "StructureEffectiveFY DESC")(0).Item("AnnuallyAllowedLeaves"))

            ' Start year of the structure row that applies, for example "2014" from "2014-2015". A
            ' null value becomes an empty string.
            AY = Microsoft.VisualBasic.Left(IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("EmployeeID=" & intEID.ToString & " And PaidLeaveID=" & lngSrNo.ToString & " And StructureEffectiveFY<='" & strLastLeaveAY & "'", "StructureEffectiveFY DESC")(0).Item("StructureEffectiveFY")), "", dsLeaveSchema.Tables(0).Select("EmployeeID=" & intEID.ToString & " And PaidLeaveID=" & lngSrNo.ToString & " And StructureEffectiveFY<='" & strLastLeaveAY & "'", "StructureEffectiveFY DESC")(0).Item("StructureEffectiveFY")), 4)
            ' Number of leave years since the structure took effect. For example, a leave year of
            ' "2016-2017" with a structure year of "2014" gives 2.
            intDifferenceBetweenLeaveAY = Convert.ToInt64(Microsoft.VisualBasic.Left(strLastLeaveAY, 4)) - Convert.ToInt16(AY)     '  (if Last lEave Ay is 2005-06 then will be 2.)

            ' Accrual for EL and CL: each earlier month of this year with at least 20 present days
            ' adds 1 EL or 0.5 CL. For example, three such months give 3 EL or 1.5 CL.
            If blnElClAutoCalculation = True And (strLeave = "EL" Or strLeave = "CL") Then
                dblLeaveAutoIncremented = 0
                ' Utilisation rows of this employee whose AY equals the start year of the selected
                ' financial year and whose month is in the prior-months list.
                drSelectedRows = dsLeaveUtilised.Tables(0).Select("EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strLeavesMonthName & ")")

                If Not IsNothing(drSelectedRows) Then
                    For Each drAttendanceReg As DataRow In drSelectedRows
                        ' Val turns a blank or non-numeric PresentDays into 0, so such months earn
                        ' nothing.
                        If Val(drAttendanceReg.Item("PresentDays")) >= 20 Then
                            If strLeave = "EL" Then
                                dblLeaveAutoIncremented += 1
                            End If
                            If strLeave = "CL" Then
                                dblLeaveAutoIncremented += 0.5
                            End If
                        End If
                    Next
                End If
            End If

            ' Days taken in the prior months of this year. Only positive entries are summed, and
            ' Compute returns DBNull when no rows match, which IIf turns into 0.
            dblTotalLeaveUtilisedEL = IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strLeavesMonthName & ") And [" & strLeave & "]>0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strLeavesMonthName & ") And [" & strLeave & "]>0"))
            ' Encashed days in the same months count as usage as well.
            dblTotalLeaveUtilisedEL += IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strLeavesMonthName & ")")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strLeavesMonthName & ")"))

            ' In calendar mode, adds usage from the previous financial year's JAN/FEB(/MAR)
            ' months, which belong to the current leave year. Both strings are empty in the other
            ' cases, which skips this step.
            If Trim(strLastFY) <> "" And Trim(strLastFyMOnth) <> "" Then                                                                                                                     'Previous financial year leaves.
                dblTotalELLastYear = IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strLastFY, 4) & "' And MonthName In (" & strLastFyMOnth & ") And [" & strLeave & "]>0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strLastFY, 4) & "' And MonthName In (" & strLastFyMOnth & ") And [" & strLeave & "] >0"))
                dblTotalELLastYear += IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strLastFY, 4) & "' And MonthName In (" & strLastFyMOnth & ")")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strLastFY, 4) & "' And MonthName In (" & strLastFyMOnth & ")"))
                dblTotalLeaveUtilisedEL += dblTotalELLastYear
            End If

            ' The CarryForward flag of the structure row effective on or before the selected
            ' financial year decides the path. A null flag is treated as False.
            If IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("EmployeeID=" & intEID.ToString & " And PaidLeaveID=" & lngSrNo.ToString & " And StructureEffectiveFY<='" & cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0).Item("CarryForward")), False, dsLeaveSchema.Tables(0).Select("EmployeeID=" & intEID.ToString & " And PaidLeaveID=" & lngSrNo.ToString & " And StructureEffectiveFY<='" & cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0).Item("CarryForward")) = True Then                              'True means leave carry forward is allowed
                ' Credits one yearly allowance per elapsed leave year: 0 when the gap is 0 or
                ' negative, one allowance when it is 1, and gap × allowance above that. For
                ' example, a gap of 2 with 15 allowed adds 30.
                dblBalanceLeaveEL += IIf(intDifferenceBetweenLeaveAY > 1, intDifferenceBetweenLeaveAY * dblTotalEL, IIf(intDifferenceBetweenLeaveAY <= 0, 0, dblTotalEL))   'Leave CarrayForward day diffren
                ' The carry-forward month list is counted from the first item of cboMonth no
                ' matter which leave-year mode is on, and it is cached like the other lists.
                If Trim(strMonthForCarryForward) = "" Then
                    For i As Integer = 0 To cboMonth.SelectedIndex - 1
                        If strMonthForCarryForward = "" Then
                            strMonthForCarryForward = "'" + cboMonth.Items(i) + "'"
                        Else
                            strMonthForCarryForward = strMonthForCarryForward + ",'" + cboMonth.Items(i) + "'"
                        End If
                    Next i
                    If Trim(strMonthForCarryForward) = "" Then
                        strMonthForCarryForward = "'" & Space(3) & "'"
                    End If
                End If

                ' The accrual is recounted over the carry-forward month list, and this replaces
                ' the value counted above.
                If blnElClAutoCalculation = True And (strLeave = "EL" Or strLeave = "CL") Then
                    dblLeaveAutoIncremented = 0
                    drSelectedRows = dsLeaveUtilised.Tables(0).Select("EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strMonthForCarryForward & ")")

                    If Not IsNothing(drSelectedRows) Then
                        For Each drAttendanceReg As DataRow In drSelectedRows
                            If Val(drAttendanceReg.Item("PresentDays")) >= 20 Then
                                If strLeave = "EL" Then
                                    dblLeaveAutoIncremented += 1
                                End If
                                If strLeave = "CL" Then
                                    dblLeaveAutoIncremented += 0.5
                                End If
                            End If
                        Next
                    End If
                End If

                ' Usage is recomputed from scratch over the carry-forward months, so the totals
                ' gathered earlier in this path, including the previous-year months, are replaced
                ' here.
                dblTotalLeaveUtilisedEL = IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strMonthForCarryForward & ") And [" & strLeave & "] >0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strMonthForCarryForward & ") And [" & strLeave & "]>0"))
                dblTotalLeaveUtilisedEL += IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strMonthForCarryForward & ")")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strMonthForCarryForward & ")"))

                If blnAdjustPaidLeaveInNextYear = True Then                  'to adjust Leaves In Next Year
                    ' In adjust-next-year mode, negative entries are flipped to positive and added
                    ' as usage. For example, a row of -2 adds 2.
                    dblTotalLeaveUtilisedEL += (IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strMonthForCarryForward & ") And [" & strLeave & "] <0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strMonthForCarryForward & ") And [" & strLeave & "] <0")) * -1)
                End If
                ' When the structure took effect in an earlier year, all usage from that year up
                ' to, but not including, the current start year is added. Older years were
                ' credited above, so their usage has to be taken off as well.
                If Not AY = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) Then                       'STRUCTURE EFFECTIVE BEFOR One  Leave AY.
                    dblTotalLeaveUtilisedEL += IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY>='" & Microsoft.VisualBasic.Left(AY, 4) & "' And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And [" & strLeave & "]>0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY>='" & Microsoft.VisualBasic.Left(AY, 4) & "' And  AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And [" & strLeave & "] >0"))
                    dblTotalLeaveUtilisedEL += IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY>='" & Microsoft.VisualBasic.Left(AY, 4) & "' And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY>='" & Microsoft.VisualBasic.Left(AY, 4) & "' And  AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'"))

                    If blnAdjustPaidLeaveInNextYear = True Then                                 'to adjust Leaves In Next Year
                        ' Negative entries from those earlier years also count as usage, but only
                        ' in adjust-next-year mode.
                        dblTotalLeaveUtilisedEL += (IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY>='" & Microsoft.VisualBasic.Left(AY, 4) & "' And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And [" & strLeave & "]<0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY>='" & Microsoft.VisualBasic.Left(AY, 4) & "' And  AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And [" & strLeave & "] <0"))) * -1
                    End If
                End If
                ' The Tag keeps the entitlement, including carried-forward years, before usage is
                ' subtracted.
                sprAttaindenceReg_Sheet1.Cells(iRow, iCol).Tag = dblBalanceLeaveEL
                ' Adjust mode lets the balance go negative. Otherwise it stops at 0; for example,
                ' 10 available and 12 used gives -2 in adjust mode and 0 otherwise.
                If blnAdjustPaidLeaveInNextYear = True Then                 'To adjust Leaves Next year
                    dblBalanceLeaveEL -= dblTotalLeaveUtilisedEL
                Else                 'To NOT Allow negative balanceLeaves
                    dblBalanceLeaveEL = IIf(dblBalanceLeaveEL - dblTotalLeaveUtilisedEL <= 0, 0, dblBalanceLeaveEL - dblTotalLeaveUtilisedEL) 'to reduce total day balance leaves by leave utilised.
                End If
            Else
                ' Without carry-forward, the stored BalanceLeaves applies only if the structure
                ' started in this leave year. Otherwise the plain yearly allowance is the
                ' entitlement.
                dblBalanceLeaveEL = IIf(AY = Microsoft.VisualBasic.Left(strLastLeaveAY, 4), dblBalanceLeaveEL, dblTotalEL)
                sprAttaindenceReg_Sheet1.Cells(iRow, iCol).Tag = dblBalanceLeaveEL
                If blnAdjustPaidLeaveInNextYear = True Then
                    Dim dblTotalLeavesOfLastAY As Double
                    ' In calendar mode, negative entries are searched in the two year and month
                    ' sets prepared with the month list.
                    If blnUseCalendarYearForLeaveManagement = True Then
                        dblTotalLeavesOfLastAY = IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAdjustedLeaveFY, 4) & "' And MonthName In (" & strAdjustedLeaveMonth & ") And [" & strLeave & "]<0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAdjustedLeaveFY, 4) & "' And MonthName In (" & strAdjustedLeaveMonth & ") And [" & strLeave & "]<0")) * -1
                        dblTotalLeavesOfLastAY += IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strLastAdjustedLeaveFY, 4) & "' And MonthName In (" & strLastAdjustedLeaveMonth & ") And [" & strLeave & "]<0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strLastAdjustedLeaveFY, 4) & "' And MonthName In (" & strLastAdjustedLeaveMonth & ") And [" & strLeave & "]<0")) * -1
                    Else
                        ' In financial-year mode, every negative entry of the previous AY is taken
                        ' as usage carried into this year.
                        dblTotalLeavesOfLastAY = IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & (Convert.ToInt64(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1).ToString & "' And [" & strLeave & "]<0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & (Convert.ToInt64(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1).ToString & "' And [" & strLeave & "]<0")) * -1
                    End If
                    dblTotalLeaveUtilisedEL += dblTotalLeavesOfLastAY
                End If

                If blnAdjustPaidLeaveInNextYear = True Then                 'To adjust Leaves Next year
                    dblBalanceLeaveEL -= dblTotalLeaveUtilisedEL
                Else                       'To NOT Allow negative balanceLeaves
                    dblBalanceLeaveEL = IIf(dblBalanceLeaveEL - dblTotalLeaveUtilisedEL <= 0, 0, dblBalanceLeaveEL - dblTotalLeaveUtilisedEL) 'to reduce total day balance leaves by leave utilised.
                End If
            End If  'CarryForward Completed here
            ' Accrual is added after usage is subtracted, so in non-adjust mode a balance floored
            ' at 0 can still rise by the accrued amount.
            If blnElClAutoCalculation = True Then
                dblBalanceLeaveEL += dblLeaveAutoIncremented
            End If

            FindBalanceLeaves = dblBalanceLeaveEL
            ' When the register has encashment columns and the structure allows encashment, the
            ' balance is written into the column after intAttLeaveEncashmentColumn whose second
            ' header row equals the leave code, ignoring case.
            If intAttLeaveEncashmentColumn > 0 And IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("EmployeeID=" & intEID.ToString & " And PaidLeaveID=" & lngSrNo.ToString & " And StructureEffectiveFY<='" & cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0).Item("EncashFlag")), False, dsLeaveSchema.Tables(0).Select("EmployeeID=" & intEID.ToString & " And PaidLeaveID=" & lngSrNo.ToString & " And StructureEffectiveFY<='" & cboFinancialYear.Text & "'", "StructureEffectiveFY DESC")(0).Item("EncashFlag")) = True Then
                Dim lngAttRegLEavesColumnCount As Integer
                lngAttRegLEavesColumnCount = intAttLeaveEncashmentColumn + 1
                ' Scans every column from the one after intAttLeaveEncashmentColumn to the last.
                ' Each match receives both the text and the tag.
                For j As Integer = lngAttRegLEavesColumnCount To sprAttaindenceReg_Sheet1.ColumnCount - 1
                    If UCase(Trim(strLeave)) = UCase(Trim(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, j).Text)) Then
                        sprAttaindenceReg_Sheet1.Cells(iRow, j).Text = dblBalanceLeaveEL.ToString    'This is EncashmentLeavebalnce
                        sprAttaindenceReg_Sheet1.Cells(iRow, j).Tag = dblBalanceLeaveEL.ToString    'This is EncashmentLeavebalnce
                    End If
                Next
            End If
            Exit Function
        Else
            ' Category-wise path: the same choice of leave year as the employee-wise path.
            If blnUseCalendarYearForLeaveManagement = True And (cboMonth.Text = "JAN" Or cboMonth.Text = "FEB" Or cboMonth.Text = "MAR") And cboMonth.SelectedIndex > 0 Then
                strLastLeaveAY = Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4) & "-" & (Convert.ToInt64(Microsoft.VisualBasic.Right(cboFinancialYear.Text, 4)) + 1).ToString
            Else
                strLastLeaveAY = cboFinancialYear.Text
            End If

            ' Reads the newest category row for this leave whose FY is on or before the leave-year
            ' start. If none exists, the balance stays 0.
            If dsLeaveSchema.Tables(0).Select("PaidLeave='" & strLeave & "' And CategoryName='" & strClass & "' And FY <='" & Microsoft.VisualBasic.Left(strLastLeaveAY, 4) & "'", "FY DESC").Length > 0 Then
                dblBalanceLeaveEL = IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("PaidLeave='" & strLeave & "' And CategoryName='" & strClass & "' And FY<='" & Microsoft.VisualBasic.Left(strLastLeaveAY, 4) & "'", "FY DESC")(0).Item("AnnualLeaves")), 0, dsLeaveSchema.Tables(0).Select("PaidLeave='" & strLeave & "' And CategoryName='" & strClass & "' And FY<='" & Microsoft.VisualBasic.Left(strLastLeaveAY, 4) & "'", "FY DESC")(0).Item("AnnualLeaves"))
                ' MonthlyLeaves comes from the same row. A null value is read as 0.
                dblMonthlyLeaves = IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("PaidLeave='" & strLeave & "' And CategoryName='" & strClass & "' And FY<='" & Microsoft.VisualBasic.Left(strLastLeaveAY, 4) & "'", "FY DESC")(0).Item("MonthlyLeaves")), 0, dsLeaveSchema.Tables(0).Select("PaidLeave='" & strLeave & "' And CategoryName='" & strClass & "' And FY<='" & Microsoft.VisualBasic.Left(strLastLeaveAY, 4) & "'", "FY DESC")(0).Item("MonthlyLeaves"))
            End If
            ' Carry-forward mode adds the allowance of older years, opening balances and the usage
            ' of those years.
            If blnCarryForward = True Then
                LastAY = Microsoft.VisualBasic.Left(strLastLeaveAY, 4)
                Dim intLoopCount As Integer
                Dim strEncashLeave As String

                ' Walks older category rows, newest first. Each one that allows carry-forward
                ' credits the years between it and the next newer row, and the walk stops at the
                ' first row that does not.
                For k As Integer = 0 To dsLeaveSchema.Tables(0).Select("PaidLeave='" & strLeave & "' And CategoryName='" & strClass & "' And FY<'" & Microsoft.VisualBasic.Left(strLastLeaveAY, 4) & "'", "FY DESC").Length - 1 'use FY cause dur tot. leaves.
                    If IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("PaidLeave='" & strLeave & "' And CategoryName='" & strClass & "' And FY<'" & Microsoft.VisualBasic.Left(strLastLeaveAY, 4) & "'", "FY DESC")(k).Item("CarryForward")), False, dsLeaveSchema.Tables(0).Select("PaidLeave='" & strLeave & "' And CategoryName='" & strClass & "' And FY<'" & Microsoft.VisualBasic.Left(strLastLeaveAY, 4) & "'", "FY DESC")(k).Item("CarryForward")) = True Then
                        ' Gap in years between the previous boundary and this row. For example,
                        ' with the leave year at 2016 and rows for 2014 (15 allowed) and 2012 (12
                        ' allowed), the gaps are 2 and 2, adding 30 and then 24.
                        intLoopCount = Convert.ToInt64(Microsoft.VisualBasic.Left(LastAY, 4)) - Convert.ToInt64(Microsoft.VisualBasic.Left(dsLeaveSchema.Tables(0).Select("PaidLeave='" & strLeave & "' And CategoryName='" & strClass & "' And FY<'" & Microsoft.VisualBasic.Left(strLastLeaveAY, 4) & "'", "FY DESC")(k).Item("FY"), 4)) 'This step find out the BalaneceMonths of previous leaveAY
                        LastAY = Microsoft.VisualBasic.Left(dsLeaveSchema.Tables(0).Select("PaidLeave='" & strLeave & "' And CategoryName='" & strClass & "' And FY<'" & Microsoft.VisualBasic.Left(strLastLeaveAY, 4) & "'", "FY DESC")(k).Item("FY"), 4)
                        ' Each gap year is credited at the allowance of the row found for that FY.
                        ' LastAY moves back to this row's year so that the next gap is measured
                        ' from it.
                        dblBalanceLeaveEL += (intLoopCount * IIf(IsDBNull(dsLeaveSchema.Tables(0).Select("PaidLeave='" & strLeave & "' And CategoryName='" & strClass & "' And FY='" & Microsoft.VisualBasic.Left(LastAY, 4) & "'")(0).Item("AnnualLeaves")), 0, dsLeaveSchema.Tables(0).Select("PaidLeave='" & strLeave & "' And CategoryName='" & strClass & "' And FY='" & Microsoft.VisualBasic.Left(LastAY, 4) & "'")(0).Item("AnnualLeaves")))
                    Else
                        ' A row without carry-forward breaks the chain, and older rows are
                        ' ignored.
                        Exit For 'for kth loop
                    End If
                Next

                ' The employee's opening balance for this leave is added only when the
                ' opening-balance table exists and has a column named after the leave code.
                If dsLeavesOpeningBalance.Tables.Count > 0 Then
                    If dsLeavesOpeningBalance.Tables(0).Columns.Contains(strLeave) Then
                        dblBalanceLeaveEL += IIf(IsDBNull(dsLeavesOpeningBalance.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeId=" & intEID.ToString & "")), 0, dsLeavesOpeningBalance.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeId=" & intEID.ToString & ""))
                    End If
                End If
                ' Tag stores the accumulated entitlement before accrual and usage.
                sprAttaindenceReg_Sheet1.Cells(iRow, iCol).Tag = dblBalanceLeaveEL
                strEncashLeave = "Encash" & strLeave 'leaveenchase column in attendancereg
                ' Shared with the employee-wise path: the cached carry-forward month list, built
                ' from the start of cboMonth with the same placeholder when it is empty.
                If Trim(strMonthForCarryForward) = "" Then
                    For i As Integer = 0 To cboMonth.SelectedIndex - 1
                        If strMonthForCarryForward = "" Then
                            strMonthForCarryForward = "'" + cboMonth.Items(i) + "'"
                        Else
                            strMonthForCarryForward = strMonthForCarryForward + ",'" + cboMonth.Items(i) + "'"
                        End If
                    Next i
                    If Trim(strMonthForCarryForward) = "" Then
                        strMonthForCarryForward = "'" & Space(3) & "'"
                    End If
                End If


                ' Accrual for EL and CL over the carry-forward months, using the same
                ' 20-present-day rule.
                If blnElClAutoCalculation = True And (strLeave = "EL" Or strLeave = "CL") Then
                    dblLeaveAutoIncremented = 0
                    drSelectedRows = dsLeaveUtilised.Tables(0).Select("EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strMonthForCarryForward & ")")

                    If Not IsNothing(drSelectedRows) Then
                        For Each drAttendanceReg As DataRow In drSelectedRows
                            If Val(drAttendanceReg.Item("PresentDays")) >= 20 Then
                                If strLeave = "EL" Then
                                    dblLeaveAutoIncremented += 1
                                End If
                                If strLeave = "CL" Then
                                    dblLeaveAutoIncremented += 0.5
                                End If
                            End If
                        Next
                    End If
                End If


                ' Days taken in the carry-forward months of the current start year, positive
                ' entries only.
                dblTotalLeaveUtilisedEL = IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strMonthForCarryForward & ") And [" & strLeave & "] > 0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strMonthForCarryForward & ") And [" & strLeave & "] >0"))
                If blnAdjustPaidLeaveInNextYear = True Then                  'to adjust Leaves In Next Year
                    dblTotalLeaveUtilisedEL += (IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strMonthForCarryForward & ") And [" & strLeave & "] < 0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strMonthForCarryForward & ") And [" & strLeave & "] <0"))) * -1
                End If
                dblTotalLeaveUtilisedEL += IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strMonthForCarryForward & ")")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strMonthForCarryForward & ")"))
                ' LastAY is the oldest year reached by the carry-forward walk. Usage from that
                ' year up to the current start year is added so that it matches the credited
                ' years.
                If Not LastAY = Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) Then                       'STRUCTURE EFFECTIVE BEFOR One  Leave AY.
                    dblTotalLeaveUtilisedEL += IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY>='" & Microsoft.VisualBasic.Left(LastAY, 4) & "' And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And [" & strLeave & "]>0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY>='" & Microsoft.VisualBasic.Left(LastAY, 4) & "' And  AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And [" & strLeave & "] >0"))
                    If blnAdjustPaidLeaveInNextYear = True Then                 'To adjust Leaves Next year
                        dblTotalLeaveUtilisedEL += (IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY>='" & Microsoft.VisualBasic.Left(LastAY, 4) & "' And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And [" & strLeave & "] <0 ")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY>='" & Microsoft.VisualBasic.Left(LastAY, 4) & "' And  AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And [" & strLeave & "]<0"))) * -1
                    End If
                    dblTotalLeaveUtilisedEL += IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY>='" & Microsoft.VisualBasic.Left(LastAY, 4) & "' And AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY>='" & Microsoft.VisualBasic.Left(LastAY, 4) & "' And  AY<'" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "'"))
                End If
                If blnElClAutoCalculation = True Then
                    dblBalanceLeaveEL += dblLeaveAutoIncremented
                End If
                ' The result is set directly here, not through dblBalanceLeaveEL. Adjust mode
                ' allows a negative figure; otherwise anything below 0 becomes 0.
                If blnAdjustPaidLeaveInNextYear = True Then                        'To ADJUST PaidLeave in Next Year
                    FindBalanceLeaves = dblBalanceLeaveEL - dblTotalLeaveUtilisedEL
                Else                       'To NOT Allow negative balanceLeaves
                    FindBalanceLeaves = IIf(dblBalanceLeaveEL - dblTotalLeaveUtilisedEL < 0, 0, dblBalanceLeaveEL - dblTotalLeaveUtilisedEL) 'to reduce total day balance leaves by leave utilised.
                End If
                ' Copies the returned balance into the encashment column that matches this leave
                ' code. Unlike the employee-wise path, no EncashFlag is checked.
                If intAttLeaveEncashmentColumn > 0 Then
                    Dim lngAttRegLeavesColumnCount As Integer
                    lngAttRegLeavesColumnCount = intAttLeaveEncashmentColumn + 1
                    For j As Integer = lngAttRegLeavesColumnCount To sprAttaindenceReg_Sheet1.ColumnCount - 1
                        If UCase(Trim(strLeave)) = UCase(Trim(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, j).Text)) Then
                            sprAttaindenceReg_Sheet1.Cells(iRow, j).Text = FindBalanceLeaves.ToString
                            sprAttaindenceReg_Sheet1.Cells(iRow, j).Tag = FindBalanceLeaves.ToString
                        End If
                    Next
                End If
            Else
                ' Without carry-forward, the category's yearly allowance read earlier is the
                ' starting balance. The value returned is set again at the end of this branch.
                FindBalanceLeaves = dblMonthlyLeaves
                sprAttaindenceReg_Sheet1.Cells(iRow, iCol).Tag = dblBalanceLeaveEL
                Dim strEncashLeave As String
                strEncashLeave = "Encash" & strLeave 'leaveenchase column in attendancereg
                ' Accrual over the prior-months list, which in calendar mode can differ from the
                ' carry-forward list.
                If blnElClAutoCalculation = True And (strLeave = "EL" Or strLeave = "CL") Then
                    dblLeaveAutoIncremented = 0
                    drSelectedRows = dsLeaveUtilised.Tables(0).Select("EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strLeavesMonthName & ")")

                    If Not IsNothing(drSelectedRows) Then
                        For Each drAttendanceReg As DataRow In drSelectedRows
                            If Val(drAttendanceReg.Item("PresentDays")) >= 20 Then
                                If strLeave = "EL" Then
                                    dblLeaveAutoIncremented += 1
                                End If
                                If strLeave = "CL" Then
                                    dblLeaveAutoIncremented += 0.5
                                End If
                            End If
                        Next
                    End If
                End If

                ' Usage is counted over the prior-months list of this year, plus encashed days, in
                ' the same way as the employee-wise path without carry-forward.
                dblTotalLeaveUtilisedEL = IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strLeavesMonthName & ") And [" & strLeave & "] >0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strLeavesMonthName & ") And [" & strLeave & "]>0"))
                dblTotalLeaveUtilisedEL += IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strLeavesMonthName & ")")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4) & "' And MonthName In (" & strLeavesMonthName & ")"))

                ' In calendar mode, adds the previous financial year's months that belong to the
                ' current leave year.
                If Trim(strLastFY) <> "" And Trim(strLastFyMOnth) <> "" Then                                                                                                                     'Previous financial year leaves.
                    dblTotalELLastYear = IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strLastFY, 4) & "' And MonthName In (" & strLastFyMOnth & ") And [" & strLeave & "] >0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strLastFY, 4) & "' And MonthName In (" & strLastFyMOnth & ") And [" & strLeave & "]>0"))
                    dblTotalELLastYear += IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strLastFY, 4) & "' And MonthName In (" & strLastFyMOnth & ")")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strEncashLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strLastFY, 4) & "' And MonthName In (" & strLastFyMOnth & ")"))
                    dblTotalLeaveUtilisedEL += dblTotalELLastYear
                End If
                ' In adjust-next-year mode, negative entries from the previous period are counted
                ' as usage, following the same calendar or financial-year split as the
                ' employee-wise path.
                If blnAdjustPaidLeaveInNextYear = True Then
                    Dim dblTotalLeavesOfLastAY As Double
                    If blnUseCalendarYearForLeaveManagement = True Then
                        dblTotalLeavesOfLastAY = IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAdjustedLeaveFY, 4) & "' And MonthName In (" & strAdjustedLeaveMonth & ") And [" & strLeave & "]<0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strAdjustedLeaveFY, 4) & "' And MonthName In (" & strAdjustedLeaveMonth & ") And [" & strLeave & "]<0")) * -1
                        dblTotalLeavesOfLastAY += IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strLastAdjustedLeaveFY, 4) & "' And MonthName In (" & strLastAdjustedLeaveMonth & ") And [" & strLeave & "]<0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & Microsoft.VisualBasic.Left(strLastAdjustedLeaveFY, 4) & "' And MonthName In (" & strLastAdjustedLeaveMonth & ") And [" & strLeave & "]<0")) * -1
                    Else
                        dblTotalLeavesOfLastAY = IIf(IsDBNull(dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & (Convert.ToInt64(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1).ToString & "' And [" & strLeave & "]<0")), 0, dsLeaveUtilised.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeID=" & intEID.ToString & " And AY='" & (Convert.ToInt64(Microsoft.VisualBasic.Left(cboFinancialYear.Text, 4)) - 1).ToString & "' And [" & strLeave & "]<0")) * -1
                    End If
                    dblTotalLeaveUtilisedEL += dblTotalLeavesOfLastAY
                End If

                ' Opening balances are added here too, so they count whether or not carry-forward
                ' is allowed.
                If dsLeavesOpeningBalance.Tables.Count > 0 Then
                    If dsLeavesOpeningBalance.Tables(0).Columns.Contains(strLeave) Then
                        dblBalanceLeaveEL += IIf(IsDBNull(dsLeavesOpeningBalance.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeId=" & intEID.ToString & "")), 0, dsLeavesOpeningBalance.Tables(0).Compute("Sum([" & strLeave & "])", "EmployeeId=" & intEID.ToString & ""))
                    End If
                End If

                If blnElClAutoCalculation = True Then
                    dblBalanceLeaveEL += dblLeaveAutoIncremented
                End If

                ' Same rule as the other paths: negative results are kept only in adjust mode and
                ' floored at 0 otherwise. Here accrual is added before the floor is applied.
                If blnAdjustPaidLeaveInNextYear = True Then                 'To adjust Leaves Next year
                    dblBalanceLeaveEL -= dblTotalLeaveUtilisedEL
                Else                 'To NOT Allow negative balanceLeaves
                    dblBalanceLeaveEL = IIf(dblBalanceLeaveEL - dblTotalLeaveUtilisedEL <= 0, 0, dblBalanceLeaveEL - dblTotalLeaveUtilisedEL) 'to reduce total day balance leaves by leave utilised.
                End If
                FindBalanceLeaves = dblBalanceLeaveEL

                ' Writes the final balance into the encashment column that matches this leave
                ' code, without checking an encashment flag.
                If intAttLeaveEncashmentColumn > 0 Then
                    Dim lngAttRegLeavesColumnCount As Integer
                    lngAttRegLeavesColumnCount = intAttLeaveEncashmentColumn + 1
                    For j As Integer = lngAttRegLeavesColumnCount To sprAttaindenceReg_Sheet1.ColumnCount - 1
                        If UCase(Trim(strLeave)) = UCase(Trim(sprAttaindenceReg_Sheet1.ColumnHeader.Cells(1, j).Text)) Then
                            sprAttaindenceReg_Sheet1.Cells(iRow, j).Text = dblBalanceLeaveEL.ToString
                            sprAttaindenceReg_Sheet1.Cells(iRow, j).Tag = dblBalanceLeaveEL.ToString
                        End If
                    Next
                End If

            End If
        End If
    End Function
End Class
